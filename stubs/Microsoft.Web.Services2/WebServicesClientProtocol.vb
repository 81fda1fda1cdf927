' Sustituto de Microsoft.Web.Services2 (WSE 2.0), que ningún registro de paquetes sirve: sólo los
' miembros que llama el programa. Cada solicitud que envía un proxy lleva el encabezado WS-Security
' con el UsernameToken (usuario y contraseña tal como los da el programa). La firma
' (MessageSignature) y el cifrado (EncryptedData) se guardan en Security.Elements pero NO se aplican.
Namespace Microsoft.Web.Services2

    ''' <summary>
    ''' Cliente SOAP cuyo RequestSoapContext se agrega a cada mensaje que envía.
    ''' </summary>
    Public Class WebServicesClientProtocol
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private Contexto As New SoapContext

        Public ReadOnly Property RequestSoapContext() As SoapContext
            Get
                Return Contexto
            End Get
        End Property

        ' El mensaje se escribe primero en memoria; SolicitudSoap le agrega el encabezado antes de
        ' mandarlo.
        Protected Overrides Function GetWebRequest(ByVal uri As Uri) As WebRequest
            Return New SolicitudSoap(MyBase.GetWebRequest(uri), Contexto)
        End Function
    End Class

    Public Class SoapContext
        Public ReadOnly Security As New Security.Security
    End Class

    ''' <summary>
    ''' Envuelve la solicitud HTTP: guarda el sobre SOAP que escribe el cliente y, al pedir la
    ''' respuesta, lo manda con el encabezado de seguridad del contexto.
    ''' </summary>
    Friend Class SolicitudSoap
        Inherits WebRequest

        Private Interna As WebRequest
        Private Contexto As SoapContext
        Private Cuerpo As New MemoryStream

        Public Sub New(ByVal Interna As WebRequest, ByVal Contexto As SoapContext)
            Me.Interna = Interna
            Me.Contexto = Contexto
        End Sub

        Public Overrides Property Method() As String
            Get
                Return Interna.Method
            End Get
            Set(ByVal Value As String)
                Interna.Method = Value
            End Set
        End Property

        Public Overrides Property ContentType() As String
            Get
                Return Interna.ContentType
            End Get
            Set(ByVal Value As String)
                Interna.ContentType = Value
            End Set
        End Property

        Public Overrides Property Headers() As WebHeaderCollection
            Get
                Return Interna.Headers
            End Get
            Set(ByVal Value As WebHeaderCollection)
                Interna.Headers = Value
            End Set
        End Property

        Public Overrides ReadOnly Property RequestUri() As Uri
            Get
                Return Interna.RequestUri
            End Get
        End Property

        Public Overrides Property Timeout() As Integer
            Get
                Return Interna.Timeout
            End Get
            Set(ByVal Value As Integer)
                Interna.Timeout = Value
            End Set
        End Property

        Public Overrides Function GetRequestStream() As Stream
            Return Cuerpo
        End Function

        Public Overrides Function GetResponse() As WebResponse
            Dim Sobre As New XmlDocument
            ' ToArray sigue sirviendo después de que el cliente cerró el flujo.
            Sobre.Load(New MemoryStream(Cuerpo.ToArray()))
            Contexto.Security.Aplicar(Sobre)
            Dim Flujo As Stream = Interna.GetRequestStream()
            Sobre.Save(Flujo)
            Flujo.Close()
            Return Interna.GetResponse()
        End Function
    End Class

End Namespace
