''' <summary>
''' A DataSet in a form BinaryFormatter keeps small: the set's name, and per table its name, its
''' columns' names and types, and its rows as arrays of values (MyFunctions.DataSetToByte_BF*).
''' Rows deleted and not yet accepted are left out (their values can no longer be read).
''' </summary>
<Serializable()> _
Public Class DataSetSurrogate
    Private ReadOnly dsName As String
    Private ReadOnly tableNames As New List(Of String)
    Private ReadOnly columnNames As New List(Of String())
    Private ReadOnly columnTypes As New List(Of Type())
    Private ReadOnly rows As New List(Of List(Of Object()))

    Public Sub New(ByVal ds As DataSet)
        dsName = ds.DataSetName
        For Each dt As DataTable In ds.Tables
            tableNames.Add(dt.TableName)
            columnNames.Add(dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
            columnTypes.Add(dt.Columns.Cast(Of DataColumn).Select(Function(c) c.DataType).ToArray())
            rows.Add(dt.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) r.ItemArray).ToList())
        Next
    End Sub

    Public Function ConvertToDataSet() As DataSet
        Dim ds As New DataSet(dsName)
        For t As Integer = 0 To tableNames.Count - 1
            Dim dt As DataTable = ds.Tables.Add(tableNames(t))
            For c As Integer = 0 To columnNames(t).Length - 1
                dt.Columns.Add(columnNames(t)(c), columnTypes(t)(c))
            Next
            For Each values As Object() In rows(t)
                dt.Rows.Add(values)
            Next
        Next
        ds.AcceptChanges()
        Return ds
    End Function
End Class
