''' <summary>La ventana principal sobre su base de datos: abrir, tipos, vistas, ejercicio, detalles y menús.</summary>
Public Class PruebasVentana
    Implements IDisposable

    ''' <summary>
    ''' Stays Nothing until a test opens the window, which is why Dispose checks it.
    ''' </summary>
    Private Ventana As Btn

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Ventana Is Nothing Then Ventana.Dispose()
    End Sub

    <Fact>
    Public Sub AbrirArchivoMuestraSusCedulasYLoRecuerda()
        ' With the stored path empty, the window opens with no file, so its list starts empty.
        SaveSetting(Application.ProductName, "Configuración", "Path", "")
        Ventana = AbrirVentana()
        Assert.Equal("", Lista(Ventana))
        Dim Base As String = NuevaBase()
        ' Cleared again after creating the database, so the path checked at the end can only have
        ' been written by opening the file through the dialog.
        SaveSetting(Application.ProductName, "Configuración", "Path", "")
        ConDialogos(Sub() Menu(Ventana, "Archivo", "Abrir Archivo de Base de Datos..."), Sub(f) Elegir(f, Base))
        ' The cédulas are compared in the order the window lists them, with A'006 first.
        Assert.Equal("A'006,A-001,A-002,A-003,A-004,A-005", Lista(Ventana))
        Assert.Equal(Base, GetSetting(Application.ProductName, "Configuración", "Path", ""))
    End Sub

    ''' <summary>El tipo de cédula y la vista del menú Ver eligen la lista, los detalles y los botones.</summary>
    <Fact>
    Public Sub CadaTipoYVistaMuestraSusCedulasYVehiculos()
        NuevaBase()
        Ventana = AbrirVentana()
        ' Before any view is chosen from the menu, the details grid is bound to Tbl_Vehiculos,
        ' here with five vehicles.
        Assert.Equal("V-001,V-002,V-003,V-004,V-009", Detalles("Tbl_Vehiculos"))
        Menu(Ventana, "Ver", "Cédulas Por Enviar")
        Assert.Equal("A-001,A-002", Lista(Ventana))
        Assert.Equal("V-001,V-002", Detalles("Tbl_Vehiculos"))
        Assert.Equal("NISSAN,FORD", Detalles("Tbl_Vehiculos", "Descripcion_Mar"))
        ' The states are read as Enviar, Actualizar, Acuse, so only Enviar is enabled for unsent
        ' cédulas.
        Assert.Equal("True,False,False", Botones())
        Menu(Ventana, "Ver", "Cédulas Enviadas")
        Assert.Equal("A-005", Lista(Ventana))
        Assert.Equal("False,True,False", Botones())
        ' Switching to bajas keeps the Enviadas view, which has no cédulas of that type.
        Buscar(Of RadioButton)(Ventana, "RbCedulaBajas").PerformClick()
        Assert.Equal("", Lista(Ventana))
        Menu(Ventana, "Ver", "Cédulas Procesadas")
        Assert.Equal("B-003,B-004", Lista(Ventana))
        ' For bajas, the details grid binds Tbl_RelacionBaja instead of Tbl_Vehiculos.
        Assert.Equal("V-003,V-020", Detalles("Tbl_RelacionBaja"))
        Assert.Equal("PICKUP,SEDAN", Detalles("Tbl_RelacionBaja", "Descripcion_Tipo"))
        Assert.Equal("False,False,True", Botones())
        Buscar(Of RadioButton)(Ventana, "RbCedulaTransferencia").PerformClick()
        Menu(Ventana, "Ver", "Cédulas Rechazadas")
        Assert.Equal("", Lista(Ventana))
        Assert.Equal("True,False,False", Botones())
        Menu(Ventana, "Ver", "Todas las Cédulas")
        Assert.Equal("T-001,T-002,T-003,T-004", Lista(Ventana))
        Assert.Equal("V-002,V-009,V-004,V-020", Detalles("Tbl_RelacionTransferencia"))
        Assert.Equal("False,True,False", Botones())
        ' MenuItems(1) is the second top-level menu, Ver. Single throws unless exactly one item
        ' has this text, and the ampersand marks the item's access key.
        Assert.True(Ventana.Menu.MenuItems(1).MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text = "&Todas las Cédulas").Checked)
    End Sub

    ''' <summary>El ejercicio elegido se muestra al refrescar.</summary>
    <Fact>
    Public Sub ElEjercicioElegidoSeMuestraAlRefrescar()
        NuevaBase()
        Ventana = AbrirVentana()
        Dim Ejercicio As ComboBox = Buscar(Of ComboBox)(Ventana, "CmbYearEjercicio")
        ' The years offered are 2020 and the current one, and the current year is preselected.
        Assert.Equal("2020," & Year(Now), String.Join(",", Ejercicio.Items.Cast(Of String)))
        Assert.Equal(CStr(Year(Now)), Ejercicio.Text)
        Ejercicio.SelectedItem = "2020"
        ' Picking 2020 leaves the list unchanged. The new year only takes effect when the
        ' information is refreshed.
        Assert.Equal("A'006,A-001,A-002,A-003,A-004,A-005", Lista(Ventana))
        Menu(Ventana, "Archivo", "Refrescar Información")
        Assert.Equal("A-020", Lista(Ventana))
        Assert.Equal("V-020", Detalles("Tbl_Vehiculos"))
    End Sub

    <Fact>
    Public Sub OpcionesDeInternetGuardaLasDireccionesYAcercaDeMuestraElPrograma()
        NuevaBase()
        Ventana = AbrirVentana()
        ConDialogos(Sub() Menu(Ventana, "Archivo", "Opciones de Internet"),
                    Sub(f)
                        Buscar(Of TextBox)(f, "TxtWSURLB").Text = "http://127.0.0.1:9/vehiculosservices/cedulaBajas.asmx"
                        ' Proxy marcado con el puerto vacío: se guarda el puerto 0.
                        Buscar(Of CheckBox)(f, "ChkProxy").Checked = True
                        Buscar(Of TextBox)(f, "TxtDireccion").Text = "proxy.local"
                        Buscar(Of TextBox)(f, "TxtPuerto").Text = ""
                        Clic(f, "BtnAceptar")
                    End Sub)
        Assert.Equal("http://127.0.0.1:9/vehiculosservices/cedulaBajas.asmx", GetSetting(Application.ProductName, "Configuración", "ProxyURLB", ""))
        ' Host and port are joined so that one assertion checks both stored settings.
        Assert.Equal("proxy.local:0", GetSetting(Application.ProductName, "Configuración", "ProxyHost", "") & ":" & GetSetting(Application.ProductName, "Configuración", "ProxyPort", ""))
        Dim Dialogos As List(Of Form) = ConDialogos(Sub() Menu(Ventana, "Ayuda", "Acerca de..."), Cerrar)
        ' The About dialog is identified only by its title.
        Assert.Equal("Acerca de...", Dialogos(0).Text)
    End Sub

    ''' <summary>
    ''' Fails unless the grid is bound to the given table, then joins the chosen column of its rows
    ''' in row order. No_Economico is used when no column is given; for example,
    ''' Detalles("Tbl_RelacionBaja", "Descripcion_Tipo") gives PICKUP,SEDAN.
    ''' </summary>
    Private Function Detalles(ByVal Tabla As String, Optional ByVal Columna As String = "No_Economico") As String
        Dim Grid As DataGrid = Buscar(Of DataGrid)(Ventana, "DGDetalles")
        Assert.Equal(Tabla, Grid.DataMember)
        Return String.Join(",", CType(Grid.DataSource, DataSet).Tables(Tabla).Rows.Cast(Of DataRow).Select(Function(r) r(Columna).ToString()))
    End Function

    ' Enviar, Actualizar Estado y Acuse de Recibo: cuáles están habilitados.
    Private Function Botones() As String
        ' Boolean.ToString yields True or False, so a result looks like True,False,False.
        Return String.Join(",", New String() {"BtnEnviar", "BtnActualizar", "BtnAcuse"}.Select(Function(b) Buscar(Of Button)(Ventana, b).Enabled.ToString()))
    End Function

    ' El diálogo de archivos de Mono: el nombre va en su cuadro editable y se confirma con Open.
    Private Sub Elegir(ByVal Dialogo As Form, ByVal Archivo As String)
        ' First throws if the dialog has no editable combo box or no Open button.
        Dialogo.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Archivo
        Dialogo.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
    End Sub
End Class
