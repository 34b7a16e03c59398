''' <summary>
''' Asks the user for a registration code and keeps itself open until a code is accepted or the user
''' cancels. On load it shows the reversed CPU ID as the machine code. OK decrypts the trimmed code
''' and compares it with that text, and saves the code under Verify/SN in g_CFGFile when they match.
''' Cancel sets g_VerType to "Customer". Both buttons set m_CloseFlag before closing, because
''' FormClosing refuses any close while the flag is False, and that includes the title-bar close
''' button.
''' </summary>
Public Class Dialog_SNVerify

    Private m_CloseFlag As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim CPUID As String
        Dim SN1 As String
        Dim SN2 As String

        CPUID = TextBox_MachineCode.Text
        SN1 = TextBox_SN.Text.Trim()
        ' The raw text the user typed, not the decrypted value, is what gets saved. The comparison
        ' below is an exact string match against the displayed machine code.
        SN2 = Class_Function.DecryptDes(SN1, "YOUR_KEY", "YOUR_IV")

        If SN2 = CPUID Then
            Class_Function.SetSettingStr("Verify", "SN", SN1, g_CFGFile)
            m_CloseFlag = True
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            Label_ErrorHint.Text = "注册码验证失败！"
            Label_ErrorHint.Visible = True
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        g_VerType = "Customer"
        m_CloseFlag = True
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_SNVerify_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If m_CloseFlag = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Dialog_SNVerify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Label_Hint.Text = "您使用的选型软件维护版需要进行授权验证，请复制并发送下面显示的【机器码】至管理员处获取注册码，若无有效注册码将只能使用客户版功能。"

        TextBox_MachineCode.Text = StrReverse(Class_Function.GetCPUID())
    End Sub

    Private Sub CheckBox_NotDisplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_NotDisplay.CheckedChanged
        ' Runs on every toggle, so the setting is written even if the dialog is later cancelled.
        Class_Function.SetSettingStr("Verify", "NotDisplay", CheckBox_NotDisplay.Checked.ToString, g_CFGFile)
    End Sub

End Class
