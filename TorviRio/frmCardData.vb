' Provides buttons that clear, initialise and read card data, and a text box that shows what was
' read. The S50 clear writes a string of zeros to sectors 1 to 15 through COMWriteCard, using the
' card, port and key held in SysPara. The S70 and 4150 buttons each create a new ManageCard and
' call it once. The 4150 buttons choose their ManageCard method from SysPara.card_id. A button
' counts as successful only when the return value is 1 or the text read is not empty.
Imports ValriTec

Public Class frmCardData

    Private Sub frmCardData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Fills the space below the buttons; for example, a client height of 400, a button top
            ' of 20, a button height of 30 and a bar height of 23 gives 400 - 20 - 30 - 10 - 23 =
            ' 317.
            txtData.Height = Me.ClientSize.Height - cmdInitCard50.Top - cmdInitCard50.Height - 10 - ProgressBar1.Height
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdInitCard50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInitCard50.Click

        ' Choosing Cancel leaves before anything is written to the card.
        If MsgBox("确定清除S50卡？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "提示") = MsgBoxResult.Cancel Then Exit Sub
        MsgBox("系统将尝试用默认密码清除所有扇区，请耐心等待，若密码不正确，将无法清除该扇区！", MsgBoxStyle.Information, "提示")
        Dim i As Short
        Dim strData, spaceMsg As String
        Dim result As Short

        Dim comID, cardID As Short
        Dim pwd As String

        strData = ""
        ' Builds a string of 96 "0" characters, which is written unchanged to every sector.
        For i = 1 To 96
            strData = strData + "0"
        Next

        result = 0
        cardID = SysPara.card_id
        comID = SysPara.com_id
        pwd = SysPara.pwd

        spaceMsg = ""

        ' One progress step per sector, so Maximum must match the loop's upper bound of 15.
        Me.ProgressBar1.Maximum = 15
        Me.ProgressBar1.Value = 0

        ' Disabling the form blocks other clicks while the loop runs on the UI thread.
        Me.Enabled = False

        For i = 1 To 15
            ' The block argument is i * 4 (4, 8, ..., 60): sectors 1 to 15, the last an S50 card
            ' has. A result of 0 counts as failure for that sector, and the loop continues.
            result = COMWriteCard(cardID, comID, strData, i * 4, pwd)
            If result = 0 Then
                ' Each failed sector is added to the list, so failures at sectors 3 and 7 are both
                ' named in the message that follows.
                spaceMsg = spaceMsg + "第" + i.ToString + "扇区，"
            End If
            ' The bar is set after each sector, so it reaches 15, which is its Maximum.
            Me.ProgressBar1.Value = i
        Next

        Me.Enabled = True

        If spaceMsg <> "" Then
            MsgBox(spaceMsg + "写卡失败！其它扇区成功，操作完毕！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("全部扇区，写卡成功，操作完毕！", MsgBoxStyle.Information, "提示")
        End If

        ' The bar is cleared only after the message is closed, so each run starts at zero.
        Me.ProgressBar1.Value = 0


    End Sub


    Private Sub cmdInitCard70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInitCard70.Click
        Dim result As Short
        Dim pwd As String
        Dim manageCard1 As ManageCard
        If MsgBox("确定初始化S70卡？卡中数据将会被清除！", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "提示") = MsgBoxResult.Cancel Then Exit Sub
        MsgBox("可能会需要比较长时间，请耐心等待！", MsgBoxStyle.Information, "提示")

        pwd = "FFFFFFFFFFFFFFFFFFFFFFFF"
        manageCard1 = New ManageCard

        Try
            Me.Enabled = False
            ' If this call throws, result keeps its default value of 0, and the failure message is
            ' shown; Finally re-enables the form in every case.
            result = manageCard1.iMIF103_InitS70(pwd)
        Catch ex As Exception

        Finally
            Me.Enabled = True
        End Try

        ' Only a return value of 1 counts as success; any other value is reported as failure.
        If result = 1 Then
            MsgBox("初始化成功！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("初始化失败！", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    Private Sub cmdReadCard70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCard70.Click

        Dim pwd As String
        Dim manageCard1 As ManageCard

        MsgBox("可能会需要比较长时间，请耐心等待！", MsgBoxStyle.Information, "提示")

        pwd = "FFFFFFFFFFFFFFFFFFFFFFFF"
        manageCard1 = New ManageCard

        ' Emptied first, so a read that throws is not taken for the last one's text.
        txtData.Text = ""
        Try
            Me.Enabled = False
            txtData.Text = manageCard1.iMIF103_ReadS70(pwd)
        Catch ex As Exception
        Finally
            Me.Enabled = True
        End Try

        ' Success is judged only by whether the text box now holds any text.
        If txtData.Text <> "" Then
            MsgBox("读卡成功！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("读卡失败！", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    Private Sub frmCardData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts the list on its first item, whose text the 4150 write converts with CInt.
        CBCardIndex.SelectedIndex = 0
        ' Sized again once the form is scaled to its font: Mono raises Resize while the buttons
        ' still have their unscaled places, and the text box then covers them.
        frmCardData_Resize(Me, EventArgs.Empty)
    End Sub

    Private Sub cmdWrite4150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWrite4150.Click

        Dim manageCard As ManageCard
        manageCard = New ManageCard
        Dim cardID As Short
        cardID = SysPara.card_id
        ' A card_id of 2 uses the port-based T5557 calls and 7 uses SysPara.sector and pwd; any
        ' other value refuses to write.
        Select Case cardID
            Case 2
                ' CBCardIndex.Text must be numeric, because CInt on this line is not inside a Try.
                If manageCard.iT5557_WriteDataID(SysPara.com_id, CInt(CBCardIndex.Text)) = 1 Then
                    MsgBox("制4150数据卡成功！", MsgBoxStyle.Information, "提示")
                Else
                    MsgBox("制4150数据卡失败！", MsgBoxStyle.Information, "提示")
                End If
            Case 7

                If manageCard.iT555703_WriteDataID(SysPara.sector, SysPara.pwd, CInt(CBCardIndex.Text)) = 1 Then
                    MsgBox("制4150数据卡成功！", MsgBoxStyle.Information, "提示")
                Else
                    MsgBox("制4150数据卡失败！", MsgBoxStyle.Information, "提示")
                End If

            Case Else
                MsgBox("当前卡配置不是T5557！", MsgBoxStyle.Information, "提示")
        End Select

    End Sub

    Private Sub cmdRead4150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRead4150.Click
        Dim manageCard As ManageCard
        manageCard = New ManageCard
        Dim cardID As Short
        cardID = SysPara.card_id
        Select Case cardID
            Case 2
                txtData.Text = manageCard.iT5557_ReadData(SysPara.com_id)
            Case 7
                txtData.Text = manageCard.iT555703_ReadData(SysPara.sector, SysPara.pwd)
            Case Else
                ' Clearing the text for other card ids makes the check below report failure.
                txtData.Text = ""
        End Select

        If txtData.Text <> "" Then
            MsgBox("读4150数据卡成功！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("读4150数据卡失败！", MsgBoxStyle.Information, "提示")
        End If

    End Sub
End Class
