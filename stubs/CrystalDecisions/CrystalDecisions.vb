' Sustituto simple de Crystal Reports, un motor de reportes para Windows que ningún registro de
' paquetes sirve y que no se reconstruye aquí. No lee ni dibuja el archivo .rpt: su visor muestra,
' como texto, el reporte que se le dio y la fórmula de selección de registros. Sólo tiene los
' miembros que llama FormVisor y los tres espacios de nombres que importa Btn.Designer.vb.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Implements CrystalDecisions.ReportSource.IReportSource

        Private Archivo As String

        Public Sub Load(ByVal filename As String)
            Archivo = filename
        End Sub

        Public ReadOnly Property FileName() As String Implements CrystalDecisions.ReportSource.IReportSource.FileName
            Get
                Return Archivo
            End Get
        End Property
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    ''' <summary>Lo que el visor sabe del reporte que muestra.</summary>
    Public Interface IReportSource
        ReadOnly Property FileName() As String
    End Interface

End Namespace

Namespace CrystalDecisions.Shared

    Public Module TextoDelReporte
        ''' <summary>El texto con que el visor presenta un reporte y su fórmula de selección.</summary>
        Public Function Componer(ByVal Reporte As CrystalDecisions.ReportSource.IReportSource, ByVal Formula As String) As String
            Dim Texto As String = "Reporte: "
            If Not Reporte Is Nothing Then Texto = Texto & Reporte.FileName
            Return Texto & vbCrLf & "Fórmula de selección: " & Formula
        End Function
    End Module

End Namespace

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>Visor que muestra como texto el reporte dado y su fórmula de selección.</summary>
    Public Class CrystalReportViewer
        Inherits TextBox

        Private Reporte As Object
        Private Formula As String

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
        End Sub

        Public Property ReportSource() As Object
            Get
                Return Reporte
            End Get
            Set(ByVal Value As Object)
                Reporte = Value
                Text = CrystalDecisions.Shared.Componer(Reporte, Formula)
            End Set
        End Property

        Public Property SelectionFormula() As String
            Get
                Return Formula
            End Get
            Set(ByVal Value As String)
                Formula = Value
                Text = CrystalDecisions.Shared.Componer(Reporte, Formula)
            End Set
        End Property
    End Class

End Namespace
