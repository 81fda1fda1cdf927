''' <summary>
''' Holds shared session values and shows an error dialog that puts a short summary of the message
''' above its full details.
''' </summary>
Module [Global]
    Public Pwd As String
    Public Path As String

    Public CadenaDeConexion As String

    Public AnioActual As Integer

    Function MensajeError(ByVal Titulo As String, ByVal Mensaje As String, ByVal Detalles As String)
        Dim FormMsg As New FrmMsgBox
        FormMsg.TxtDetalles.Text = Detalles
        ' The label shows only the text before the first line feed, so "Bad\nx" gives "Bad"; a
        ' line feed at index 0 fails this test and the whole message shows.
        If Mensaje.IndexOf(ControlChars.Lf) > 0 Then
            FormMsg.lblMessage.Text = Mid(Mensaje, 1, Mensaje.IndexOf(ControlChars.Lf))
        Else
            FormMsg.lblMessage.Text = Mensaje
        End If
        FormMsg.Text = Titulo
        FormMsg.ShowDialog()
        FormMsg.Dispose()
    End Function

End Module
