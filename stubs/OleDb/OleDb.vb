' Sustituto de System.Data.OleDb para ejecutar el programa bajo Mono (donde OleDb lanza
' NotImplementedException). Pasa el trabajo a SQLite mediante Mono.Data.Sqlite: de la cadena
' de conexión estilo Jet solo toma "Data Source"; Provider y la contraseña se ignoran.
' Los "?" del SQL se enlazan por posición con los parámetros, en el orden de la colección.

Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        VarWChar
        VarChar
        LongVarChar
        DBTimeStamp
        DBDate
        [Integer]
        SmallInt
        UnsignedTinyInt
        Currency
    End Enum

    Public Class OleDbConnection
        Inherits DbConnection

        Private _cadena As String = ""
        Private _sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _cadena
            End Get
            Set(value As String)
                _cadena = If(value, "")
            End Set
        End Property

        ' Ruta del archivo, tomada de "Data Source" de la cadena Jet.
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim b As New DbConnectionStringBuilder()
                b.ConnectionString = _cadena
                Dim ruta As Object = Nothing
                b.TryGetValue("Data Source", ruta)
                Return Convert.ToString(ruta)
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' With the connection closed, _sqlite is Nothing here and this throws
                ' NullReferenceException, where System.Data.OleDb throws
                ' InvalidOperationException.
                Return _sqlite.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If _sqlite Is Nothing Then Return ConnectionState.Closed
                Return _sqlite.State
            End Get
        End Property

        Friend ReadOnly Property Interna As SqliteConnection
            Get
                Return _sqlite
            End Get
        End Property

        ' FailIfMissing: igual que Jet, un archivo inexistente es un error (nunca se crea uno vacío).
        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("La conexión ya está abierta.")
            Close()
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = DataSource
            b.FailIfMissing = True
            Dim cn As New SqliteConnection(b.ConnectionString)
            Try
                cn.Open()
            Catch ex As SqliteException
                cn.Dispose()
                Throw New OleDbException(ex)
            End Try
            _sqlite = cn
        End Sub

        Public Overrides Sub Close()
            If _sqlite IsNot Nothing Then
                _sqlite.Dispose()
                _sqlite = Nothing
            End If
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            ' This gives a SqliteTransaction rather than an OleDbTransaction. On a closed
            ' connection it fails with NullReferenceException instead of
            ' InvalidOperationException.
            Return _sqlite.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbCommand
        Inherits DbCommand

        Private _conexion As OleDbConnection
        Private _texto As String = ""
        Private ReadOnly _parametros As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            _texto = cmdText
            _conexion = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return _texto
            End Get
            Set(value As String)
                _texto = If(value, "")
            End Set
        End Property

        ''' <summary>
        ''' Preparar never passes CommandTimeout to the SqliteCommand, so changing it has no effect
        ''' in this stub.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' Preparar never reads CommandType, so StoredProcedure and TableDirect run CommandText as
        ''' plain SQL. System.Data.OleDb handles both as their own kinds of command.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None
        ''' <summary>
        ''' The transaction set here is never checked against the connection's pending one and never
        ''' passed on. SQLite runs the command inside any open transaction. System.Data.OleDb throws
        ''' InvalidOperationException when they do not match.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _conexion
            End Get
            Set(value As OleDbConnection)
                _conexion = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _conexion
            End Get
            Set(value As DbConnection)
                _conexion = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parametros
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parametros
            End Get
        End Property

        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Empty in this stub, so it succeeds even on a closed connection, where
        ''' System.Data.OleDb's Prepare throws InvalidOperationException.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        ' Pasa el SQL tal cual a un SqliteCommand. Los parámetros van SIN nombre: así SQLite los
        ' enlaza por posición con los "?" (un "?" dentro de un literal no es marcador).
        Private Function Preparar() As SqliteCommand
            If _conexion Is Nothing OrElse _conexion.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("La conexión no está abierta.")
            End If
            Dim c As New SqliteCommand(_texto, _conexion.Interna)
            ' Only Value is copied. Direction, type and size are ignored, so an Output or
            ' ReturnValue parameter never receives a value after execution, unlike in
            ' System.Data.OleDb.
            For Each p As OleDbParameter In _parametros
                Dim sp As New SqliteParameter()
                sp.Value = If(p.Value, DBNull.Value)
                c.Parameters.Add(sp)
            Next
            Return c
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Preparar()
                Try
                    Return c.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw New OleDbException(ex)
                End Try
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using c As SqliteCommand = Preparar()
                Try
                    Return c.ExecuteScalar()
                Catch ex As SqliteException
                    Throw New OleDbException(ex)
                End Try
            End Using
        End Function

        Public Overloads Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(CType(ExecuteDbDataReader(CommandBehavior.Default), SqliteDataReader))
        End Function

        ' Lo usa DbDataAdapter.Fill; devuelve directamente el lector de SQLite.
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Dim c As SqliteCommand = Preparar()
            Try
                Return c.ExecuteReader(behavior)
            Catch ex As SqliteException
                Throw New OleDbException(ex)
            End Try
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType, size As Integer, sourceColumn As String)
            ParameterName = name
            OleDbType = dataType
            Me.Size = size
            Me.SourceColumn = sourceColumn
        End Sub

        ' Forma que genera el diseñador; precisión y escala no se usan con SQLite.
        Public Sub New(name As String, dataType As OleDbType, size As Integer, direction As ParameterDirection,
                       isNullable As Boolean, precision As Byte, scale As Byte, sourceColumn As String,
                       sourceVersion As DataRowVersion, value As Object)
            Me.New(name, dataType, size, sourceColumn)
            Me.Direction = direction
            Me.IsNullable = isNullable
            Me.SourceVersion = sourceVersion
            Me.Value = value
        End Sub

        ''' <summary>
        ''' Setting OleDbType here leaves DbType unchanged, and setting DbType leaves OleDbType
        ''' unchanged. In System.Data.OleDb each setter updates the other.
        ''' </summary>
        Public Property OleDbType As OleDbType = OleDbType.VarWChar
        Public Overrides Property DbType As DbType = DbType.String
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.String
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _lista As New List(Of OleDbParameter)

        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            _lista.Add(value)
            Return value
        End Function

        Public Overloads Function Add(parameterName As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType, size As Integer, sourceColumn As String) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size, sourceColumn))
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            _lista.Add(CType(value, OleDbParameter))
            Return _lista.Count - 1
        End Function

        Default Public Overloads Property Item(index As Integer) As OleDbParameter
            Get
                Return _lista(index)
            End Get
            Set(value As OleDbParameter)
                _lista(index) = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return CType(_lista, ICollection).SyncRoot
            End Get
        End Property

        Public Overrides Sub AddRange(values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _lista.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_lista, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _lista.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _lista.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _lista.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _lista.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _lista.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _lista.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            ' An unknown name makes IndexOf return -1, so List.RemoveAt throws
            ' ArgumentOutOfRangeException, where System.Data.OleDb throws
            ' IndexOutOfRangeException.
            _lista.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _lista(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            ' As in RemoveAt, a missing name throws ArgumentOutOfRangeException here rather than
            ' the library's IndexOutOfRangeException. SetParameter by name behaves the same way.
            Return _lista(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _lista(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _lista(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

    ' Fill y Update vienen de DbDataAdapter; aquí solo se tipan los cuatro comandos.
    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class

    ' Envoltorio mínimo del lector de SQLite con lo que usa el programa.
    Public Class OleDbDataReader
        Private ReadOnly _lector As SqliteDataReader

        Friend Sub New(lector As SqliteDataReader)
            _lector = lector
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _lector.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return _lector.Read()
        End Function

        Public Function GetString(ordinal As Integer) As String
            Return _lector.GetString(ordinal)
        End Function

        Public Sub Close()
            _lector.Close()
        End Sub
    End Class

    ' Error de SQLite con su mensaje original, para que "Catch ex As OleDbException" funcione.
    Public Class OleDbException
        Inherits DbException

        Friend Sub New(inner As Exception)
            MyBase.New(inner.Message, inner)
            Source = inner.Source
        End Sub
    End Class

    Public Class OleDbInfoMessageEventArgs
        Inherits EventArgs

        Public Property Message As String
    End Class

End Namespace
