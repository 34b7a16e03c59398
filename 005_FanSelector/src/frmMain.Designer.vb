<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.CustomPanel1 = New CustomPanel.CustomPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CustomPanel2 = New CustomPanel.CustomPanel
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl
        Me.CustomPanel4 = New CustomPanel.CustomPanel
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.BarStaticItemDoNotSetText = New DevExpress.XtraBars.BarStaticItem
        Me.btnHome = New DevExpress.XtraBars.BarButtonItem
        Me.btnDuctCalculation = New DevExpress.XtraBars.BarButtonItem
        Me.btnFanSelection = New DevExpress.XtraBars.BarButtonItem
        Me.btnFanSizing = New DevExpress.XtraBars.BarButtonItem
        Me.btnProjects = New DevExpress.XtraBars.BarButtonItem
        Me.btnSystemBalance = New DevExpress.XtraBars.BarButtonItem
        Me.btnConfiguration = New DevExpress.XtraBars.BarButtonItem
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.lblVersion = New DevExpress.XtraBars.BarStaticItem
        Me.btnCheckUpdates = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.CustomPanel1.SuspendLayout()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.White
        Me.CustomPanel1.Controls.Add(Me.Panel1)
        Me.CustomPanel1.Controls.Add(Me.CustomPanel2)
        Me.CustomPanel1.Controls.Add(Me.StandaloneBarDockControl1)
        Me.CustomPanel1.Controls.Add(Me.CustomPanel4)
        Me.CustomPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel1.GradientMode = CustomPanel.LinearGradientMode.Horizontal
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(1013, 78)
        Me.CustomPanel1.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = Global.FanSelector.My.Resources.Resources.logo
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel1.Location = New System.Drawing.Point(6, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(68, 68)
        Me.Panel1.TabIndex = 45
        '
        'CustomPanel2
        '
        Me.CustomPanel2.BackColor = System.Drawing.Color.White
        Me.CustomPanel2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.CustomPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CustomPanel2.GradientMode = CustomPanel.LinearGradientMode.Horizontal
        Me.CustomPanel2.Location = New System.Drawing.Point(1, 0)
        Me.CustomPanel2.Name = "CustomPanel2"
        Me.CustomPanel2.Size = New System.Drawing.Size(1012, 52)
        Me.CustomPanel2.TabIndex = 42
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(1, 52)
        Me.StandaloneBarDockControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(1012, 26)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'CustomPanel4
        '
        Me.CustomPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomPanel4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomPanel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CustomPanel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.CustomPanel4.GradientMode = CustomPanel.LinearGradientMode.Horizontal
        Me.CustomPanel4.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel4.Name = "CustomPanel4"
        Me.CustomPanel4.Size = New System.Drawing.Size(1, 78)
        Me.CustomPanel4.TabIndex = 44
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BarAndDockingController1.PaintStyleName = "OfficeXP"
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar1})
        Me.BarManager1.Controller = Me.BarAndDockingController1
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnHome, Me.btnDuctCalculation, Me.btnFanSelection, Me.btnFanSizing, Me.btnProjects, Me.btnSystemBalance, Me.btnConfiguration, Me.lblVersion, Me.btnCheckUpdates, Me.BarStaticItemDoNotSetText})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 11
        Me.BarManager1.MdiMenuMergeStyle = DevExpress.XtraBars.BarMdiMenuMergeStyle.Never
        Me.BarManager1.StatusBar = Me.Bar1
        '
        'Bar2
        '
        Me.Bar2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(27, Byte), Integer))
        Me.Bar2.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(27, Byte), Integer))
        Me.Bar2.Appearance.Font = New System.Drawing.Font("Segoe UI Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.Appearance.ForeColor = System.Drawing.Color.White
        Me.Bar2.Appearance.Options.UseBackColor = True
        Me.Bar2.Appearance.Options.UseFont = True
        Me.Bar2.Appearance.Options.UseForeColor = True
        Me.Bar2.Appearance.Options.UseTextOptions = True
        Me.Bar2.BarItemHorzIndent = 20
        Me.Bar2.BarItemVertIndent = 5
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.FloatLocation = New System.Drawing.Point(383, 280)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItemDoNotSetText, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnHome), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDuctCalculation), New DevExpress.XtraBars.LinkPersistInfo(Me.btnFanSelection), New DevExpress.XtraBars.LinkPersistInfo(Me.btnFanSizing), New DevExpress.XtraBars.LinkPersistInfo(Me.btnProjects), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSystemBalance), New DevExpress.XtraBars.LinkPersistInfo(Me.btnConfiguration)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar2.Text = "Main menu"
        '
        'BarStaticItemDoNotSetText
        '
        Me.BarStaticItemDoNotSetText.Caption = "                                 "
        Me.BarStaticItemDoNotSetText.Id = 10
        Me.BarStaticItemDoNotSetText.Name = "BarStaticItemDoNotSetText"
        Me.BarStaticItemDoNotSetText.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'btnHome
        '
        Me.btnHome.Caption = "Home"
        Me.btnHome.Id = 0
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnDuctCalculation
        '
        Me.btnDuctCalculation.Caption = "Duct Calculation"
        Me.btnDuctCalculation.Id = 1
        Me.btnDuctCalculation.Name = "btnDuctCalculation"
        '
        'btnFanSelection
        '
        Me.btnFanSelection.Caption = "Fan Type Selection"
        Me.btnFanSelection.Id = 2
        Me.btnFanSelection.Name = "btnFanSelection"
        '
        'btnFanSizing
        '
        Me.btnFanSizing.Caption = "Fan Sizing"
        Me.btnFanSizing.Id = 3
        Me.btnFanSizing.Name = "btnFanSizing"
        '
        'btnProjects
        '
        Me.btnProjects.Caption = "Projects"
        Me.btnProjects.Id = 4
        Me.btnProjects.Name = "btnProjects"
        '
        'btnSystemBalance
        '
        Me.btnSystemBalance.Caption = "System Balance"
        Me.btnSystemBalance.Id = 5
        Me.btnSystemBalance.Name = "btnSystemBalance"
        '
        'btnConfiguration
        '
        Me.btnConfiguration.Caption = "Configuration"
        Me.btnConfiguration.Id = 6
        Me.btnConfiguration.Name = "btnConfiguration"
        '
        'Bar1
        '
        Me.Bar1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(27, Byte), Integer))
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.ForeColor = System.Drawing.Color.White
        Me.Bar1.Appearance.Options.UseBackColor = True
        Me.Bar1.Appearance.Options.UseFont = True
        Me.Bar1.Appearance.Options.UseForeColor = True
        Me.Bar1.BarItemVertIndent = 0
        Me.Bar1.BarName = "Sub bar"
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.lblVersion), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCheckUpdates)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Sub bar"
        '
        'lblVersion
        '
        Me.lblVersion.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblVersion.Caption = "Version: {0} (Database: {1})"
        Me.lblVersion.Id = 7
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'btnCheckUpdates
        '
        Me.btnCheckUpdates.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.btnCheckUpdates.Caption = "Check for Updates"
        Me.btnCheckUpdates.Id = 9
        Me.btnCheckUpdates.Name = "btnCheckUpdates"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1013, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 664)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1013, 20)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 664)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1013, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 664)
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 684)
        Me.Controls.Add(Me.CustomPanel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MinimumSize = New System.Drawing.Size(1024, 718)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Northwind OEM Fan Selector"
        Me.CustomPanel1.ResumeLayout(False)
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CustomPanel1 As CustomPanel.CustomPanel
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents btnHome As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDuctCalculation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFanSelection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFanSizing As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnProjects As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSystemBalance As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnConfiguration As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents lblVersion As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents btnCheckUpdates As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CustomPanel2 As CustomPanel.CustomPanel
    Friend WithEvents CustomPanel4 As CustomPanel.CustomPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BarStaticItemDoNotSetText As DevExpress.XtraBars.BarStaticItem
End Class
