Partial Class FrmConfiguracion
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblDireccion As System.Windows.Forms.Label
    Friend WithEvents LblPuerto As System.Windows.Forms.Label
    Friend WithEvents ChkProxy As System.Windows.Forms.CheckBox
    Friend WithEvents TxtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents TxtPuerto As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtWSURLT As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtWSURLB As System.Windows.Forms.TextBox
    Friend WithEvents TxtWSURLA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtWSURLR As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TxtPuerto = New System.Windows.Forms.TextBox
        Me.LblPuerto = New System.Windows.Forms.Label
        Me.TxtDireccion = New System.Windows.Forms.TextBox
        Me.LblDireccion = New System.Windows.Forms.Label
        Me.ChkProxy = New System.Windows.Forms.CheckBox
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtWSURLT = New System.Windows.Forms.TextBox
        Me.TxtWSURLB = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtWSURLA = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtWSURLR = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtPuerto)
        Me.GroupBox1.Controls.Add(Me.LblPuerto)
        Me.GroupBox1.Controls.Add(Me.TxtDireccion)
        Me.GroupBox1.Controls.Add(Me.LblDireccion)
        Me.GroupBox1.Controls.Add(Me.ChkProxy)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 88)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Servidor Proxy"
        '
        'TxtPuerto
        '
        Me.TxtPuerto.Enabled = False
        Me.TxtPuerto.Location = New System.Drawing.Point(240, 45)
        Me.TxtPuerto.Name = "TxtPuerto"
        Me.TxtPuerto.Size = New System.Drawing.Size(88, 21)
        Me.TxtPuerto.TabIndex = 4
        Me.TxtPuerto.Text = ""
        '
        'LblPuerto
        '
        Me.LblPuerto.Enabled = False
        Me.LblPuerto.Location = New System.Drawing.Point(192, 48)
        Me.LblPuerto.Name = "LblPuerto"
        Me.LblPuerto.Size = New System.Drawing.Size(56, 16)
        Me.LblPuerto.TabIndex = 3
        Me.LblPuerto.Text = "Puerto:"
        '
        'TxtDireccion
        '
        Me.TxtDireccion.Enabled = False
        Me.TxtDireccion.Location = New System.Drawing.Point(78, 46)
        Me.TxtDireccion.Name = "TxtDireccion"
        Me.TxtDireccion.Size = New System.Drawing.Size(88, 21)
        Me.TxtDireccion.TabIndex = 2
        Me.TxtDireccion.Text = ""
        '
        'LblDireccion
        '
        Me.LblDireccion.Enabled = False
        Me.LblDireccion.Location = New System.Drawing.Point(16, 48)
        Me.LblDireccion.Name = "LblDireccion"
        Me.LblDireccion.Size = New System.Drawing.Size(56, 16)
        Me.LblDireccion.TabIndex = 1
        Me.LblDireccion.Text = "Dirección:"
        '
        'ChkProxy
        '
        Me.ChkProxy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkProxy.Location = New System.Drawing.Point(24, 24)
        Me.ChkProxy.Name = "ChkProxy"
        Me.ChkProxy.Size = New System.Drawing.Size(144, 16)
        Me.ChkProxy.TabIndex = 0
        Me.ChkProxy.Text = "Utilizar Servidor Proxy"
        '
        'BtnAceptar
        '
        Me.BtnAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnAceptar.Location = New System.Drawing.Point(184, 272)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(80, 24)
        Me.BtnAceptar.TabIndex = 1
        Me.BtnAceptar.Text = "&Aceptar"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnCancelar.Location = New System.Drawing.Point(272, 272)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(72, 24)
        Me.BtnCancelar.TabIndex = 2
        Me.BtnCancelar.Text = "&Cancelar"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TxtWSURLR)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TxtWSURLT)
        Me.GroupBox2.Controls.Add(Me.TxtWSURLB)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TxtWSURLA)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(16, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 152)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Configuración del Servicio Web"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 24)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Transferencias:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 24)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Bajas:"
        '
        'TxtWSURLT
        '
        Me.TxtWSURLT.Location = New System.Drawing.Point(104, 88)
        Me.TxtWSURLT.Name = "TxtWSURLT"
        Me.TxtWSURLT.Size = New System.Drawing.Size(240, 21)
        Me.TxtWSURLT.TabIndex = 3
        Me.TxtWSURLT.Text = ""
        '
        'TxtWSURLB
        '
        Me.TxtWSURLB.Location = New System.Drawing.Point(104, 54)
        Me.TxtWSURLB.Name = "TxtWSURLB"
        Me.TxtWSURLB.Size = New System.Drawing.Size(240, 21)
        Me.TxtWSURLB.TabIndex = 2
        Me.TxtWSURLB.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Altas:"
        '
        'TxtWSURLA
        '
        Me.TxtWSURLA.Location = New System.Drawing.Point(104, 22)
        Me.TxtWSURLA.Name = "TxtWSURLA"
        Me.TxtWSURLA.Size = New System.Drawing.Size(240, 21)
        Me.TxtWSURLA.TabIndex = 0
        Me.TxtWSURLA.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 24)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Resguardos:"
        '
        'TxtWSURLR
        '
        Me.TxtWSURLR.Location = New System.Drawing.Point(104, 120)
        Me.TxtWSURLR.Name = "TxtWSURLR"
        Me.TxtWSURLR.Size = New System.Drawing.Size(240, 21)
        Me.TxtWSURLR.TabIndex = 6
        Me.TxtWSURLR.Text = ""
        '
        'FrmConfiguracion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 302)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FrmConfiguracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
