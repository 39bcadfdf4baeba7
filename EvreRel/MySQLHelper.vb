' Wraps one SqlConnection, SqlCommand and SqlDataAdapter for stored-procedure calls and adds
' shared helpers for quoting SQL text and moving bytes between files and images. The constructor
' wires the three objects together, so every call runs through the same command, and parameters
' are added just before each call and cleared after it. The mustClose flag decides whether a call
' closes the connection when it ends. Open sets it to False so that several calls, or a
' transaction from CMDBeginTran to CMDEndTran, share one open connection until Close sets it back
' to True.
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

Imports ICSharpCode.SharpZipLib.Checksums
Imports System
Imports System.IO


Imports System.Data
Imports System.Data.SqlClient

Public Class MySQLHelper
    Private CN As New SqlConnection
    Private CMD As New SqlCommand
    Private DA As New SqlDataAdapter

    ''' <summary>
    ''' True means each data call closes the connection when it finishes; Open clears it and Close
    ''' sets it again.
    ''' </summary>
    Public Property mustClose As Boolean = True

    ReadOnly Property CNstate As ConnectionState
        Get
            Return CN.State
        End Get
    End Property

    Property CommandType As CommandType
        Get
            Return CMD.CommandType
        End Get
        Set(ByVal value As CommandType)
            CMD.CommandType = value
        End Set
    End Property

    Property CommandText As String
        Get
            Return CMD.CommandText
        End Get
        Set(ByVal value As String)
            CMD.CommandText = value
        End Set
    End Property

    Property ConnectionString As String
        Get
            Return CN.ConnectionString
        End Get
        Set(ByVal value As String)
            CN.ConnectionString = value
        End Set
    End Property


    Sub New()
        ' The stored setting is passed through SetGetPWD.DecryptData before use, and a 30-second
        ' connect timeout is appended.
        CN.ConnectionString = SetGetPWD.DecryptData(System.Configuration.ConfigurationManager.AppSettings("SQLstr")) + ";Connect Timeout=30"

        CMD.Connection = CN
        ' The adapter fills through CMD itself, so CommandText, CommandType and parameters set on
        ' this object also drive GetDataSetP, FillTable and UpdateDataTable.
        DA.SelectCommand = CMD
        CMD.CommandType = CommandType.StoredProcedure
    End Sub

    Function Open() As Boolean
        Try
            CN.Open()
            mustClose = False
            Return True
        Catch
            ' The failure is rethrown as a plain Exception that carries only the message text,
            ' whereas OpenNoMsg reports it as False.
            Throw New Exception(Err.Description)
        Finally
        End Try
    End Function

    Function OpenNoMsg() As Boolean
        Try
            CN.Open()
            mustClose = False
            Return True
        Catch
            Return False
        Finally
        End Try
    End Function

    Function CMDBeginTran() As Boolean
        Try
            ' This needs an already open connection; call Open first so that mustClose stays False
            ' and later calls do not close the connection inside the transaction.
            CMD.Transaction = CN.BeginTransaction()
            Return True
        Catch
            Return False
        End Try
    End Function

    Function CMDEndTran(ByVal success As Boolean) As Boolean
        Try
            If success Then
                CMD.Transaction.Commit()
                Return True
            Else
                CMD.Transaction.Rollback()
                ' A rollback also returns False, so False alone does not tell a completed rollback
                ' from a failed commit.
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    Function ExecuteNonQueryP(Optional ByVal cmdParameters As SqlParameter() = Nothing) As Boolean

        ' This opens the connection outside the Try, so an open failure propagates to the caller
        ' instead of becoming False; the same pattern appears in the other data calls.
        If Me.CN.State <> ConnectionState.Open Then CN.Open()
        Call AddParameters(cmdParameters)

        Try
            CMD.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            ' The parameters are cleared on both paths so the same SqlParameter objects can be
            ' passed to a later call.
            CMD.Parameters.Clear()
            If mustClose Then CN.Close()
        End Try
    End Function


    Function ExecuteScalarP(Optional ByVal cmdParameters As SqlParameter() = Nothing) As Object

        If Me.CN.State <> ConnectionState.Open Then CN.Open()
        Call AddParameters(cmdParameters)
        Try
            Return CMD.ExecuteScalar()
        Catch ex As Exception
            ' DBNull.Value marks a failure here, so callers cannot tell an error from a procedure
            ' that returned a null.
            Return DBNull.Value
        Finally
            CMD.Parameters.Clear()
            If mustClose Then CN.Close()
        End Try
    End Function

    Function GetDataSetP(Optional ByVal cmdParameters As SqlParameter() = Nothing) As DataSet

        If Me.CN.State <> ConnectionState.Open Then CN.Open()

        Call AddParameters(cmdParameters)

        Try
            Dim DS As New DataSet
            DA.Fill(DS)
            Return DS
        Catch ex As Exception
            Return Nothing
        Finally
            CMD.Parameters.Clear()
            If mustClose Then CN.Close()
        End Try
    End Function

    Function FillTable(ByRef table As DataTable, Optional ByVal cmdParameters As SqlParameter() = Nothing) As Boolean

        If Me.CN.State <> ConnectionState.Open Then CN.Open()

        Call AddParameters(cmdParameters)

        Try
            ' The rows are cleared first so that the table holds only this result and not rows
            ' left from an earlier fill.
            table.Clear()
            DA.Fill(table)
            Return True
        Catch ex As Exception
            Return False

        Finally
            CMD.Parameters.Clear()
            If mustClose Then CN.Close()
        End Try


    End Function


    Function GetDataReaderP(Optional ByVal cmdParameters As SqlParameter() = Nothing) As SqlDataReader

        If Me.CN.State <> ConnectionState.Open Then CN.Open()

        Call AddParameters(cmdParameters)

        Try
            If mustClose Then
                ' With CloseConnection, closing the reader also closes the connection; otherwise
                ' the connection stays open for the next call.
                Return CMD.ExecuteReader(CommandBehavior.CloseConnection)
            Else
                Return CMD.ExecuteReader(CommandBehavior.SingleResult)
            End If

        Catch ex As Exception
            ' The connection is closed here only on error; on success, it stays open until the
            ' caller closes the returned reader.
            If mustClose Then CN.Close()
            Return Nothing

        Finally
            CMD.Parameters.Clear()
        End Try
    End Function


    ''' <summary>
    ''' Passing Nothing adds no parameters, so the command runs with whatever CMD.Parameters already
    ''' holds, which is empty after any earlier call.
    ''' </summary>
    Private Sub AddParameters(Optional ByVal cmdParameters As SqlParameter() = Nothing)
        Dim param As SqlParameter

        If cmdParameters IsNot Nothing Then
            For Each param In cmdParameters
                CMD.Parameters.Add(param)
            Next
        End If
    End Sub

    Sub Close()
        CN.Close()
        mustClose = True
    End Sub

    Function UpdateDataTable(ByVal dt As DataTable) As Boolean

        ' CMD must hold a select that SqlCommandBuilder can turn into commands for the changed
        ' rows of dt.
        If Me.CN.State <> ConnectionState.Open Then CN.Open()
        Try
            ' The builder makes the insert, update and delete commands from the select in CMD.
            Using builder As New SqlCommandBuilder(DA)
                DA.Update(dt)
            End Using
            Return True
        Catch ex As Exception
            Return False

        Finally
            If mustClose Then CN.Close()
        End Try

    End Function


End Class

Public Class MySQLs

    Public Shared Function DSQL(ByVal sSQL As String) As String
        ' This doubles single quotes for a string literal: O'Neil becomes O''Neil.
        sSQL = Replace(sSQL, "'", "''")
        If sSQL Is Nothing Then sSQL = ""
        Return sSQL
    End Function

    Public Shared Function MSQL(ByVal sSQL As String) As String
        ' "[" is escaped first so that the brackets added by the later steps are not escaped
        ' again. For a LIKE pattern, "a_b%" becomes "a[_]b[%]".
        sSQL = Replace(sSQL, "[", "[[]")
        sSQL = Replace(sSQL, "'", "''")
        sSQL = Replace(sSQL, "%", "[%]")
        sSQL = Replace(sSQL, "_", "[_]")
        sSQL = Replace(sSQL, "#", "[#]")
        If sSQL Is Nothing Then sSQL = ""
        Return sSQL
    End Function

    Public Shared Function ByteToFile(ByVal myData As Byte(), ByVal sFileName As String) As Boolean
        '<<参数说明>>
        '1、 DBbyte = dt.Rows(0).Item("CENTZBLOB")
        '2、 ByteToFile(DBbyte,"C:/a.jpg")
        Try
            If myData Is Nothing = True Then Return False
            ' An existing file is deleted first, so the new content fully replaces it.
            If Dir(sFileName) <> "" Then Kill(sFileName)
            Dim arr As Long : arr = myData.Length
            Dim fs As New FileStream(sFileName, FileMode.Create, FileAccess.Write)
            fs.Write(myData, 0, arr)
            fs.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function FileToByte(ByVal sFileName As String) As Byte()
        '<<参数说明>>FileToByte(“FileName”)
        Try
            Dim File As FileStream = New FileStream(sFileName, FileMode.OpenOrCreate, FileAccess.Read)
            ' The array size is one less than Length because VB array bounds are upper indexes, so
            ' a 10-byte file gives indexes 0 to 9.
            Dim ret As Byte() = New Byte(File.Length - 1) {}
            File.Read(ret, 0, File.Length)
            File.Close()
            Return ret
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function ByteToImage(ByVal myData As Byte()) As System.Drawing.Image
        Try
            ' Null input returns Nothing; any decoding failure also ends as Nothing through
            ' LoadImage.
            If myData IsNot Nothing AndAlso myData IsNot DBNull.Value Then
            Else
                Return Nothing
            End If
            Return LoadImage(myData)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function ImageToByte(ByVal myData As System.Drawing.Image) As Byte()
        Try
            If myData Is Nothing Then Return Nothing
            Dim ms As New MemoryStream()
            ' RawFormat keeps the format the image was loaded in, such as JPEG or PNG, so the
            ' bytes match that format.
            myData.Save(ms, myData.RawFormat)
            Dim r As [Byte]() = ms.ToArray()
            ms.Close()
            Return r
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function ImageToFile(ByVal myImage As System.Drawing.Image, ByVal sFilename As String) As Boolean
        '将Image写入给定文件名的文件，并使用指定的文件格式保存此图像。
        Try
            myImage.Save(sFilename, myImage.RawFormat)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function LoadImage(ByVal picData As Byte()) As System.Drawing.Image
        Dim img As System.Drawing.Image = Nothing
        Try
            ' The stream is left open because an image made by Image.FromStream needs its stream
            ' for as long as the image is used.
            Dim ms As MemoryStream = New MemoryStream(picData)
            img = System.Drawing.Image.FromStream(ms)
        Catch
        End Try
        Return img
    End Function

End Class
