' Sends the cédulas checked in LvCedulas to a web service and writes the service's verdict back
' into the local database. ProcesarAltas, ProcesarBajas and ProcesarTransferencias each follow the
' same steps. They build SELECTs ending in the id_cedula criteria from SqlListView and fill a
' DataSet shaped by an XSD in the startup folder, which DGEnvio shows. They round-trip that
' DataSet through an XML file, make sure Login holds a token, configure the proxy with it and
' send. The DataSet the service returns then feeds an OleDbDataAdapter whose UPDATE copies Status,
' Observaciones, Fecha_Proceso and Autenticidad back by Id_Cedula. Every send failure clears
' Login.Token, so the next send prompts for credentials again.
Imports System.Data.OleDb
Imports System.Xml
Imports System.Security
Imports System.Security.Permissions
Imports System.Security.Principal


Partial Public Class Btn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the checked transfer cédulas. Header rows from Tbl_CedulaTransferencia and their
    ''' vehicle rows from Tbl_RelacionTransferencia go out together, and the DataSet that comes back
    ''' updates the header rows.
    ''' </summary>
    Public Sub ProcesarTransferencias()
        Dim dts As New DataSet, odsPrincipal, odsHijo As OleDbDataAdapter
        Dim StrSqlPrincipal, StrSQLHijo, StrCriterios As String
        StrSqlPrincipal = "SELECT Tbl_CedulaTransferencia.Id_Cedula, Tbl_CedulaTransferencia.Cve_Dep, Tbl_CedulaTransferencia.YearGenerado, Tbl_CedulaTransferencia.NoCedula, Tbl_CedulaTransferencia.Fecha_Mov, Tbl_CedulaTransferencia.Status, Tbl_CedulaTransferencia.Observaciones, Tbl_CedulaTransferencia.Fecha_Proceso, Tbl_CedulaTransferencia.Autenticidad, Tbl_CedulaTransferencia.Tipo, Tbl_CedulaTransferencia.CveDepReceptora, Tbl_CedulaTransferencia.NombreResponsable, Tbl_CedulaTransferencia.CargoResponsable, Tbl_CedulaTransferencia.NombreElaboro, Tbl_CedulaTransferencia.CargoElaboro FROM Tbl_CedulaTransferencia where "

        StrSQLHijo = "SELECT Tbl_RelacionTransferencia.No_Economico, Tbl_RelacionTransferencia.Id_Cedula, Tbl_RelacionTransferencia.Observaciones FROM Tbl_RelacionTransferencia where "
        ' Both queries end in "where " and both tables carry Id_Cedula, so one criteria string
        ' filters the headers and their detail rows alike. For example, "( id_cedula='12' OR
        ' id_cedula='15')".
        StrCriterios = SqlListView()
        StrSqlPrincipal = StrSqlPrincipal + StrCriterios
        StrSQLHijo = StrSQLHijo + StrCriterios
        ' Both adapters share this one connection, which the Finally below closes whether or not
        ' the fills succeed.
        Dim CnTransferencia As OleDbConnection = AbrirConexion()
        odsPrincipal = New OleDbDataAdapter(StrSqlPrincipal, CnTransferencia)
        odsHijo = New OleDbDataAdapter(StrSQLHijo, CnTransferencia)

        ' The XSD supplies the tables and columns. The fills address the tables by position, so
        ' the schema's first table receives the header rows and its second the detail rows.
        dts.ReadXmlSchema(Application.StartupPath & "\DstTrasnsferenciaVeh.xsd")
        Try
            odsPrincipal.Fill(dts.Tables(0))

            odsHijo.Fill(dts.Tables(1))
            ' The grid stays bound to this same DataSet through the Clear and reload below, so it
            ' ends up showing the reloaded rows.
            DGEnvio.DataSource = dts
        Catch ex As Exception
            ' If a query fails, nothing is sent and no status is updated.
            MsgBox(ex.ToString)
            Exit Sub

        Finally
            CnTransferencia.Close()
        End Try
        ' Writes the filled data to a file in the current working directory, empties the DataSet
        ' while keeping its schema, and reloads it from that file. What is sent is therefore
        ' exactly what the file holds, and a copy stays on disk.
        dts.WriteXml("TransferenciaVehiculos.xml")
        dts.Clear()
        dts.ReadXml("TransferenciaVehiculos.xml")

        Dim Transferencias As New ProxyCedulaTransferencias.CedulaTransferenciasWse
        Dim Procesada As DataSet

        ' A token from an earlier send is reused. Only when none exists does the login dialog
        ' appear, and cancelling it ends the routine before anything reaches the service.
        If Login.Token Is Nothing Then
            If Login.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' The proxy is configured with the token and the letter "T"; the baja and alta sends pass
        ' "B" and "A" here.
        SeguridadCliente.ConfigureProxy(Transferencias, Login.Token, "T")
        ' Consumo del Web Service

        'Fase de Recepcion
        Try
            ' The service returns a separate DataSet, and its rows, not those in dts, drive the
            ' status update below.
            Procesada = Transferencias.EnvioCedulaTransferencia(dts)
        Catch ex As OleDbException
            MensajeError("Error:" + ex.Source, ex.Message, ex.ToString)
            ' Clearing the token makes the check above show the login dialog on the next send.
            Login.Token = Nothing
            Exit Sub
        Catch ex As System.Web.Services.Protocols.SoapException
            MensajeError("Error:" + ex.Actor, ex.Message, "Actor:" + ex.Actor + ".-->" + ex.ToString)
            Login.Token = Nothing
            Exit Sub
        Catch ex As Exception
            MensajeError("Error:" + ex.Source, ex.Message, ex.ToString)
            Login.Token = Nothing
            Exit Sub
        End Try

        ' OLE DB binds the ? markers by position, not by name. The Parameters.Add calls below must
        ' therefore stay in this order: the four SET values, then the Id_Cedula key.
        Dim sqlActualizarStatus As String = "UPDATE Tbl_CedulaTransferencia SET Status = ?, Observaciones = ?, Fecha_Proceso = ?, Autenticidad = ? WHERE (Id_Cedula = ?)"

        Dim StatusAdapter As New OleDbDataAdapter
        Dim DatosCommand As New OleDbCommand
        DatosCommand.Connection = AbrirConexion()
        DatosCommand.CommandText = sqlActualizarStatus

        ' The last argument of each Add names the source column, so the adapter reads the value
        ' from that column of each row it writes. Status is sized to one character and Id_Cedula
        ' to fifteen.
        DatosCommand.Parameters.Add("Status", OleDbType.VarWChar, 1, "Status")
        DatosCommand.Parameters.Add("Observaciones", OleDbType.VarWChar, 255, "Observaciones")
        DatosCommand.Parameters.Add("Fecha_Proceso", OleDbType.DBTimeStamp, 1, "Fecha_Proceso")
        DatosCommand.Parameters.Add("Autenticidad", OleDbType.VarWChar, 255, "Autenticidad")
        DatosCommand.Parameters.Add("Id_Cedula", OleDbType.VarWChar, 15, "Id_Cedula")

        ' Only an UpdateCommand is assigned, so this adapter writes rows through UPDATE statements
        ' alone.
        StatusAdapter.UpdateCommand = DatosCommand

        ' Update(DataSet) without a table name uses the source table "Table". This mapping points
        ' it at the DataSet table named Tbl_CedulaTransferencia, so the returned DataSet must
        ' contain a table of that name. The column mappings pair identical names.
        StatusAdapter.TableMappings.Add("Table", "Tbl_CedulaTransferencia")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Status", "Status")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Observaciones", "Observaciones")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Fecha_Proceso", "Fecha_Proceso")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Autenticidad", "Autenticidad")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Id_Cedula", "Id_Cedula")

        Try
            ' A failure here is only reported; by this point the service has already received the
            ' cédulas.
            StatusAdapter.Update(Procesada)
            MsgBox("Operación de Transferencias Completada.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Closes the connection AbrirConexion gave the update command, after the success or error
        ' message.
        DatosCommand.Connection.Close()

    End Sub

    ''' <summary>
    ''' Same flow as ProcesarTransferencias, for baja cédulas. It uses Tbl_CedulaBaja headers and
    ''' Tbl_RelacionBaja details, the DstCedulaBajaVeh.xsd schema, the BajaVehiculos.xml file and
    ''' proxy letter "B".
    ''' </summary>
    Public Sub ProcesarBajas()
        Dim dts As New DataSet, odsPrincipal, odsHijo As OleDbDataAdapter
        Dim StrSqlPrincipal, StrSQLHijo, StrCriterios As String
        StrSqlPrincipal = "SELECT Tbl_CedulaBaja.Id_Cedula, Tbl_CedulaBaja.Cve_Dep, Tbl_CedulaBaja.YearGenerado," _
            + " Tbl_CedulaBaja.NoCedula, Tbl_CedulaBaja.Fecha_Mov, Tbl_CedulaBaja.Status, Tbl_CedulaBaja.Observaciones, " _
            + "Tbl_CedulaBaja.Fecha_Proceso, Tbl_CedulaBaja.Autenticidad, Tbl_CedulaBaja.TipoCedula," _
            + " Tbl_CedulaBaja.NombreResponsable, Tbl_CedulaBaja.CargoResponsable, Tbl_CedulaBaja.NombreElaboro," _
            + " Tbl_CedulaBaja.CargoElaboro, Tbl_CedulaBaja.IngresoAlmacenes, Tbl_CedulaBaja.Tipo FROM Tbl_CedulaBaja where "

        ' The columns after Clave_Ind are unqualified; with a single table in the FROM they still
        ' resolve to Tbl_RelacionBaja.
        StrSQLHijo = "SELECT Tbl_RelacionBaja.No_Economico, Tbl_RelacionBaja.Id_Cedula, Tbl_RelacionBaja.Observaciones, Tbl_RelacionBaja.ReciboBajaPlacas, Tbl_RelacionBaja.NoActa, Tbl_RelacionBaja.NoAveriguacionPrevia, Tbl_RelacionBaja.Clave_Ind,ExpedienteFoinver,ReciboIndemnizacion,Fecha_Ind,AcuerdoReserva,CostoIncosteabilidad FROM Tbl_RelacionBaja  where "
        StrCriterios = SqlListView()
        StrSqlPrincipal = StrSqlPrincipal + StrCriterios
        StrSQLHijo = StrSQLHijo + StrCriterios
        Dim CnTransferencia As OleDbConnection = AbrirConexion()
        odsPrincipal = New OleDbDataAdapter(StrSqlPrincipal, CnTransferencia)
        odsHijo = New OleDbDataAdapter(StrSQLHijo, CnTransferencia)

        ' Tables(0) and Tables(1) of this schema receive the header and detail rows, in that
        ' order.
        dts.ReadXmlSchema(Application.StartupPath & "\DstCedulaBajaVeh.xsd")
        Try
            odsPrincipal.Fill(dts.Tables(0))

            odsHijo.Fill(dts.Tables(1))
            DGEnvio.DataSource = dts
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub

        Finally
            CnTransferencia.Close()
        End Try
        dts.WriteXml("BajaVehiculos.xml")
        dts.Clear()
        dts.ReadXml("BajaVehiculos.xml")

        'Instanciacion del un Proxy
        ' Consumo del Web Service
        If Login.Token Is Nothing Then
            ' Here the token check comes before the proxy is created. Cancelling leaves nothing
            ' sent and no status changed.
            If Login.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        Dim Bajas As New ProxyCedulaBajas.CedulaBajasWse
        Dim Procesada As DataSet
        SeguridadCliente.ConfigureProxy(Bajas, Login.Token, "B")
        'fase de envio
        Try
            ' The returned DataSet supplies the rows for the Tbl_CedulaBaja status update.
            Procesada = Bajas.EnvioCedulaBaja(dts)
        Catch ex As OleDbException
            MensajeError("Error:" + ex.Source, ex.Message, ex.ToString)
            Login.Token = Nothing
            Exit Sub
        Catch ex As System.Web.Services.Protocols.SoapException
            MensajeError("Error:" + ex.Actor, ex.Message, "Actor:" + ex.Actor + ".-->" + ex.ToString)
            Login.Token = Nothing
            Exit Sub
        Catch ex As Exception
            MensajeError("Error:" + ex.Source, ex.Message, ex.ToString)
            Login.Token = Nothing
            Exit Sub
        End Try


        ' Same positional parameter order as the transfer update: Status, Observaciones,
        ' Fecha_Proceso, Autenticidad, then Id_Cedula.
        Dim sqlActualizarStatus As String = "UPDATE Tbl_CedulaBaja SET Status = ?, Observaciones = ?, Fecha_Proceso = ?, Autenticidad = ? WHERE (Id_Cedula = ?)"

        Dim StatusAdapter As New OleDbDataAdapter
        Dim DatosCommand As New OleDbCommand
        DatosCommand.Connection = AbrirConexion()
        DatosCommand.CommandText = sqlActualizarStatus

        DatosCommand.Parameters.Add("Status", OleDbType.VarWChar, 1, "Status")
        DatosCommand.Parameters.Add("Observaciones", OleDbType.VarWChar, 255, "Observaciones")
        DatosCommand.Parameters.Add("Fecha_Proceso", OleDbType.DBTimeStamp, 1, "Fecha_Proceso")
        DatosCommand.Parameters.Add("Autenticidad", OleDbType.VarWChar, 255, "Autenticidad")
        DatosCommand.Parameters.Add("Id_Cedula", OleDbType.VarWChar, 15, "Id_Cedula")

        StatusAdapter.UpdateCommand = DatosCommand

        ' Maps the default source table to Tbl_CedulaBaja, which the returned DataSet must
        ' contain.
        StatusAdapter.TableMappings.Add("Table", "Tbl_CedulaBaja")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Status", "Status")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Observaciones", "Observaciones")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Fecha_Proceso", "Fecha_Proceso")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Autenticidad", "Autenticidad")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Id_Cedula", "Id_Cedula")


        'mensaje de fin de transferencia
        Try
            StatusAdapter.Update(Procesada)
            MsgBox("Operación de Transferencia de Bajas Completada.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        DatosCommand.Connection.Close()
    End Sub

    ''' <summary>
    ''' Sends alta cédulas together with the vehicles registered under them. It also sends those
    ''' vehicles' resguardo records, the employees named in those resguardos, and the titulares of
    ''' the dependencies that appear in them.
    ''' </summary>
    Public Sub ProcesarAltas()
        Dim dts As New DataSet
        Dim odsPrincipal, odsHijo, odsResguardo, odsPersonal, odsTitulares, odsFirmas As OleDbDataAdapter
        Dim StrSqlPrincipal, StrFirmas, StrSQLHijo, StrSQLVehiculos, StrSQLPersonal, StrCriterios, StrSQLTitulares As String
        StrSqlPrincipal = "select Id_Cedula,Cve_Dep,YearGenerado,NoCedula,Fecha_Mov, Status,Observaciones,Fecha_Proceso,Autenticidad,Tipo,NombreResponsable,CargoResponsable,NombreElaboro,CargoElaboro   from Tbl_CedulaAlta where "
        StrSQLHijo = "select Id_Cedula,No_Economico,Cve_Marca,Cve_Tipo,Cve_Linea,Cve_Clase,Cve_Capacidad,Cve_Municipio,Modelo,Serie,Color,RF_Vehicular,NoPuertas,NoCilindros,NoMotor,EstadoFisico,Placas,Factura,Importe_Adq,Cve_Proveedor,Fecha_Adq,Fecha_Alta,Fecha_Mov,Pedido,No_Requisicion,Id_Clasificacion,YearEjercicio,Cve_Area,Observaciones,TipMov,Historial from tbl_vehiculos where "
        StrSQLVehiculos = "select No_Economico, Id_Empleado ,CveDep, Fecha_Resguardo, Km_Recibe,Edo_Motor,Edo_Frenos,Edo_SuspAmort, Edo_SistElect, Edo_Rines, Edo_Acumula, Edo_Llantas ,Edo_Carroceria ,Edo_Manija,Edo_Vestidura, Edo_Vidrios ,Equipado, Herramientas,Observaciones,Status  from Tbl_Resguardo where "
        StrSQLPersonal = "select Id_Empleado,CveDep,Nombre,Apellido_Paterno,Apellido_Materno,Rfc,Cve_Area,Puesto, TieneRes,NumPlaza,FechaAlta,IdCategoria, Titular ,Activo ,Informatico  from cat_personal where "
        StrSQLTitulares = "select Cve_Dep,Id_Titular,Profesion_TitularDep,App_TitularDep,Apm_TitularDep,Nom_TitularDep,Profesion_TitularUaa,App_TitularUaa,apm_TitularUaa,Nom_TitularUaa  from cat_titulares where "

        StrFirmas = "SELECT Tbl_Firmas.Id_Cedula, Tbl_Firmas.Tipo, Tbl_Firmas.Emisor, Tbl_Firmas.Num_Serie_Firmante, Tbl_Firmas.Nombre_Firmante, Tbl_Firmas.Fecha, Tbl_Firmas.Hora, Tbl_Firmas.Firma, Tbl_Firmas.Secuencia, Tbl_Firmas.RECIBO_CRIPTOGRAFICO FROM Tbl_Firmas where "


        StrCriterios = SqlListView()
        StrSqlPrincipal = StrSqlPrincipal + StrCriterios
        StrSQLHijo = StrSQLHijo + StrCriterios
        ' Vehicles are tied to a cédula through Id_Cedula in tbl_vehiculos. The resguardo,
        ' personnel and titulares queries therefore wrap the same criteria in IN subqueries,
        ' working outward from vehicle numbers to employee ids and cve_dep values. The vbTab only
        ' separates tokens in the SQL text.
        StrSQLVehiculos = StrSQLVehiculos + "NO_ECONOMICO IN ( SELECT NO_ECONOMICO" + vbTab + "from tbl_vehiculos where " + StrCriterios + ")"
        StrSQLPersonal = StrSQLPersonal + " id_empleado in (select id_empleado from tbl_resguardo WHERE NO_ECONOMICO IN ( SELECT NO_ECONOMICO from tbl_vehiculos where " + StrCriterios + "))"
        StrSQLTitulares = StrSQLTitulares + "cve_dep in (select cve_dep from tbl_resguardo WHERE NO_ECONOMICO IN ( SELECT NO_ECONOMICO" + vbTab + "from tbl_vehiculos where " + StrCriterios + "))"
        StrFirmas = StrFirmas + StrCriterios
        Dim CnTransferencia As OleDbConnection = AbrirConexion()
        odsPrincipal = New OleDbDataAdapter(StrSqlPrincipal, CnTransferencia)
        odsHijo = New OleDbDataAdapter(StrSQLHijo, CnTransferencia)
        odsResguardo = New OleDbDataAdapter(StrSQLVehiculos, CnTransferencia)
        odsPersonal = New OleDbDataAdapter(StrSQLPersonal, CnTransferencia)
        odsTitulares = New OleDbDataAdapter(StrSQLTitulares, CnTransferencia)
        odsFirmas = New OleDbDataAdapter(StrFirmas, CnTransferencia)
        ' Tables(0) to Tables(4) of this schema receive header, vehicles, resguardos, personnel
        ' and titulares, in that order.
        dts.ReadXmlSchema(Application.StartupPath & "\DstCedulaAltaVeh.xsd")
        Try
            odsPrincipal.Fill(dts.Tables(0))
            odsHijo.Fill(dts.Tables(1))
            odsResguardo.Fill(dts.Tables(2))
            odsPersonal.Fill(dts.Tables(3))
            odsTitulares.Fill(dts.Tables(4))
            DGEnvio.DataSource = dts
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            CnTransferencia.Close()
        End Try
        ' Esquema_Alta.xsd is read into the DataSet after the fills and before the XML round trip
        ' below.
        dts.ReadXmlSchema(Application.StartupPath & "\Esquema_Alta.xsd")
        dts.WriteXml("AltaVehiculos.xml")
        dts.Clear()
        dts.ReadXml("AltaVehiculos.xml")


        Dim Altas As New ProxyCedulaAltas.CedulaAltasWse

        If Login.Token Is Nothing Then
            If Login.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        Dim procesada As DataSet
        ' Unlike the other two sends, this keeps the value ConfigureProxy returns; it is later
        ' handed to LlenarAutenticidad.
        Dim Opcion As String = SeguridadCliente.ConfigureProxy(Altas, Login.Token, "A")
        Try

            procesada = Altas.EnvioCedulaAlta(dts)

        Catch ex As OleDbException
            MensajeError("Error:" + ex.Source, ex.Message, ex.ToString)
            Login.Token = Nothing
        Catch ex As System.Web.Services.Protocols.SoapException
            MensajeError("Error:" + ex.Actor, ex.Message, "Actor:" + ex.Actor + ".-->" + ex.ToString)
            Login.Token = Nothing
            Exit Sub
        Catch ex As Exception
            MensajeError("Error:" + ex.Source, ex.Message, ex.ToString)
            Login.Token = Nothing
            Exit Sub
        End Try


        ' Receives dts, the data that was sent, not procesada, along with the value returned when
        ' the proxy was configured.
        LlenarAutenticidad(dts, Opcion)

        ' Same positional UPDATE as the other sends, aimed at Tbl_CedulaAlta. Its values come from
        ' the rows of the DataSet the service returned.
        Dim sqlActualizarStatus As String = "UPDATE Tbl_CedulaAlta SET Status = ?, Observaciones = ?, Fecha_Proceso = ?, Autenticidad = ? WHERE (Id_Cedula = ?)"

        Dim StatusAdapter As New OleDbDataAdapter
        Dim DatosCommand As New OleDbCommand
        DatosCommand.Connection = AbrirConexion()
        DatosCommand.CommandText = sqlActualizarStatus

        DatosCommand.Parameters.Add("Status", OleDbType.VarWChar, 1, "Status")
        DatosCommand.Parameters.Add("Observaciones", OleDbType.VarWChar, 255, "Observaciones")
        DatosCommand.Parameters.Add("Fecha_Proceso", OleDbType.DBTimeStamp, 1, "Fecha_Proceso")
        DatosCommand.Parameters.Add("Autenticidad", OleDbType.VarWChar, 255, "Autenticidad")
        DatosCommand.Parameters.Add("Id_Cedula", OleDbType.VarWChar, 15, "Id_Cedula")

        StatusAdapter.UpdateCommand = DatosCommand

        ' Maps the default source table to Tbl_CedulaAlta, which procesada must contain.
        StatusAdapter.TableMappings.Add("Table", "Tbl_CedulaAlta")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Status", "Status")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Observaciones", "Observaciones")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Fecha_Proceso", "Fecha_Proceso")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Autenticidad", "Autenticidad")
        StatusAdapter.TableMappings(0).ColumnMappings.Add("Id_Cedula", "Id_Cedula")

        Try
            StatusAdapter.Update(procesada)
            MsgBox("Operación de Transferencia de Altas Completada.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        DatosCommand.Connection.Close()

        'mensaje de fin de transferencia

    End Sub

    ''' <summary>
    ''' The mnuPorEnviar and mnuRechazadas checks are independent, so if both are checked both paths
    ''' run. Each runs the routine for the selected cédula type, and the rejected path covers only
    ''' altas and bajas.
    ''' </summary>
    Private Sub BtnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviar.Click


        If mnuPorEnviar.Checked Then
            If RbCedulaAltas.Checked Then
                ProcesarAltas()
            ElseIf RbCedulaBajas.Checked Then
                ProcesarBajas()
            ElseIf RbCedulaTransferencia.Checked Then
                ProcesarTransferencias()
            End If
        End If
        If mnuRechazadas.Checked Then
            If RbCedulaAltas.Checked Then
                ProcesarAltasRechazadas()
            ElseIf RbCedulaBajas.Checked Then
                ProcesarBajasRechazadas()
            End If
        End If
        ' Runs after every click, including when the chosen routine left early or no radio button
        ' matched.
        Inicializar()
    End Sub

    Private Sub DGDetalles_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DGDetalles.Navigate

    End Sub

    ''' <summary>
    ''' Builds the criteria from the checked LvCedulas items, using each item's text as an
    ''' Id_Cedula. For example, checked items "12" and "O'X" give "( id_cedula='12' OR
    ''' id_cedula='O''X')". With nothing checked, StrCriterios stays Nothing, which VB compares
    ''' equal to "", and the result is "()".
    ''' </summary>
    Private Function SqlListView() As String
        Dim StrCriterios As String
        Dim i As Integer
        Dim Valor As String

        For i = 0 To LvCedulas.Items.Count - 1
            If LvCedulas.Items(i).Checked = True Then
                ' Doubling each single quote keeps an apostrophe in an item's text from ending the
                ' SQL string literal.
                Valor = Replace(LvCedulas.Items(i).Text, "'", "''")
                If StrCriterios = "" Then
                    StrCriterios = " id_cedula='" & Valor & "'"
                Else
                    StrCriterios = StrCriterios & " OR  id_cedula='" & Valor & "'"
                End If
            End If

        Next
        ' The parentheses keep the OR list together as one condition wherever a caller appends it,
        ' including inside the alta subqueries.
        StrCriterios = "(" & StrCriterios & ")"
        Return StrCriterios
    End Function

End Class
