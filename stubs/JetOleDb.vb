' Stand-in for the Jet OLE DB provider (System.Data.OleDb on the Access engine), which Mono does not
' implement. The classes carry the names and members the program calls and hand the work to SQLite
' through Mono.Data.Sqlite, so torvirio.mdb is a SQLite file. Of Jet they mirror only this: a file
' that is missing (or is no database) fails to open; parameters bind by position; True is -1 (also
' the literal True in the SQL text); and in the SQL text "select top N", #date# and right(x, n).
' Dates are stored as sortable text 'yyyy-MM-dd HH:mm:ss'; a column declared DATETIME reads back as
' a Date, one declared BIT as a Boolean.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Jet.OleDb

    Public Enum OleDbType
        SmallInt = 2
        [Integer] = 3
        [Double] = 5
        [Date] = 7
        [Boolean] = 11
        VarChar = 200
    End Enum

    Public Class OleDbConnection
        Private _connectionString As String = ""
        Friend Inner As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetRight))
        End Sub

        ' Jet form, e.g. "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=torvirio.mdb". Only the Data
        ' Source is used; a relative path is taken from the program's folder.
        Public Property ConnectionString() As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = value
                Inner = Nothing
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            If Inner Is Nothing Then
                Dim jet As New DbConnectionStringBuilder()
                jet.ConnectionString = _connectionString
                Dim lite As New SqliteConnectionStringBuilder()
                lite.DataSource = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, CStr(jet("Data Source")))
                lite.FailIfMissing = True
                Inner = New SqliteConnection(lite.ConnectionString)
            End If
            Inner.Open()
            ' Jet refuses a file that is no database at once; SQLite would only at the first query.
            Try
                Using probe As New SqliteCommand("select count(*) from sqlite_master", Inner)
                    probe.ExecuteScalar()
                End Using
            Catch
                Inner.Close()
                Throw
            End Try
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Inner.BeginTransaction())
        End Function
    End Class

    Public Class OleDbTransaction
        Private ReadOnly _inner As SqliteTransaction

        Friend Sub New(ByVal inner As SqliteTransaction)
            _inner = inner
        End Sub

        Public Sub Commit()
            _inner.Commit()
        End Sub

        Public Sub Rollback()
            _inner.Rollback()
        End Sub
    End Class

    Public Class OleDbParameter
        Private ReadOnly _type As OleDbType

        Public Property Value As Object

        ' The name is not used: Jet binds parameters by their position.
        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            _type = dataType
        End Sub

        ' The value as Jet keeps it: True as -1, False as 0, a date as sortable text.
        Friend Function JetValue() As Object
            If Value Is Nothing OrElse IsDBNull(Value) Then Return Value
            If _type = OleDbType.Boolean OrElse TypeOf Value Is Boolean Then Return CInt(CBool(Value))
            If _type = OleDbType.Date OrElse TypeOf Value Is Date Then Return JetDate(CDate(Value))
            Return Value
        End Function
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        ' SQLite runs every command of the connection inside its open transaction.
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New List(Of OleDbParameter)

        Public Function ExecuteNonQuery() As Integer
            Using lite As SqliteCommand = ToSqlite()
                Return lite.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using lite As SqliteCommand = ToSqlite()
                Return lite.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader(behavior))
        End Function

        ' The N-th parameter of the list goes to the N-th @name or ? of the text, as in Jet.
        Friend Function ToSqlite() As SqliteCommand
            Dim lite As New SqliteCommand(Translate(CommandText), Connection.Inner)
            For i As Integer = 0 To Parameters.Count - 1
                lite.Parameters.AddWithValue("@p" & i, Parameters(i).JetValue())
            Next
            Return lite
        End Function

        ' Jet SQL to SQLite, outside '...' and [...]: the N-th @name or ? becomes @pN; #date# becomes
        ' the date as stored; True and False become -1 and 0; right( becomes jet_right( (right is a
        ' keyword in SQLite); "select top N ..." becomes "select ... limit N".
        Private Shared Function Translate(ByVal sql As String) As String
            Dim sb As New StringBuilder()
            Dim limit As String = ""
            Dim lastWord As String = ""
            Dim n As Integer = 0
            Dim i As Integer = 0
            Do While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c OrElse c = "["c Then
                    Dim j As Integer = sql.IndexOf(If(c = "["c, "]"c, "'"c), i + 1)
                    sb.Append(sql, i, j - i + 1)
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j As Integer = sql.IndexOf("#"c, i + 1)
                    sb.Append("'" & JetDate(Date.Parse(sql.Substring(i + 1, j - i - 1), CultureInfo.InvariantCulture)) & "'")
                    i = j + 1
                ElseIf c = "?"c OrElse c = "@"c Then
                    i += 1
                    If c = "@"c Then
                        Do While i < sql.Length AndAlso IsWordChar(sql(i))
                            i += 1
                        Loop
                    End If
                    sb.Append("@p" & n)
                    n += 1
                ElseIf IsWordChar(c) Then
                    Dim j As Integer = i
                    Do While j < sql.Length AndAlso IsWordChar(sql(j))
                        j += 1
                    Loop
                    Dim word As String = sql.Substring(i, j - i)
                    Select Case word.ToLower()
                        Case "true"
                            sb.Append("-1")
                        Case "false"
                            sb.Append("0")
                        Case "right"
                            sb.Append(If(sql.Substring(j).TrimStart().StartsWith("("), "jet_right", word))
                        Case "top"
                            If lastWord = "select" Then
                                Do While Char.IsWhiteSpace(sql(j))
                                    j += 1
                                Loop
                                Dim k As Integer = j
                                Do While j < sql.Length AndAlso Char.IsDigit(sql(j))
                                    j += 1
                                Loop
                                limit = sql.Substring(k, j - k)
                            Else
                                sb.Append(word)
                            End If
                        Case Else
                            sb.Append(word)
                    End Select
                    lastWord = word.ToLower()
                    i = j
                Else
                    sb.Append(c)
                    i += 1
                End If
            Loop
            If limit <> "" Then sb.Append(" limit " & limit)
            Return sb.ToString()
        End Function

        Private Shared Function IsWordChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly _inner As SqliteDataReader

        Friend Sub New(ByVal inner As SqliteDataReader)
            _inner = inner
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return _inner(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return _inner(ordinal)
            End Get
        End Property

        Public Function Read() As Boolean
            Return _inner.Read()
        End Function

        Public Sub Close()
            _inner.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand
        Friend Property Builder As OleDbCommandBuilder

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Using lite As New SqliteDataAdapter(SelectCommand.ToSqlite())
                Return lite.Fill(dataSet)
            End Using
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using lite As New SqliteDataAdapter(SelectCommand.ToSqlite())
                Return lite.Fill(dataTable)
            End Using
        End Function

        ' Without a command builder on the adapter there is no insert, update or delete command, and
        ' a changed row fails, as in Jet; with one, SQLite's builder makes them from the select.
        Public Function Update(ByVal dataTable As DataTable) As Integer
            Using lite As New SqliteDataAdapter(SelectCommand.ToSqlite()), made As New SqliteCommandBuilder(If(Builder Is Nothing, Nothing, lite))
                Return lite.Update(dataTable)
            End Using
        End Function
    End Class

    ' Attaches to an adapter until disposed; the adapter's Update then makes its commands.
    Public Class OleDbCommandBuilder
        Implements IDisposable
        Private ReadOnly _adapter As OleDbDataAdapter

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            _adapter = adapter
            adapter.Builder = Me
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _adapter.Builder = Nothing
        End Sub
    End Class

    ' Jet's Right(text, n): the last n characters, Null for Null.
    <SqliteFunction(Name:="jet_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetRight
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Microsoft.VisualBasic.Right(CStr(args(0)), CInt(args(1)))
        End Function
    End Class

    Friend Module JetText
        ' The one text form dates are stored in: it sorts and compares as the dates do.
        Friend Function JetDate(ByVal d As Date) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
    End Module

End Namespace
