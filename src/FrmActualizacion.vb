Imports System.Data.OleDb

''' <summary>
''' Muestra los vehículos de la base de datos abierta y los envía al servicio de Altas para que
''' actualice sus datos.
''' </summary>
Public Class FrmActualizacion
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGVehiculos As DataGrid
    Friend WithEvents BtnEnviar As Button
    ''' <summary>
    ''' Filled once on Load and bound to the grid, so any edits made in the grid are what BtnEnviar
    ''' sends.
    ''' </summary>
    Private DstVehiculos As New DataSet

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.DGVehiculos = New DataGrid
        Me.BtnEnviar = New Button
        Me.DGVehiculos.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.DGVehiculos.CaptionText = "Vehículos"
        Me.DGVehiculos.Location = New Point(8, 8)
        Me.DGVehiculos.Name = "DGVehiculos"
        Me.DGVehiculos.Size = New Size(576, 288)
        Me.BtnEnviar.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.BtnEnviar.Location = New Point(448, 304)
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Size = New Size(136, 32)
        Me.BtnEnviar.Text = "Enviar Datos"
        Me.ClientSize = New Size(592, 344)
        Me.Controls.Add(Me.DGVehiculos)
        Me.Controls.Add(Me.BtnEnviar)
        Me.Name = "FrmActualizacion"
        Me.Text = "Actualizar Datos de Vehículos"
    End Sub

    Private Sub FrmActualizacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The adapter opens its new connection for the Fill and closes it again, because the
        ' connection starts closed.
        Dim AdapVehiculos As New OleDbDataAdapter("select Id_Cedula,No_Economico,Cve_Marca,Cve_Tipo,Cve_Linea,Cve_Clase,Cve_Capacidad,Cve_Municipio,Modelo,Serie,Color,RF_Vehicular,NoPuertas,NoCilindros,NoMotor,EstadoFisico,Placas,Factura,Importe_Adq,Cve_Proveedor,Fecha_Adq,Fecha_Alta,Fecha_Mov,Pedido,No_Requisicion,Id_Clasificacion,YearEjercicio,Cve_Area,Observaciones,TipMov,Historial from tbl_vehiculos", New OleDbConnection(CadenaDeConexion))
        AdapVehiculos.Fill(DstVehiculos, "Tbl_Vehiculos")
        DGVehiculos.SetDataBinding(DstVehiculos, "Tbl_Vehiculos")
    End Sub

    Private Sub BtnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviar.Click
        Dim LoginF As New loginForm
        ' Login is asked for on every send, and Cancel leaves without contacting the service.
        If LoginF.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        Dim Altas As New ProxyCedulaAltas.CedulaAltasWse
        SeguridadCliente.ConfigureProxy(Altas, LoginF.token, "A")
        Try
            ' The service's result is only joined into the message; for example, a result of 5
            ' shows "Se actualizaron los datos de 5 vehículos."
            Dim Actualizados As Object = Altas.ActualizarVehiculos(DstVehiculos)
            MsgBox("Se actualizaron los datos de " & Actualizados & " vehículos.", MsgBoxStyle.Information)
        Catch ex As System.Web.Services.Protocols.SoapException
            MensajeError("Error:" & ex.Actor, ex.Message, "Actor:" & ex.Actor & ".-->" & ex.ToString())
        Catch ex As Exception
            MensajeError("Error:" & ex.Source, ex.Message, ex.ToString())
        End Try
    End Sub
End Class
