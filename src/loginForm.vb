''' <summary>
''' Collects a username and password and turns them into a UsernameToken kept in the public token
''' field; a token assigned before the form loads pre-fills the username box.
''' </summary>
Public Class loginForm
    Inherits System.Windows.Forms.Form
    Public token As Microsoft.Web.Services2.Security.Tokens.UsernameToken

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.token Is Nothing Then
            Me.TxtUsername.Text = Me.token.Username
        End If
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim hash As String
        Dim SCliente As New Seguridad
        ' The password is upper-cased before hashing, so the same hash results whatever letter
        ' case was typed.
        hash = SCliente.WordPass(Me.TxtPassword.Text.ToUpper)
        ' The token carries the hash, not the typed password, as its password text, and replaces
        ' any earlier token.
        Me.token = New Microsoft.Web.Services2.Security.Tokens.UsernameToken(TxtUsername.Text, hash, Microsoft.Web.Services2.Security.Tokens.PasswordOption.SendPlainText)
        Me.Close()
    End Sub
End Class
