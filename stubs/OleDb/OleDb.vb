' Stand-in for System.Data.OleDb: Mono's throws "OleDb is not implemented", and no Access engine is
' to be had here. It hands the work on to SQLite through Mono's own Mono.Data.Sqlite provider and
' holds only the members that the sites call.
Imports System.Data.Common
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As DbConnection
        ' Mono's SQLite leaves a closed connection's files open while a command or reader made on it
        ' is undisposed, so Close disposes them first: OLE DB's Close releases them too.
        Friend ReadOnly Opened As New List(Of IDisposable)

        Public Sub New(ByVal connectionString As String)
            Inner = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
            Inner.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            For i As Integer = Opened.Count - 1 To 0 Step -1
                Opened(i).Dispose()
            Next
            Opened.Clear()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' As in OLE DB, the name is not used: values bind to the placeholders by position.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property CommandType As CommandType = CommandType.Text
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' Each named placeholder becomes a positional one, and Access's "SELECT TOP n" becomes
        ''' SQLite's "LIMIT n".
        ''' </summary>
        Friend Function ToSqlite() As DbCommand
            Dim sql As String = Regex.Replace(CommandText, "@\w+", "?")
            Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then sql = "SELECT " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            Dim cmd As DbCommand = Connection.Inner.CreateCommand()
            cmd.CommandText = sql
            For Each value As Object In Parameters.Values
                Dim p As DbParameter = cmd.CreateParameter()
                p.Value = value
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As DbCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim cmd As DbCommand = ToSqlite()
            Connection.Opened.Add(cmd)
            Dim reader As DbDataReader = cmd.ExecuteReader()
            Connection.Opened.Add(reader)
            Return New OleDbDataReader(reader)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Enumerable, so that a grid binds to it as its DataSource.
    ''' </summary>
    Public Class OleDbDataReader
        Implements IEnumerable

        Private ReadOnly Inner As DbDataReader

        Friend Sub New(ByVal inner As DbDataReader)
            Me.Inner = inner
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Inner.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Inner(name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return Inner.GetValue(ordinal)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Inner.GetEnumerator()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim before As Integer = dataTable.Rows.Count
            Using cmd As DbCommand = SelectCommand.ToSqlite(), reader As DbDataReader = cmd.ExecuteReader()
                dataTable.Load(reader)
            End Using
            Return dataTable.Rows.Count - before
        End Function
    End Class

End Namespace
