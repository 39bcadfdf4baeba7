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

''' <summary>
''' Lets BinaryFormatter make only what a DataSetSurrogate holds (MyFunctions.ByteToDataSet_BF*):
''' the surrogate, its lists and arrays, the columns' types and the plain values of the rows. Any
''' other type in the bytes stops the read.
''' </summary>
Friend Class DataSetSurrogateBinder
    Inherits System.Runtime.Serialization.SerializationBinder

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim t As Type = Type.GetType(typeName & ", " & assemblyName)
        If Allowed(t) Then Return t
        Throw New System.Runtime.Serialization.SerializationException("Not part of a DataSetSurrogate: " & typeName)
    End Function

    Private Shared Function Allowed(ByVal t As Type) As Boolean
        If t Is Nothing Then Return False
        If t.IsArray Then Return Allowed(t.GetElementType())
        If t.IsGenericType AndAlso t.GetGenericTypeDefinition() Is GetType(List(Of )) Then Return Allowed(t.GetGenericArguments()(0))
        ' UnitySerializationHolder carries a column's Type and DBNull.Value.
        Return t Is GetType(DataSetSurrogate) OrElse t.IsPrimitive OrElse t.IsEnum OrElse
            {GetType(Object), GetType(String), GetType(Decimal), GetType(Date), GetType(TimeSpan), GetType(Guid), GetType(DBNull), GetType(Type)}.Contains(t) OrElse
            t.FullName = "System.UnitySerializationHolder"
    End Function
End Class
