' Shows and applies this machine's software registration. The form's load and OK handlers parse a
' registration code into the shared RegModel, and ReadModel copies it into the text boxes and sets
' the status label. The OK handler saves a valid code in the registry under software\DradaTia and
' asks frmMain to recheck registration. The hotel code can also be typed in or read from a card.
Imports Model
Imports EvreRel

Public Class frmReg

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        RegModel = RegStrToModel(txtRegCode.Text)

        With RegModel
            ' A code is rejected if its hotel_id is all zeros, is not six characters long, or its
            ' disk code differs from this machine's disk serial.
            If .hotel_id = "000000" Or Len(.hotel_id) <> 6 Or .diskcode <> txtDiskCode.Text Then '判断hotel_id=000000时为无用注册码
                MsgBox("无效的注册码！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
        End With

        ' Runs before the registry writes below, so the label reflects the "redo" value already
        ' stored.
        ReadModel()

        With RegModel
            ' Clears any hotel code stored by cmdEditHotelID_Click.
            MyFunctions.SetRegSubKey("software\DradaTia", "hotelid", "")
            MyFunctions.SetRegSubKey("software\DradaTia", "sn", txtRegCode.Text)
            MyFunctions.SetRegSubKey("software\DradaTia", "redo", SetGetPWD.EncryptData("admin"))
        End With

        MsgBox("注册成功！", MsgBoxStyle.Information, "提示")

        frmMain.CheckReg()
        Me.Close()

    End Sub

    Private Sub frmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Must be filled before ReadModel, which compares the model's disk code with this box.
        txtDiskCode.Text = MyFunctions.GetDiskSerialNumber

        txtRegCode.Text = MyFunctions.GetRegSubKey("software\DradaTia", "sn")

        RegModel = RegStrToModel(txtRegCode.Text)

        ReadModel()

        ' Once a code is stored, the hotel code can no longer be edited by hand.
        If txtRegCode.Text <> "" Then cmdEditHotelID.Enabled = False

    End Sub

    Private Sub ReadModel()
        With RegModel
            txtHotelID.Text = .hotel_id
            txtUserCount.Text = .users_count

            txtContactMan.Text = .contact_man
            txtMobile.Text = .mobile
            txtBeginDate.Text = Format(.begin_date, "yyyy-MM-dd")
            txtEndDate.Text = Format(.end_date, "yyyy-MM-dd")


            Dim lenZC As Int16
            If .diskcode <> txtDiskCode.Text Then
                lbRegFlag.Text = "未注册，请联系供应商！"

            ElseIf SetGetPWD.DecryptData(MyFunctions.GetRegSubKey("software\DradaTia", "redo")) <> "admin" Then
                    lbRegFlag.Text = "未注册，请联系供应商！"
            Else

                ' If end_date is ten days after today, this is 10.
                lenZC = DateDiff(DateInterval.Day, Today, .end_date)

                ' Both ends are inclusive, so the begin and end days count as registered.
                If Today >= .begin_date And Today <= .end_date Then

                    lbRegFlag.Text = "已注册，还有" & lenZC & "天到期！"

                Else
                    lbRegFlag.Text = "已过期，请联系供应商！"
                End If

            End If
        End With

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub

    Private Sub cmdEditHotelID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditHotelID.Click

        If MsgBox("确定修改酒店代码？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "提示") = MsgBoxResult.Cancel Then Exit Sub

        Dim str As String
        str = InputBox("输入6位酒店代码！", "酒店代码编辑", txtHotelID.Text)

        ' Any other length, including a cancelled prompt, leaves everything unchanged.
        If Len(str) <> 6 Then Exit Sub

        txtHotelID.Text = str
        MyFunctions.SetRegSubKey("software\DradaTia", "hotelid", str)

    End Sub

    Private Sub cmdCardHotelID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCardHotelID.Click
        Dim strCardData As String = ""

        With SysPara
            Dim CardID, Com, Sector As Int16
            Dim pwd As String

            CardID = .card_id
            Com = .com_id
            Sector = .sector
            pwd = .pwd
            ' For card type 6, the sector is multiplied by four, so sector 3 becomes 12.
            If CardID = 6 Then Sector = Sector * 4

            strCardData = COMReadCard(CardID, Com, Sector, pwd)
        End With

        If strCardData = "" Then MsgBox("读卡失败！", MsgBoxStyle.Information, "提示") : Exit Sub

        Dim aTemp As Array = GetCardInfo(SysPara.card_id, strCardData)

        ' Element 12 of the parsed card data is shown as the hotel code but is not written to the
        ' registry.
        txtHotelID.Text = aTemp.GetValue(12)

        MsgBox("读卡成功！", MsgBoxStyle.Information, "提示")

    End Sub
End Class
