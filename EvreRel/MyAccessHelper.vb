Imports Jet.OleDb
Imports System.Configuration
Public Class MyAccessHelper
    ''' <summary>
    ''' One connection, one command and one adapter per instance. Every query method reuses them, so
    ''' an instance runs one statement at a time, and CommandText, CommandType and any transaction
    ''' carry over from call to call.
    ''' </summary>
    Private CN As New OleDbConnection
    Private CMD As New OleDbCommand
    Private DA As New OleDbDataAdapter
    ''' <summary>
    ''' While True, each query method closes the connection when it finishes. Open and OpenNoMsg set
    ''' it False so a run of calls shares one open connection, until Close sets it back.
    ''' </summary>
    Private _mustClose As Boolean = True

    Public ReadOnly Property mustClose() As Boolean
        Get
            Return _mustClose
        End Get
    End Property
    Public ReadOnly Property CNstate() As ConnectionState
        Get
            Return CN.State
        End Get
    End Property
    Public Property CommandType() As CommandType
        Get
            Return CMD.CommandType
        End Get
        Set(ByVal value As CommandType)
            CMD.CommandType = value
        End Set
    End Property
    Public Property CommandText() As String
        Get
            Return CMD.CommandText
        End Get
        Set(ByVal value As String)
            CMD.CommandText = value
        End Set
    End Property
    Public Sub New()
        ' The connection string is the "SQLstr" app setting after it passes through
        ' SetGetPWD.DecryptData.
        CN.ConnectionString = SetGetPWD.DecryptData(ConfigurationManager.AppSettings.Item("SQLstr"))
        CMD.Connection = CN
        ' Because the adapter uses this same command, GetDataSetP, FillTable and UpdateDataTable
        ' all run whatever CommandText holds at that moment.
        DA.SelectCommand = CMD
        CMD.CommandType = CommandType.Text
    End Sub


    '打开数据库
    Public Function Open() As Boolean
        Try

            CN.Open()
            _mustClose = False
            Return True
        Catch
            ' Callers get a plain Exception carrying only the caught error's description, not its
            ' type.
            Throw New Exception(Err.Description)
        Finally

        End Try

    End Function
    Public Function OpenNoMsg() As Boolean
        Try

            CN.Open()
            _mustClose = False
            Return True
        Catch
            ' Works like Open but reports failure by returning False instead of throwing.
            Return False
        Finally

        End Try

    End Function

    Public Function CMDBeginTran() As Boolean
        Try
            ' Needs an open connection, and after the constructor alone it is closed, so call Open
            ' first or this returns False.
            CMD.Transaction = CN.BeginTransaction()
            Return True
        Catch
            Return False
        End Try
    End Function
    Public Function CMDEndTran(ByVal success As Boolean) As Boolean
        Try
            If success Then
                ' Without an earlier CMDBeginTran, Transaction is Nothing, so this fails into the
                ' Catch and returns False.
                CMD.Transaction.Commit()
                Return True
            Else
                CMD.Transaction.Rollback()
                ' A rollback returns False even when it succeeds, so the result only tells a
                ' commit apart from everything else.
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''执行更新\插入\删除语句等
    Public Function ExecuteNonQueryP(Optional ByVal cmdParameters() As OleDbParameter = Nothing) As Boolean
        '建立connection
        If CN.State <> ConnectionState.Open Then
            ' Opening happens outside the Try, so a connection failure throws rather than
            ' returning False.
            CN.Open()
        End If
        ' Parameters are appended in array order, and Nothing adds none.
        Call AddParameters(cmdParameters)
        '执行
        Try
            CMD.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            '清理
            CMD.Parameters.Clear()
            ' Clearing in Finally gives the next call an empty parameter collection. The
            ' connection is closed only when no Open is in effect.
            If _mustClose Then
                CN.Close()
            End If
        End Try
    End Function
    ''注意,返回第一行第一列
    Public Function ExecuteScalarP(Optional ByVal cmdParameters() As OleDbParameter = Nothing) As Object
        '建立connection
        If CN.State <> ConnectionState.Open Then
            CN.Open()
        End If
        Call AddParameters(cmdParameters)
        '执行
        Try
            Return CMD.ExecuteScalar()
        Catch ex As Exception
            ' A failed query and a NULL first cell both come back as DBNull.Value.
            Return DBNull.Value
        Finally
            '清理
            CMD.Parameters.Clear()
            If _mustClose Then
                CN.Close()
            End If
        End Try
    End Function
    Public Function GetDataSetP(Optional ByVal cmdParameters() As OleDbParameter = Nothing) As DataSet
        '建立connection
        If CN.State <> ConnectionState.Open Then
            CN.Open()
        End If
        Call AddParameters(cmdParameters)
        '执行
        Try
            Dim ds As New DataSet
            DA.Fill(ds)
            Return ds
        Catch ex As Exception
            ' On failure the result is Nothing, not an empty DataSet.
            Return Nothing
        Finally
            '清理
            CMD.Parameters.Clear()
            If _mustClose Then
                CN.Close()
            End If
        End Try
    End Function
    Public Function FillTable(ByRef table As DataTable, Optional ByVal cmdParameters() As OleDbParameter = Nothing) As Boolean
        '建立connection
        If CN.State <> ConnectionState.Open Then
            CN.Open()
        End If
        Call AddParameters(cmdParameters)
        '执行
        Try
            ' Clearing first stops repeated fills from stacking rows; if the fill then fails, the
            ' table is left empty.
            table.Clear()
            DA.Fill(table)
            Return True
        Catch ex As Exception
            Return False
        Finally
            '清理
            CMD.Parameters.Clear()
            If _mustClose Then
                CN.Close()
            End If
        End Try
    End Function
    ''未close connection
    Public Function GetDataReaderP(Optional ByVal cmdParameters() As OleDbParameter = Nothing) As OleDbDataReader
        '建立connection
        If CN.State <> ConnectionState.Open Then
            CN.Open()
        End If
        Call AddParameters(cmdParameters)
        '执行
        Try
            If _mustClose Then
                ' With no Open in effect, closing the returned reader also closes the connection;
                ' otherwise the connection stays open until Close.
                Return CMD.ExecuteReader(CommandBehavior.CloseConnection)
            Else
                Return CMD.ExecuteReader(CommandBehavior.SingleResult)
            End If
        Catch ex As Exception
            ' No reader exists to close the connection, so it is closed here.
            If _mustClose Then CN.Close()
            Return Nothing
        Finally
            '清理
            CMD.Parameters.Clear()
        End Try
    End Function
    Private Sub AddParameters(Optional ByVal cmdParameters() As OleDbParameter = Nothing)
        If Not cmdParameters Is Nothing Then
            For Each p As OleDbParameter In cmdParameters
                CMD.Parameters.Add(p)
            Next
        End If
    End Sub
    Public Sub Close()
        CN.Close()
        ' Returns to per-call closing, so later query methods open and close the connection
        ' themselves.
        _mustClose = True
    End Sub
    Public Function UpdateDataTable(ByVal dt As DataTable) As Boolean
        If CN.State <> ConnectionState.Open Then
            CN.Open()
        End If
        Try
            ' The builder makes the insert, update and delete commands from the select in CMD.
            Using builder As New OleDbCommandBuilder(DA)
                ' CommandText must still hold the select that produced dt's columns. Parameters
                ' added earlier are not cleared here.
                DA.Update(dt)
            End Using
            Return True
        Catch ex As Exception
            Return False
        Finally
            If _mustClose Then
                CN.Close()
            End If
        End Try
    End Function
End Class
