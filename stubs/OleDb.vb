' Stand-in for System.Data.OleDb with the Jet 4.0 provider, which Mono and this machine do not have.
' Every call is handed to SQLite through Mono.Data.Sqlite: the file named by Data Source is an SQLite
' database, created from db.sql in the same folder when it is missing. Provider and password are
' ignored. Only the members that the forms call are here. A type of the project in this namespace
' is preferred by the compiler over the framework's, so the forms' code stays as it is.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub Open()
            Dim file As String = DataFile(ConnectionString)
            Dim create As Boolean = Not IO.File.Exists(file)
            Sqlite = New SqliteConnection("Data Source=" & file)
            Sqlite.Open()
            If create Then
                Using cmd As New SqliteCommand(IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(file), "db.sql")), Sqlite)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub

        ''' <summary>
        ''' The Data Source path read as Windows reads it: either slash separates folders, and the
        ''' trailing dots of a name are dropped, so "folder./db.mdb" is "folder/db.mdb".
        ''' </summary>
        Friend Shared Function DataFile(ByVal connectionString As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Dim names() As String = kv(1).Trim().Replace("\"c, "/"c).Split("/"c)
                    For i As Integer = 0 To names.Length - 1
                        If names(i) <> "." AndAlso names(i) <> ".." Then names(i) = names(i).TrimEnd("."c)
                    Next
                    Return String.Join("/", names)
                End If
            Next
            Throw New ArgumentException("No Data Source in the connection string.")
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>Parameters bind by position, as OleDb binds "?": the name is not used.</summary>
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Values.Add(If(value, DBNull.Value))
            Return value
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>The SQLite command with the parameters in order; Jet's "delete * from" becomes "delete from".</summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = Regex.Replace(CommandText, "^\s*delete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
            Dim cmd As New SqliteCommand(sql, Connection.Sqlite)
            For Each value As Object In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' All rows are read at once and the SQLite statement is finished, so a form may write on
        ''' another connection while it still walks this reader, as Jet allows.
        ''' </summary>
        Public Function ExecuteReader() As OleDbDataReader
            Using cmd As SqliteCommand = ToSqlite(), rd As SqliteDataReader = cmd.ExecuteReader()
                Dim result As New OleDbDataReader
                For i As Integer = 0 To rd.FieldCount - 1
                    result.Names.Add(rd.GetName(i))
                Next
                While rd.Read()
                    Dim row(rd.FieldCount - 1) As Object
                    rd.GetValues(row)
                    result.Rows.Add(row)
                End While
                Return result
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Friend ReadOnly Names As New List(Of String)
        Friend ReadOnly Rows As New List(Of Object())
        Private index As Integer = -1

        Public Function Read() As Boolean
            index += 1
            Return index < Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim i As Integer = Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                Return Rows(index)(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Rows(index)(ordinal)
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd As SqliteCommand = SelectCommand.ToSqlite(), da As New SqliteDataAdapter(cmd)
                Return da.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

End Namespace
