''' <summary>
''' Vehículos transferidos a esta dependencia, datos de vehículos y resguardos, desde los menús y
''' botones del programa y contra el sustituto de los servicios.
''' </summary>
Public Class PruebasVehiculos
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets its own started service, fresh
    ''' database and open window. The initializers run in declaration order, so the server is up
    ''' before the database and the window exist.
    ''' </summary>
    Private Servidor As VehiculosServices.Servidor = IniciarServidor()
    Private Base As String = NuevaBase()
    Private Ventana As Btn = AbrirVentana()

    ''' <summary>
    ''' Runs after each test. By then Ventana may hold the second window a test opened, and it is
    ''' disposed before the server stops.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ventana.Dispose()
        Servidor.Detener()
    End Sub

    <Fact>
    Public Sub LaTransferenciaProcesadaSeRecuperaUnaSolaVezEnLaDependenciaReceptora()
        ProcesarAltaA001(Ventana)
        Buscar(Of RadioButton)(Ventana, "RbCedulaTransferencia").PerformClick()
        Menu(Ventana, "Ver", "Cédulas Por Enviar")
        Marcar(Ventana, "T-001")
        ConDialogos(Sub() Clic(Ventana, "BtnEnviar"), Cerrar)
        Menu(Ventana, "Ver", "Todas las Cédulas")
        Marcar(Ventana, "T-001")
        ConDialogos(Sub() Clic(Ventana, "BtnActualizar"), Entrar())
        ' The first window must go before the receiving dependency's database is created and a new
        ' window is opened. The field is reassigned, so Dispose releases the new window.
        Ventana.Dispose()

        Dim Receptora As String = NuevaBase("DEP02")
        Ventana = AbrirVentana()
        Dim Dialogos As List(Of Form) = ConDialogos(Sub() Clic(Ventana, "Btn_RecupVehiculos"), Entrar(), Cerrar)
        Assert.Equal("Se recuperaron 1 registros.", TextoDelMensaje(Dialogos(1)))
        Assert.Equal("V-002|S2|310000", Consultar(Receptora, "SELECT No_Economico || '|' || Serie || '|' || Importe_Adq FROM Tmp_Vehiculos"))
        ' A second recovery must report 0 and leave only the single V-002 row, so a transfer is
        ' not brought in twice.
        Dialogos = ConDialogos(Sub() Clic(Ventana, "Btn_RecupVehiculos"), Entrar(), Cerrar)
        Assert.Equal("Se recuperaron 0 registros.", TextoDelMensaje(Dialogos(1)))
        Assert.Equal("V-002", Consultar(Receptora, "SELECT No_Economico FROM Tmp_Vehiculos"))
    End Sub

    <Fact>
    Public Sub UnUsuarioRechazadoNoRecuperaNada()
        ' Entrar gets another argument here. The second dialog must then be the message box, and
        ' nothing may land in Tmp_Vehiculos.
        Dim Dialogos As List(Of Form) = ConDialogos(Sub() Clic(Ventana, "Btn_RecupVehiculos"), Entrar("otra"), Cerrar)
        Assert.IsType(Of FrmMsgBox)(Dialogos(1))
        Assert.Equal("", Consultar(Base, "SELECT No_Economico FROM Tmp_Vehiculos"))
    End Sub

    <Fact>
    Public Sub ActualizarDatosEnviaLosVehiculosYElServicioActualizaLosRegistrados()
        ProcesarAltaA001(Ventana)
        Dim Dialogos As List(Of Form) = ConDialogos(Sub() Menu(Ventana, "Archivo", "Actualizar Datos de Vehículos"),
                                                    Sub(f)
                                                        Clic(f, "BtnEnviar")
                                                        f.Close()
                                                    End Sub, Entrar(), Cerrar)
        ' The grid that was sent held 6 vehicles while the message reports 2, so the count shown
        ' depends on the service's answer.
        Assert.Equal(6, CType(Buscar(Of DataGrid)(Dialogos(0), "DGVehiculos").DataSource, DataSet).Tables("Tbl_Vehiculos").Rows.Count)
        Assert.Equal("Se actualizaron los datos de 2 vehículos.", TextoDelMensaje(Dialogos(2)))
    End Sub

    <Fact>
    Public Sub LosResguardosGuardanElStatusQueDaElServicio()
        ProcesarAltaA001(Ventana)
        Menu(Ventana, "Ver", "Transferencia de Resguardos")
        ' Last picks the resguardos form the menu has just opened.
        Dim Resguardos As FrmResguardos = Application.OpenForms.OfType(Of FrmResguardos).Last()
        ConDialogos(Sub() Clic(Resguardos, "BtnEnviar"), Entrar(), Cerrar)
        Resguardos.Close()
        ' Ordering by economic number makes the joined string deterministic. P and R are the
        ' statuses expected back from the service.
        Assert.Equal("V-001=P,V-009=R", Consultar(Base, "SELECT No_Economico || '=' || Status FROM Tbl_Resguardo ORDER BY No_Economico"))
    End Sub
End Class
