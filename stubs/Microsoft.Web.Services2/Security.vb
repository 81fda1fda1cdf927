' Sustituto de Microsoft.Web.Services2 (WSE 2.0): encabezado WS-Security y fichas de seguridad.
' Sólo el UsernameToken se escribe en el mensaje; la firma y el cifrado se guardan sin aplicarse.
Namespace Microsoft.Web.Services2.Security

    Public Class Security
        Public Const Wsse As String = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd"
        Public Const Wsu As String = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd"
        Public Const TextoPlano As String = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-username-token-profile-1.0#PasswordText"

        Public ReadOnly Tokens As New List(Of Tokens.SecurityToken)
        Public ReadOnly Elements As New List(Of Object)

        ''' <summary>
        ''' Agrega al encabezado del sobre SOAP un elemento wsse:Security con cada UsernameToken.
        ''' </summary>
        Friend Sub Aplicar(ByVal Sobre As XmlDocument)
            Dim SoapNs As String = Sobre.DocumentElement.NamespaceURI
            Dim Encabezado As XmlElement = Nothing
            For Each Nodo As XmlNode In Sobre.DocumentElement.ChildNodes
                If Nodo.LocalName = "Header" AndAlso Nodo.NamespaceURI = SoapNs Then Encabezado = Nodo
            Next
            If Encabezado Is Nothing Then
                Encabezado = Sobre.CreateElement("soap", "Header", SoapNs)
                Sobre.DocumentElement.PrependChild(Encabezado)
            End If
            Dim Seguridad As XmlElement = Sobre.CreateElement("wsse", "Security", Wsse)
            Encabezado.AppendChild(Seguridad)
            For Each Ficha As Tokens.SecurityToken In Tokens
                If TypeOf Ficha Is Tokens.UsernameToken Then
                    Dim Usuario As Tokens.UsernameToken = CType(Ficha, Tokens.UsernameToken)
                    Dim Elemento As XmlElement = Sobre.CreateElement("wsse", "UsernameToken", Wsse)
                    Elemento.SetAttribute("Id", Wsu, Usuario.Id)
                    Elemento.AppendChild(Sobre.CreateElement("wsse", "Username", Wsse)).InnerText = Usuario.Username
                    Dim Clave As XmlElement = Sobre.CreateElement("wsse", "Password", Wsse)
                    Clave.SetAttribute("Type", TextoPlano)
                    Clave.InnerText = Usuario.Password
                    Elemento.AppendChild(Clave)
                    Seguridad.AppendChild(Elemento)
                End If
            Next
        End Sub
    End Class

    ''' <summary>Firma del mensaje con la ficha dada; se guarda, no se aplica.</summary>
    Public Class MessageSignature
        Public ReadOnly SecurityToken As Tokens.SecurityToken

        Public Sub New(ByVal Token As Tokens.SecurityToken)
            SecurityToken = Token
        End Sub
    End Class

    ''' <summary>Cifrado del cuerpo con la ficha dada; se guarda, no se aplica.</summary>
    Public Class EncryptedData
        Public ReadOnly SecurityToken As Tokens.SecurityToken

        Public Sub New(ByVal Token As Tokens.SecurityToken)
            SecurityToken = Token
        End Sub
    End Class

End Namespace

Namespace Microsoft.Web.Services2.Security.Tokens

    Public Enum PasswordOption
        SendPlainText
    End Enum

    Public MustInherit Class SecurityToken
        ' Identificador único de cada ficha.
        Public ReadOnly Id As String = "SecurityToken-" & Guid.NewGuid().ToString()
    End Class

    Public Class UsernameToken
        Inherits SecurityToken

        Public ReadOnly Username As String
        Public ReadOnly Password As String
        Public ReadOnly PasswordOption As PasswordOption

        Public Sub New(ByVal Username As String, ByVal Password As String, ByVal PasswordOption As PasswordOption)
            Me.Username = Username
            Me.Password = Password
            Me.PasswordOption = PasswordOption
        End Sub
    End Class

    ''' <summary>Ficha derivada de otra; sólo lleva su propio Id.</summary>
    Public Class DerivedKeyToken
        Inherits SecurityToken

        Public ReadOnly BaseToken As SecurityToken

        Public Sub New(ByVal BaseToken As SecurityToken)
            Me.BaseToken = BaseToken
        End Sub
    End Class

End Namespace
