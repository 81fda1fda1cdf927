' A settings form that reads proxy host, port and four web service URLs from per-user application
' settings when it loads, shows them in its controls, and writes them back when the accept button
' is clicked. GetConf and SaveConf use the same section and key names under the product name, so
' each key saved is read on the next load. The proxy checkbox decides whether the host and port
' are saved or cleared. Option Strict Off lets numbers be assigned to the String port field.
Option Strict Off
Option Explicit On 
Public Class FrmConfiguracion

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' GetConf fills these. SaveConf writes ProxyHost and ProxyPort back, but saves the URLs
    ''' straight from the text boxes.
    ''' </summary>
    Dim ProxyHost As String
    Dim ProxyPort As String
    Dim ProxyURLA As String
    Dim ProxyURLB As String
    Dim ProxyURLT As String
    Dim ProxyURLR As String

    ''' <summary>
    ''' Also runs when GetConf changes Checked, so the loaded proxy state sets which fields are
    ''' enabled.
    ''' </summary>
    Private Sub ChkProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkProxy.CheckedChanged
        If ChkProxy.Checked Then
            TxtDireccion.Enabled = True
            TxtPuerto.Enabled = True
            LblDireccion.Enabled = True
            LblPuerto.Enabled = True
        Else
            TxtDireccion.Enabled = False
            TxtPuerto.Enabled = False
            LblDireccion.Enabled = False
            LblPuerto.Enabled = False
        End If
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        SaveConf()

    End Sub

    Private Sub FrmConfiguracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetConf()
    End Sub

    ''' <summary>
    ''' GetSetting returns the "" default for keys never saved, as on first run.
    ''' </summary>
    Private Sub GetConf()
        ProxyHost = GetSetting(Application.ProductName, "Configuración", "ProxyHost", "")
        ProxyPort = GetSetting(Application.ProductName, "Configuración", "ProxyPort", "")
        ProxyURLA = GetSetting(Application.ProductName, "Configuración", "ProxyURLA", "")
        ProxyURLB = GetSetting(Application.ProductName, "Configuración", "ProxyURLB", "")
        ProxyURLT = GetSetting(Application.ProductName, "Configuración", "ProxyURLT", "")
        ProxyURLR = GetSetting(Application.ProductName, "Configuración", "ProxyURLR", "")
        ' A non-empty host alone marks the proxy as in use, and the port is shown only in that
        ' case.
        If ProxyHost <> "" Then
            ChkProxy.Checked = True
            TxtDireccion.Text = ProxyHost
            TxtPuerto.Text = ProxyPort
        Else
            ChkProxy.Checked = False
        End If
        ' Each empty URL falls back to its built-in address, and accepting then saves that
        ' address.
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
        TxtWSURLA.Text = ProxyURLA
        TxtWSURLB.Text = ProxyURLB
        TxtWSURLT.Text = ProxyURLT
        TxtWSURLR.Text = ProxyURLR
    End Sub

    Private Sub SaveConf()
        ' Clearing the host makes the next GetConf leave the checkbox unchecked.
        If ChkProxy.Checked = False Then
            ProxyHost = ""
            ' The number 0 is stored as the text "0".
            ProxyPort = 0
        Else
            ProxyHost = TxtDireccion.Text
            ' Val takes the leading number of the port text; an empty or non-numeric text stores "0",
            ' as an unchecked proxy does.
            ProxyPort = Val(TxtPuerto.Text)
        End If
        SaveSetting(Application.ProductName, "Configuración", "ProxyHost", ProxyHost)
        SaveSetting(Application.ProductName, "Configuración", "ProxyPort", ProxyPort)
        ' A URL box left empty saves "", which the next load replaces with the default.
        SaveSetting(Application.ProductName, "Configuración", "ProxyURLA", TxtWSURLA.Text)
        SaveSetting(Application.ProductName, "Configuración", "ProxyURLB", TxtWSURLB.Text)
        SaveSetting(Application.ProductName, "Configuración", "ProxyURLT", TxtWSURLT.Text)
        SaveSetting(Application.ProductName, "Configuración", "ProxyURLR", TxtWSURLR.Text)
    End Sub

    Private Sub TxtPuerto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPuerto.TextChanged

    End Sub

    Private Sub TxtPuerto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPuerto.Validating

    End Sub
End Class
