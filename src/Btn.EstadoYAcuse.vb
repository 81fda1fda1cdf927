Imports System.Data.OleDb
Partial Public Class Btn
    Inherits System.Windows.Forms.Form

    'Funcion que Actualiza el status de las cedulas de Transferencia que se capturaron en la aplicacion
    'Osea actualiza el estatus de las Cedulas: Exitosas o Rechazadas
    Public Function ActualizarEstadoTransferencia()
        Dim my_OleDbDA_Cedula As OleDbDataAdapter
        Dim my_OleDbDA_SelectVehiculosEnviados As OleDbDataAdapter
        Dim my_OleDbCommand_Update As OleDbCommand
        Dim my_dataSet_Vehiculos_Enviados As DataSet
        Dim limite As Integer
        Dim NoCedula As String
        Dim seleccion_De_Sql_ListView As String
        Dim i As Integer
        Dim FrmLogin As loginForm
        Dim proxy As ProxyCedulaTransferencias.CedulaTransferenciasWse
        Dim my_DataSet_CedulaTransferencia As DataSet

        my_OleDbDA_Cedula = New OleDbDataAdapter
        my_OleDbCommand_Update = New OleDbCommand
        seleccion_De_Sql_ListView = SqlListView()
        proxy = New ProxyCedulaTransferencias.CedulaTransferenciasWse

        FrmLogin = New loginForm
        If IsNothing(FrmLogin.token) Then
            If FrmLogin.ShowDialog() = DialogResult.Cancel Then
                Exit Function
            End If
        End If

        SeguridadCliente.ConfigureProxy(proxy, FrmLogin.token, "T")

        Try
            my_DataSet_CedulaTransferencia = proxy.EstadoCedula(seleccion_De_Sql_ListView)
        Catch ex As Exception
            MensajeError("Error de envio", ex.Message, ex.ToString())
            Exit Function
        End Try

        'Conecta el Comando con la Fuente de Datos
        my_OleDbCommand_Update.Connection = AbrirConexion()

        'Crea los comandos de Actualición de Estado de las Cedulas
        my_OleDbCommand_Update.CommandText = "UPDATE Tbl_CedulaTransferencia SET Status = ?, Observaciones = ?  WHERE (Id_Cedula = ?)"
        my_OleDbCommand_Update.Parameters.Add("Status", OleDbType.VarChar, 1, "Status")
        my_OleDbCommand_Update.Parameters.Add("Observaciones", OleDbType.VarChar, 255, "Observaciones")
        my_OleDbCommand_Update.Parameters.Add("Id_Cedula", OleDbType.VarChar, 15, "Id_Cedula")

        'Crea el Comando de Actualizacion de la Tabla de CedulaTransferencia para actualizar los Estados de las Cedulas
        my_OleDbDA_Cedula.UpdateCommand = my_OleDbCommand_Update
        'Mapea el Adaptador con la Tabla y los Campos de la Cedula
        my_OleDbDA_Cedula.TableMappings.Add("Table", "Tbl_CedulaTransferencia")
        my_OleDbDA_Cedula.TableMappings(0).ColumnMappings.Add("Status", "Status")
        my_OleDbDA_Cedula.TableMappings(0).ColumnMappings.Add("Observaciones", "Observaciones")
        my_OleDbDA_Cedula.TableMappings(0).ColumnMappings.Add("Id_Cedula", "Id_Cedula")
        Try
            'Actualizado de los Estados de Cedulas
            my_OleDbDA_Cedula.Update(my_DataSet_CedulaTransferencia)
        Catch ex As Exception
            MsgBox(ex.ToString())
            Exit Function
        End Try
        'Recorre las cedulas devueltas para poder actualizar el estado de los vehiculos
        For i = 0 To my_DataSet_CedulaTransferencia.Tables(0).Rows.Count - 1

            NoCedula = CStr(my_DataSet_CedulaTransferencia.Tables(0).Rows(i).Item("Id_Cedula"))

            If my_DataSet_CedulaTransferencia.Tables(0).Rows(i).Item("Status") = "P" Then

                my_OleDbDA_SelectVehiculosEnviados = New OleDbDataAdapter("select No_Economico,Fecha_Mov,Historial from tbl_vehiculos where NO_ECONOMICO IN (SELECT NO_ECONOMICO  FROM TBL_RELACIONTRANSFERENCIA WHERE ID_CEDULA= ?)", AbrirConexion())
                my_OleDbDA_SelectVehiculosEnviados.SelectCommand.Parameters.Add("Id_Cedula", NoCedula)
                my_dataSet_Vehiculos_Enviados = New DataSet
                'Los busca en el Servidor para Actualizar su estado
                Try
                    my_OleDbDA_SelectVehiculosEnviados.Fill(my_dataSet_Vehiculos_Enviados)
                Catch ex As Exception
                    MsgBox(ex.ToString())
                    Exit For
                End Try

                For limite = 0 To my_dataSet_Vehiculos_Enviados.Tables(0).Rows.Count - 1
                    'Se inserta en la tabla de vehiculoshistorial
                    my_OleDbCommand_Update = New OleDbCommand
                    my_OleDbCommand_Update.Connection = AbrirConexion()
                    my_OleDbCommand_Update.CommandText = "Insert Into Tbl_VehiculosHistorial (No_Economico,Fecha_Mov,Historial) " & _
                    "Values( ? , ? , ?) "

                    my_OleDbCommand_Update.Parameters.Add("No_Economico", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("No_Economico"))
                    my_OleDbCommand_Update.Parameters.Add("Fecha_Mov", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("Fecha_Mov"))
                    my_OleDbCommand_Update.Parameters.Add("Historial", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("Historial"))
                    my_OleDbCommand_Update.ExecuteNonQuery()

                    'ahora se actualiza en la tabla de vehiculos
                    my_OleDbCommand_Update.Parameters.Clear()
                    my_OleDbCommand_Update.CommandText = "Update Tbl_Vehiculos set TipMov='T', Fecha_Mov= ?, Historial='Transferencia de Vehículo vía internet', Observaciones=? where No_Economico= ?"
                    my_OleDbCommand_Update.Parameters.Add("Fecha_Mov", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("Fecha_Mov"))
                    my_OleDbCommand_Update.Parameters.Add("Observaciones", my_DataSet_CedulaTransferencia.Tables(0).Rows(i).Item("Observaciones"))
                    my_OleDbCommand_Update.Parameters.Add("No_Economico", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("No_Economico"))
                    my_OleDbCommand_Update.ExecuteNonQuery()
                Next
            End If

        Next
    End Function

    'Esta funcion actualiza el estado de las cedulas de Bajas pasansdo su estado de Pendientes a Exitoso o Rechazada en el Servidor
    Public Function ActualizarEstadoBaja()
        Dim my_OleDbDA_Cedula As OleDbDataAdapter
        Dim my_OleDbDA_SelectVehiculosEnviados As OleDbDataAdapter
        Dim my_OleDbCommand_Update As OleDbCommand
        Dim my_dataSet_Vehiculos_Enviados As DataSet
        Dim limite As Integer
        Dim NoCedula As String

        Dim seleccion_De_Sql_ListView As String
        Dim i As Integer
        Dim FrmLogin As loginForm
        Dim my_DataSet_Actualiza As DataSet
        Dim proxyCedulaBaja As ProxyCedulaBajas.CedulaBajasWse

        seleccion_De_Sql_ListView = SqlListView()
        proxyCedulaBaja = New ProxyCedulaBajas.CedulaBajasWse
        FrmLogin = New loginForm
        If IsNothing(FrmLogin.token) Then
            If FrmLogin.ShowDialog() = DialogResult.Cancel Then
                Exit Function
            End If
        End If


        SeguridadCliente.ConfigureProxy(proxyCedulaBaja, FrmLogin.token, "B")
        Try
            my_DataSet_Actualiza = proxyCedulaBaja.EstadoCedula(seleccion_De_Sql_ListView)
        Catch ex As Exception
            MensajeError("Error de envio", ex.Message, ex.ToString())
            Exit Function
        End Try
        my_OleDbDA_Cedula = New OleDbDataAdapter
        my_OleDbCommand_Update = New OleDbCommand

        'Define el Destino de la Conexion del Socket (Dsn,File,Etc)
        my_OleDbCommand_Update.Connection = AbrirConexion()

        'Crea los comandos de Actualición de Estado de las Cedulas
        my_OleDbCommand_Update.CommandText = "UPDATE Tbl_CedulaBaja SET Status = ?, Observaciones = ?  WHERE (Id_Cedula = ?)"
        my_OleDbCommand_Update.Parameters.Add("Status", OleDbType.VarChar, 1, "Status")
        my_OleDbCommand_Update.Parameters.Add("Observaciones", OleDbType.VarChar, 255, "Observaciones")
        my_OleDbCommand_Update.Parameters.Add("Id_Cedula", OleDbType.VarChar, 15, "Id_Cedula")
        'Crea el Comando de Actualizacion de la Tabla de CedulaBaja para actualizar los Estados de las Cedulas
        my_OleDbDA_Cedula.UpdateCommand = my_OleDbCommand_Update
        'Mapea el Adaptador con la Tabla y los Campos de la Cedula
        my_OleDbDA_Cedula.TableMappings.Add("Table", "Tbl_CedulaBaja")
        my_OleDbDA_Cedula.TableMappings(0).ColumnMappings.Add("Status", "Status")
        my_OleDbDA_Cedula.TableMappings(0).ColumnMappings.Add("Observaciones", "Observaciones")
        my_OleDbDA_Cedula.TableMappings(0).ColumnMappings.Add("Id_Cedula", "Id_Cedula")

        Try
            'Actualizado de los Estados de Cedulas
            my_OleDbDA_Cedula.Update(my_DataSet_Actualiza)
        Catch ex As Exception
            MsgBox(ex.ToString())
            Exit Function
        End Try
        'Recorre las cedulas devueltas para buscar sus vehiculos y actualizarlos

        For i = 0 To my_DataSet_Actualiza.Tables(0).Rows.Count - 1

            NoCedula = CStr(my_DataSet_Actualiza.Tables(0).Rows(i).Item("Id_Cedula"))

            'aqui va el filtro para seleccionar solo las cedulas pendientes
            If my_DataSet_Actualiza.Tables(0).Rows(i).Item("Status") = "P" Then

                my_OleDbDA_SelectVehiculosEnviados = New OleDbDataAdapter("select No_Economico,Fecha_Mov,Historial from tbl_vehiculos where NO_ECONOMICO IN (SELECT NO_ECONOMICO  FROM TBL_RELACIONBAJA WHERE ID_CEDULA= ?)", AbrirConexion())
                my_OleDbDA_SelectVehiculosEnviados.SelectCommand.Parameters.Add("Id_Cedula", NoCedula)
                'Los pasa al DataSet_Vehiculos_Enviados
                my_dataSet_Vehiculos_Enviados = New DataSet
                'Los busca en el Servidor para Actualizar su estado
                Try
                    my_OleDbDA_SelectVehiculosEnviados.Fill(my_dataSet_Vehiculos_Enviados)
                Catch ex As Exception
                    MsgBox(ex.ToString())
                    Exit Function
                End Try


                For limite = 0 To my_dataSet_Vehiculos_Enviados.Tables(0).Rows.Count - 1
                    'Se inserta en la tabla de vehiculoshistorial

                    my_OleDbCommand_Update = New OleDbCommand
                    my_OleDbCommand_Update.Connection = AbrirConexion()
                    my_OleDbCommand_Update.CommandText = "Insert Into Tbl_VehiculosHistorial (No_Economico,Fecha_Mov,Historial) " & _
                    "Values( ? , ? , ?) "

                    my_OleDbCommand_Update.Parameters.Add("No_Economico", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("No_Economico"))
                    my_OleDbCommand_Update.Parameters.Add("Fecha_Mov", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("Fecha_Mov"))
                    my_OleDbCommand_Update.Parameters.Add("Historial", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("Historial"))
                    my_OleDbCommand_Update.ExecuteNonQuery()

                    'ahora se actualiza en la tabla de vehiculos
                    my_OleDbCommand_Update.Parameters.Clear()
                    my_OleDbCommand_Update.CommandText = "Update Tbl_Vehiculos set TipMov='B', Fecha_Mov= ?, Historial='Baja del Véhículo vía internet', Observaciones=? where No_Economico= ?"
                    my_OleDbCommand_Update.Parameters.Add("Fecha_Mov", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("Fecha_Mov"))
                    my_OleDbCommand_Update.Parameters.Add("Observaciones", my_DataSet_Actualiza.Tables(0).Rows(i).Item("Observaciones"))
                    my_OleDbCommand_Update.Parameters.Add("No_Economico", my_dataSet_Vehiculos_Enviados.Tables(0).Rows(limite).Item("No_Economico"))
                    my_OleDbCommand_Update.ExecuteNonQuery()

                Next
            End If


        Next
        MsgBox("Operación de Actualización del Estado Completada.", MsgBoxStyle.Information)
    End Function

    'Esta funcion actualiza el estado de las cedulas de Altas pasansdo su estado de Pendientes a Exitoso o Rechazada en el Servidor
    Public Function ActualizarEstadoAlta()
        Dim my_OleDbDA_Cedula As OleDbDataAdapter
        Dim my_OleDbCommand_Update As OleDbCommand
        Dim FrmLogin As loginForm
        Dim proxyCedulaAlta As ProxyCedulaAltas.CedulaAltasWse
        Dim my_DataSet_CedulaAlta As DataSet

        Dim seleccion_De_Sql_Filtro As String
        seleccion_De_Sql_Filtro = SqlListView()

        'Inicializa el Servicio Web de las Altas
        proxyCedulaAlta = New ProxyCedulaAltas.CedulaAltasWse
        FrmLogin = New loginForm
        If IsNothing(FrmLogin.token) Then
            If FrmLogin.ShowDialog() = DialogResult.Cancel Then
                Exit Function
            End If
        End If
        SeguridadCliente.ConfigureProxy(proxyCedulaAlta, FrmLogin.token, "A")
        Try
            my_DataSet_CedulaAlta = proxyCedulaAlta.EstadoCedula(seleccion_De_Sql_Filtro)
        Catch ex As Exception
            MensajeError("Error de envio", ex.Message, ex.ToString())
            Exit Function

        End Try


        my_OleDbDA_Cedula = New OleDbDataAdapter
        my_OleDbCommand_Update = New OleDbCommand


        'Define el Destino de la Conexion del Socket (Dsn,File,Etc)
        my_OleDbCommand_Update.Connection = AbrirConexion()

        'Crea los comandos de Actualición de Estado de las Cedulas
        my_OleDbCommand_Update.CommandText = "UPDATE Tbl_CedulaAlta SET Status = ?, Observaciones = ?  WHERE (Id_Cedula = ?)"
        my_OleDbCommand_Update.Parameters.Add("Status", OleDbType.VarChar, 1, "Status")
        my_OleDbCommand_Update.Parameters.Add("Observaciones", OleDbType.VarChar, 255, "Observaciones")
        my_OleDbCommand_Update.Parameters.Add("Id_Cedula", OleDbType.VarChar, 15, "Id_Cedula")
        'Crea el Comando de Actualizacion de la Tabla de CedulaAlta para actualizar los Estados de las Cedulas
        my_OleDbDA_Cedula.UpdateCommand = my_OleDbCommand_Update
        'Mapea el Adaptador con la Tabla y los Campos de la Cedula
        my_OleDbDA_Cedula.TableMappings.Add("Table", "Tbl_CedulaAlta")
        my_OleDbDA_Cedula.TableMappings(0).ColumnMappings.Add("Status", "Status")
        my_OleDbDA_Cedula.TableMappings(0).ColumnMappings.Add("Observaciones", "Observaciones")
        my_OleDbDA_Cedula.TableMappings(0).ColumnMappings.Add("Id_Cedula", "Id_Cedula")
        Try
            'Actualizado de los Estados de Cedulas
            my_OleDbDA_Cedula.Update(my_DataSet_CedulaAlta)

            MsgBox("Operación de Actualización del Estado Completada.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.ToString())

        End Try


    End Function

    'Dependiendo de la cedula seleccionada actualiza su estado
    Private Sub BtnActualizar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnActualizar.Click
        'Dependiendo de que cedula se quiera recuperar el estado
        If RbCedulaAltas.Checked Then
            ActualizarEstadoAlta()
        ElseIf RbCedulaBajas.Checked Then
            ActualizarEstadoBaja()
        ElseIf RbCedulaTransferencia.Checked Then
            ActualizarEstadoTransferencia()
        End If
        Inicializar()
    End Sub

    Private Sub RbCedulaAltas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbCedulaAltas.CheckedChanged

    End Sub



    Private Sub RbCedula_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RbCedulaAltas.Click, RbCedulaBajas.Click, RbCedulaTransferencia.Click
        Cursor.Current = Cursors.WaitCursor
        Inicializar()
        Cursor.Current = Cursors.Default
    End Sub
    'Eliminar la Cédula de bajas que fue regresada
    Public Function ProcesarBajasRechazadas()

        Dim seleccion_De_Sql_ListView As String
        Dim my_OleDbCommand_Update As OleDbCommand
        Dim proxyCedulaBaja As ProxyCedulaBajas.CedulaBajasWse

        seleccion_De_Sql_ListView = SqlListView()
        proxyCedulaBaja = New ProxyCedulaBajas.CedulaBajasWse

        If IsNothing(Login.token) Then
            If Login.ShowDialog() = DialogResult.Cancel Then
                Exit Function
            End If
        End If

        SeguridadCliente.ConfigureProxy(proxyCedulaBaja, Login.token, "B")

        Try
            proxyCedulaBaja.EliminarCedula(seleccion_De_Sql_ListView)
        Catch ex As System.Data.OleDb.OleDbException
            MensajeError("Error:" & ex.Source, ex.Message, ex.ToString())
            Login.token = Nothing
            Exit Function
        Catch ex As System.Web.Services.Protocols.SoapException
            MensajeError("Error:" & ex.Actor, ex.Message, "Actor:" & ex.Actor & ".-->" & ex.ToString())
            Login.token = Nothing
            Exit Function
        Catch ex As Exception
            MensajeError("Error:" & ex.Source, ex.Message, ex.ToString())
            Login.token = Nothing
            Exit Function

        End Try
        my_OleDbCommand_Update = New OleDbCommand
        'Define el Destino de la Conexion del Socket (Dsn,File,Etc)
        my_OleDbCommand_Update.Connection = AbrirConexion()

        'Crea los comandos de Actualición de Estado de las Cedulas
        my_OleDbCommand_Update.CommandText = "UPDATE Tbl_CedulaBaja SET Status = 'S' WHERE " & seleccion_De_Sql_ListView
        Try
            my_OleDbCommand_Update.ExecuteNonQuery()
            MsgBox("La Eliminación de la Cédula Rechazada fue procesada con éxito", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Function
    Public Function ProcesarAltasRechazadas()
        Dim my_OleDbCommand_Update As OleDbCommand
        Dim proxyCedulaAlta As ProxyCedulaAltas.CedulaAltasWse

        Dim seleccion_De_Sql_Filtro As String
        seleccion_De_Sql_Filtro = SqlListView()

        'Inicializa el Servicio Web de las Altas
        proxyCedulaAlta = New ProxyCedulaAltas.CedulaAltasWse
        If IsNothing(Login.token) Then
            If Login.ShowDialog() = DialogResult.Cancel Then
                Exit Function
            End If
        End If

        SeguridadCliente.ConfigureProxy(proxyCedulaAlta, Login.token, "A")
        Try
            proxyCedulaAlta.EliminarCedula(seleccion_De_Sql_Filtro)
        Catch ex As System.Data.OleDb.OleDbException
            MensajeError("Error:" & ex.Source, ex.Message, ex.ToString())
            Login.token = Nothing
            Exit Function
        Catch ex As System.Web.Services.Protocols.SoapException
            MensajeError("Error:" & ex.Actor, ex.Message, "Actor:" & ex.Actor & ".-->" & ex.ToString())
            Login.token = Nothing
            Exit Function
        Catch ex As Exception
            MensajeError("Error:" & ex.Source, ex.Message, ex.ToString())
            Login.token = Nothing
            Exit Function


        End Try
        my_OleDbCommand_Update = New OleDbCommand


        'Define el Destino de la Conexion del Socket (Dsn,File,Etc)
        my_OleDbCommand_Update.Connection = AbrirConexion()

        'Crea los comandos de Actualición de Estado de las Cedulas
        my_OleDbCommand_Update.CommandText = "UPDATE Tbl_CedulaAlta SET Status = 'S' WHERE " & seleccion_De_Sql_Filtro
        Try
            'Actualizado de los Estados de Cedulas
            my_OleDbCommand_Update.ExecuteNonQuery()
            MsgBox("La Eliminación de la Cédula Rechazada fue procesada con éxito", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.ToString())

        End Try
    End Function
    Private Function CrearSelectionFormula() As String
        Dim i As Integer
        Dim SelectionFormula_Temp As String

        For i = 0 To LvCedulas.Items.Count - 1

            If LvCedulas.Items(i).Checked = True Then
                'Si es el Primer Termino 
                If SelectionFormula_Temp = "" Then
                    SelectionFormula_Temp = " {Tbl_CedulaAlta.Id_Cedula}='" & LvCedulas.Items(i).Text & "'"
                Else
                    'Para los siguientes termnos
                    SelectionFormula_Temp = SelectionFormula_Temp & " OR  {Tbl_CedulaAlta.Id_Cedula}='" & LvCedulas.Items(i).Text & "'"
                End If
            End If

        Next

        Return SelectionFormula_Temp
    End Function
    Private Function CrearSelectionFormulaBaja() As String
        Dim i As Integer
        Dim SelectionFormula_Temp As String

        For i = 0 To LvCedulas.Items.Count - 1

            If LvCedulas.Items(i).Checked = True Then
                'Si es el Primer Termino 
                If SelectionFormula_Temp = "" Then
                    SelectionFormula_Temp = " {Tbl_CedulaBaja.Id_Cedula}='" & LvCedulas.Items(i).Text & "'"
                Else
                    'Para los siguientes termnos
                    SelectionFormula_Temp = SelectionFormula_Temp & " OR  {Tbl_CedulaBaja.Id_Cedula}='" & LvCedulas.Items(i).Text & "'"
                End If
            End If

        Next

        Return SelectionFormula_Temp
    End Function

    'Esta funcion muestra el recibo
    Private Sub BtnAcuse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAcuse.Click
        Dim FmVisor As New FormVisor

        If RbCedulaAltas.Checked Then
            FmVisor.Archivo = "FormatoRecibido"
            FmVisor.SelectionFormula = CrearSelectionFormula()
        ElseIf RbCedulaBajas.Checked Then
            FmVisor.Archivo = "FormatoBajaRecibido"
            FmVisor.SelectionFormula = CrearSelectionFormulaBaja()
        ElseIf RbCedulaTransferencia.Checked Then

            FmVisor.Archivo = "FormatoTransferenciaRecibido"
            FmVisor.SelectionFormula = Replace(CrearSelectionFormulaBaja(), "{Tbl_CedulaBaja.", "{Tbl_CedulaTransferencia.")
        End If


        FmVisor.Show()

    End Sub

End Class
