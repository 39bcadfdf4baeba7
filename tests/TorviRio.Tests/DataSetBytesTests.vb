' EvreRel.MyFunctions' DataSet to bytes and back (DataSetToByte_BF*, ByteToDataSet_BF*), plain and
' zipped, with EvreRel.DataSetSurrogate inside.
Imports EvreRel
Imports Xunit

Public Class DataSetBytesTests
    ''' <summary>
    ''' Covers each column type the round trip must keep, with one filled row and one row of DBNull
    ''' values (only the Boolean set), plus a second table that has a column but no rows.
    ''' </summary>
    Private Shared Function Sample() As DataSet
        Dim ds As New DataSet("hotel")
        Dim rooms As DataTable = ds.Tables.Add("rooms")
        rooms.Columns.Add("r_no", GetType(String))
        rooms.Columns.Add("price", GetType(Decimal))
        rooms.Columns.Add("since", GetType(Date))
        rooms.Columns.Add("photo", GetType(Byte()))
        rooms.Columns.Add("is_empty", GetType(Boolean))
        rooms.Rows.Add("1101", 200D, #1/2/2025 12:30:00 PM#, New Byte() {1, 2}, True)
        rooms.Rows.Add("1102", DBNull.Value, DBNull.Value, DBNull.Value, False)
        ds.Tables.Add("users").Columns.Add("u_id", GetType(Integer))
        Return ds
    End Function

    ''' <summary>
    ''' Compares only names, table order, column names with their type names, and rows in order by
    ''' their item arrays, so row states, keys and relations are not checked.
    ''' </summary>
    Private Shared Sub AssertSame(ByVal expected As DataSet, ByVal actual As DataSet)
        Assert.Equal(expected.DataSetName, actual.DataSetName)
        Assert.Equal(expected.Tables.Count, actual.Tables.Count)
        For t As Integer = 0 To expected.Tables.Count - 1
            Dim e As DataTable = expected.Tables(t), a As DataTable = actual.Tables(t)
            Assert.Equal(e.TableName, a.TableName)
            Assert.Equal(e.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & ":" & c.DataType.Name),
                         a.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & ":" & c.DataType.Name))
            Assert.Equal(e.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray), a.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray))
        Next
    End Sub

    <Fact>
    Public Sub DataSetComesBackPlainAndZipped()
        Dim ds As DataSet = Sample()
        AssertSame(ds, MyFunctions.ByteToDataSet_BF(MyFunctions.DataSetToByte_BF(ds)))
        AssertSame(ds, MyFunctions.ByteToDataSet_BF_ZIP(MyFunctions.DataSetToByte_BF_ZIP(ds)))
        ' A row deleted but not yet accepted is left out; the rest still comes back.
        ds.AcceptChanges()
        ' Delete on an accepted row only marks it Deleted, whereas a row still Added would be
        ' removed at once, which is why changes are accepted first.
        ds.Tables(0).Rows(0).Delete()
        Dim back As DataSet = MyFunctions.ByteToDataSet_BF(MyFunctions.DataSetToByte_BF(ds))
        ' Accepting again drops the deleted row from ds itself, leaving only 1102, which is what
        ' back must hold.
        ds.AcceptChanges()
        AssertSame(ds, back)
    End Sub

    <Fact>
    Public Sub NothingAndForeignBytesGiveNothing()
        ' Each writer and reader turns Nothing into Nothing instead of throwing.
        Assert.Null(MyFunctions.DataSetToByte_BF(Nothing))
        Assert.Null(MyFunctions.DataSetToByte_BF_ZIP(Nothing))
        Assert.Null(MyFunctions.ByteToDataSet_BF(Nothing))
        Assert.Null(MyFunctions.ByteToDataSet_BF_ZIP(Nothing))
        ' Each form is read only by its own reader.
        Assert.Null(MyFunctions.ByteToDataSet_BF(MyFunctions.DataSetToByte_BF_ZIP(Sample())))
        Assert.Null(MyFunctions.ByteToDataSet_BF_ZIP(MyFunctions.DataSetToByte_BF(Sample())))
    End Sub

    ''' <summary>
    ''' Each time the formatter rebuilds an instance, its OnDeserialized callback adds one to the
    ''' shared Made counter, so the test can see whether any object was made.
    ''' </summary>
    <Serializable>
    Public Class Other
        Public Shared Made As Integer
        <Runtime.Serialization.OnDeserialized>
        Private Sub Done(ByVal context As Runtime.Serialization.StreamingContext)
            Made += 1
        End Sub
    End Class

    <Fact>
    Public Sub BytesOfAnyOtherTypeAreNotMade()
        Dim ms As New IO.MemoryStream
        Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(ms, New Other)
        ' The counter is reset after Serialize, so only the reader under test can raise it.
        Other.Made = 0
        Assert.Null(MyFunctions.ByteToDataSet_BF(ms.ToArray()))
        ' Zero shows the reader refused the stream before building any object, not just that it
        ' returned Nothing afterwards.
        Assert.Equal(0, Other.Made)
    End Sub
End Class
