Option Strict Off
Option Explicit On 
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class Btn
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Btn))
        Me.OFDAbrirArchivo = New System.Windows.Forms.OpenFileDialog
        Me.GrpOpciones = New System.Windows.Forms.GroupBox
        Me.RbCedulaTransferencia = New System.Windows.Forms.RadioButton
        Me.RbCedulaBajas = New System.Windows.Forms.RadioButton
        Me.RbCedulaAltas = New System.Windows.Forms.RadioButton
        Me.CmbYearEjercicio = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LvCedulas = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DGDetalles = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn5 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn6 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn7 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn8 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn9 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn10 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTableStyle3 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn11 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn12 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn13 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn14 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn15 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.TtipEstados = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuArchivo = New System.Windows.Forms.MenuItem
        Me.mnuAbrir = New System.Windows.Forms.MenuItem
        Me.mnuRefrescar = New System.Windows.Forms.MenuItem
        Me.mnuUsuario = New System.Windows.Forms.MenuItem
        Me.mnuActualizarVehiculos = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuOpciones = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuSalir = New System.Windows.Forms.MenuItem
        Me.mnuVer = New System.Windows.Forms.MenuItem
        Me.mnuTodas = New System.Windows.Forms.MenuItem
        Me.mnuPorEnviar = New System.Windows.Forms.MenuItem
        Me.mnuEnviadas = New System.Windows.Forms.MenuItem
        Me.mnuProcesadas = New System.Windows.Forms.MenuItem
        Me.mnuRechazadas = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnuResguardos = New System.Windows.Forms.MenuItem
        Me.mnuAyuda = New System.Windows.Forms.MenuItem
        Me.mnuAcercaDe = New System.Windows.Forms.MenuItem
        Me.BtnAcuse = New System.Windows.Forms.Button
        Me.ImgButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnActualizar = New System.Windows.Forms.Button
        Me.BtnEnviar = New System.Windows.Forms.Button
        Me.DGEnvio = New System.Windows.Forms.DataGrid
        Me.Btn_RecupVehiculos = New System.Windows.Forms.Button
        Me.AdapVehiculos = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OledbConnection = New System.Data.OleDb.OleDbConnection
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand
        Me.BtnReciboCriptografico = New System.Windows.Forms.Button
        Me.BtnCertificado = New System.Windows.Forms.Button
        Me.GrpOpciones.SuspendLayout()
        CType(Me.DGDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGEnvio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpOpciones
        '
        Me.GrpOpciones.Controls.Add(Me.RbCedulaTransferencia)
        Me.GrpOpciones.Controls.Add(Me.RbCedulaBajas)
        Me.GrpOpciones.Controls.Add(Me.RbCedulaAltas)
        Me.GrpOpciones.Location = New System.Drawing.Point(8, 16)
        Me.GrpOpciones.Name = "GrpOpciones"
        Me.GrpOpciones.Size = New System.Drawing.Size(384, 40)
        Me.GrpOpciones.TabIndex = 11
        Me.GrpOpciones.TabStop = False
        '
        'RbCedulaTransferencia
        '
        Me.RbCedulaTransferencia.Location = New System.Drawing.Point(224, 16)
        Me.RbCedulaTransferencia.Name = "RbCedulaTransferencia"
        Me.RbCedulaTransferencia.Size = New System.Drawing.Size(152, 16)
        Me.RbCedulaTransferencia.TabIndex = 12
        Me.RbCedulaTransferencia.Text = "Cédula de Transferencias"
        '
        'RbCedulaBajas
        '
        Me.RbCedulaBajas.Location = New System.Drawing.Point(112, 16)
        Me.RbCedulaBajas.Name = "RbCedulaBajas"
        Me.RbCedulaBajas.Size = New System.Drawing.Size(104, 16)
        Me.RbCedulaBajas.TabIndex = 11
        Me.RbCedulaBajas.Text = "Cédula de Bajas"
        '
        'RbCedulaAltas
        '
        Me.RbCedulaAltas.Checked = True
        Me.RbCedulaAltas.Location = New System.Drawing.Point(8, 16)
        Me.RbCedulaAltas.Name = "RbCedulaAltas"
        Me.RbCedulaAltas.Size = New System.Drawing.Size(104, 16)
        Me.RbCedulaAltas.TabIndex = 10
        Me.RbCedulaAltas.TabStop = True
        Me.RbCedulaAltas.Text = "Cédula de Altas"
        '
        'CmbYearEjercicio
        '
        Me.CmbYearEjercicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYearEjercicio.ItemHeight = 13
        Me.CmbYearEjercicio.Location = New System.Drawing.Point(464, 32)
        Me.CmbYearEjercicio.Name = "CmbYearEjercicio"
        Me.CmbYearEjercicio.Size = New System.Drawing.Size(121, 21)
        Me.CmbYearEjercicio.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(400, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Ejercicio:"
        '
        'LvCedulas
        '
        Me.LvCedulas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LvCedulas.CheckBoxes = True
        Me.LvCedulas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.LvCedulas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LvCedulas.FullRowSelect = True
        Me.LvCedulas.GridLines = True
        Me.LvCedulas.HoverSelection = True
        Me.LvCedulas.LargeImageList = Me.ImageList1
        Me.LvCedulas.Location = New System.Drawing.Point(16, 64)
        Me.LvCedulas.MultiSelect = False
        Me.LvCedulas.Name = "LvCedulas"
        Me.LvCedulas.Size = New System.Drawing.Size(264, 240)
        Me.LvCedulas.SmallImageList = Me.ImageList1
        Me.LvCedulas.TabIndex = 15
        Me.LvCedulas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Clave de la cédula"
        Me.ColumnHeader1.Width = 109
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Fecha de Movimiento"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Observaciones"
        Me.ColumnHeader3.Width = 200
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Fecha de Proceso"
        Me.ColumnHeader4.Width = 120
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Empty
        '
        'DGDetalles
        '
        Me.DGDetalles.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.DGDetalles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGDetalles.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGDetalles.BackgroundColor = System.Drawing.Color.LightGray
        Me.DGDetalles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGDetalles.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.DGDetalles.CaptionFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.DGDetalles.CaptionForeColor = System.Drawing.Color.MidnightBlue
        Me.DGDetalles.CaptionText = "Detalles de la Cédula"
        Me.DGDetalles.DataMember = ""
        Me.DGDetalles.FlatMode = True
        Me.DGDetalles.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.DGDetalles.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DGDetalles.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DGDetalles.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.DGDetalles.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.DGDetalles.HeaderFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGDetalles.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DGDetalles.LinkColor = System.Drawing.Color.Teal
        Me.DGDetalles.Location = New System.Drawing.Point(296, 56)
        Me.DGDetalles.Name = "DGDetalles"
        Me.DGDetalles.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.DGDetalles.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.DGDetalles.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.DGDetalles.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.DGDetalles.Size = New System.Drawing.Size(336, 248)
        Me.DGDetalles.TabIndex = 16
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DGDetalles
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2, Me.DataGridTextBoxColumn3, Me.DataGridTextBoxColumn4, Me.DataGridTextBoxColumn5})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "Tbl_Vehiculos"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "Número Económico"
        Me.DataGridTextBoxColumn1.MappingName = "No_Economico"
        Me.DataGridTextBoxColumn1.Width = 75
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "Modelo"
        Me.DataGridTextBoxColumn2.MappingName = "Modelo"
        Me.DataGridTextBoxColumn2.Width = 75
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.HeaderText = "Serie"
        Me.DataGridTextBoxColumn3.MappingName = "Serie"
        Me.DataGridTextBoxColumn3.Width = 75
        '
        'DataGridTextBoxColumn4
        '
        Me.DataGridTextBoxColumn4.Format = ""
        Me.DataGridTextBoxColumn4.FormatInfo = Nothing
        Me.DataGridTextBoxColumn4.HeaderText = "Marca"
        Me.DataGridTextBoxColumn4.MappingName = "Descripcion_Mar"
        Me.DataGridTextBoxColumn4.Width = 75
        '
        'DataGridTextBoxColumn5
        '
        Me.DataGridTextBoxColumn5.Format = ""
        Me.DataGridTextBoxColumn5.FormatInfo = Nothing
        Me.DataGridTextBoxColumn5.HeaderText = "Tipo"
        Me.DataGridTextBoxColumn5.MappingName = "Descripcion_Tipo"
        Me.DataGridTextBoxColumn5.Width = 75
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.DGDetalles
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn6, Me.DataGridTextBoxColumn7, Me.DataGridTextBoxColumn8, Me.DataGridTextBoxColumn9, Me.DataGridTextBoxColumn10})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "Tbl_RelacionBaja"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'DataGridTextBoxColumn6
        '
        Me.DataGridTextBoxColumn6.Format = ""
        Me.DataGridTextBoxColumn6.FormatInfo = Nothing
        Me.DataGridTextBoxColumn6.HeaderText = "Número Economico"
        Me.DataGridTextBoxColumn6.MappingName = "No_Economico"
        Me.DataGridTextBoxColumn6.Width = 75
        '
        'DataGridTextBoxColumn7
        '
        Me.DataGridTextBoxColumn7.Format = ""
        Me.DataGridTextBoxColumn7.FormatInfo = Nothing
        Me.DataGridTextBoxColumn7.HeaderText = "Modelo"
        Me.DataGridTextBoxColumn7.MappingName = "Modelo"
        Me.DataGridTextBoxColumn7.Width = 75
        '
        'DataGridTextBoxColumn8
        '
        Me.DataGridTextBoxColumn8.Format = ""
        Me.DataGridTextBoxColumn8.FormatInfo = Nothing
        Me.DataGridTextBoxColumn8.HeaderText = "Serie"
        Me.DataGridTextBoxColumn8.MappingName = "Serie"
        Me.DataGridTextBoxColumn8.Width = 75
        '
        'DataGridTextBoxColumn9
        '
        Me.DataGridTextBoxColumn9.Format = ""
        Me.DataGridTextBoxColumn9.FormatInfo = Nothing
        Me.DataGridTextBoxColumn9.HeaderText = "Marca"
        Me.DataGridTextBoxColumn9.MappingName = "Descripcion_Mar"
        Me.DataGridTextBoxColumn9.Width = 75
        '
        'DataGridTextBoxColumn10
        '
        Me.DataGridTextBoxColumn10.Format = ""
        Me.DataGridTextBoxColumn10.FormatInfo = Nothing
        Me.DataGridTextBoxColumn10.HeaderText = "Tipo"
        Me.DataGridTextBoxColumn10.MappingName = "Descripcion_Tipo"
        Me.DataGridTextBoxColumn10.Width = 75
        '
        'DataGridTableStyle3
        '
        Me.DataGridTableStyle3.DataGrid = Me.DGDetalles
        Me.DataGridTableStyle3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn11, Me.DataGridTextBoxColumn12, Me.DataGridTextBoxColumn13, Me.DataGridTextBoxColumn14, Me.DataGridTextBoxColumn15})
        Me.DataGridTableStyle3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle3.MappingName = "Tbl_RelacionTransferencia"
        Me.DataGridTableStyle3.ReadOnly = True
        Me.DGDetalles.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1, Me.DataGridTableStyle2, Me.DataGridTableStyle3})
        '
        'DataGridTextBoxColumn11
        '
        Me.DataGridTextBoxColumn11.Format = ""
        Me.DataGridTextBoxColumn11.FormatInfo = Nothing
        Me.DataGridTextBoxColumn11.HeaderText = "No. Económico"
        Me.DataGridTextBoxColumn11.MappingName = "No_Economico"
        Me.DataGridTextBoxColumn11.Width = 75
        '
        'DataGridTextBoxColumn12
        '
        Me.DataGridTextBoxColumn12.Format = ""
        Me.DataGridTextBoxColumn12.FormatInfo = Nothing
        Me.DataGridTextBoxColumn12.HeaderText = "Modelo"
        Me.DataGridTextBoxColumn12.MappingName = "Modelo"
        Me.DataGridTextBoxColumn12.Width = 75
        '
        'DataGridTextBoxColumn13
        '
        Me.DataGridTextBoxColumn13.Format = ""
        Me.DataGridTextBoxColumn13.FormatInfo = Nothing
        Me.DataGridTextBoxColumn13.HeaderText = "Serie"
        Me.DataGridTextBoxColumn13.MappingName = "Serie"
        Me.DataGridTextBoxColumn13.Width = 75
        '
        'DataGridTextBoxColumn14
        '
        Me.DataGridTextBoxColumn14.Format = ""
        Me.DataGridTextBoxColumn14.FormatInfo = Nothing
        Me.DataGridTextBoxColumn14.HeaderText = "Marca"
        Me.DataGridTextBoxColumn14.MappingName = "Descripcion_Mar"
        Me.DataGridTextBoxColumn14.Width = 75
        '
        'DataGridTextBoxColumn15
        '
        Me.DataGridTextBoxColumn15.Format = ""
        Me.DataGridTextBoxColumn15.FormatInfo = Nothing
        Me.DataGridTextBoxColumn15.HeaderText = "Tipo"
        Me.DataGridTextBoxColumn15.MappingName = "Descripcion_Tipo"
        Me.DataGridTextBoxColumn15.Width = 75
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuArchivo, Me.mnuVer, Me.mnuAyuda})
        '
        'mnuArchivo
        '
        Me.mnuArchivo.Index = 0
        Me.mnuArchivo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbrir, Me.mnuRefrescar, Me.mnuUsuario, Me.mnuActualizarVehiculos, Me.MenuItem11, Me.mnuOpciones, Me.MenuItem4, Me.mnuSalir})
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuAbrir
        '
        Me.mnuAbrir.Index = 0
        Me.mnuAbrir.Text = "Abrir Archivo de Base de Datos..."
        '
        'mnuRefrescar
        '
        Me.mnuRefrescar.Index = 1
        Me.mnuRefrescar.Text = "Refrescar Información"
        '
        'mnuUsuario
        '
        Me.mnuUsuario.Index = 2
        Me.mnuUsuario.Text = "Establecer Usuario y Contraseña..."
        '
        'mnuActualizarVehiculos
        '
        Me.mnuActualizarVehiculos.Index = 3
        Me.mnuActualizarVehiculos.Text = "Actualizar Datos de Vehículos"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 4
        Me.MenuItem11.Text = "-"
        '
        'mnuOpciones
        '
        Me.mnuOpciones.Index = 5
        Me.mnuOpciones.Text = "Opciones de Internet"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.Text = "-"
        '
        'mnuSalir
        '
        Me.mnuSalir.Index = 7
        Me.mnuSalir.Text = "&Salir"
        '
        'mnuVer
        '
        Me.mnuVer.Index = 1
        Me.mnuVer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTodas, Me.mnuPorEnviar, Me.mnuEnviadas, Me.mnuProcesadas, Me.mnuRechazadas, Me.MenuItem12, Me.mnuResguardos})
        Me.mnuVer.Text = "&Ver"
        '
        'mnuTodas
        '
        Me.mnuTodas.Checked = True
        Me.mnuTodas.Index = 0
        Me.mnuTodas.Text = "&Todas las Cédulas"
        '
        'mnuPorEnviar
        '
        Me.mnuPorEnviar.Index = 1
        Me.mnuPorEnviar.Text = "Cédulas Por E&nviar"
        '
        'mnuEnviadas
        '
        Me.mnuEnviadas.Index = 2
        Me.mnuEnviadas.Text = "Cédulas &Enviadas"
        Me.mnuEnviadas.Visible = False
        '
        'mnuProcesadas
        '
        Me.mnuProcesadas.Index = 3
        Me.mnuProcesadas.Text = "Cédulas &Procesadas"
        '
        'mnuRechazadas
        '
        Me.mnuRechazadas.Index = 4
        Me.mnuRechazadas.Text = "Cédulas Rechazadas"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 5
        Me.MenuItem12.Text = "-"
        '
        'mnuResguardos
        '
        Me.mnuResguardos.Index = 6
        Me.mnuResguardos.Text = "Transferencia de Resguardos"
        '
        'mnuAyuda
        '
        Me.mnuAyuda.Index = 2
        Me.mnuAyuda.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAcercaDe})
        Me.mnuAyuda.Text = "Ayuda"
        '
        'mnuAcercaDe
        '
        Me.mnuAcercaDe.Index = 0
        Me.mnuAcercaDe.Text = "Acerca de..."
        '
        'BtnAcuse
        '
        Me.BtnAcuse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAcuse.Enabled = False
        Me.BtnAcuse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAcuse.ImageIndex = 1
        Me.BtnAcuse.ImageList = Me.ImgButtons
        Me.BtnAcuse.Location = New System.Drawing.Point(16, 352)
        Me.BtnAcuse.Name = "BtnAcuse"
        Me.BtnAcuse.Size = New System.Drawing.Size(136, 32)
        Me.BtnAcuse.TabIndex = 19
        Me.BtnAcuse.Text = "Acuse de Recibo"
        '
        'ImgButtons
        '
        Me.ImgButtons.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgButtons.ImageStream = CType(resources.GetObject("ImgButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgButtons.TransparentColor = System.Drawing.Color.Magenta
        '
        'BtnActualizar
        '
        Me.BtnActualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnActualizar.Enabled = False
        Me.BtnActualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnActualizar.ImageIndex = 0
        Me.BtnActualizar.ImageList = Me.ImgButtons
        Me.BtnActualizar.Location = New System.Drawing.Point(160, 312)
        Me.BtnActualizar.Name = "BtnActualizar"
        Me.BtnActualizar.Size = New System.Drawing.Size(136, 32)
        Me.BtnActualizar.TabIndex = 18
        Me.BtnActualizar.Text = "Actualizar Estado"
        '
        'BtnEnviar
        '
        Me.BtnEnviar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnEnviar.Enabled = False
        Me.BtnEnviar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEnviar.ImageIndex = 0
        Me.BtnEnviar.ImageList = Me.ImageList1
        Me.BtnEnviar.Location = New System.Drawing.Point(16, 312)
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Size = New System.Drawing.Size(136, 32)
        Me.BtnEnviar.TabIndex = 17
        Me.BtnEnviar.Text = "Enviar"
        '
        'DGEnvio
        '
        Me.DGEnvio.DataMember = ""
        Me.DGEnvio.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGEnvio.Location = New System.Drawing.Point(296, 232)
        Me.DGEnvio.Name = "DGEnvio"
        Me.DGEnvio.Size = New System.Drawing.Size(344, 184)
        Me.DGEnvio.TabIndex = 20
        Me.DGEnvio.Visible = False
        '
        'Btn_RecupVehiculos
        '
        Me.Btn_RecupVehiculos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_RecupVehiculos.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Btn_RecupVehiculos.ImageIndex = 2
        Me.Btn_RecupVehiculos.ImageList = Me.ImgButtons
        Me.Btn_RecupVehiculos.Location = New System.Drawing.Point(160, 352)
        Me.Btn_RecupVehiculos.Name = "Btn_RecupVehiculos"
        Me.Btn_RecupVehiculos.Size = New System.Drawing.Size(136, 32)
        Me.Btn_RecupVehiculos.TabIndex = 21
        Me.Btn_RecupVehiculos.Text = "Recuperar Vehículos Transferidos"
        '
        'AdapVehiculos
        '
        Me.AdapVehiculos.DeleteCommand = Me.OleDbDeleteCommand1
        Me.AdapVehiculos.InsertCommand = Me.OleDbInsertCommand1
        Me.AdapVehiculos.SelectCommand = Me.OleDbSelectCommand1
        Me.AdapVehiculos.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Tmp_Vehiculos", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Color", "Color"), New System.Data.Common.DataColumnMapping("Cve_Area", "Cve_Area"), New System.Data.Common.DataColumnMapping("Cve_Capacidad", "Cve_Capacidad"), New System.Data.Common.DataColumnMapping("Cve_Clase", "Cve_Clase"), New System.Data.Common.DataColumnMapping("Cve_Linea", "Cve_Linea"), New System.Data.Common.DataColumnMapping("Cve_Marca", "Cve_Marca"), New System.Data.Common.DataColumnMapping("Cve_Municipio", "Cve_Municipio"), New System.Data.Common.DataColumnMapping("Cve_Proveedor", "Cve_Proveedor"), New System.Data.Common.DataColumnMapping("Cve_Tipo", "Cve_Tipo"), New System.Data.Common.DataColumnMapping("EstadoFisico", "EstadoFisico"), New System.Data.Common.DataColumnMapping("Factura", "Factura"), New System.Data.Common.DataColumnMapping("Fecha_Adq", "Fecha_Adq"), New System.Data.Common.DataColumnMapping("Fecha_Alta", "Fecha_Alta"), New System.Data.Common.DataColumnMapping("Fecha_Mov", "Fecha_Mov"), New System.Data.Common.DataColumnMapping("Historial", "Historial"), New System.Data.Common.DataColumnMapping("Id_Cedula", "Id_Cedula"), New System.Data.Common.DataColumnMapping("Id_Clasificacion", "Id_Clasificacion"), New System.Data.Common.DataColumnMapping("Importe_Adq", "Importe_Adq"), New System.Data.Common.DataColumnMapping("Modelo", "Modelo"), New System.Data.Common.DataColumnMapping("No_Economico", "No_Economico"), New System.Data.Common.DataColumnMapping("No_Requisicion", "No_Requisicion"), New System.Data.Common.DataColumnMapping("NoCilindros", "NoCilindros"), New System.Data.Common.DataColumnMapping("NoMotor", "NoMotor"), New System.Data.Common.DataColumnMapping("NoPuertas", "NoPuertas"), New System.Data.Common.DataColumnMapping("Observaciones", "Observaciones"), New System.Data.Common.DataColumnMapping("Pedido", "Pedido"), New System.Data.Common.DataColumnMapping("Placas", "Placas"), New System.Data.Common.DataColumnMapping("RF_Vehicular", "RF_Vehicular"), New System.Data.Common.DataColumnMapping("Serie", "Serie"), New System.Data.Common.DataColumnMapping("TipMov", "TipMov"), New System.Data.Common.DataColumnMapping("YearEjercicio", "YearEjercicio")})})
        Me.AdapVehiculos.UpdateCommand = Me.OleDbUpdateCommand1
        '
        'OleDbDeleteCommand1
        '
        Me.OleDbDeleteCommand1.CommandText = "DELETE FROM Tbl_Vehiculos WHERE (No_Economico = ?) AND (Color = ? OR ? IS NULL AN" & _
            "D Color IS NULL) AND (Cve_Area = ?) AND (Cve_Capacidad = ? OR ? IS NULL AND Cve_" & _
            "Capacidad IS NULL) AND (Cve_Clase = ? OR ? IS NULL AND Cve_Clase IS NULL) AND (C" & _
            "ve_Linea = ? OR ? IS NULL AND Cve_Linea IS NULL) AND (Cve_Marca = ?) AND (Cve_Mu" & _
            "nicipio = ? OR ? IS NULL AND Cve_Municipio IS NULL) AND (Cve_Proveedor = ? OR ? I" & _
            "S NULL AND Cve_Proveedor IS NULL) AND (Cve_Tipo = ? OR ? IS NULL AND Cve_Tipo IS " & _
            "NULL) AND (EstadoFisico = ? OR ? IS NULL AND EstadoFisico IS NULL) AND (Factura =" & _
            " ? OR ? IS NULL AND Factura IS NULL) AND (Fecha_Adq = ? OR ? IS NULL AND Fecha_Ad" & _
            "q IS NULL) AND (Fecha_Alta = ?) AND (Fecha_Mov = ?) AND (Id_Cedula = ?) AND (Id_C" & _
            "lasificacion = ? OR ? IS NULL AND Id_Clasificacion IS NULL) AND (Importe_Adq = ? " & _
            "OR ? IS NULL AND Importe_Adq IS NULL) AND (Modelo = ? OR ? IS NULL AND Modelo IS " & _
            "NULL) AND (NoCilindros = ? OR ? IS NULL AND NoCilindros IS NULL) AND (NoMotor = ?" & _
            " OR ? IS NULL AND NoMotor IS NULL) AND (NoPuertas = ? OR ? IS NULL AND NoPuertas " & _
            "IS NULL) AND (No_Requisicion = ? OR ? IS NULL AND No_Requisicion IS NULL) AND (Pe" & _
            "dido = ? OR ? IS NULL AND Pedido IS NULL) AND (Placas = ? OR ? IS NULL AND Placas" & _
            " IS NULL) AND (RF_Vehicular = ? OR ? IS NULL AND RF_Vehicular IS NULL) AND (Serie " & _
            "= ? OR ? IS NULL AND Serie IS NULL) AND (TipMov = ?) AND (YearEjercicio = ? OR ? " & _
            "IS NULL AND YearEjercicio IS NULL)"
        Me.OleDbDeleteCommand1.Connection = Me.OledbConnection
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_No_Economico", System.Data.OleDb.OleDbType.VarWChar, 11, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "No_Economico", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Color", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Color", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Color1", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Color", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Area", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Area", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Capacidad", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Capacidad", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Capacidad1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Capacidad", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Clase", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Clase", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Clase1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Clase", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Linea", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Linea", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Linea1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Linea", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Marca", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Marca", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Municipio", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Municipio", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Municipio1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Municipio", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Proveedor", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Proveedor", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Proveedor1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Proveedor", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Tipo", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Tipo", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Tipo1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Tipo", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_EstadoFisico", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "EstadoFisico", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_EstadoFisico1", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "EstadoFisico", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Factura", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Factura", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Factura1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Factura", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fecha_Adq", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fecha_Adq", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fecha_Adq1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fecha_Adq", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fecha_Alta", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fecha_Alta", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fecha_Mov", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fecha_Mov", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Id_Cedula", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Id_Cedula", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Id_Clasificacion", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Id_Clasificacion", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Id_Clasificacion1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Id_Clasificacion", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Importe_Adq", System.Data.OleDb.OleDbType.Currency, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Importe_Adq", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Importe_Adq1", System.Data.OleDb.OleDbType.Currency, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Importe_Adq", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Modelo", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Modelo", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Modelo1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Modelo", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoCilindros", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoCilindros", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoCilindros1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoCilindros", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoMotor", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoMotor", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoMotor1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoMotor", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoPuertas", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoPuertas", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoPuertas1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoPuertas", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_No_Requisicion", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "No_Requisicion", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_No_Requisicion1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "No_Requisicion", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pedido", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pedido", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pedido1", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pedido", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Placas", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Placas", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Placas1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Placas", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_RF_Vehicular", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "RF_Vehicular", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_RF_Vehicular1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "RF_Vehicular", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Serie", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Serie", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Serie1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Serie", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TipMov", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TipMov", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_YearEjercicio", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "YearEjercicio", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_YearEjercicio1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "YearEjercicio", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = "INSERT INTO Tmp_Vehiculos(Color, Cve_Area, Cve_Capacidad, Cve_Clase, Cve_Linea, C" & _
            "ve_Marca, Cve_Municipio, Cve_Proveedor, Cve_Tipo, EstadoFisico, Factura, Fecha_Ad" & _
            "q, Fecha_Alta, Fecha_Mov, Historial, Id_Cedula, Id_Clasificacion, Importe_Adq, Mo" & _
            "delo, No_Economico, No_Requisicion, NoCilindros, NoMotor, NoPuertas, Observacione" & _
            "s, Pedido, Placas, RF_Vehicular, Serie, TipMov, YearEjercicio) VALUES (?, ?, ?, ?" & _
            ", ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand1.Connection = Me.OledbConnection
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Color", System.Data.OleDb.OleDbType.VarWChar, 15, "Color"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Area", System.Data.OleDb.OleDbType.VarWChar, 15, "Cve_Area"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Capacidad", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "Cve_Capacidad"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Clase", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Clase"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Linea", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Linea"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Marca", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Marca"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Municipio", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Municipio"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Proveedor", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Proveedor"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Tipo", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Tipo"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("EstadoFisico", System.Data.OleDb.OleDbType.VarWChar, 1, "EstadoFisico"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Factura", System.Data.OleDb.OleDbType.VarWChar, 50, "Factura"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fecha_Adq", System.Data.OleDb.OleDbType.DBDate, 0, "Fecha_Adq"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fecha_Alta", System.Data.OleDb.OleDbType.DBDate, 0, "Fecha_Alta"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fecha_Mov", System.Data.OleDb.OleDbType.DBDate, 0, "Fecha_Mov"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Historial", System.Data.OleDb.OleDbType.VarWChar, 0, "Historial"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Id_Cedula", System.Data.OleDb.OleDbType.VarWChar, 15, "Id_Cedula"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Id_Clasificacion", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "Id_Clasificacion"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Importe_Adq", System.Data.OleDb.OleDbType.Currency, 0, "Importe_Adq"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Modelo", System.Data.OleDb.OleDbType.SmallInt, 0, "Modelo"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("No_Economico", System.Data.OleDb.OleDbType.VarWChar, 11, "No_Economico"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("No_Requisicion", System.Data.OleDb.OleDbType.VarWChar, 20, "No_Requisicion"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("NoCilindros", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "NoCilindros"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("NoMotor", System.Data.OleDb.OleDbType.VarWChar, 30, "NoMotor"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("NoPuertas", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "NoPuertas"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Observaciones", System.Data.OleDb.OleDbType.VarWChar, 0, "Observaciones"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Pedido", System.Data.OleDb.OleDbType.VarWChar, 15, "Pedido"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Placas", System.Data.OleDb.OleDbType.VarWChar, 10, "Placas"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("RF_Vehicular", System.Data.OleDb.OleDbType.VarWChar, 10, "RF_Vehicular"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Serie", System.Data.OleDb.OleDbType.VarWChar, 30, "Serie"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("TipMov", System.Data.OleDb.OleDbType.VarWChar, 1, "TipMov"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("YearEjercicio", System.Data.OleDb.OleDbType.SmallInt, 0, "YearEjercicio"))
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT Color, Cve_Area, Cve_Capacidad, Cve_Clase, Cve_Linea, Cve_Marca, Cve_Munic" & _
            "ipio, Cve_Proveedor, Cve_Tipo, EstadoFisico, Factura, Fecha_Adq, Fecha_Alta, Fech" & _
            "a_Mov, Historial, Id_Cedula, Id_Clasificacion, Importe_Adq, Modelo, No_Economico," & _
            " No_Requisicion, NoCilindros, NoMotor, NoPuertas, Observaciones, Pedido, Placas, " & _
            "RF_Vehicular, Serie, TipMov, YearEjercicio FROM Tbl_Vehiculos"
        Me.OleDbSelectCommand1.Connection = Me.OledbConnection
        '
        'OleDbUpdateCommand1
        '
        Me.OleDbUpdateCommand1.CommandText = "UPDATE Tbl_Vehiculos SET Color = ?, Cve_Area = ?, Cve_Capacidad = ?, Cve_Clase = " & _
            "?, Cve_Linea = ?, Cve_Marca = ?, Cve_Municipio = ?, Cve_Proveedor = ?, Cve_Tipo =" & _
            " ?, EstadoFisico = ?, Factura = ?, Fecha_Adq = ?, Fecha_Alta = ?, Fecha_Mov = ?, " & _
            "Historial = ?, Id_Cedula = ?, Id_Clasificacion = ?, Importe_Adq = ?, Modelo = ?, " & _
            "No_Economico = ?, No_Requisicion = ?, NoCilindros = ?, NoMotor = ?, NoPuertas = ?" & _
            ", Observaciones = ?, Pedido = ?, Placas = ?, RF_Vehicular = ?, Serie = ?, TipMov" & _
            " = ?, YearEjercicio = ? WHERE (No_Economico = ?) AND (Color = ? OR ? IS NULL AND" & _
            " Color IS NULL) AND (Cve_Area = ?) AND (Cve_Capacidad = ? OR ? IS NULL AND Cve_Ca" & _
            "pacidad IS NULL) AND (Cve_Clase = ? OR ? IS NULL AND Cve_Clase IS NULL) AND (Cve_" & _
            "Linea = ? OR ? IS NULL AND Cve_Linea IS NULL) AND (Cve_Marca = ?) AND (Cve_Munici" & _
            "pio = ? OR ? IS NULL AND Cve_Municipio IS NULL) AND (Cve_Proveedor = ? OR ? IS NU" & _
            "LL AND Cve_Proveedor IS NULL) AND (Cve_Tipo = ? OR ? IS NULL AND Cve_Tipo IS NULL" & _
            ") AND (EstadoFisico = ? OR ? IS NULL AND EstadoFisico IS NULL) AND (Factura = ? O" & _
            "R ? IS NULL AND Factura IS NULL) AND (Fecha_Adq = ? OR ? IS NULL AND Fecha_Adq IS" & _
            " NULL) AND (Fecha_Alta = ?) AND (Fecha_Mov = ?) AND (Id_Cedula = ?) AND (Id_Clasi" & _
            "ficacion = ? OR ? IS NULL AND Id_Clasificacion IS NULL) AND (Importe_Adq = ? OR ?" & _
            " IS NULL AND Importe_Adq IS NULL) AND (Modelo = ? OR ? IS NULL AND Modelo IS NULL" & _
            ") AND (NoCilindros = ? OR ? IS NULL AND NoCilindros IS NULL) AND (NoMotor = ? OR " & _
            "? IS NULL AND NoMotor IS NULL) AND (NoPuertas = ? OR ? IS NULL AND NoPuertas IS N" & _
            "ULL) AND (No_Requisicion = ? OR ? IS NULL AND No_Requisicion IS NULL) AND (Pedido" & _
            " = ? OR ? IS NULL AND Pedido IS NULL) AND (Placas = ? OR ? IS NULL AND Placas IS " & _
            "NULL) AND (RF_Vehicular = ? OR ? IS NULL AND RF_Vehicular IS NULL) AND (Serie = ?" & _
            " OR ? IS NULL AND Serie IS NULL) AND (TipMov = ?) AND (YearEjercicio = ? OR ? IS " & _
            "NULL AND YearEjercicio IS NULL)"
        Me.OleDbUpdateCommand1.Connection = Me.OledbConnection
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Color", System.Data.OleDb.OleDbType.VarWChar, 15, "Color"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Area", System.Data.OleDb.OleDbType.VarWChar, 15, "Cve_Area"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Capacidad", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "Cve_Capacidad"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Clase", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Clase"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Linea", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Linea"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Marca", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Marca"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Municipio", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Municipio"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Proveedor", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Proveedor"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Cve_Tipo", System.Data.OleDb.OleDbType.SmallInt, 0, "Cve_Tipo"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("EstadoFisico", System.Data.OleDb.OleDbType.VarWChar, 1, "EstadoFisico"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Factura", System.Data.OleDb.OleDbType.VarWChar, 50, "Factura"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fecha_Adq", System.Data.OleDb.OleDbType.DBDate, 0, "Fecha_Adq"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fecha_Alta", System.Data.OleDb.OleDbType.DBDate, 0, "Fecha_Alta"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fecha_Mov", System.Data.OleDb.OleDbType.DBDate, 0, "Fecha_Mov"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Historial", System.Data.OleDb.OleDbType.VarWChar, 0, "Historial"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Id_Cedula", System.Data.OleDb.OleDbType.VarWChar, 15, "Id_Cedula"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Id_Clasificacion", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "Id_Clasificacion"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Importe_Adq", System.Data.OleDb.OleDbType.Currency, 0, "Importe_Adq"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Modelo", System.Data.OleDb.OleDbType.SmallInt, 0, "Modelo"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("No_Economico", System.Data.OleDb.OleDbType.VarWChar, 11, "No_Economico"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("No_Requisicion", System.Data.OleDb.OleDbType.VarWChar, 20, "No_Requisicion"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("NoCilindros", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "NoCilindros"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("NoMotor", System.Data.OleDb.OleDbType.VarWChar, 30, "NoMotor"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("NoPuertas", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "NoPuertas"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Observaciones", System.Data.OleDb.OleDbType.VarWChar, 0, "Observaciones"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Pedido", System.Data.OleDb.OleDbType.VarWChar, 15, "Pedido"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Placas", System.Data.OleDb.OleDbType.VarWChar, 10, "Placas"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("RF_Vehicular", System.Data.OleDb.OleDbType.VarWChar, 10, "RF_Vehicular"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Serie", System.Data.OleDb.OleDbType.VarWChar, 30, "Serie"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("TipMov", System.Data.OleDb.OleDbType.VarWChar, 1, "TipMov"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("YearEjercicio", System.Data.OleDb.OleDbType.SmallInt, 0, "YearEjercicio"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_No_Economico", System.Data.OleDb.OleDbType.VarWChar, 11, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "No_Economico", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Color", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Color", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Color1", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Color", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Area", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Area", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Capacidad", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Capacidad", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Capacidad1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Capacidad", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Clase", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Clase", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Clase1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Clase", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Linea", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Linea", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Linea1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Linea", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Marca", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Marca", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Municipio", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Municipio", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Municipio1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Municipio", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Proveedor", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Proveedor", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Proveedor1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Proveedor", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Tipo", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Tipo", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Cve_Tipo1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Cve_Tipo", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_EstadoFisico", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "EstadoFisico", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_EstadoFisico1", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "EstadoFisico", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Factura", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Factura", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Factura1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Factura", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fecha_Adq", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fecha_Adq", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fecha_Adq1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fecha_Adq", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fecha_Alta", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fecha_Alta", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fecha_Mov", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fecha_Mov", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Id_Cedula", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Id_Cedula", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Id_Clasificacion", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Id_Clasificacion", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Id_Clasificacion1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Id_Clasificacion", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Importe_Adq", System.Data.OleDb.OleDbType.Currency, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Importe_Adq", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Importe_Adq1", System.Data.OleDb.OleDbType.Currency, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Importe_Adq", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Modelo", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Modelo", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Modelo1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Modelo", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoCilindros", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoCilindros", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoCilindros1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoCilindros", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoMotor", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoMotor", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoMotor1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoMotor", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoPuertas", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoPuertas", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NoPuertas1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NoPuertas", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_No_Requisicion", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "No_Requisicion", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_No_Requisicion1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "No_Requisicion", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pedido", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pedido", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pedido1", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pedido", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Placas", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Placas", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Placas1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Placas", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_RF_Vehicular", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "RF_Vehicular", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_RF_Vehicular1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "RF_Vehicular", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Serie", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Serie", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Serie1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Serie", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TipMov", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TipMov", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_YearEjercicio", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "YearEjercicio", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_YearEjercicio1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "YearEjercicio", System.Data.DataRowVersion.Original, Nothing))
        '
        'BtnReciboCriptografico
        '
        Me.BtnReciboCriptografico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnReciboCriptografico.Enabled = False
        Me.BtnReciboCriptografico.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtnReciboCriptografico.ImageIndex = 1
        Me.BtnReciboCriptografico.Location = New System.Drawing.Point(496, 352)
        Me.BtnReciboCriptografico.Name = "BtnReciboCriptografico"
        Me.BtnReciboCriptografico.Size = New System.Drawing.Size(136, 32)
        Me.BtnReciboCriptografico.TabIndex = 22
        Me.BtnReciboCriptografico.Text = "  Ver Recibo Criptografico"
        Me.BtnReciboCriptografico.Visible = False
        '
        'BtnCertificado
        '
        Me.BtnCertificado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCertificado.Enabled = False
        Me.BtnCertificado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCertificado.ImageIndex = 0
        Me.BtnCertificado.Location = New System.Drawing.Point(344, 352)
        Me.BtnCertificado.Name = "BtnCertificado"
        Me.BtnCertificado.Size = New System.Drawing.Size(136, 32)
        Me.BtnCertificado.TabIndex = 23
        Me.BtnCertificado.Text = "Ver Certificado de la  Firma"
        Me.BtnCertificado.Visible = False
        '
        'Btn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 385)
        Me.Controls.Add(Me.BtnCertificado)
        Me.Controls.Add(Me.BtnReciboCriptografico)
        Me.Controls.Add(Me.Btn_RecupVehiculos)
        Me.Controls.Add(Me.BtnAcuse)
        Me.Controls.Add(Me.BtnActualizar)
        Me.Controls.Add(Me.BtnEnviar)
        Me.Controls.Add(Me.DGDetalles)
        Me.Controls.Add(Me.LvCedulas)
        Me.Controls.Add(Me.CmbYearEjercicio)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GrpOpciones)
        Me.Controls.Add(Me.DGEnvio)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "Btn"
        Me.Text = "Transferencia de Información Sistema de Vehículos"
        Me.GrpOpciones.ResumeLayout(False)
        CType(Me.DGDetalles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGEnvio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
