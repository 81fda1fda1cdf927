' Main window that lists the cédula records of one kind (altas, bajas or transferencias) for a
' chosen year and status, and shows the vehicles those records cover. On load the saved database
' path is read, CargarBaseDeDatos builds the Jet connection string and fills the year list, and
' Inicializar runs two parameterized queries that fill LvCedulas and DGDetalles. The Abrir,
' Refrescar and Ver menus all re-enter this chain at one of those two steps. Path, Pwd,
' CadenaDeConexion and AnioActual are shared state that these methods set and read, so AnioActual
' and Path must be assigned before CargarBaseDeDatos runs.
Imports System.Data.OleDb

Partial Public Class Btn
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'This call is required by the Windows Form Designer.
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' Btn.resx no trae las imágenes de las listas; los botones toman imágenes en blanco.
        ImageList1.Images.Add(New Bitmap(16, 16))
        ' ImgButtons gets three placeholder images so that indices 0 to 2 exist, and ImageList1
        ' gets one so that index 0 exists.
        ImgButtons.Images.AddRange(New Image() {New Bitmap(16, 16), New Bitmap(16, 16), New Bitmap(16, 16)})
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are released only on an explicit dispose, never during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnEnviar As Button
    Friend WithEvents mnuActualizarVehiculos As MenuItem
    Friend WithEvents mnuResguardos As MenuItem
    Friend WithEvents OFDAbrirArchivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem12 As MenuItem
    Friend WithEvents BtnCertificado As Button
    Friend WithEvents BtnReciboCriptografico As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ImgButtons As ImageList
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents GrpOpciones As System.Windows.Forms.GroupBox
    Friend WithEvents RbCedulaTransferencia As RadioButton
    Friend WithEvents RbCedulaBajas As RadioButton
    Friend WithEvents OledbConnection As OleDbConnection
    Friend WithEvents RbCedulaAltas As RadioButton
    Friend WithEvents CmbYearEjercicio As ComboBox
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents DGDetalles As DataGrid
    Friend WithEvents LvCedulas As ListView
    Friend WithEvents TtipEstados As ToolTip
    Friend WithEvents MainMenu1 As MainMenu
    Friend WithEvents mnuArchivo As MenuItem
    Friend WithEvents OleDbDeleteCommand1 As OleDbCommand
    Friend WithEvents mnuAbrir As MenuItem
    Friend WithEvents mnuRefrescar As MenuItem
    Friend WithEvents mnuUsuario As MenuItem
    Friend WithEvents MenuItem11 As MenuItem
    Friend WithEvents mnuOpciones As MenuItem
    Friend WithEvents MenuItem4 As MenuItem
    Friend WithEvents mnuSalir As MenuItem
    Friend WithEvents OleDbUpdateCommand1 As OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As OleDbCommand
    Friend WithEvents OleDbSelectCommand1 As OleDbCommand
    Friend WithEvents mnuVer As MenuItem
    Friend WithEvents AdapVehiculos As OleDbDataAdapter
    Friend WithEvents mnuTodas As MenuItem
    Friend WithEvents mnuPorEnviar As MenuItem
    Friend WithEvents mnuEnviadas As MenuItem
    Friend WithEvents mnuProcesadas As MenuItem
    Friend WithEvents mnuRechazadas As MenuItem
    Friend WithEvents mnuAyuda As MenuItem
    Friend WithEvents mnuAcercaDe As MenuItem
    Friend WithEvents DGEnvio As DataGrid
    Friend WithEvents DataGridTextBoxColumn5 As DataGridTextBoxColumn
    Friend WithEvents BtnAcuse As Button
    Friend WithEvents DataGridTableStyle1 As DataGridTableStyle
    Friend WithEvents BtnActualizar As Button
    Friend WithEvents DataGridTextBoxColumn1 As DataGridTextBoxColumn
    Friend WithEvents Btn_RecupVehiculos As Button
    Friend WithEvents DataGridTableStyle2 As DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn2 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn6 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn3 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn7 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn4 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn8 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn9 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn10 As DataGridTextBoxColumn
    Friend WithEvents DataGridTableStyle3 As DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn11 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn12 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn15 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn13 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn14 As DataGridTextBoxColumn
#End Region


#Region " Declaraciones "
    Public Login As New loginForm

    Private ProxyHost As String
    Private ProxyPort As Integer
    ''' <summary>
    ''' Holds the vehicle rows bound to DGDetalles; Inicializar replaces it with a new DataSet on
    ''' each call.
    ''' </summary>
    Private DstCedulas As DataSet
    Public CheckCount As Integer


#End Region


    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for dialogs such as OFDAbrirArchivo.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Btn)
    End Sub

#Region " Conexión y Llenado de la Lista "

    ''' <summary>
    ''' Abre una conexión nueva sobre la base de datos de Path con la cadena CadenaDeConexion.
    ''' </summary>
    Public Function AbrirConexion() As OleDbConnection
        ' The caller owns the returned open connection and must close it, as Inicializar does
        ' after its two fills.
        Dim Conexion As New OleDbConnection(CadenaDeConexion)
        Conexion.Open()
        Return Conexion
    End Function

    Private Sub Btn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must be set before CargarBaseDeDatos, which selects this year in the combo.
        AnioActual = Year(Now)
        ' La última base de datos abierta queda guardada en la configuración del programa.
        Path = GetSetting(Application.ProductName, "Configuración", "Path", "")
        CargarBaseDeDatos()
    End Sub

    ''' <summary>
    ''' Arma la cadena de conexión de Path y Pwd, lista los ejercicios que tienen cédulas, elige el
    ''' actual si está entre ellos y llena la lista.
    ''' </summary>
    Private Sub CargarBaseDeDatos()
        ' Built even when Path is empty, so the designer connection always carries the current
        ' string.
        CadenaDeConexion = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path & ";Jet OLEDB:Database Password=" & Pwd
        OledbConnection.ConnectionString = CadenaDeConexion
        CmbYearEjercicio.Items.Clear()
        If Path <> "" Then
            Dim Ejercicios As New DataTable
            ' UNION drops repeated years across the three tables, and ORDER BY 1 sorts them
            ' ascending. Fill opens and closes the closed connection by itself.
            Dim AdapEjercicios As New OleDbDataAdapter("SELECT YearGenerado FROM Tbl_CedulaAlta UNION SELECT YearGenerado FROM Tbl_CedulaBaja UNION SELECT YearGenerado FROM Tbl_CedulaTransferencia ORDER BY 1", OledbConnection)
            AdapEjercicios.Fill(Ejercicios)
            For Each Fila As DataRow In Ejercicios.Rows
                CmbYearEjercicio.Items.Add(CStr(Fila(0)))
            Next
            ' When the current year has no cédulas, IndexOf returns -1 and the combo is left with
            ' no selection; Inicializar then falls back to AnioActual.
            CmbYearEjercicio.SelectedIndex = CmbYearEjercicio.Items.IndexOf(CStr(AnioActual))
        End If
        Inicializar()
    End Sub

    ''' <summary>
    ''' Llena LvCedulas con las cédulas del tipo y del ejercicio elegidos, en la vista del menú Ver,
    ''' y DGDetalles con los vehículos de esas cédulas.
    ''' </summary>
    Public Sub Inicializar()
        Dim Tabla, TablaDetalle, Relacion, Status, StrCondicion, StrSQL, StrDetalle As String
        LvCedulas.Items.Clear()
        If Path = "" Then Exit Sub
        If RbCedulaBajas.Checked Then
            Tabla = "Tbl_CedulaBaja"
            TablaDetalle = "Tbl_RelacionBaja"
        ElseIf RbCedulaTransferencia.Checked Then
            Tabla = "Tbl_CedulaTransferencia"
            TablaDetalle = "Tbl_RelacionTransferencia"
        Else
            Tabla = "Tbl_CedulaAlta"
            TablaDetalle = "Tbl_Vehiculos"
        End If
        ' Todas no filtra por Status.
        Status = ""
        ' The checks are independent, so if several were checked the last one would win;
        ' mnuVista_Click keeps exactly one checked.
        If mnuPorEnviar.Checked Then Status = "S"
        If mnuEnviadas.Checked Then Status = "E"
        If mnuProcesadas.Checked Then Status = "P"
        If mnuRechazadas.Checked Then Status = "R"
        ' OleDb binds "?" placeholders by position, not by name, so parameters must be added in
        ' this order: year first, then status.
        StrCondicion = " WHERE YearGenerado = ?"
        If Status <> "" Then StrCondicion = StrCondicion & " AND Status = ?"
        StrSQL = "SELECT Id_Cedula, Fecha_Mov, Observaciones, Fecha_Proceso FROM " & Tabla & StrCondicion & " ORDER BY Id_Cedula"
        ' Las altas llevan sus vehículos en Tbl_Vehiculos; bajas y transferencias, en su relación.
        If TablaDetalle = "Tbl_Vehiculos" Then
            Relacion = "V"
            StrDetalle = "(Tbl_Vehiculos AS V"
        Else
            Relacion = "R"
            ' Jet needs each join pair wrapped in parentheses. For bajas this gives
            ' "((Tbl_RelacionBaja AS R INNER JOIN Tbl_Vehiculos AS V ...) LEFT JOIN cat_marca ...)
            ' LEFT JOIN cat_tipo ...", and for altas "(Tbl_Vehiculos AS V LEFT JOIN cat_marca ...)
            ' LEFT JOIN cat_tipo ...".
            StrDetalle = "((" & TablaDetalle & " AS R INNER JOIN Tbl_Vehiculos AS V ON R.No_Economico = V.No_Economico)"
        End If
        ' The LEFT JOINs keep vehicles that have no brand or type, whose descriptions come back
        ' null. The subquery reuses StrCondicion, so the detail query has the same placeholders as
        ' the cédula query.
        StrDetalle = "SELECT V.No_Economico, V.Modelo, V.Serie, M.Descripcion_Mar, T.Descripcion_Tipo FROM " & StrDetalle & _
            " LEFT JOIN cat_marca AS M ON V.Cve_Marca = M.Cve_Marca) LEFT JOIN cat_tipo AS T ON V.Cve_Tipo = T.Cve_Tipo" & _
            " WHERE " & Relacion & ".Id_Cedula IN (SELECT Id_Cedula FROM " & Tabla & StrCondicion & ")"

        Dim Ejercicio As Integer = AnioActual
        If CmbYearEjercicio.Text <> "" Then Ejercicio = CInt(CmbYearEjercicio.Text)
        Dim Conexion As OleDbConnection = AbrirConexion()
        Dim AdapCedulas As New OleDbDataAdapter(StrSQL, Conexion)
        Dim AdapDetalles As New OleDbDataAdapter(StrDetalle, Conexion)
        ' Both commands get identical parameters because both SQL strings end in the same
        ' condition. For example, Bajas with Enviadas in year 2020 binds 2020 and "E" to each.
        For Each Comando As OleDbCommand In New OleDbCommand() {AdapCedulas.SelectCommand, AdapDetalles.SelectCommand}
            Comando.Parameters.Add("YearGenerado", Ejercicio)
            If Status <> "" Then Comando.Parameters.Add("Status", Status)
        Next
        Dim Cedulas As New DataTable
        AdapCedulas.Fill(Cedulas)
        DstCedulas = New DataSet
        ' The table is named after the detail table, and SetDataBinding below uses that name to
        ' find it.
        AdapDetalles.Fill(DstCedulas, TablaDetalle)
        Conexion.Close()

        For Each Fila As DataRow In Cedulas.Rows
            ' Only Id_Cedula goes through CStr; the other columns use ToString, so a null date or
            ' observation shows as empty text.
            Dim Elemento As New ListViewItem(CStr(Fila("Id_Cedula")))
            Elemento.SubItems.Add(Fila("Fecha_Mov").ToString())
            Elemento.SubItems.Add(Fila("Observaciones").ToString())
            Elemento.SubItems.Add(Fila("Fecha_Proceso").ToString())
            LvCedulas.Items.Add(Elemento)
        Next
        DGDetalles.SetDataBinding(DstCedulas, TablaDetalle)
        ' Sending is offered only in the Por enviar and Rechazadas views, updating only in Todas
        ' and Enviadas, and the acknowledgement only in Procesadas. When Path is empty the method
        ' exits earlier and these states stay as they were.
        BtnEnviar.Enabled = mnuPorEnviar.Checked Or mnuRechazadas.Checked
        BtnActualizar.Enabled = mnuTodas.Checked Or mnuEnviadas.Checked
        BtnAcuse.Enabled = mnuProcesadas.Checked
    End Sub

#End Region

#Region " Menús "

    Private Sub mnuAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbrir.Click
        If OFDAbrirArchivo.ShowDialog() = DialogResult.OK Then
            Path = OFDAbrirArchivo.FileName
            ' Saved before loading, so the next start reopens this file through Btn_Load.
            SaveSetting(Application.ProductName, "Configuración", "Path", Path)
            CargarBaseDeDatos()
        End If
    End Sub

    Private Sub mnuRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefrescar.Click
        Inicializar()
    End Sub

    Private Sub mnuOpciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpciones.Click
        ' Shown modally; the list is not reloaded afterwards, so Refrescar is needed to see any
        ' effect.
        Dim FrmConf As New FrmConfiguracion
        FrmConf.ShowDialog()
    End Sub

    Private Sub mnuAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAcercaDe.Click
        MsgBox(Application.ProductName & vbCrLf & "Versión " & Application.ProductVersion, MsgBoxStyle.Information, "Acerca de...")
    End Sub

    ''' <summary>
    ''' Las cinco vistas del menú Ver: queda marcada la elegida y se vuelve a llenar la lista.
    ''' </summary>
    Private Sub mnuVista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTodas.Click, mnuPorEnviar.Click, mnuEnviadas.Click, mnuProcesadas.Click, mnuRechazadas.Click
        ' Only the clicked item ends up checked, which makes the five items behave like radio
        ' options. Inicializar reads these checks to pick the Status filter.
        For Each Opcion As MenuItem In New MenuItem() {mnuTodas, mnuPorEnviar, mnuEnviadas, mnuProcesadas, mnuRechazadas}
            Opcion.Checked = Opcion Is sender
        Next
        Inicializar()
    End Sub

#End Region

End Class
