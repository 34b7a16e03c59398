<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FanSelMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FanSelMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.Menu_Set = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_OpenDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_SaveSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Load = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_ProductAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_ProductEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_ProductDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_DBMaintain = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_FanSel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_FanGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_language = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Chinese = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_English = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Russia = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Deutsch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Japan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_option = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_DLL = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_ProductName_Generate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_Update = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_DBUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_History = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.PGB_Download = New System.Windows.Forms.ToolStripProgressBar()
        Me.BottomTip_Hint = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BottomTip_Select = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BottomTip_Total = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BottomTip_count = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BottomTip_DBSNo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripSplitButton_cancel = New System.Windows.Forms.ToolStripSplitButton()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Set, Me.MenuItem_FanSel, Me.MenuItem_FanGrid, Me.Menu_language, Me.Menu_option, Me.Menu_help})
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.MdiWindowListItem = Me.MenuItem_FanSel
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip.Stretch = False
        '
        'Menu_Set
        '
        Me.Menu_Set.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.MenuItem_OpenDB, Me.ToolStripSeparator3, Me.MenuItem_SaveSet, Me.MenuItem_Load, Me.ToolStripSeparator4, Me.MenuItem_ProductAdd, Me.MenuItem_ProductEdit, Me.MenuItem_ProductDel, Me.MenuItem_DBMaintain, Me.MenuItem_Exit})
        Me.Menu_Set.Image = My.Resources.Resources.Sel
        resources.ApplyResources(Me.Menu_Set, "Menu_Set")
        Me.Menu_Set.Name = "Menu_Set"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'MenuItem_OpenDB
        '
        resources.ApplyResources(Me.MenuItem_OpenDB, "MenuItem_OpenDB")
        Me.MenuItem_OpenDB.Name = "MenuItem_OpenDB"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'MenuItem_SaveSet
        '
        resources.ApplyResources(Me.MenuItem_SaveSet, "MenuItem_SaveSet")
        Me.MenuItem_SaveSet.Name = "MenuItem_SaveSet"
        '
        'MenuItem_Load
        '
        Me.MenuItem_Load.Image = My.Resources.Resources.load
        Me.MenuItem_Load.Name = "MenuItem_Load"
        resources.ApplyResources(Me.MenuItem_Load, "MenuItem_Load")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'MenuItem_ProductAdd
        '
        Me.MenuItem_ProductAdd.Image = My.Resources.Resources.add
        Me.MenuItem_ProductAdd.Name = "MenuItem_ProductAdd"
        resources.ApplyResources(Me.MenuItem_ProductAdd, "MenuItem_ProductAdd")
        '
        'MenuItem_ProductEdit
        '
        resources.ApplyResources(Me.MenuItem_ProductEdit, "MenuItem_ProductEdit")
        Me.MenuItem_ProductEdit.Image = My.Resources.Resources.edit
        Me.MenuItem_ProductEdit.Name = "MenuItem_ProductEdit"
        '
        'MenuItem_ProductDel
        '
        resources.ApplyResources(Me.MenuItem_ProductDel, "MenuItem_ProductDel")
        Me.MenuItem_ProductDel.Image = My.Resources.Resources.del
        Me.MenuItem_ProductDel.Name = "MenuItem_ProductDel"
        '
        'MenuItem_DBMaintain
        '
        Me.MenuItem_DBMaintain.Image = My.Resources.Resources.batimport
        Me.MenuItem_DBMaintain.Name = "MenuItem_DBMaintain"
        resources.ApplyResources(Me.MenuItem_DBMaintain, "MenuItem_DBMaintain")
        '
        'MenuItem_Exit
        '
        Me.MenuItem_Exit.Image = My.Resources.Resources.exit1
        Me.MenuItem_Exit.Name = "MenuItem_Exit"
        resources.ApplyResources(Me.MenuItem_Exit, "MenuItem_Exit")
        '
        'MenuItem_FanSel
        '
        Me.MenuItem_FanSel.Image = My.Resources.Resources.Product008
        resources.ApplyResources(Me.MenuItem_FanSel, "MenuItem_FanSel")
        Me.MenuItem_FanSel.Name = "MenuItem_FanSel"
        '
        'MenuItem_FanGrid
        '
        resources.ApplyResources(Me.MenuItem_FanGrid, "MenuItem_FanGrid")
        Me.MenuItem_FanGrid.Name = "MenuItem_FanGrid"
        '
        'Menu_language
        '
        Me.Menu_language.CheckOnClick = True
        Me.Menu_language.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_Chinese, Me.MenuItem_English, Me.MenuItem_Russia, Me.MenuItem_Deutsch, Me.MenuItem_Japan})
        Me.Menu_language.Image = My.Resources.Resources.language
        resources.ApplyResources(Me.Menu_language, "Menu_language")
        Me.Menu_language.Name = "Menu_language"
        '
        'MenuItem_Chinese
        '
        Me.MenuItem_Chinese.CheckOnClick = True
        Me.MenuItem_Chinese.Image = My.Resources.Resources.Chinese
        Me.MenuItem_Chinese.Name = "MenuItem_Chinese"
        resources.ApplyResources(Me.MenuItem_Chinese, "MenuItem_Chinese")
        '
        'MenuItem_English
        '
        Me.MenuItem_English.CheckOnClick = True
        Me.MenuItem_English.Image = My.Resources.Resources.english
        Me.MenuItem_English.Name = "MenuItem_English"
        resources.ApplyResources(Me.MenuItem_English, "MenuItem_English")
        '
        'MenuItem_Russia
        '
        Me.MenuItem_Russia.Image = My.Resources.Resources.Russia
        Me.MenuItem_Russia.Name = "MenuItem_Russia"
        resources.ApplyResources(Me.MenuItem_Russia, "MenuItem_Russia")
        '
        'MenuItem_Deutsch
        '
        resources.ApplyResources(Me.MenuItem_Deutsch, "MenuItem_Deutsch")
        Me.MenuItem_Deutsch.Image = My.Resources.Resources.Deutsch
        Me.MenuItem_Deutsch.Name = "MenuItem_Deutsch"
        '
        'MenuItem_Japan
        '
        resources.ApplyResources(Me.MenuItem_Japan, "MenuItem_Japan")
        Me.MenuItem_Japan.Image = My.Resources.Resources.Japan
        Me.MenuItem_Japan.Name = "MenuItem_Japan"
        '
        'Menu_option
        '
        Me.Menu_option.Image = My.Resources.Resources.AppSet
        resources.ApplyResources(Me.Menu_option, "Menu_option")
        Me.Menu_option.Name = "Menu_option"
        '
        'Menu_help
        '
        Me.Menu_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator8, Me.MenuItem_Help, Me.ToolStripSeparator5, Me.MenuItem_DLL, Me.MenuItem_ProductName_Generate, Me.ToolStripSeparator1, Me.MenuItem_Update, Me.MenuItem_DBUpdate, Me.MenuItem_History, Me.MenuItem_About})
        Me.Menu_help.Image = My.Resources.Resources.Help
        resources.ApplyResources(Me.Menu_help, "Menu_help")
        Me.Menu_help.Name = "Menu_help"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'MenuItem_Help
        '
        Me.MenuItem_Help.Image = My.Resources.Resources.HandBook
        Me.MenuItem_Help.Name = "MenuItem_Help"
        resources.ApplyResources(Me.MenuItem_Help, "MenuItem_Help")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'MenuItem_DLL
        '
        Me.MenuItem_DLL.Image = My.Resources.Resources.DLLTEST
        Me.MenuItem_DLL.Name = "MenuItem_DLL"
        resources.ApplyResources(Me.MenuItem_DLL, "MenuItem_DLL")
        '
        'MenuItem_ProductName_Generate
        '
        Me.MenuItem_ProductName_Generate.Image = My.Resources.Resources.NameTool
        Me.MenuItem_ProductName_Generate.Name = "MenuItem_ProductName_Generate"
        resources.ApplyResources(Me.MenuItem_ProductName_Generate, "MenuItem_ProductName_Generate")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'MenuItem_Update
        '
        Me.MenuItem_Update.Image = My.Resources.Resources.Update
        Me.MenuItem_Update.Name = "MenuItem_Update"
        resources.ApplyResources(Me.MenuItem_Update, "MenuItem_Update")
        '
        'MenuItem_DBUpdate
        '
        Me.MenuItem_DBUpdate.Image = My.Resources.Resources.DBUpdate
        Me.MenuItem_DBUpdate.Name = "MenuItem_DBUpdate"
        resources.ApplyResources(Me.MenuItem_DBUpdate, "MenuItem_DBUpdate")
        '
        'MenuItem_History
        '
        Me.MenuItem_History.Image = My.Resources.Resources.History
        Me.MenuItem_History.Name = "MenuItem_History"
        resources.ApplyResources(Me.MenuItem_History, "MenuItem_History")
        '
        'MenuItem_About
        '
        Me.MenuItem_About.Image = My.Resources.Resources.Product014
        Me.MenuItem_About.Name = "MenuItem_About"
        resources.ApplyResources(Me.MenuItem_About, "MenuItem_About")
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PGB_Download, Me.ToolStripSplitButton_cancel, Me.BottomTip_Hint, Me.BottomTip_Select, Me.BottomTip_Total, Me.BottomTip_count, Me.BottomTip_DBSNo})
        resources.ApplyResources(Me.StatusStrip, "StatusStrip")
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.ShowItemToolTips = True
        '
        'PGB_Download
        '
        Me.PGB_Download.AutoToolTip = True
        Me.PGB_Download.Name = "PGB_Download"
        resources.ApplyResources(Me.PGB_Download, "PGB_Download")
        '
        'BottomTip_Hint
        '
        Me.BottomTip_Hint.AutoToolTip = True
        Me.BottomTip_Hint.ForeColor = System.Drawing.Color.Fuchsia
        Me.BottomTip_Hint.Name = "BottomTip_Hint"
        Me.BottomTip_Hint.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        resources.ApplyResources(Me.BottomTip_Hint, "BottomTip_Hint")
        Me.BottomTip_Hint.Spring = True
        '
        'BottomTip_Select
        '
        Me.BottomTip_Select.ForeColor = System.Drawing.Color.Blue
        Me.BottomTip_Select.Name = "BottomTip_Select"
        resources.ApplyResources(Me.BottomTip_Select, "BottomTip_Select")
        '
        'BottomTip_Total
        '
        Me.BottomTip_Total.ForeColor = System.Drawing.Color.Magenta
        Me.BottomTip_Total.Name = "BottomTip_Total"
        resources.ApplyResources(Me.BottomTip_Total, "BottomTip_Total")
        '
        'BottomTip_count
        '
        Me.BottomTip_count.ForeColor = System.Drawing.Color.Magenta
        Me.BottomTip_count.Name = "BottomTip_count"
        resources.ApplyResources(Me.BottomTip_count, "BottomTip_count")
        '
        'BottomTip_DBSNo
        '
        Me.BottomTip_DBSNo.ForeColor = System.Drawing.Color.Blue
        Me.BottomTip_DBSNo.Name = "BottomTip_DBSNo"
        resources.ApplyResources(Me.BottomTip_DBSNo, "BottomTip_DBSNo")
        '
        'ToolStripSplitButton_cancel
        '
        Me.ToolStripSplitButton_cancel.Name = "ToolStripSplitButton_cancel"
        resources.ApplyResources(Me.ToolStripSplitButton_cancel, "ToolStripSplitButton_cancel")
        '
        'FanSelMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "FanSelMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Menu_help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BottomTip_Hint As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Set As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_OpenDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_SaveSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu_language As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Chinese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_English As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_ProductAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ProductEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ProductDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_option As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Load As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_DLL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ProductName_Generate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_History As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Russia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Deutsch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Japan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Update As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_DBUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_DBMaintain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BottomTip_Total As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BottomTip_count As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuItem_FanSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_FanGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PGB_Download As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents BottomTip_DBSNo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BottomTip_Select As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSplitButton_cancel As System.Windows.Forms.ToolStripSplitButton

End Class
