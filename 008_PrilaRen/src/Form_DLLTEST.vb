<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_DLLTEST
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "成员变量"
    ''' <summary>
    ''' 字符拼接操作时使用，拼接原数据库文件夹下路径
    ''' </summary>
    ''' <remarks></remarks>
    Private m_OldDB As New Text.StringBuilder(4000)

    ''' <summary>
    ''' 字符拼接操作时使用，拼接新数据库文件夹下路径
    ''' </summary>
    ''' <remarks></remarks>
    Private m_NewDB As New Text.StringBuilder(4000)


#End Region

End Class
