Imports System.Data.OleDb

Partial Public Class Btn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the vehicles the service lists as transferred to this unit's dependency into the
    ''' local database, then tells the service that the receiving dependency got them. The
    ''' dependency key is the first column of the first row of cat_dependencia, and it is read
    ''' before login so the call below can send it.
    ''' </summary>
    Private Sub Btn_RecupVehiculos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RecupVehiculos.Click
        'Localizamos que dependencia sera la que se actualiza
        Dim CmdConsulta As New System.Data.OleDb.OleDbCommand
        Me.Cursor = Cursors.WaitCursor
        CmdConsulta.Connection = AbrirConexion()
        CmdConsulta.CommandText = "select * from cat_dependencia"
        Dim LectorDependencia As System.Data.OleDb.OleDbDataReader
        LectorDependencia = CmdConsulta.ExecuteReader
        Dim StrDependencia As String
        If LectorDependencia.HasRows = True Then
            LectorDependencia.Read()
            StrDependencia = LectorDependencia.GetString(0)
        End If
        CmdConsulta.Connection.Close()
        Me.Cursor = Cursors.Default
        'autentificacion
        Dim LoginR As loginForm

        Dim Ws As New ProxyCedulaTransferencias.CedulaTransferenciasWse
        LoginR = New loginForm
        ' When the form has no token yet, the login dialog must succeed; Cancel leaves before any
        ' service call is made.
        If LoginR.token Is Nothing Then
            If LoginR.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Attaches the token to the proxy with mode "T" before the first call; the Altas and
        ' Resguardos forms pass "A" and "R" for their own services.
        SeguridadCliente.ConfigureProxy(Ws, LoginR.token, "T")

        Dim dsVehiculos As System.Data.DataSet
        Try
            dsVehiculos = Ws.RecuperarVehiculosTransferidos(StrDependencia)
        Catch ex As Exception
            MensajeError("Error de envio", ex.Message, ex.ToString())
            Exit Sub
        End Try
        ' The returned rows are written to TransfVehiculos.xml in the current working directory,
        ' cleared from memory and read back from that file, so what is saved and counted below is
        ' the content reloaded from disk.
        dsVehiculos.WriteXml("TransfVehiculos.xml")
        dsVehiculos.Clear()
        dsVehiculos.ReadXml("TransfVehiculos.xml")
        dsVehiculos.Tables(0).TableName = "tmp_Vehiculos"
        Me.AdapVehiculos.Update(dsVehiculos)
        ' This line is reached only if the local update did not throw, so the service is told of
        ' receipt only after the rows are stored.
        Ws.ActualizarDepReceptora(StrDependencia)
        MsgBox("Se recuperaron " & dsVehiculos.Tables(0).Rows.Count & " registros.")
    End Sub
    Private Sub OledbConnection_InfoMessage(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbInfoMessageEventArgs)
    End Sub

    ''' <summary>
    ''' Writes the signer fields of the second table of ReturnDataset back to Tbl_Firmas, matching
    ''' rows on id_Cedula and Tipo. It always returns Nothing, and update errors are shown in a
    ''' message box rather than raised.
    ''' </summary>
    Public Function ActualizarFirma(ByVal ReturnDataset As DataSet)
        Dim oAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim oCmd As System.Data.OleDb.OleDbCommand


        oAdapter = New System.Data.OleDb.OleDbDataAdapter
        oCmd = New System.Data.OleDb.OleDbCommand

        ' Editing the first row makes it Modified if it was Unchanged, and the adapter sends only
        ' modified rows through its UpdateCommand.
        ReturnDataset.Tables(1).Rows(0).Item("Firma") = ""

        oCmd.Connection = AbrirConexion()
        ' OLE DB binds the question marks by position, so the parameters below must be added in
        ' exactly this order: the seven SET values, then id_Cedula and Tipo for the WHERE clause.
        oCmd.CommandText = "UPDATE Tbl_Firmas " & _
                    "SET EMISOR= ?, NUM_SERIE_FIRMANTE= ?, NOMBRE_FIRMANTE= ?, FECHA= ?, HORA =?, SECUENCIA=? , RECIBO_CRIPTOGRAFICO=? " & _
                        " WHERE (id_Cedula= ? and Tipo=?)"


        oCmd.Parameters.Add("EMISOR", OleDbType.VarWChar, 30, "Emisor")
        oCmd.Parameters.Add("NUM_SERIE_FIRMANTE", OleDbType.VarWChar, 50, "NUM_SERIE_FIRMANTE")
        oCmd.Parameters.Add("NOMBRE_FIRMANTE", OleDbType.VarWChar, 255, "NOMBRE_FIRMANTE")
        oCmd.Parameters.Add("FECHA", OleDbType.DBTimeStamp, 1, "Fecha")
        oCmd.Parameters.Add("HORA ", OleDbType.DBTimeStamp, 1, "Hora")
        oCmd.Parameters.Add("Secuencia", OleDbType.Integer, 11, "Secuencia")
        oCmd.Parameters.Add("RECIBO_CRIPTOGRAFICO", OleDbType.LongVarChar, 1073741823, "RECIBO_CRIPTOGRAFICO")
        oCmd.Parameters.Add("Id_Cedula", OleDbType.VarWChar, 11, "Id_Cedula")
        oCmd.Parameters.Add("Tipo", OleDbType.VarWChar, 1, "Tipo")


        oAdapter.UpdateCommand = oCmd

        oAdapter.TableMappings.Add("Table", "Tbl_Firma")
        oAdapter.TableMappings(0).ColumnMappings.Add("EMISOR", "EMISOR")
        oAdapter.TableMappings(0).ColumnMappings.Add("NUM_SERIE_FIRMANTE", "NUM_SERIE_FIRMANTE")
        oAdapter.TableMappings(0).ColumnMappings.Add("NOMBRE_FIRMANTE", "NOMBRE_FIRMANTE")
        oAdapter.TableMappings(0).ColumnMappings.Add("HORA", "HORA")
        oAdapter.TableMappings(0).ColumnMappings.Add("SECUENCIA", "SECUENCIA")
        oAdapter.TableMappings(0).ColumnMappings.Add("RECIBO_CRIPTOGRAFICO", "RECIBO_CRIPTOGRAFICO")
        oAdapter.TableMappings(0).ColumnMappings.Add("Id_Cedula", "Id_Cedula")
        oAdapter.TableMappings(0).ColumnMappings.Add("Tipo", "Tipo")

        Try
            oAdapter.Update(ReturnDataset.Tables(1))
            MsgBox("Operación de Transferencia de Altas Completada.", MsgBoxStyle.Information)
        Catch ex As System.Exception
            MsgBox(ex.ToString)
        End Try
        oCmd.Connection.Close()
        Return Nothing
    End Function

    Private Sub BtnCertificado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCertificado.Click
        'Para poder ver el certificado
        Dim sSQL As String

        ' The whole WHERE clause comes from SqlListView. Only the first matching row is used
        ' below, and with no matching rows, Rows(0) throws.
        sSQL = "select * from tbl_firmas where " & Me.SqlListView()

        Dim MyDataAdapter As New System.Data.OleDb.OleDbDataAdapter(sSQL, AbrirConexion)
        Dim MiDataset As New System.Data.DataSet
        MyDataAdapter.Fill(MiDataset)
        MyDataAdapter.SelectCommand.Connection.Close()
        Dim PathArchivoSalida As String


        ' For example, Id_Cedula 00123 and Tipo A give the file Cedula00123A.p7s. It is written in
        ' the current working directory and overwritten each time it is viewed.
        PathArchivoSalida = "Cedula" & MiDataset.Tables(0).Rows(0).Item("Id_Cedula") & MiDataset.Tables(0).Rows(0).Item("Tipo")
        Dim sw As New IO.StreamWriter(PathArchivoSalida & ".p7s")
        sw.Write(MiDataset.Tables(0).Rows(0).Item("Firma"))
        sw.Close()

        Process.Start(PathArchivoSalida & ".p7s")
    End Sub

    Private Sub BtnReciboCriptografico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReciboCriptografico.Click
        Dim frmV As New FormVisor
        frmV.Archivo = "ReciboElectronico"
        frmV.SelectionFormula = Me.CrearSelectionFormulaRecibo
        frmV.Show()
    End Sub

    ''' <summary>
    ''' Joins one test per checked item of LvCedulas with OR. For checked items A1 and B2, it
    ''' returns {Tbl_Firmas.Id_Cedula}='A1' OR  {Tbl_Firmas.Id_Cedula}='B2' with a leading space.
    ''' With nothing checked, it returns Nothing, because VB compares an unassigned string as equal
    ''' to "".
    ''' </summary>
    Private Function CrearSelectionFormulaRecibo() As String
        Dim i As Integer
        Dim STRFORMULA As String

        For i = 0 To LvCedulas.Items.Count - 1
            If LvCedulas.Items(i).Checked Then
                If STRFORMULA = "" Then
                    STRFORMULA = " {Tbl_Firmas.Id_Cedula}='" & LvCedulas.Items(i).Text & "'"
                Else
                    STRFORMULA = STRFORMULA & " OR  {Tbl_Firmas.Id_Cedula}='" & LvCedulas.Items(i).Text & "'"
                End If
            End If
        Next
        Return STRFORMULA
    End Function

    Private Sub mnuUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUsuario.Click
        Login.ShowDialog()
    End Sub

    ''' <summary>
    ''' Puts the same token into the Autenticidad column of every row of the first table, so that
    ''' table must have that column.
    ''' </summary>
    Public Sub LlenarAutenticidad(ByRef dst As DataSet, ByVal TokenDeAutenticidad As String)
        Dim intCont As Integer
        For intCont = 0 To dst.Tables(0).Rows.Count - 1
            dst.Tables(0).Rows(intCont).Item("Autenticidad") = TokenDeAutenticidad
        Next
    End Sub


    Private Sub mnuResguardos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResguardos.Click
        Dim FormResguardos As New FrmResguardos
        FormResguardos.Show()
    End Sub

    Private Sub mnuArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArchivo.Click

    End Sub

    ''' <summary>
    ''' End stops the whole application at once instead of closing its forms one by one.
    ''' </summary>
    Private Sub mnuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSalir.Click
        End
    End Sub

    Private Sub mnuActualizarVehiculos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActualizarVehiculos.Click
        Dim FrmAct As New FrmActualizacion
        FrmAct.ShowDialog()
    End Sub
End Class
