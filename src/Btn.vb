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
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched then.
        If disposing Then
            ' The designer creates the container only when some component needs it, so it can be
            ' Nothing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form disposes its child controls, so this call must run on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these fields; assigning a new object moves the
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents BtnEnviar As Button
    Friend WithEvents MenuItem14 As MenuItem
    Friend WithEvents MenuItem13 As MenuItem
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
    Friend WithEvents MenuItem1 As MenuItem
    Friend WithEvents OleDbDeleteCommand1 As OleDbCommand
    Friend WithEvents MenuItem3 As MenuItem
    Friend WithEvents MenuItem8 As MenuItem
    Friend WithEvents MenuItem9 As MenuItem
    Friend WithEvents MenuItem11 As MenuItem
    Friend WithEvents MenuItem10 As MenuItem
    Friend WithEvents MenuItem4 As MenuItem
    Friend WithEvents MenuItem7 As MenuItem
    Friend WithEvents OleDbUpdateCommand1 As OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As OleDbCommand
    Friend WithEvents OleDbSelectCommand1 As OleDbCommand
    Friend WithEvents MenuItem2 As MenuItem
    Friend WithEvents AdapVehiculos As OleDbDataAdapter
    Friend WithEvents mnuTodas As MenuItem
    Friend WithEvents mnuPorEnviar As MenuItem
    Friend WithEvents mnuEnviadas As MenuItem
    Friend WithEvents mnuProcesadas As MenuItem
    Friend WithEvents mnuRechazadas As MenuItem
    Friend WithEvents MenuItem5 As MenuItem
    Friend WithEvents MenuItem6 As MenuItem
    Friend WithEvents DataGrid1 As DataGrid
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
    ''' <summary>
    ''' This runs as a field initializer, so a loginForm is built every time this form is
    ''' constructed, before InitializeComponent, whether or not it is ever shown.
    ''' </summary>
    Public Login As New loginForm

    Private ProxyHost As String
    Private ProxyPort As Integer
    ''' <summary>
    ''' This stays Nothing until it is assigned, so readers must check before use.
    ''' </summary>
    Private DstCedulas As DataSet
    Public CheckCount As Integer


#End Region


    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment; without it the OpenFileDialog and other
    ''' COM-based dialogs fail when shown.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Blocks until this form closes, and closing it ends the message loop and the program.
        Application.Run(New Btn)
    End Sub

End Class
