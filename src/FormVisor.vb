Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Visor de Crystal Reports: muestra el reporte Archivo & ".rpt" de la carpeta del programa con
''' SelectionFormula como fórmula de selección de registros.
''' </summary>
Public Class FormVisor
    Inherits System.Windows.Forms.Form

    Public Archivo As String
    Public SelectionFormula As String
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.CrystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Name = "FormVisor"
        Me.Text = "Visor de Reportes"
    End Sub

    ''' <summary>
    ''' Load runs on the first Show, so callers must set Archivo and SelectionFormula before showing
    ''' the form, as BtnReciboCriptografico_Click does.
    ''' </summary>
    Private Sub FormVisor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Reporte As New ReportDocument
        ' For example, Archivo "ReciboElectronico" loads ReciboElectronico.rpt from the program's
        ' folder.
        Reporte.Load(Application.StartupPath & "\" & Archivo & ".rpt")
        CrystalReportViewer1.ReportSource = Reporte
        CrystalReportViewer1.SelectionFormula = SelectionFormula
    End Sub
End Class
