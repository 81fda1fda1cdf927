' Sustituto de los servicios web del registro de vehículos (altas, bajas, transferencias y
' resguardos), para ejecutar y probar el cliente sin el servidor real. Atiende SOAP 1.1
' document/literal como lo manda SoapHttpClientProtocol y guarda todo sólo en memoria.

''' <summary>
''' Servidor HTTP que recibe los sobres SOAP, valida el encabezado WS-Security contra el archivo de
''' usuarios y pasa cada operación al registro.
''' </summary>
Public Class Servidor
    Private Const NsSoap As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const NsXsi As String = "http://www.w3.org/2001/XMLSchema-instance"
    Private Const NsXsd As String = "http://www.w3.org/2001/XMLSchema"
    Private Const NsWsse As String = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd"

    Private Puerto As Integer
    Private ArchivoUsuarios As String
    Private Escucha As HttpListener
    Private Hilo As Threading.Thread
    Private Registro As New Registro

    ' Ruta del servicio -> (tipo de cédula, espacio de nombres de sus mensajes).
    Private Servicios As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase) From {
        {"/vehiculosservices/cedulaaltas.asmx", {"Altas", "http://tempuri.org/VehiculosServices/Service1"}},
        {"/vehiculosservices/cedulabajas.asmx", {"Bajas", "http://tempuri.org/VehiculosServices/CedulaBajas"}},
        {"/vehiculosservices/cedulatransferencias.asmx", {"Transferencias", "http://tempuri.org/VehiculosServices/CedulaTransferencias"}},
        {"/vehiculosservices/resguardoaltas.asmx", {"Resguardos", "http://tempuri.org/VehiculosServices/ResguardoAltas"}}}

    Public Sub New(puerto As Integer, archivoUsuarios As String)
        Me.Puerto = puerto
        Me.ArchivoUsuarios = archivoUsuarios
    End Sub

    ''' <summary>Empieza a escuchar y atiende las peticiones de una en una en un hilo aparte.</summary>
    Public Sub Iniciar()
        Escucha = New HttpListener
        Escucha.Prefixes.Add("http://127.0.0.1:" & Puerto & "/")
        Escucha.Start()
        Hilo = New Threading.Thread(AddressOf Atender)
        Hilo.IsBackground = True
        Hilo.Start()
    End Sub

    Public Sub Detener()
        If Escucha Is Nothing Then Return
        Escucha.Close()
        Escucha = Nothing
    End Sub

    Private Sub Atender()
        Dim Oyente As HttpListener = Escucha
        Do
            Dim Contexto As HttpListenerContext
            Try
                Contexto = Oyente.GetContext()
            Catch
                Exit Do
            End Try
            Try
                Procesar(Contexto)
            Catch ex As Exception
                Console.WriteLine("Error al atender la petición: " & ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Procesar(Contexto As HttpListenerContext)
        Dim Peticion As HttpListenerRequest = Contexto.Request
        Dim Operacion As String = "?", Usuario As String = "", Servicio As String() = Nothing
        Try
            If Not Servicios.TryGetValue(Peticion.Url.AbsolutePath, Servicio) Then Throw New ErrorDeCliente("No existe el servicio " & Peticion.Url.AbsolutePath & ".")
            If Peticion.HttpMethod <> "POST" Then Throw New ErrorDeCliente("El servicio sólo acepta peticiones POST con un mensaje SOAP.")
            Dim Sobre As New XmlDocument
            Try
                Sobre.Load(Peticion.InputStream)
            Catch ex As XmlException
                Throw New ErrorDeCliente("La petición no es un mensaje SOAP válido: " & ex.Message)
            End Try
            Dim Cuerpo As XmlElement = Hijo(Sobre.DocumentElement, "Body")
            Dim Elemento As XmlElement = Hijo(Cuerpo, Nothing)
            If Elemento Is Nothing Then Throw New ErrorDeCliente("El mensaje SOAP no trae ninguna operación.")
            Operacion = Elemento.LocalName
            Autenticar(Sobre, Usuario)
            Dim Resultado As Object = Ejecutar(Servicio(0), Operacion, Elemento)
            Responder(Contexto, Operacion, Servicio(1), Resultado)
            Console.WriteLine("{0:HH:mm:ss} {1}.{2} usuario={3}: {4}", Now, Servicio(0), Operacion, Usuario, Resumen(Resultado))
        Catch ex As Exception
            Dim Codigo As String = If(TypeOf ex Is ErrorDeCliente, "soap:Client", "soap:Server")
            Dim Nombre As String = If(Servicio Is Nothing, "?", Servicio(0))
            Console.WriteLine("{0:HH:mm:ss} {1}.{2} usuario={3}: falla ({4}) {5}", Now, Nombre, Operacion, Usuario, Codigo, ex.Message)
            Fallar(Contexto, Codigo, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Busca usuario y contraseña en wsse:Security y los compara con el archivo de usuarios, que se
    ''' lee en cada petición (líneas usuario TAB hash; las que empiezan con # son comentarios).
    ''' </summary>
    Private Sub Autenticar(Sobre As XmlDocument, ByRef Usuario As String)
        Dim Seguridad As XmlNode = Sobre.SelectSingleNode("/*[local-name()='Envelope']/*[local-name()='Header']/*[local-name()='Security' and namespace-uri()='" & NsWsse & "']")
        If Seguridad Is Nothing Then Throw New ErrorDeCliente("Usuario o contraseña incorrectos.")
        Dim Nombre As XmlNode = Seguridad.SelectSingleNode(".//*[local-name()='Username']")
        Dim Clave As XmlNode = Seguridad.SelectSingleNode(".//*[local-name()='Password']")
        If Nombre IsNot Nothing Then Usuario = Nombre.InnerText.Trim()
        If Nombre IsNot Nothing AndAlso Clave IsNot Nothing AndAlso File.Exists(ArchivoUsuarios) Then
            For Each Linea As String In File.ReadAllLines(ArchivoUsuarios)
                Dim Partes As String() = Linea.Split(ControlChars.Tab)
                If Not Linea.StartsWith("#") AndAlso Partes.Length >= 2 AndAlso Partes(0).Trim() = Usuario AndAlso Partes(1).Trim() = Clave.InnerText Then Return
            Next
        End If
        Throw New ErrorDeCliente("Usuario o contraseña incorrectos.")
    End Sub

    Private Function Ejecutar(Tipo As String, Operacion As String, Elemento As XmlElement) As Object
        Select Case Tipo & "." & Operacion
            Case "Altas.EnvioCedulaAlta", "Bajas.EnvioCedulaBaja", "Transferencias.EnvioCedulaTransferencia"
                Return Registro.RecibirCedulas(Tipo, LeerDataSet(Parametro(Elemento, "DstEnvio")))
            Case "Altas.EstadoCedula", "Bajas.EstadoCedula", "Transferencias.EstadoCedula"
                Return Registro.EstadoCedulas(Tipo, Parametro(Elemento, "CveCedula").InnerText)
            Case "Altas.EliminarCedula", "Bajas.EliminarCedula", "Transferencias.EliminarCedula"
                Return Registro.EliminarCedulas(Tipo, Parametro(Elemento, "Id_Cedula").InnerText)
            Case "Altas.ActualizarVehiculos"
                Return Registro.ActualizarVehiculos(LeerDataSet(Parametro(Elemento, "Dst")))
            Case "Transferencias.RecuperarVehiculosTransferidos"
                Return Registro.RecuperarTransferidos(Parametro(Elemento, "Depend").InnerText)
            Case "Transferencias.ActualizarDepReceptora"
                Return Registro.MarcarRecuperados(Parametro(Elemento, "Depend").InnerText)
            Case "Resguardos.EnvioResguardo"
                Return Registro.RecibirResguardos(LeerDataSet(Parametro(Elemento, "DstEnvio")))
        End Select
        Throw New ErrorDeCliente("El servicio de " & Tipo & " no tiene la operación " & Operacion & ".")
    End Function

    ''' <summary>Primer elemento hijo con ese nombre local (o el primero de todos si Nombre es Nothing).</summary>
    Private Shared Function Hijo(Padre As XmlNode, Nombre As String) As XmlElement
        If Padre Is Nothing Then Return Nothing
        For Each Nodo As XmlNode In Padre.ChildNodes
            If TypeOf Nodo Is XmlElement AndAlso (Nombre Is Nothing OrElse String.Equals(Nodo.LocalName, Nombre, StringComparison.OrdinalIgnoreCase)) Then Return Nodo
        Next
        Return Nothing
    End Function

    Private Shared Function Parametro(Elemento As XmlElement, Nombre As String) As XmlElement
        Dim Nodo As XmlElement = Hijo(Elemento, Nombre)
        If Nodo Is Nothing Then Throw New ErrorDeCliente("Falta el parámetro " & Nombre & " de la operación " & Elemento.LocalName & ".")
        Return Nodo
    End Function

    ''' <summary>Un DataSet serializado trae el esquema (xs:schema) seguido del diffgram.</summary>
    Private Shared Function LeerDataSet(Nodo As XmlElement) As DataSet
        Dim Datos As New DataSet
        Dim Esquema As XmlElement = Hijo(Nodo, "schema"), Diferencias As XmlElement = Hijo(Nodo, "diffgram")
        If Esquema IsNot Nothing Then Datos.ReadXmlSchema(New XmlNodeReader(Esquema))
        If Diferencias IsNot Nothing Then Datos.ReadXml(New XmlNodeReader(Diferencias), XmlReadMode.DiffGram)
        Return Datos
    End Function

    Private Shared Sub Responder(Contexto As HttpListenerContext, Operacion As String, Ns As String, Resultado As Object)
        Escribir(Contexto, 200, Sub(Xw)
                                    Xw.WriteStartElement(Operacion & "Response", Ns)
                                    Xw.WriteStartElement(Operacion & "Result", Ns)
                                    If TypeOf Resultado Is DataSet Then
                                        CType(Resultado, DataSet).WriteXmlSchema(Xw)
                                        CType(Resultado, DataSet).WriteXml(Xw, XmlWriteMode.DiffGram)
                                    Else
                                        Xw.WriteAttributeString("type", NsXsi, "xsd:int")
                                        Xw.WriteString(CStr(Resultado))
                                    End If
                                    Xw.WriteEndElement()
                                    Xw.WriteEndElement()
                                End Sub)
    End Sub

    Private Shared Sub Fallar(Contexto As HttpListenerContext, Codigo As String, Mensaje As String)
        Escribir(Contexto, 500, Sub(Xw)
                                    Xw.WriteStartElement("soap", "Fault", NsSoap)
                                    Xw.WriteElementString("faultcode", Codigo)
                                    Xw.WriteElementString("faultstring", Mensaje)
                                    Xw.WriteElementString("faultactor", Contexto.Request.Url.ToString())
                                    Xw.WriteEndElement()
                                End Sub)
    End Sub

    ''' <summary>Escribe el sobre SOAP de la respuesta con el contenido del cuerpo que da Contenido.</summary>
    Private Shared Sub Escribir(Contexto As HttpListenerContext, Estado As Integer, Contenido As Action(Of XmlWriter))
        Dim Memoria As New MemoryStream
        Dim Ajustes As New XmlWriterSettings
        Ajustes.Encoding = New Text.UTF8Encoding(False)
        Using Xw As XmlWriter = XmlWriter.Create(Memoria, Ajustes)
            Xw.WriteStartDocument()
            Xw.WriteStartElement("soap", "Envelope", NsSoap)
            Xw.WriteAttributeString("xmlns", "xsi", Nothing, NsXsi)
            Xw.WriteAttributeString("xmlns", "xsd", Nothing, NsXsd)
            Xw.WriteStartElement("soap", "Body", NsSoap)
            Contenido(Xw)
            Xw.WriteEndElement()
            Xw.WriteEndElement()
        End Using
        Dim Respuesta As HttpListenerResponse = Contexto.Response
        Respuesta.StatusCode = Estado
        Respuesta.ContentType = "text/xml; charset=utf-8"
        Respuesta.ContentLength64 = Memoria.Length
        Respuesta.OutputStream.Write(Memoria.ToArray(), 0, CInt(Memoria.Length))
        Respuesta.Close()
    End Sub

    Private Shared Function Resumen(Resultado As Object) As String
        If Not TypeOf Resultado Is DataSet Then Return "resultado " & CStr(Resultado)
        Dim Tabla As DataTable = CType(Resultado, DataSet).Tables(0)
        Dim Partes As New List(Of String)
        Dim Clave As String = If(Tabla.Columns.Contains("Id_Cedula"), "Id_Cedula", "No_Economico")
        If Tabla.Columns.Contains("Status") Then
            For Each Fila As DataRow In Tabla.Rows
                Partes.Add(Fila(Clave) & "=" & Fila("Status"))
            Next
        End If
        Return Tabla.TableName & " con " & Tabla.Rows.Count & " filas " & String.Join(", ", Partes)
    End Function
End Class

''' <summary>Error atribuible a la petición: se contesta con faultcode soap:Client.</summary>
Public Class ErrorDeCliente
    Inherits Exception

    Public Sub New(Mensaje As String)
        MyBase.New(Mensaje)
    End Sub
End Class
