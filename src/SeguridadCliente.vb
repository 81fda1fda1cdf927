Imports Microsoft.Web.Services2.Security.Tokens
Imports Microsoft.Web.Services2.Security

Module SeguridadCliente
    ''' <summary>
    ''' Filled by GetConfProxy on every ConfigureProxy call, so a changed setting takes effect on
    ''' the next call.
    ''' </summary>
    Private ProxyHost, ProxyURLA, ProxyURLB, ProxyURLT, ProxyURLR As String
    Private ProxyPort As Integer

    ''' <summary>
    ''' Reads the proxy host, port and four service URLs from the application's stored settings in
    ''' section "Configuración". Any blank URL falls back to a fixed default service address.
    ''' </summary>
    Private Sub GetConfProxy()
        ProxyHost = GetSetting(Application.ProductName, "Configuración", "ProxyHost", "")
        ' CInt throws if the stored port is not numeric; "0" is used only when no value is stored.
        ProxyPort = CInt(GetSetting(Application.ProductName, "Configuración", "ProxyPort", "0"))
        ProxyURLA = GetSetting(Application.ProductName, "Configuración", "ProxyURLA", "")
        ProxyURLB = GetSetting(Application.ProductName, "Configuración", "ProxyURLB", "")
        ProxyURLT = GetSetting(Application.ProductName, "Configuración", "ProxyURLT", "")
        ProxyURLR = GetSetting(Application.ProductName, "Configuración", "ProxyURLR", "")

        If ProxyURLA = "" Then
            ProxyURLA = "http://servicios.example/vehiculosservices/cedulaaltas.asmx"
        End If
        If ProxyURLB = "" Then
            ProxyURLB = "http://servicios.example/vehiculosservices/cedulaBajas.asmx"
        End If
        If ProxyURLT = "" Then
            ProxyURLT = "http://servicios.example/vehiculosservices/cedulatransferencias.asmx"
        End If
        If ProxyURLR = "" Then
            ProxyURLR = "http://servicios.example/vehiculosservices/Resguardoaltas.asmx"
        End If
    End Sub

    ''' <summary>
    ''' Attaches the username token, a key derived from it, a signature made with the derived key
    ''' and encryption keyed by the username token. It then sets the proxy, an infinite timeout and
    ''' the URL chosen by Tipo, and returns the derived key's Id.
    ''' </summary>
    Public Function ConfigureProxy(ByRef proxy As Microsoft.Web.Services2.WebServicesClientProtocol, ByVal login As UsernameToken, ByVal Tipo As String) As String
        GetConfProxy()
        proxy.RequestSoapContext.Security.Tokens.Add(login)

        Dim deriv As New DerivedKeyToken(login)
        proxy.RequestSoapContext.Security.Tokens.Add(deriv)
        proxy.RequestSoapContext.Security.Elements.Add(New MessageSignature(deriv))
        proxy.RequestSoapContext.Security.Elements.Add(New EncryptedData(login))

        ' When no host is stored, the client's existing proxy setting is left unchanged.
        If ProxyHost <> "" Then
            Dim miProxy As System.Net.WebProxy
            miProxy = New System.Net.WebProxy(ProxyHost, ProxyPort)
            proxy.Proxy = miProxy

        End If

        proxy.Timeout = System.Threading.Timeout.Infinite

        ' A Tipo other than A, B, T or R leaves Url unchanged.
        Select Case Tipo
            Case "A"
                proxy.Url = ProxyURLA
            Case "B"
                proxy.Url = ProxyURLB
            Case "T"
                proxy.Url = ProxyURLT
            Case "R"
                proxy.Url = ProxyURLR
        End Select

        Return deriv.Id
    End Function
End Module
