Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lo que comparten las pruebas: bases de datos hechas con el esquema del programa, la ventana
''' principal, los diálogos modales contestados por la prueba y el sustituto de los servicios.
''' </summary>
Public Module Ayudante
    Public ReadOnly Carpeta As String = AppDomain.CurrentDomain.BaseDirectory
    Public Const Usuario As String = "capturista"
    Public Const Contrasena As String = "vehiculos2026"

    ''' <summary>Base nueva con el esquema y los datos de prueba; queda como la última abierta.</summary>
    Public Function NuevaBase(Optional ByVal Dependencia As String = "DEP01") As String
        Dim Archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "prueba" & Guid.NewGuid().ToString("N") & ".db")
        SqliteConnection.CreateFile(Archivo)
        Ejecutar(Archivo, File.ReadAllText(IO.Path.Combine(Carpeta, "BaseDeDatos.sql")) & File.ReadAllText(IO.Path.Combine(Carpeta, "datos.sql")))
        Ejecutar(Archivo, "UPDATE cat_dependencia SET Cve_Dep = '" & Dependencia & "'")
        SaveSetting(Application.ProductName, "Configuración", "Path", Archivo)
        Return Archivo
    End Function

    Public Sub Ejecutar(ByVal Base As String, ByVal Sql As String)
        Using Conexion As New SqliteConnection("Data Source=" & Base)
            Conexion.Open()
            Dim Comando As New SqliteCommand(Sql, Conexion)
            Comando.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Los valores de la primera columna, unidos con comas.</summary>
    Public Function Consultar(ByVal Base As String, ByVal Sql As String) As String
        Dim Valores As New List(Of String)
        Using Conexion As New SqliteConnection("Data Source=" & Base)
            Conexion.Open()
            Dim Lector As SqliteDataReader = New SqliteCommand(Sql, Conexion).ExecuteReader()
            While Lector.Read()
                Valores.Add(Lector.GetValue(0).ToString())
            End While
        End Using
        Return String.Join(",", Valores)
    End Function

    Public Function AbrirVentana() As Btn
        Dim Ventana As New Btn
        Ventana.Show()
        Application.DoEvents()
        Return Ventana
    End Function

    Public Function Buscar(Of T As Control)(ByVal Forma As Control, ByVal Nombre As String) As T
        Return CType(Forma.Controls.Find(Nombre, True)(0), T)
    End Function

    ''' <summary>Hace clic en el menú cuyo texto, sin los &amp;, es el dado.</summary>
    Public Sub Menu(ByVal Ventana As Form, ByVal Principal As String, ByVal Opcion As String)
        For Each Item As MenuItem In Ventana.Menu.MenuItems
            If Item.Text.Replace("&", "") = Principal Then
                For Each SubItem As MenuItem In Item.MenuItems
                    If SubItem.Text.Replace("&", "") = Opcion Then
                        SubItem.PerformClick()
                        Return
                    End If
                Next
            End If
        Next
        Throw New ArgumentException("No hay menú " & Principal & " > " & Opcion)
    End Sub

    Public Function Lista(ByVal Ventana As Btn) As String
        Return String.Join(",", Buscar(Of ListView)(Ventana, "LvCedulas").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    Public Sub Marcar(ByVal Ventana As Btn, ByVal ParamArray Cedulas() As String)
        For Each Item As ListViewItem In Buscar(Of ListView)(Ventana, "LvCedulas").Items
            Item.Checked = Cedulas.Contains(Item.Text)
        Next
    End Sub

    Public Sub Clic(ByVal Forma As Control, ByVal Boton As String)
        Buscar(Of Button)(Forma, Boton).PerformClick()
    End Sub

    ''' <summary>
    ''' Ejecuta la acción contestando, en orden, los diálogos modales que abra: cada diálogo nuevo lo
    ''' recibe el siguiente manejador. Regresa los diálogos contestados. Si un manejador falla, su
    ''' diálogo se cierra y la falla sale de aquí, en vez de quedar en el ciclo del diálogo.
    ''' </summary>
    Public Function ConDialogos(ByVal Accion As Action, ByVal ParamArray Manejadores() As Action(Of Form)) As List(Of Form)
        Dim Pendientes As New Queue(Of Action(Of Form))(Manejadores)
        Dim Vistos As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim Contestados As New List(Of Form)
        Dim Falla As Exception = Nothing
        Dim Reloj As New Timer
        Reloj.Interval = 50
        AddHandler Reloj.Tick, Sub()
                                   Dim Nuevo As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Vistos.Contains(f))
                                   If Nuevo Is Nothing OrElse Pendientes.Count = 0 Then Return
                                   Vistos.Add(Nuevo)
                                   Contestados.Add(Nuevo)
                                   Dim Manejador As Action(Of Form) = Pendientes.Dequeue()
                                   Nuevo.BeginInvoke(Sub()
                                                         Try
                                                             Manejador(Nuevo)
                                                         Catch ex As Exception
                                                             Falla = ex
                                                             Nuevo.Close()
                                                         End Try
                                                     End Sub)
                               End Sub
        Reloj.Start()
        Try
            Accion()
        Finally
            Reloj.Stop()
        End Try
        If Falla IsNot Nothing Then Throw New Exception("Falló la respuesta a un diálogo.", Falla)
        Assert.Empty(Pendientes)
        Return Contestados
    End Function

    ''' <summary>
    ''' Arranca el sustituto de los servicios en un puerto libre de 127.0.0.1 y apunta a él las
    ''' direcciones de la configuración, como lo haría Opciones de Internet.
    ''' </summary>
    Public Function IniciarServidor() As VehiculosServices.Servidor
        Dim Libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Libre.Start()
        Dim Puerto As Integer = CType(Libre.LocalEndpoint, Net.IPEndPoint).Port
        Libre.Stop()
        Dim Servidor As New VehiculosServices.Servidor(Puerto, IO.Path.Combine(Carpeta, "usuarios.txt"))
        Servidor.Iniciar()
        Dim Raiz As String = "http://127.0.0.1:" & Puerto & "/vehiculosservices/"
        SaveSetting(Application.ProductName, "Configuración", "ProxyHost", "")
        SaveSetting(Application.ProductName, "Configuración", "ProxyURLA", Raiz & "cedulaaltas.asmx")
        SaveSetting(Application.ProductName, "Configuración", "ProxyURLB", Raiz & "cedulaBajas.asmx")
        SaveSetting(Application.ProductName, "Configuración", "ProxyURLT", Raiz & "cedulatransferencias.asmx")
        SaveSetting(Application.ProductName, "Configuración", "ProxyURLR", Raiz & "Resguardoaltas.asmx")
        Return Servidor
    End Function

    ''' <summary>Envía y procesa la cédula de alta A-001, que registra V-001 y V-002 en el servidor.</summary>
    Public Sub ProcesarAltaA001(ByVal Ventana As Btn)
        Menu(Ventana, "Ver", "Cédulas Por Enviar")
        Marcar(Ventana, "A-001")
        ConDialogos(Sub() Clic(Ventana, "BtnEnviar"), Entrar(), Cerrar)
        Menu(Ventana, "Ver", "Todas las Cédulas")
        Marcar(Ventana, "A-001")
        ConDialogos(Sub() Clic(Ventana, "BtnActualizar"), Entrar(), Cerrar)
    End Sub

    ''' <summary>Contesta el diálogo de usuario y contraseña.</summary>
    Public Function Entrar(Optional ByVal Clave As String = Contrasena) As Action(Of Form)
        Return Sub(f)
                   Buscar(Of TextBox)(f, "TxtUsername").Text = Usuario
                   Buscar(Of TextBox)(f, "TxtPassword").Text = Clave
                   Clic(f, "BtnAceptar")
               End Sub
    End Function

    ''' <summary>El texto de un mensaje de MsgBox (en Mono, un campo privado de su forma).</summary>
    Public Function TextoDelMensaje(ByVal Mensaje As Form) As String
        Return CStr(Mensaje.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Mensaje))
    End Function

    ''' <summary>Cierra un mensaje.</summary>
    Public ReadOnly Cerrar As Action(Of Form) = Sub(f) f.Close()
End Module
