' Shows the disk serial number and the stored hotel ID on load, and lets the user replace the
' shown ID with one read from a card. The card path reads raw data over a port using the system
' parameters, parses it with GetCardInfo, and copies one field into the ID box.
Imports EvreRel

Public Class frmQueryReg

    Private Sub frmQueryReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txtDiskCode.Text = MyFunctions.GetDiskSerialNumber()
        Me.txtHotelID.Text = RegModel.hotel_id
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdCardHotelID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCardHotelID.Click
        Dim strCardInfo As String = ""
        Dim card_id, com_id As Short
        Dim pwd As String

        Dim arr As Array

        'get sys parameter
        card_id = SysPara.card_id
        com_id = SysPara.com_id
        Dim sector As Short = SysPara.sector
        pwd = SysPara.pwd

        ' When card_id is 6 the sector is multiplied by 4, so sector 3 becomes 12.
        If card_id = 6 Then
            sector = sector * 4
        End If

        'read card
        strCardInfo = COMReadCard(card_id, com_id, sector, pwd)

        ' An empty result counts as a failed read, so parsing is skipped.
        If (strCardInfo = "") Then
            MsgBox("读卡失败！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        'get card info
        arr = GetCardInfo(card_id, strCardInfo)

        ' Element 12 of the parsed card array replaces the hotel ID shown.
        txtHotelID.Text = CStr(arr.GetValue(12))

        MsgBox("读卡成功！", MsgBoxStyle.Information, "提示")
    End Sub
End Class
