' Sustituto de los servicios web del registro de vehículos, para ejecutar y probar el cliente sin el
' servidor real: aquí está lo que el registro hace con las cédulas, los vehículos y los resguardos.
' Todo se guarda en memoria y se pierde al terminar el programa.

''' <summary>Una cédula recibida (alta, baja o transferencia) con copia de sus filas hijas.</summary>
Friend Class Cedula
    Public Id, CveDep, DepReceptora, Status, Observaciones, Autenticidad As String
    Public FechaProceso As Date
    Public Filas As New List(Of DataRow)
End Class

Friend Class VehiculoRegistrado
    Public Fila As DataRow
    Public Dependencia As String
End Class

''' <summary>Vehículo de una transferencia procesada, pendiente de recuperar por la dependencia receptora.</summary>
Friend Class Transferido
    Public Fila As DataRow
    Public Dependencia As String
    Public Recuperado As Boolean
End Class

Friend Class Registro
    Private Shared ReadOnly ColumnasVehiculo As String() = ("Id_Cedula,No_Economico,Cve_Marca,Cve_Tipo,Cve_Linea,Cve_Clase,Cve_Capacidad," &
        "Cve_Municipio,Modelo,Serie,Color,RF_Vehicular,NoPuertas,NoCilindros,NoMotor,EstadoFisico,Placas,Factura,Importe_Adq," &
        "Cve_Proveedor,Fecha_Adq,Fecha_Alta,Fecha_Mov,Pedido,No_Requisicion,Id_Clasificacion,YearEjercicio,Cve_Area,Observaciones," &
        "TipMov,Historial").Split(","c)

    ' Tipo de cédula -> tabla de la cédula y tabla de sus vehículos.
    Private Shared ReadOnly Tablas As New Dictionary(Of String, String()) From {
        {"Altas", {"Tbl_CedulaAlta", "Tbl_Vehiculos"}},
        {"Bajas", {"Tbl_CedulaBaja", "Tbl_RelacionBaja"}},
        {"Transferencias", {"Tbl_CedulaTransferencia", "Tbl_RelacionTransferencia"}}}

    Private Cedulas As New Dictionary(Of String, Dictionary(Of String, Cedula))
    Private Vehiculos As New Dictionary(Of String, VehiculoRegistrado)(StringComparer.OrdinalIgnoreCase)
    Private Transferidos As New List(Of Transferido)
    Private Resguardos As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
    ' Columnas (y tipos) de Tbl_Vehiculos tal como llegaron en la primera alta.
    Private Plantilla As DataTable

    Public Sub New()
        For Each Tipo As String In Tablas.Keys
            Cedulas(Tipo) = New Dictionary(Of String, Cedula)(StringComparer.OrdinalIgnoreCase)
        Next
    End Sub

    ''' <summary>
    ''' Guarda cada cédula enviada como recibida ('E'), salvo las que ya fueron procesadas o
    ''' rechazadas, que conservan su dictamen. Contesta una fila por cédula.
    ''' </summary>
    Public Function RecibirCedulas(Tipo As String, Datos As DataSet) As DataSet
        Dim Principal As DataTable = TablaObligatoria(Datos, Tablas(Tipo)(0))
        Dim Hijas As DataTable = Datos.Tables(Tablas(Tipo)(1))
        If Tipo = "Altas" AndAlso Hijas IsNot Nothing AndAlso Plantilla Is Nothing Then Plantilla = Hijas.Clone()
        Dim Respuesta As DataTable = NuevaRespuesta(Tablas(Tipo)(0), "Id_Cedula", "Status", "Observaciones", "Fecha_Proceso", "Autenticidad")
        For Each Fila As DataRow In Principal.Rows
            Dim Id As String = Texto(Fila, "Id_Cedula")
            Dim C As Cedula = Nothing
            If Not Cedulas(Tipo).TryGetValue(Id, C) OrElse (C.Status <> "P" AndAlso C.Status <> "R") Then
                C = New Cedula With {.Id = Id, .CveDep = Texto(Fila, "Cve_Dep"), .DepReceptora = Texto(Fila, "CveDepReceptora"),
                    .Status = "E", .Observaciones = "Cédula recibida, pendiente de proceso.", .FechaProceso = Now}
                If Hijas IsNot Nothing Then
                    For Each Hija As DataRow In Hijas.Rows
                        If String.Equals(Texto(Hija, "Id_Cedula"), Id, StringComparison.OrdinalIgnoreCase) Then C.Filas.Add(Copiar(Hija))
                    Next
                End If
                C.Autenticidad = Huella(Fila, C.Filas)
                Cedulas(Tipo)(Id) = C
            End If
            AgregarModificada(Respuesta, C.Id, C.Status, C.Observaciones, C.FechaProceso, C.Autenticidad)
        Next
        Return Respuesta.DataSet
    End Function

    ''' <summary>Dictamina las cédulas pedidas que siguen recibidas y contesta el estado de todas las que hay.</summary>
    Public Function EstadoCedulas(Tipo As String, Criterio As String) As DataSet
        Dim Respuesta As DataTable = NuevaRespuesta(Tablas(Tipo)(0), "Id_Cedula", "Status", "Observaciones")
        For Each Id As String In IdsDelCriterio(Criterio)
            Dim C As Cedula = Nothing
            If Not Cedulas(Tipo).TryGetValue(Id, C) Then Continue For
            If C.Status = "E" Then Dictaminar(Tipo, C)
            AgregarModificada(Respuesta, C.Id, C.Status, C.Observaciones)
        Next
        Return Respuesta.DataSet
    End Function

    Private Sub Dictaminar(Tipo As String, C As Cedula)
        Dim Motivo As String = Nothing
        If Tipo = "Altas" AndAlso C.Filas.Count = 0 Then Motivo = "La cédula no contiene vehículos."
        For Each Fila As DataRow In C.Filas
            Dim NoEconomico As String = Texto(Fila, "No_Economico")
            If Motivo IsNot Nothing Then Exit For
            If Tipo = "Altas" AndAlso Vehiculos.ContainsKey(NoEconomico) Then Motivo = "El vehículo " & NoEconomico & " ya está registrado."
            If Tipo <> "Altas" AndAlso Not Vehiculos.ContainsKey(NoEconomico) Then Motivo = "El vehículo " & NoEconomico & " no está registrado."
        Next
        If Motivo IsNot Nothing Then
            C.Status = "R"
            C.Observaciones = Motivo
            Return
        End If
        For Each Fila As DataRow In C.Filas
            Dim NoEconomico As String = Texto(Fila, "No_Economico")
            Select Case Tipo
                Case "Altas"
                    Vehiculos(NoEconomico) = New VehiculoRegistrado With {.Fila = Copiar(Fila), .Dependencia = C.CveDep}
                Case "Bajas"
                    Vehiculos.Remove(NoEconomico)
                Case "Transferencias"
                    Vehiculos(NoEconomico).Dependencia = C.DepReceptora
                    Transferidos.Add(New Transferido With {.Fila = Copiar(Vehiculos(NoEconomico).Fila), .Dependencia = C.DepReceptora})
            End Select
        Next
        C.Status = "P"
        C.Observaciones = "Cédula procesada."
    End Sub

    ''' <summary>Quita las cédulas rechazadas pedidas, para que se corrijan y se envíen otra vez.</summary>
    Public Function EliminarCedulas(Tipo As String, Criterio As String) As Integer
        Dim Cuenta As Integer = 0
        For Each Id As String In IdsDelCriterio(Criterio)
            Dim C As Cedula = Nothing
            If Cedulas(Tipo).TryGetValue(Id, C) AndAlso C.Status = "R" Then
                Cedulas(Tipo).Remove(Id)
                Cuenta += 1
            End If
        Next
        Return Cuenta
    End Function

    ''' <summary>Vehículos transferidos a la dependencia que ésta aún no ha recuperado.</summary>
    Public Function RecuperarTransferidos(Depend As String) As DataSet
        Dim Tabla As New DataTable("Tbl_Vehiculos")
        For Each Nombre As String In ColumnasVehiculo
            Dim Tipo As Type = GetType(String)
            If Plantilla IsNot Nothing AndAlso Plantilla.Columns.Contains(Nombre) Then Tipo = Plantilla.Columns(Nombre).DataType
            Tabla.Columns.Add(Nombre, Tipo)
        Next
        For Each T As Transferido In Pendientes(Depend)
            Dim Nueva As DataRow = Tabla.NewRow()
            CopiarValores(T.Fila, Nueva)
            Tabla.Rows.Add(Nueva)
        Next
        Dim Datos As New DataSet
        Datos.Tables.Add(Tabla)
        Return Datos
    End Function

    Public Function MarcarRecuperados(Depend As String) As Integer
        Dim Lista As List(Of Transferido) = Pendientes(Depend)
        For Each T As Transferido In Lista
            T.Recuperado = True
        Next
        Return Lista.Count
    End Function

    Private Function Pendientes(Depend As String) As List(Of Transferido)
        Return Transferidos.FindAll(Function(T) Not T.Recuperado AndAlso String.Equals(T.Dependencia, Depend.Trim(), StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>Copia los datos recibidos sobre los vehículos registrados; cuenta los actualizados.</summary>
    Public Function ActualizarVehiculos(Datos As DataSet) As Integer
        Dim Cuenta As Integer = 0
        For Each Fila As DataRow In TablaObligatoria(Datos, "Tbl_Vehiculos").Rows
            Dim V As VehiculoRegistrado = Nothing
            If Vehiculos.TryGetValue(Texto(Fila, "No_Economico"), V) Then
                CopiarValores(Fila, V.Fila)
                Cuenta += 1
            End If
        Next
        Return Cuenta
    End Function

    ''' <summary>Guarda los resguardos; 'P' si el vehículo está registrado, 'R' si no.</summary>
    Public Function RecibirResguardos(Datos As DataSet) As DataSet
        Dim Respuesta As DataTable = NuevaRespuesta("Tbl_Resguardo", "No_Economico", "Status")
        For Each Fila As DataRow In TablaObligatoria(Datos, "Tbl_Resguardo").Rows
            Dim NoEconomico As String = Texto(Fila, "No_Economico")
            Resguardos(NoEconomico) = Copiar(Fila)
            AgregarModificada(Respuesta, NoEconomico, If(Vehiculos.ContainsKey(NoEconomico), "P", "R"))
        Next
        Return Respuesta.DataSet
    End Function

    Private Shared Function TablaObligatoria(Datos As DataSet, Nombre As String) As DataTable
        Dim Tabla As DataTable = Datos.Tables(Nombre)
        If Tabla Is Nothing Then Throw New ErrorDeCliente("El DataSet recibido no contiene la tabla " & Nombre & ".")
        Return Tabla
    End Function

    ''' <summary>Los ids de un criterio como ( id_cedula='A1' OR id_cedula='B''2'), sin repetir y en orden.</summary>
    Private Shared Function IdsDelCriterio(Criterio As String) As List(Of String)
        Dim Ids As New List(Of String)
        For Each M As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Criterio, "id_cedula\s*=\s*'((?:[^']|'')*)'", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim Id As String = M.Groups(1).Value.Replace("''", "'")
            If Not Ids.Contains(Id) Then Ids.Add(Id)
        Next
        Ids.Sort(StringComparer.Ordinal)
        Return Ids
    End Function

    Private Shared Function NuevaRespuesta(Nombre As String, ParamArray Columnas As String()) As DataTable
        Dim Tabla As New DataTable(Nombre)
        For Each Columna As String In Columnas
            Tabla.Columns.Add(Columna, If(Columna = "Fecha_Proceso", GetType(Date), GetType(String)))
        Next
        Dim Datos As New DataSet
        Datos.Tables.Add(Tabla)
        Return Tabla
    End Function

    ''' <summary>
    ''' Agrega la fila sólo con su clave, acepta los cambios y luego pone los demás valores, para que
    ''' viaje como modificada: el cliente sólo hace su UPDATE con las filas modificadas.
    ''' </summary>
    Private Shared Sub AgregarModificada(Tabla As DataTable, ParamArray Valores As Object())
        Dim Fila As DataRow = Tabla.Rows.Add(Valores(0))
        Fila.AcceptChanges()
        For I As Integer = 1 To Valores.Length - 1
            Fila(I) = Valores(I)
        Next
    End Sub

    Private Shared Function Texto(Fila As DataRow, Columna As String) As String
        If Not Fila.Table.Columns.Contains(Columna) OrElse IsDBNull(Fila(Columna)) Then Return ""
        Return CStr(Fila(Columna)).Trim()
    End Function

    ''' <summary>Copia de la fila en una tabla propia con las mismas columnas.</summary>
    Private Shared Function Copiar(Fila As DataRow) As DataRow
        Dim Tabla As DataTable = Fila.Table.Clone()
        Tabla.ImportRow(Fila)
        Return Tabla.Rows(0)
    End Function

    ''' <summary>Pasa a Destino los valores de las columnas que también tiene Origen.</summary>
    Private Shared Sub CopiarValores(Origen As DataRow, Destino As DataRow)
        For Each Columna As DataColumn In Destino.Table.Columns
            If Origen.Table.Columns.Contains(Columna.ColumnName) Then Destino(Columna) = Origen(Columna.ColumnName)
        Next
    End Sub

    ''' <summary>
    ''' Código de recibo: SHA-1 (hexadecimal en mayúsculas) del texto de la cédula y de sus filas
    ''' hijas, columna=valor. De la cédula no entran los campos que pone el registro.
    ''' </summary>
    Private Shared Function Huella(Cedula As DataRow, Hijas As List(Of DataRow)) As String
        Dim Canonico As New Text.StringBuilder
        Dim Filas As New List(Of DataRow) From {Cedula}
        Filas.AddRange(Hijas)
        For Each Fila As DataRow In Filas
            For Each Columna As DataColumn In Fila.Table.Columns
                If Fila Is Cedula AndAlso Array.IndexOf({"STATUS", "OBSERVACIONES", "FECHA_PROCESO", "AUTENTICIDAD"}, Columna.ColumnName.ToUpperInvariant()) >= 0 Then Continue For
                Canonico.Append(Columna.ColumnName).Append("=").Append(Convert.ToString(Fila(Columna), Globalization.CultureInfo.InvariantCulture)).Append("|")
            Next
            Canonico.Append(ControlChars.Lf)
        Next
        Using Sha As Security.Cryptography.SHA1 = Security.Cryptography.SHA1.Create()
            Return BitConverter.ToString(Sha.ComputeHash(Text.Encoding.UTF8.GetBytes(Canonico.ToString()))).Replace("-", "")
        End Using
    End Function
End Class
