' Event handlers for this form: switching either outer-rotor radio button clears the status
' display, the ruler button opens a help file, and the custom checkbox swaps the preset function
' options for a free-text box. The handlers share no state beyond the form's controls.
Imports System.Windows.Forms.DataVisualization.Charting

Imports Microsoft.Office.Interop

Partial Public Class Form_ProductName_Generate
    Inherits System.Windows.Forms.Form

    Private Sub RadioButton_Outer_EC_CheckedChanged(sender As System.Object, e As System.EventArgs)
        StatusClear()
    End Sub

    Private Sub RadioButton_Outer_AC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_Outer_AC.CheckedChanged
        ' CheckedChanged fires for both the newly checked and the unchecked button, so one switch
        ' can clear the status twice.
        StatusClear()
    End Sub

    Private Sub Button_ViewRuler_Click(sender As System.Object, e As System.EventArgs) Handles Button_ViewRuler.Click
        ' The path is built from the executable's folder, so the help subfolder must sit beside
        ' the program.
        Dim FullName As String = Application.StartupPath + "\help\铭振风机产品命名规则.CHM"
        Try
            ' A missing file or absent viewer makes this throw; the error is only shown, not
            ' rethrown.
            Process.Start(FullName)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 定制按钮点击后的事件
    ''' </summary>
    ''' <param name="sender">触发事件的对象</param>
    ''' <param name="e">参数</param>
    Private Sub CheckBox_Define_Click(sender As System.Object, e As System.EventArgs) Handles CheckBox_Define.Click
        ' Custom mode disables and unchecks all seven preset options, so custom text and preset
        ' flags are never combined.
        If CheckBox_Define.Checked Then
            CheckBox_PFC.Enabled = False
            CheckBox_PFC.Checked = False

            CheckBox_RS485.Enabled = False
            CheckBox_RS485.Checked = False

            CheckBox_InnerRotor.Enabled = False
            CheckBox_InnerRotor.Checked = False

            CheckBox_RelayOut.Enabled = False
            CheckBox_RelayOut.Checked = False

            CheckBox_Fault.Enabled = False
            CheckBox_Fault.Checked = False

            CheckBox_FF.Enabled = False
            CheckBox_FF.Checked = False

            CheckBox_Fire.Enabled = False
            CheckBox_Fire.Checked = False

            TextBox_FuncExt_EC.Visible = True
            TextBox_FuncExt_EC.Focus()
        Else
            ' Leaving custom mode re-enables the options but does not restore earlier ticks, and
            ' the hidden text box keeps its text.
            CheckBox_PFC.Enabled = True
            CheckBox_RS485.Enabled = True
            CheckBox_InnerRotor.Enabled = True
            CheckBox_RelayOut.Enabled = True

            CheckBox_Fault.Enabled = True
            CheckBox_FF.Enabled = True
            CheckBox_Fire.Enabled = True

            TextBox_FuncExt_EC.Visible = False

        End If
    End Sub

End Class
