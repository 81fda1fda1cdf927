Public Class FrmMsgBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' FrmMsgBox.resx no trae las imágenes de la lista; el botón Detalles toma imágenes en blanco.
        ImageList1.Images.AddRange(New Image() {New Bitmap(16, 16), New Bitmap(16, 16)})
    End Sub

    Private Sub BtnDetalles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDetalles.Click
        ' Expanded is detected only by height matching MaximumSize, so any other height, such as a
        ' manual resize, counts as collapsed.
        If Me.Size.Height = Me.MaximumSize.Height Then
            Size = New Size(Me.MinimumSize.Width, Me.MinimumSize.Height)
            Me.BtnDetalles.Text = "Detalles"
            Me.BtnDetalles.ImageIndex = 1
        Else
            ' TxtDetalles is anchored on all sides with zero height, so growing the form from 184
            ' to 352 gives it the 168 extra pixels.
            Size = New Size(Me.MaximumSize.Width, Me.MaximumSize.Height)
            Me.BtnDetalles.Text = "Detalles"
            Me.BtnDetalles.ImageIndex = 0
        End If
    End Sub

    Private Sub FrmMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub lblMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMessage.Click

    End Sub
End Class
