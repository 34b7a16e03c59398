' Renumbers one graph record (m_GraphType picks the photo, wiring or drawing library) and moves
' every FanInfo reference from the old ID to the new one. The caller sets m_GraphType and m_OldID
' before showing the dialog, and reads m_newID after DialogResult.OK. The OK handler checks the
' typed ID, refuses an ID already in use, updates the library table, then updates FanInfo. If the
' FanInfo step fails, it puts the library row back. The form's captions and error messages come
' from LangConv.
Option Explicit On
Option Strict On

Public Class Dialog_ChangeGraphID
    ''' <summary>
    ''' Selects which library table and ID column OK_Button_Click works on. Only 1, 2 and 3 have
    ''' cases; any other value lets OK close with DialogResult.OK without running any query.
    ''' </summary>
    Public m_GraphType As Integer
    ''' <summary>
    ''' Every UPDATE matches rows on this value, so it must hold the record's current ID before OK
    ''' is pressed.
    ''' </summary>
    Public m_OldID As Integer
    ''' <summary>
    ''' Assigned right after the library update succeeds, before the FanInfo step. If that step
    ''' fails, the field still holds the new ID while the dialog stays open.
    ''' </summary>
    Public m_newID As Integer

    '限制输入整型
    Private Sub TextBox_InputLimit_Integer(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_ID.KeyPress
        '输入控制在0-9之间，并包括BackSpace
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(127) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim sSQL As String
        Dim sErr As New System.Text.StringBuilder(4000)
        Dim sRst As New System.Text.StringBuilder(4000)
        ' Receives the parsed ID first, then is overwritten by each EXEC_CMD return code.
        Dim RstCode As Integer

        ' CInt would throw on empty or non-numeric text, so this check must stay before the Select.
        If Not Integer.TryParse(Me.TextBox_ID.Text, RstCode) Then
            Me.Label_ErrInfo.Text = LangConv("Dialog_ChangeGraphID", "0501", "")          '请在文本框内输入
            Exit Sub
        End If

        ' Example for case 1 with m_OldID 12 and input 30: check for PhotoID 30, change 12 to 30
        ' in FanPhotoLib, then in FanInfo. If FanInfo fails, FanPhotoLib's 30 goes back to 12.
        Select Case m_GraphType
            Case 1
                sSQL = "select [PhotoID] from FanPhotoLib where [PhotoID]=" & CInt(Me.TextBox_ID.Text)
                RstCode = EXEC_CMD(GetData, sSQL, sErr, sRst)
                ' A positive result from the GetData query is treated as the new ID already
                ' existing, so nothing is changed.
                If RstCode > 0 Then
                    Me.Label_ErrInfo.Text = LangConv("Dialog_ChangeGraphID", "0502", "")     '该ID已存在
                    Exit Sub
                Else
                    sSQL = "update FanPhotoLib set [PhotoID]=" & CInt(Me.TextBox_ID.Text) & " where [PhotoID]=" & m_OldID
                    RstCode = EXEC_CMD(1, sSQL, sErr, sRst)
                    If RstCode >= 0 Then
                        m_newID = CInt(Me.TextBox_ID.Text)
                        '同步更新风机类型表的图片ID号
                        sSQL = "update FanInfo set [PhotoID]=" & CInt(Me.TextBox_ID.Text) & " where [PhotoID]=" & m_OldID
                        RstCode = EXEC_CMD(1, sSQL, sErr, sRst)
                        ' On failure, the library row is renamed back so both tables keep m_OldID.
                        ' The return code of this undo is not checked.
                        If RstCode < 0 Then
                            Me.Label_ErrInfo.Text = sRst.ToString()
                            sSQL = "update FanPhotoLib set [PhotoID]=" & m_OldID & " where [PhotoID]=" & CInt(Me.TextBox_ID.Text)
                            EXEC_CMD(1, sSQL, sErr, sRst)
                            Exit Sub
                        End If
                    Else
                        Me.Label_ErrInfo.Text = sRst.ToString()
                        Exit Sub
                    End If
                End If

            Case 2
                ' Same sequence as case 1, applied to WiringLib and FanInfo's WiringID column.
                sSQL = "select [WiringID] from WiringLib where [WiringID]=" & CInt(Me.TextBox_ID.Text)
                RstCode = EXEC_CMD(GetData, sSQL, sErr, sRst)
                If RstCode > 0 Then
                    Me.Label_ErrInfo.Text = LangConv("Dialog_ChangeGraphID", "0502", "")     '该ID已存在
                    Exit Sub
                Else
                    sSQL = "update WiringLib set [WiringID]=" & CInt(Me.TextBox_ID.Text) & " where [WiringID]=" & m_OldID
                    RstCode = EXEC_CMD(1, sSQL, sErr, sRst)
                    If RstCode >= 0 Then
                        m_newID = CInt(Me.TextBox_ID.Text)
                        '同步更新风机类型表的接线图ID号
                        sSQL = "update FanInfo set [WiringID]=" & CInt(Me.TextBox_ID.Text) & " where [WiringID]=" & m_OldID
                        RstCode = EXEC_CMD(1, sSQL, sErr, sRst)
                        If RstCode < 0 Then
                            Me.Label_ErrInfo.Text = sRst.ToString()
                            sSQL = "update WiringLib set [WiringID]=" & m_OldID & " where [WiringID]=" & CInt(Me.TextBox_ID.Text)
                            EXEC_CMD(1, sSQL, sErr, sRst)
                            Exit Sub
                        End If
                    Else
                        Me.Label_ErrInfo.Text = sRst.ToString()
                        Exit Sub
                    End If
                End If

            Case 3
                ' Same sequence as case 1, applied to FanDrawingLib and FanInfo's DrawingID
                ' column.
                sSQL = "select [DrawingID] from FanDrawingLib where [DrawingID]=" & CInt(Me.TextBox_ID.Text)
                RstCode = EXEC_CMD(GetData, sSQL, sErr, sRst)
                If RstCode > 0 Then
                    Me.Label_ErrInfo.Text = LangConv("Dialog_ChangeGraphID", "0502", "")     '该ID已存在
                    Exit Sub
                Else
                    sSQL = "update FanDrawingLib set [DrawingID]=" & CInt(Me.TextBox_ID.Text) & " where [DrawingID]=" & m_OldID
                    RstCode = EXEC_CMD(1, sSQL, sErr, sRst)
                    If RstCode >= 0 Then
                        m_newID = CInt(Me.TextBox_ID.Text)
                        '同步更新风机类型表的图纸ID号
                        sSQL = "update FanInfo set [DrawingID]=" & CInt(Me.TextBox_ID.Text) & " where [DrawingID]=" & m_OldID
                        RstCode = EXEC_CMD(1, sSQL, sErr, sRst)
                        If RstCode < 0 Then
                            Me.Label_ErrInfo.Text = sRst.ToString()
                            sSQL = "update FanDrawingLib set [DrawingID]=" & m_OldID & " where [DrawingID]=" & CInt(Me.TextBox_ID.Text)
                            EXEC_CMD(1, sSQL, sErr, sRst)
                            Exit Sub
                        End If
                    Else
                        Me.Label_ErrInfo.Text = sRst.ToString()
                        Exit Sub
                    End If
                End If

        End Select

        ' Reached only after both updates succeed, or when m_GraphType matches no case.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_ChangeGraphID_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Texts are looked up by this form's name plus a message code, so the captions follow
        ' whatever language LangConv serves.
        Me.Label_hint.Text = LangConv("Dialog_ChangeGraphID", "0503", "")
        Me.OK_Button.Text = LangConv("Dialog_ChangeGraphID", "0504", "")
        Me.Cancel_Button.Text = LangConv("Dialog_ChangeGraphID", "0505", "")
        Me.Text = LangConv("Dialog_ChangeGraphID", "0506", "")

    End Sub

End Class
