' EvreRel's helpers beside the DataSet bytes: file bytes, key filter, empty numbers, file
' decryption and saving a changed table.
Imports System.IO
Imports EvreRel

Public Class HelperTests
    <Fact>
    Public Sub BytesGoToAFileAndComeBackWhole()
        Dim file As String = Path.Combine(TestDb.Folder, "bytes.bin")
        ' ByteToFile reports success with True, and reading back checks that all three bytes
        ' arrive in order with nothing added.
        Assert.True(MySQLs.ByteToFile(New Byte() {1, 2, 3}, file))
        Assert.Equal(New Byte() {1, 2, 3}, MySQLs.FileToByte(file))
    End Sub

    <Fact>
    Public Sub KeyNumberHandlesAllButDigitsAndEmptyTextIsZero()
        Using box As New TextBox
            ' A digit gives False and a letter True; the box is only passed in, and its text is
            ' not checked.
            Assert.False(MyFunctions.KeyNumber(box, Asc("7")))
            Assert.True(MyFunctions.KeyNumber(box, Asc("a")))
        End Using
        Assert.Equal(0.0, MyFunctions.ConvertNullN(""))
    End Sub

    <Fact>
    Public Sub DecryptingInPlaceWithAWrongKeyKeepsTheFile()
        Dim file As String = Path.Combine(TestDb.Folder, "secret.bin")
        IO.File.WriteAllText(file, "房间 1101")
        Dim des As New MyDes
        ' The generated key is kept so the file can be decrypted again after the wrong key fails.
        Dim key As String = des.Key
        des.EncryptFile(file, file & ".des")
        des.Key = "Other123"
        Dim sealed As Byte() = IO.File.ReadAllBytes(file & ".des")
        ' DecryptFile takes one path and writes over it; with the wrong key the file must keep its
        ' sealed bytes exactly.
        des.DecryptFile(file & ".des")
        Assert.Equal(sealed, IO.File.ReadAllBytes(file & ".des"))
        des.Key = key
        des.DecryptFile(file & ".des")
        Assert.Equal("房间 1101", IO.File.ReadAllText(file & ".des"))
    End Sub

    <Fact>
    Public Sub UpdateDataTableSavesEditedAndAddedRows()
        TestDb.Reset()
        TestDb.AddRooms()
        Dim helper As New MyAccessHelper
        helper.CommandText = "select * from room_building"
        Dim table As New DataTable
        Assert.True(helper.FillTable(table))
        table.Rows(0)("b_desc") = "主楼"
        table.Rows.Add(3, "C栋")
        Assert.True(helper.UpdateDataTable(table))
        ' Read in building-number order, the edited first row, the untouched second and the added
        ' third show that one call saved both an update and an insert.
        Assert.Equal("主楼,B栋,C栋", TestDb.Query("select group_concat(b_desc) from (select b_desc from room_building order by b_no)"))
    End Sub
End Class
