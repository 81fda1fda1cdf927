Imports System.Data.OleDb

''' <summary>
''' Muestra los resguardos de la base de datos abierta, los envía al servicio de Resguardos y
''' guarda en Tbl_Resguardo el Status que regresa para cada uno.
''' </summary>
Public Class FrmResguardos
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGResguardos As DataGrid
    Friend WithEvents BtnEnviar As Button
    Private DstResguardos As New DataSet
    ''' <summary>
    ''' Kept as a field so the send handler can refill the grid with the same query once statuses
    ''' are stored.
    ''' </summary>
    Private AdapResguardos As OleDbDataAdapter

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.DGResguardos = New DataGrid
        Me.BtnEnviar = New Button
        Me.DGResguardos.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.DGResguardos.CaptionText = "Resguardos"
        Me.DGResguardos.Location = New Point(8, 8)
        Me.DGResguardos.Name = "DGResguardos"
        Me.DGResguardos.Size = New Size(576, 288)
        Me.BtnEnviar.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.BtnEnviar.Location = New Point(448, 304)
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Size = New Size(136, 32)
        Me.BtnEnviar.Text = "Enviar Resguardos"
        Me.ClientSize = New Size(592, 344)
        Me.Controls.Add(Me.DGResguardos)
        Me.Controls.Add(Me.BtnEnviar)
        Me.Name = "FrmResguardos"
        Me.Text = "Transferencia de Resguardos"
    End Sub

    Private Sub FrmResguardos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AdapResguardos = New OleDbDataAdapter("select No_Economico, Id_Empleado ,CveDep, Fecha_Resguardo, Km_Recibe,Edo_Motor,Edo_Frenos,Edo_SuspAmort, Edo_SistElect, Edo_Rines, Edo_Acumula, Edo_Llantas ,Edo_Carroceria ,Edo_Manija,Edo_Vestidura, Edo_Vidrios ,Equipado, Herramientas,Observaciones,Status  from Tbl_Resguardo", New OleDbConnection(CadenaDeConexion))
        AdapResguardos.Fill(DstResguardos, "Tbl_Resguardo")
        DGResguardos.SetDataBinding(DstResguardos, "Tbl_Resguardo")
    End Sub

    Private Sub BtnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviar.Click
        Dim LoginF As New loginForm
        ' Each send needs a fresh login, and Cancel leaves before anything is sent or written.
        If LoginF.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        Dim Resguardos As New ProxyResguardoAltas.ResguardoAltasWse
        Dim Procesada As DataSet
        SeguridadCliente.ConfigureProxy(Resguardos, LoginF.token, "R")
        Try
            ' If the call fails, the handler reports the error and exits before any Status is
            ' written locally.
            Procesada = Resguardos.EnvioResguardo(DstResguardos)
        Catch ex As System.Web.Services.Protocols.SoapException
            MensajeError("Error:" & ex.Actor, ex.Message, "Actor:" & ex.Actor & ".-->" & ex.ToString())
            Exit Sub
        Catch ex As Exception
            MensajeError("Error:" & ex.Source, ex.Message, ex.ToString())
            Exit Sub
        End Try

        ' Cada renglón que regresa trae No_Economico y el Status que le dio el servicio.
        Dim StatusAdapter As New OleDbDataAdapter
        Dim DatosCommand As New OleDbCommand
        DatosCommand.Connection = New OleDbConnection(CadenaDeConexion)
        ' Parameters bind by position: Status first, then No_Economico. For example, a returned
        ' row with No_Economico V-12 and Status E sets Status to E for V-12.
        DatosCommand.CommandText = "UPDATE Tbl_Resguardo SET Status = ? WHERE (No_Economico = ?)"
        DatosCommand.Parameters.Add("Status", OleDbType.VarWChar, 1, "Status")
        DatosCommand.Parameters.Add("No_Economico", OleDbType.VarWChar, 15, "No_Economico")
        StatusAdapter.UpdateCommand = DatosCommand
        ' Update(DataSet) looks for source table "Table", and this mapping points it at the
        ' dataset table Tbl_Resguardo, so the returned dataset must contain a table with that
        ' name.
        StatusAdapter.TableMappings.Add("Table", "Tbl_Resguardo")
        Try
            StatusAdapter.Update(Procesada)
            ' Clearing and refilling makes the grid show the statuses that were just stored.
            DstResguardos.Clear()
            AdapResguardos.Fill(DstResguardos, "Tbl_Resguardo")
            MsgBox("Operación de Transferencia de Resguardos Completada.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
