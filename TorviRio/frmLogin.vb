Imports EvreRel
Imports EvreRel.MyFunctions

Public Class frmLogin
    ''' <summary>
    ''' Read in frmLogin_FormClosed to choose between continuing to frmMain and ending the program.
    ''' </summary>
    Dim LoginSucceed As Boolean = False
    Dim LoginCount As Int32 = 0
    Dim MyMD As Model.users
    Dim MyCLS As New BLL.users
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Application.Exit()
    End Sub
    Private Sub lbRights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbRights.Click
        System.Diagnostics.Process.Start("http://www.lockvendor.example")
    End Sub

    ''' <summary>
    ''' Closing after a successful login disposes this form and shows frmMain; any other close,
    ''' including the window's close button, ends the program.
    ''' </summary>
    Private Sub frmLogin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If LoginSucceed Then
            Dispose()
            frmMain.Show()
        Else
            End
        End If
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If txtUid.Text = "" Then
            MsgBox("请输入用户名!", vbInformation, "提示")
            txtUid.Focus()
        Else
            ' Checked before the lookup, so after three failures the next OK press ends the
            ' program even if that attempt is correct.
            If LoginCount = 3 Then
                MsgBox("超过三次用户或密码错误！", vbInformation, "提示")
                End
            End If
            ' An unknown user (Nothing) and a wrong password give the same message and each add
            ' one failure.
            MyMD = MyCLS.SelectOne(txtUid.Text)
            If MyMD Is Nothing Then
                MsgBox("不正确的用户或密码!", vbInformation, "提示")
                LoginCount = LoginCount + 1
                Return
            End If
            If Not MyMD.pwd = txtPWD.Text Then
                MsgBox("不正确的用户或密码!", vbInformation, "提示")
                LoginCount = LoginCount + 1
                Exit Sub
            End If
            ' When checked, uid and pwd are saved encrypted for frmLogin_Load to refill; when
            ' unchecked, both registry values are overwritten with empty strings.
            If CKpwd.Checked Then
                SetRegSubKey(REGSubKey, REGUidKey, SetGetPWD.EncryptData(MyMD.uid))
                SetRegSubKey(REGSubKey, REGPWDKey, SetGetPWD.EncryptData(MyMD.pwd))
            Else
                SetRegSubKey(REGSubKey, REGUidKey, "")
                SetRegSubKey(REGSubKey, REGPWDKey, "")
            End If
            MyUser = MyMD
            ' Set before Close so frmLogin_FormClosed takes the success path.
            LoginSucceed = True
            frmMain.Hide()
            frmMain.Show()
            Me.Close()
        End If
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A flag that decrypts to "admin" resets the admin password to "admin", then is cleared so
        ' the reset happens once.
        Dim strSetAdmin As String = SetGetPWD.DecryptData(GetRegSubKey(REGSubKey, REGSetAdmin))
        If strSetAdmin = "admin" Then
            MyMD = MyCLS.SelectOne("admin")
            MyMD.pwd = "admin"
            MyCLS.Update(MyMD)
            SetRegSubKey(REGSubKey, REGSetAdmin, "")
        End If
        txtUid.Text = SetGetPWD.DecryptData(GetRegSubKey(REGSubKey, REGUidKey))
        txtPWD.Text = SetGetPWD.DecryptData(GetRegSubKey(REGSubKey, REGPWDKey))
        ' A refilled user name means saving was on, so the box is checked again.
        If Not txtUid.Text = "" Then CKpwd.Checked = True
    End Sub
End Class
