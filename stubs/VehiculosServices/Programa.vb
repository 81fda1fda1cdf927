' Sustituto de los servicios web del registro de vehículos, para ejecutar y probar el cliente sin el
' servidor real. Uso: VehiculosServices.exe [puerto] [archivoUsuarios]

Module Programa
    Sub Main(args As String())
        Dim Puerto As Integer = If(args.Length > 0, CInt(args(0)), 8080)
        Dim Archivo As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "usuarios.txt"))
        Dim Servicios As New Servidor(Puerto, Archivo)
        Servicios.Iniciar()
        Console.WriteLine("Servicios de vehículos escuchando en http://127.0.0.1:" & Puerto & "/vehiculosservices/ (usuarios en " & Archivo & ")")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
