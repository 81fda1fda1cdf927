''' <summary>
''' Envío de cédulas a los servicios, actualización de su estado y retiro de las rechazadas, desde la
''' ventana y contra el sustituto de los servicios.
''' </summary>
Public Class PruebasServicios
    Implements IDisposable

    ''' <summary>
    ''' The initializers run in order. The server starts first and writes its service addresses to
    ''' the settings, then the database path is saved, and only then is the window created. Each
    ''' test gets its own server on a free port.
    ''' </summary>
    Private Servidor As VehiculosServices.Servidor = IniciarServidor()
    Private Base As String = NuevaBase()
    Private Ventana As Btn = AbrirVentana()

    Public Sub Dispose() Implements IDisposable.Dispose
        Ventana.Dispose()
        ' Closing the listener makes GetContext throw in the server's Atender loop, which ends its
        ' thread.
        Servidor.Detener()
    End Sub

    Private Function Status(ByVal Tabla As String, ByVal ParamArray Cedulas() As String) As String
        ' Status("Tbl_CedulaAlta", "A-001", "A-002") queries "... IN ('A-001','A-002') ORDER BY
        ' Id_Cedula". Consultar joins the values, so the result, such as "E,E", lines up with the
        ' sorted ids.
        Return Consultar(Base, "SELECT Status FROM " & Tabla & " WHERE Id_Cedula IN ('" & String.Join("','", Cedulas) & "') ORDER BY Id_Cedula")
    End Function

    <Fact>
    Public Sub AltasPasanDeEnviadasAProcesadaORechazadaYLaRechazadaSeRetira()
        Menu(Ventana, "Ver", "Cédulas Por Enviar")
        Marcar(Ventana, "A-001", "A-002")
        ' The handlers answer dialogs in the order they open: first the login dialog, then the
        ' message that follows. A modal dialog with no handler left stays open and blocks the
        ' click.
        ConDialogos(Sub() Clic(Ventana, "BtnEnviar"), Entrar(), Cerrar)
        Assert.Equal("E,E", Status("Tbl_CedulaAlta", "A-001", "A-002"))
        Assert.Equal(40, Consultar(Base, "SELECT Autenticidad FROM Tbl_CedulaAlta WHERE Id_Cedula = 'A-001'").Length)
        ' Once sent, the cédulas no longer appear in the Por Enviar view.
        Assert.Equal("", Lista(Ventana))

        Menu(Ventana, "Ver", "Todas las Cédulas")
        Marcar(Ventana, "A-001", "A-002")
        ConDialogos(Sub() Clic(Ventana, "BtnActualizar"), Entrar(), Cerrar)
        Assert.Equal("P,R", Status("Tbl_CedulaAlta", "A-001", "A-002"))
        Assert.Equal("La cédula no contiene vehículos.", Consultar(Base, "SELECT Observaciones FROM Tbl_CedulaAlta WHERE Id_Cedula = 'A-002'"))

        Menu(Ventana, "Ver", "Cédulas Rechazadas")
        Assert.Equal("A-002", Lista(Ventana))
        Marcar(Ventana, "A-002")
        ConDialogos(Sub() Clic(Ventana, "BtnEnviar"), Cerrar)
        Assert.Equal("S", Status("Tbl_CedulaAlta", "A-002"))
    End Sub

    <Fact>
    Public Sub BajaProcesadaPasaSusVehiculosAlHistorialYLaRechazadaSeRetira()
        ' Registers V-001 and V-002 on the server first, so the baja of V-001 can be processed.
        ' B-002 names V-009, which is never registered, so it is rejected.
        ProcesarAltaA001(Ventana)
        Buscar(Of RadioButton)(Ventana, "RbCedulaBajas").PerformClick()
        Menu(Ventana, "Ver", "Cédulas Por Enviar")
        Marcar(Ventana, "B-001", "B-002")
        ' El usuario ya quedó establecido al enviar la alta.
        ConDialogos(Sub() Clic(Ventana, "BtnEnviar"), Cerrar)
        Assert.Equal("E,E", Status("Tbl_CedulaBaja", "B-001", "B-002"))

        Menu(Ventana, "Ver", "Todas las Cédulas")
        Marcar(Ventana, "B-001", "B-002")
        ConDialogos(Sub() Clic(Ventana, "BtnActualizar"), Entrar(), Cerrar)
        Assert.Equal("P,R", Status("Tbl_CedulaBaja", "B-001", "B-002"))
        Assert.Equal("El vehículo V-009 no está registrado.", Consultar(Base, "SELECT Observaciones FROM Tbl_CedulaBaja WHERE Id_Cedula = 'B-002'"))
        Assert.Equal("V-001", Consultar(Base, "SELECT No_Economico FROM Tbl_VehiculosHistorial"))
        ' Sorted by No_Economico: V-001 has TipMov B after the processed baja, and V-009 keeps A.
        Assert.Equal("B,A", Consultar(Base, "SELECT TipMov FROM Tbl_Vehiculos WHERE No_Economico IN ('V-001', 'V-009') ORDER BY No_Economico"))

        Menu(Ventana, "Ver", "Cédulas Rechazadas")
        Marcar(Ventana, "B-002")
        ConDialogos(Sub() Clic(Ventana, "BtnEnviar"), Cerrar)
        Assert.Equal("S", Status("Tbl_CedulaBaja", "B-002"))
    End Sub

    <Fact>
    Public Sub TransferenciaProcesadaMarcaSusVehiculosYLaOtraQuedaRechazada()
        ProcesarAltaA001(Ventana)
        Buscar(Of RadioButton)(Ventana, "RbCedulaTransferencia").PerformClick()
        Menu(Ventana, "Ver", "Cédulas Por Enviar")
        Marcar(Ventana, "T-001", "T-002")
        ConDialogos(Sub() Clic(Ventana, "BtnEnviar"), Cerrar)
        Assert.Equal("E,E", Status("Tbl_CedulaTransferencia", "T-001", "T-002"))

        Menu(Ventana, "Ver", "Todas las Cédulas")
        Marcar(Ventana, "T-001", "T-002")
        ' There is no Cerrar handler here. The test passes only if Actualizar opens nothing after
        ' the login dialog, because any further modal dialog would be left unanswered.
        ConDialogos(Sub() Clic(Ventana, "BtnActualizar"), Entrar())
        Assert.Equal("P,R", Status("Tbl_CedulaTransferencia", "T-001", "T-002"))
        Assert.Equal("V-002", Consultar(Base, "SELECT No_Economico FROM Tbl_VehiculosHistorial"))
        Assert.Equal("T", Consultar(Base, "SELECT TipMov FROM Tbl_Vehiculos WHERE No_Economico = 'V-002'"))
    End Sub

    ''' <summary>Con un usuario rechazado, Actualizar Estado muestra el error y no cambia nada.</summary>
    <Fact>
    Public Sub UnUsuarioRechazadoNoActualizaElEstado()
        For Each Caso As String() In New String()() {New String() {"RbCedulaBajas", "B-003", "Tbl_CedulaBaja"},
                                                   New String() {"RbCedulaTransferencia", "T-003", "Tbl_CedulaTransferencia"}}
            Buscar(Of RadioButton)(Ventana, Caso(0)).PerformClick()
            Menu(Ventana, "Ver", "Todas las Cédulas")
            Marcar(Ventana, Caso(1))
            ' The server rejects the password "otra". The second answered dialog must be the error
            ' message, and the cédula's status must stay at its starting value of P.
            Dim Dialogos As List(Of Form) = ConDialogos(Sub() Clic(Ventana, "BtnActualizar"), Entrar("otra"), Cerrar)
            Assert.IsType(Of FrmMsgBox)(Dialogos(1))
            Assert.Equal("P", Status(Caso(2), Caso(1)))
        Next
    End Sub

    ''' <summary>
    ''' El usuario de Archivo > Establecer Usuario y Contraseña se usa sin volver a preguntarlo; con
    ''' una contraseña incorrecta (aquí de 40 caracteres) sale el error, nada cambia y el siguiente
    ''' envío lo vuelve a pedir.
    ''' </summary>
    <Fact>
    Public Sub ElUsuarioDelMenuSeUsaAlEnviarYTrasUnErrorSeVuelveAPedir()
        ' Sets a wrong 40-character password from the menu. The next send uses it without showing
        ' the login dialog, so the only dialog that opens is the error message.
        ConDialogos(Sub() Menu(Ventana, "Archivo", "Establecer Usuario y Contraseña..."), Entrar(New String("x"c, 40)))
        Buscar(Of RadioButton)(Ventana, "RbCedulaBajas").PerformClick()
        Menu(Ventana, "Ver", "Cédulas Por Enviar")
        Marcar(Ventana, "B-001")
        ' FrmMsgBox se desecha al cerrarse: su mensaje se lee mientras está abierto.
        Dim Mensaje As String = Nothing
        Dim Dialogos As List(Of Form) = ConDialogos(Sub() Clic(Ventana, "BtnEnviar"), Sub(f)
                                                                                           Mensaje = Buscar(Of Label)(f, "lblMessage").Text
                                                                                           f.Close()
                                                                                       End Sub)
        Assert.IsType(Of FrmMsgBox)(Dialogos(0))
        Assert.Equal("Usuario o contraseña incorrectos.", Mensaje)
        ' The failed send leaves B-001 at its starting status of S.
        Assert.Equal("S", Status("Tbl_CedulaBaja", "B-001"))
        Marcar(Ventana, "B-001")
        ' This send needs the login dialog again, which shows the error cleared the stored user.
        ' With the right password the status becomes E.
        ConDialogos(Sub() Clic(Ventana, "BtnEnviar"), Entrar(), Cerrar)
        Assert.Equal("E", Status("Tbl_CedulaBaja", "B-001"))
    End Sub
End Class
