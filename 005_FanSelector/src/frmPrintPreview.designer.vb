<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintPreview))
        Me.PrintBarManager1 = New DevExpress.XtraPrinting.Preview.PrintBarManager
        Me.PreviewBar1 = New DevExpress.XtraPrinting.Preview.PreviewBar
        Me.btnSave = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnPrint = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnPageSetup = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnHandTool = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnMagnifier = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnZoomOut = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.cmbZoom = New DevExpress.XtraPrinting.Preview.ZoomBarEditItem
        Me.PrintPreviewRepositoryItemComboBox1 = New DevExpress.XtraPrinting.Preview.PrintPreviewRepositoryItemComboBox
        Me.btnZoomIn = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnFirstPage = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnPreviousPage = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnNextPage = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnLastPage = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnMultiplePages = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnEmail = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.btnExit = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.PreviewBar2 = New DevExpress.XtraPrinting.Preview.PreviewBar
        Me.lblStatus = New DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem
        Me.ProgressBarEditItem1 = New DevExpress.XtraPrinting.Preview.ProgressBarEditItem
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.btnStop = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.lbl100 = New DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
        Me.ZoomTrackBarEditItem1 = New DevExpress.XtraPrinting.Preview.ZoomTrackBarEditItem
        Me.RepositoryItemZoomTrackBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
        Me.PreviewBar3 = New DevExpress.XtraPrinting.Preview.PreviewBar
        Me.mnuFile = New DevExpress.XtraPrinting.Preview.PrintPreviewSubItem
        Me.mnuView = New DevExpress.XtraPrinting.Preview.PrintPreviewSubItem
        Me.mnuPageLayout = New DevExpress.XtraPrinting.Preview.PrintPreviewSubItem
        Me.mnuFacing = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.mnuContinuous = New DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Me.munBars = New DevExpress.XtraBars.BarToolbarsListItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.chkPDF = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkHTML = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkMHT = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkRTF = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkXLS = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkXLSX = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkCSV = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkTXT = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkImage = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkPDF2 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkHTML2 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkRTF2 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkXLS2 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkXLSX2 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkCSV2 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkTXT2 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.chkImage2 = New DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
        Me.reportViewer = New DevExpress.XtraPrinting.Control.PrintControl
        CType(Me.PrintBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintPreviewRepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemZoomTrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintBarManager1
        '
        Me.PrintBarManager1.AllowCustomization = False
        Me.PrintBarManager1.AllowMoveBarOnToolbar = False
        Me.PrintBarManager1.AllowQuickCustomization = False
        Me.PrintBarManager1.AllowShowToolbarsPopup = False
        Me.PrintBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.PreviewBar1, Me.PreviewBar2, Me.PreviewBar3})
        Me.PrintBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.PrintBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.PrintBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.PrintBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.PrintBarManager1.Form = Me
        Me.PrintBarManager1.ImageStream = CType(resources.GetObject("PrintBarManager1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.PrintBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.lblStatus, Me.BarStaticItem1, Me.ProgressBarEditItem1, Me.btnStop, Me.BarButtonItem1, Me.lbl100, Me.ZoomTrackBarEditItem1, Me.btnSave, Me.btnPrint, Me.btnPageSetup, Me.btnHandTool, Me.btnMagnifier, Me.btnZoomOut, Me.cmbZoom, Me.btnZoomIn, Me.btnFirstPage, Me.btnPreviousPage, Me.btnNextPage, Me.btnLastPage, Me.btnMultiplePages, Me.btnEmail, Me.btnExit, Me.mnuFile, Me.mnuView, Me.mnuPageLayout, Me.mnuFacing, Me.mnuContinuous, Me.munBars, Me.chkPDF, Me.chkHTML, Me.chkMHT, Me.chkRTF, Me.chkXLS, Me.chkXLSX, Me.chkCSV, Me.chkTXT, Me.chkImage, Me.chkPDF2, Me.chkHTML2, Me.chkRTF2, Me.chkXLS2, Me.chkXLSX2, Me.chkCSV2, Me.chkTXT2, Me.chkImage2})
        Me.PrintBarManager1.MainMenu = Me.PreviewBar3
        Me.PrintBarManager1.MaxItemId = 57
        Me.PrintBarManager1.PreviewBar = Me.PreviewBar1
        Me.PrintBarManager1.PrintControl = Me.reportViewer
        Me.PrintBarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar1, Me.RepositoryItemZoomTrackBar1, Me.PrintPreviewRepositoryItemComboBox1})
        Me.PrintBarManager1.StatusBar = Me.PreviewBar2
        Me.PrintBarManager1.TransparentEditors = True
        '
        'PreviewBar1
        '
        Me.PreviewBar1.BarName = "Toolbar"
        Me.PreviewBar1.DockCol = 0
        Me.PreviewBar1.DockRow = 1
        Me.PreviewBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.PreviewBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnSave), New DevExpress.XtraBars.LinkPersistInfo(Me.btnPrint, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnPageSetup), New DevExpress.XtraBars.LinkPersistInfo(Me.btnHandTool, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMagnifier), New DevExpress.XtraBars.LinkPersistInfo(Me.btnZoomOut, True), New DevExpress.XtraBars.LinkPersistInfo(Me.cmbZoom), New DevExpress.XtraBars.LinkPersistInfo(Me.btnZoomIn), New DevExpress.XtraBars.LinkPersistInfo(Me.btnFirstPage, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnPreviousPage), New DevExpress.XtraBars.LinkPersistInfo(Me.btnNextPage), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLastPage), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMultiplePages, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnEmail), New DevExpress.XtraBars.LinkPersistInfo(Me.btnExit, True)})
        Me.PreviewBar1.OptionsBar.AllowQuickCustomization = False
        Me.PreviewBar1.OptionsBar.DrawDragBorder = False
        Me.PreviewBar1.OptionsBar.UseWholeRow = True
        Me.PreviewBar1.Text = "Toolbar"
        '
        'btnSave
        '
        Me.btnSave.Caption = "Save"
        Me.btnSave.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportPdf
        Me.btnSave.Enabled = False
        Me.btnSave.Hint = "Save the document"
        Me.btnSave.Id = 12
        Me.btnSave.ImageIndex = 24
        Me.btnSave.Name = "btnSave"
        '
        'btnPrint
        '
        Me.btnPrint.Caption = "&Print..."
        Me.btnPrint.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Print
        Me.btnPrint.Enabled = False
        Me.btnPrint.Hint = "Print"
        Me.btnPrint.Id = 13
        Me.btnPrint.ImageIndex = 1
        Me.btnPrint.Name = "btnPrint"
        '
        'btnPageSetup
        '
        Me.btnPageSetup.Caption = "Page Set&up..."
        Me.btnPageSetup.Command = DevExpress.XtraPrinting.PrintingSystemCommand.PageSetup
        Me.btnPageSetup.Enabled = False
        Me.btnPageSetup.Hint = "Page Setup"
        Me.btnPageSetup.Id = 15
        Me.btnPageSetup.ImageIndex = 2
        Me.btnPageSetup.Name = "btnPageSetup"
        '
        'btnHandTool
        '
        Me.btnHandTool.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.btnHandTool.Caption = "Hand Tool"
        Me.btnHandTool.Command = DevExpress.XtraPrinting.PrintingSystemCommand.HandTool
        Me.btnHandTool.Enabled = False
        Me.btnHandTool.Hint = "Hand Tool"
        Me.btnHandTool.Id = 18
        Me.btnHandTool.ImageIndex = 16
        Me.btnHandTool.Name = "btnHandTool"
        '
        'btnMagnifier
        '
        Me.btnMagnifier.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.btnMagnifier.Caption = "Magnifier"
        Me.btnMagnifier.Command = DevExpress.XtraPrinting.PrintingSystemCommand.Magnifier
        Me.btnMagnifier.Enabled = False
        Me.btnMagnifier.Hint = "Magnifier"
        Me.btnMagnifier.Id = 19
        Me.btnMagnifier.ImageIndex = 3
        Me.btnMagnifier.Name = "btnMagnifier"
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Caption = "Zoom Out"
        Me.btnZoomOut.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ZoomOut
        Me.btnZoomOut.Enabled = False
        Me.btnZoomOut.Hint = "Zoom Out"
        Me.btnZoomOut.Id = 20
        Me.btnZoomOut.ImageIndex = 5
        Me.btnZoomOut.Name = "btnZoomOut"
        '
        'cmbZoom
        '
        Me.cmbZoom.Caption = "Zoom"
        Me.cmbZoom.Edit = Me.PrintPreviewRepositoryItemComboBox1
        Me.cmbZoom.EditValue = "100%"
        Me.cmbZoom.Enabled = False
        Me.cmbZoom.Hint = "Zoom"
        Me.cmbZoom.Id = 21
        Me.cmbZoom.Name = "cmbZoom"
        Me.cmbZoom.Width = 70
        '
        'PrintPreviewRepositoryItemComboBox1
        '
        Me.PrintPreviewRepositoryItemComboBox1.AutoComplete = False
        Me.PrintPreviewRepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PrintPreviewRepositoryItemComboBox1.DropDownRows = 11
        Me.PrintPreviewRepositoryItemComboBox1.Name = "PrintPreviewRepositoryItemComboBox1"
        Me.PrintPreviewRepositoryItemComboBox1.UseParentBackground = True
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Caption = "Zoom In"
        Me.btnZoomIn.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ZoomIn
        Me.btnZoomIn.Enabled = False
        Me.btnZoomIn.Hint = "Zoom In"
        Me.btnZoomIn.Id = 22
        Me.btnZoomIn.ImageIndex = 4
        Me.btnZoomIn.Name = "btnZoomIn"
        '
        'btnFirstPage
        '
        Me.btnFirstPage.Caption = "First Page"
        Me.btnFirstPage.Command = DevExpress.XtraPrinting.PrintingSystemCommand.FirstPage
        Me.btnFirstPage.Enabled = False
        Me.btnFirstPage.Hint = "First Page"
        Me.btnFirstPage.Id = 23
        Me.btnFirstPage.ImageIndex = 7
        Me.btnFirstPage.Name = "btnFirstPage"
        '
        'btnPreviousPage
        '
        Me.btnPreviousPage.Caption = "Previous Page"
        Me.btnPreviousPage.Command = DevExpress.XtraPrinting.PrintingSystemCommand.PreviousPage
        Me.btnPreviousPage.Enabled = False
        Me.btnPreviousPage.Hint = "Previous Page"
        Me.btnPreviousPage.Id = 24
        Me.btnPreviousPage.ImageIndex = 8
        Me.btnPreviousPage.Name = "btnPreviousPage"
        '
        'btnNextPage
        '
        Me.btnNextPage.Caption = "Next Page"
        Me.btnNextPage.Command = DevExpress.XtraPrinting.PrintingSystemCommand.NextPage
        Me.btnNextPage.Enabled = False
        Me.btnNextPage.Hint = "Next Page"
        Me.btnNextPage.Id = 25
        Me.btnNextPage.ImageIndex = 9
        Me.btnNextPage.Name = "btnNextPage"
        '
        'btnLastPage
        '
        Me.btnLastPage.Caption = "Last Page"
        Me.btnLastPage.Command = DevExpress.XtraPrinting.PrintingSystemCommand.LastPage
        Me.btnLastPage.Enabled = False
        Me.btnLastPage.Hint = "Last Page"
        Me.btnLastPage.Id = 26
        Me.btnLastPage.ImageIndex = 10
        Me.btnLastPage.Name = "btnLastPage"
        '
        'btnMultiplePages
        '
        Me.btnMultiplePages.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.btnMultiplePages.Caption = "Multiple Pages"
        Me.btnMultiplePages.Command = DevExpress.XtraPrinting.PrintingSystemCommand.MultiplePages
        Me.btnMultiplePages.Enabled = False
        Me.btnMultiplePages.Hint = "Multiple Pages"
        Me.btnMultiplePages.Id = 27
        Me.btnMultiplePages.ImageIndex = 11
        Me.btnMultiplePages.Name = "btnMultiplePages"
        '
        'btnEmail
        '
        Me.btnEmail.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.btnEmail.Caption = "Send via E-Mail..."
        Me.btnEmail.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendFile
        Me.btnEmail.Enabled = False
        Me.btnEmail.Hint = "Send via E-Mail..."
        Me.btnEmail.Id = 31
        Me.btnEmail.ImageIndex = 17
        Me.btnEmail.Name = "btnEmail"
        '
        'btnExit
        '
        Me.btnExit.Caption = "E&xit"
        Me.btnExit.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ClosePreview
        Me.btnExit.Enabled = False
        Me.btnExit.Hint = "Close Preview"
        Me.btnExit.Id = 32
        Me.btnExit.ImageIndex = 13
        Me.btnExit.Name = "btnExit"
        '
        'PreviewBar2
        '
        Me.PreviewBar2.BarName = "Status Bar"
        Me.PreviewBar2.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.PreviewBar2.DockCol = 0
        Me.PreviewBar2.DockRow = 0
        Me.PreviewBar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.PreviewBar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.lblStatus), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgressBarEditItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.btnStop), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.lbl100, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ZoomTrackBarEditItem1)})
        Me.PreviewBar2.OptionsBar.AllowQuickCustomization = False
        Me.PreviewBar2.OptionsBar.DrawDragBorder = False
        Me.PreviewBar2.OptionsBar.UseWholeRow = True
        Me.PreviewBar2.Text = "Status Bar"
        '
        'lblStatus
        '
        Me.lblStatus.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblStatus.Caption = "Nothing"
        Me.lblStatus.Id = 0
        Me.lblStatus.LeftIndent = 1
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightIndent = 1
        Me.lblStatus.TextAlignment = System.Drawing.StringAlignment.Near
        Me.lblStatus.Type = "PageOfPages"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BarStaticItem1.Id = 1
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        Me.BarStaticItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInRuntime
        '
        'ProgressBarEditItem1
        '
        Me.ProgressBarEditItem1.Edit = Me.RepositoryItemProgressBar1
        Me.ProgressBarEditItem1.EditHeight = 12
        Me.ProgressBarEditItem1.Id = 2
        Me.ProgressBarEditItem1.Name = "ProgressBarEditItem1"
        Me.ProgressBarEditItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.ProgressBarEditItem1.Width = 150
        '
        'RepositoryItemProgressBar1
        '
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        Me.RepositoryItemProgressBar1.UseParentBackground = True
        '
        'btnStop
        '
        Me.btnStop.Caption = "Stop"
        Me.btnStop.Command = DevExpress.XtraPrinting.PrintingSystemCommand.StopPageBuilding
        Me.btnStop.Enabled = False
        Me.btnStop.Hint = "Stop"
        Me.btnStop.Id = 3
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.BarButtonItem1.Enabled = False
        Me.BarButtonItem1.Id = 4
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInRuntime
        '
        'lbl100
        '
        Me.lbl100.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.lbl100.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lbl100.Caption = "100%"
        Me.lbl100.Id = 5
        Me.lbl100.Name = "lbl100"
        Me.lbl100.TextAlignment = System.Drawing.StringAlignment.Far
        Me.lbl100.Type = "ZoomFactor"
        Me.lbl100.Width = 40
        '
        'ZoomTrackBarEditItem1
        '
        Me.ZoomTrackBarEditItem1.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ZoomTrackBarEditItem1.Edit = Me.RepositoryItemZoomTrackBar1
        Me.ZoomTrackBarEditItem1.EditValue = 90
        Me.ZoomTrackBarEditItem1.Enabled = False
        Me.ZoomTrackBarEditItem1.Id = 6
        Me.ZoomTrackBarEditItem1.Name = "ZoomTrackBarEditItem1"
        Me.ZoomTrackBarEditItem1.Range = New Integer() {10, 500}
        Me.ZoomTrackBarEditItem1.Width = 140
        '
        'RepositoryItemZoomTrackBar1
        '
        Me.RepositoryItemZoomTrackBar1.Alignment = DevExpress.Utils.VertAlignment.Center
        Me.RepositoryItemZoomTrackBar1.AllowFocused = False
        Me.RepositoryItemZoomTrackBar1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemZoomTrackBar1.Maximum = 180
        Me.RepositoryItemZoomTrackBar1.Name = "RepositoryItemZoomTrackBar1"
        Me.RepositoryItemZoomTrackBar1.ScrollThumbStyle = DevExpress.XtraEditors.Repository.ScrollThumbStyle.ArrowDownRight
        Me.RepositoryItemZoomTrackBar1.UseParentBackground = True
        '
        'PreviewBar3
        '
        Me.PreviewBar3.BarName = "Main Menu"
        Me.PreviewBar3.DockCol = 0
        Me.PreviewBar3.DockRow = 0
        Me.PreviewBar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.PreviewBar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFile), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuView)})
        Me.PreviewBar3.OptionsBar.AllowQuickCustomization = False
        Me.PreviewBar3.OptionsBar.DrawDragBorder = False
        Me.PreviewBar3.OptionsBar.MultiLine = True
        Me.PreviewBar3.OptionsBar.UseWholeRow = True
        Me.PreviewBar3.Text = "Main Menu"
        '
        'mnuFile
        '
        Me.mnuFile.Caption = "&File"
        Me.mnuFile.Command = DevExpress.XtraPrinting.PrintingSystemCommand.File
        Me.mnuFile.Id = 33
        Me.mnuFile.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnPageSetup), New DevExpress.XtraBars.LinkPersistInfo(Me.btnPrint), New DevExpress.XtraBars.LinkPersistInfo(Me.btnEmail), New DevExpress.XtraBars.LinkPersistInfo(Me.btnExit, True)})
        Me.mnuFile.Name = "mnuFile"
        '
        'mnuView
        '
        Me.mnuView.Caption = "&View"
        Me.mnuView.Command = DevExpress.XtraPrinting.PrintingSystemCommand.View
        Me.mnuView.Id = 34
        Me.mnuView.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPageLayout, True), New DevExpress.XtraBars.LinkPersistInfo(Me.munBars, True)})
        Me.mnuView.Name = "mnuView"
        '
        'mnuPageLayout
        '
        Me.mnuPageLayout.Caption = "&Page Layout"
        Me.mnuPageLayout.Command = DevExpress.XtraPrinting.PrintingSystemCommand.PageLayout
        Me.mnuPageLayout.Id = 36
        Me.mnuPageLayout.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFacing), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuContinuous)})
        Me.mnuPageLayout.Name = "mnuPageLayout"
        '
        'mnuFacing
        '
        Me.mnuFacing.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuFacing.Caption = "&Facing"
        Me.mnuFacing.Command = DevExpress.XtraPrinting.PrintingSystemCommand.PageLayoutFacing
        Me.mnuFacing.Enabled = False
        Me.mnuFacing.GroupIndex = 100
        Me.mnuFacing.Id = 37
        Me.mnuFacing.Name = "mnuFacing"
        '
        'mnuContinuous
        '
        Me.mnuContinuous.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuContinuous.Caption = "&Continuous"
        Me.mnuContinuous.Command = DevExpress.XtraPrinting.PrintingSystemCommand.PageLayoutContinuous
        Me.mnuContinuous.Down = True
        Me.mnuContinuous.Enabled = False
        Me.mnuContinuous.GroupIndex = 100
        Me.mnuContinuous.Id = 38
        Me.mnuContinuous.Name = "mnuContinuous"
        '
        'munBars
        '
        Me.munBars.Caption = "Bars"
        Me.munBars.Id = 39
        Me.munBars.Name = "munBars"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1043, 53)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 649)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1043, 28)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 53)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 596)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1043, 53)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 596)
        '
        'chkPDF
        '
        Me.chkPDF.Caption = "PDF File"
        Me.chkPDF.Checked = True
        Me.chkPDF.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportPdf
        Me.chkPDF.Enabled = False
        Me.chkPDF.GroupIndex = 2
        Me.chkPDF.Hint = "PDF File"
        Me.chkPDF.Id = 40
        Me.chkPDF.Name = "chkPDF"
        '
        'chkHTML
        '
        Me.chkHTML.Caption = "HTML File"
        Me.chkHTML.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportHtm
        Me.chkHTML.Enabled = False
        Me.chkHTML.GroupIndex = 2
        Me.chkHTML.Hint = "HTML File"
        Me.chkHTML.Id = 41
        Me.chkHTML.Name = "chkHTML"
        '
        'chkMHT
        '
        Me.chkMHT.Caption = "MHT File"
        Me.chkMHT.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportMht
        Me.chkMHT.Enabled = False
        Me.chkMHT.GroupIndex = 2
        Me.chkMHT.Hint = "MHT File"
        Me.chkMHT.Id = 42
        Me.chkMHT.Name = "chkMHT"
        '
        'chkRTF
        '
        Me.chkRTF.Caption = "RTF File"
        Me.chkRTF.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportRtf
        Me.chkRTF.Enabled = False
        Me.chkRTF.GroupIndex = 2
        Me.chkRTF.Hint = "RTF File"
        Me.chkRTF.Id = 43
        Me.chkRTF.Name = "chkRTF"
        '
        'chkXLS
        '
        Me.chkXLS.Caption = "XLS File"
        Me.chkXLS.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportXls
        Me.chkXLS.Enabled = False
        Me.chkXLS.GroupIndex = 2
        Me.chkXLS.Hint = "XLS File"
        Me.chkXLS.Id = 44
        Me.chkXLS.Name = "chkXLS"
        '
        'chkXLSX
        '
        Me.chkXLSX.Caption = "XLSX File"
        Me.chkXLSX.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportXlsx
        Me.chkXLSX.Enabled = False
        Me.chkXLSX.GroupIndex = 2
        Me.chkXLSX.Hint = "XLSX File"
        Me.chkXLSX.Id = 45
        Me.chkXLSX.Name = "chkXLSX"
        '
        'chkCSV
        '
        Me.chkCSV.Caption = "CSV File"
        Me.chkCSV.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportCsv
        Me.chkCSV.Enabled = False
        Me.chkCSV.GroupIndex = 2
        Me.chkCSV.Hint = "CSV File"
        Me.chkCSV.Id = 46
        Me.chkCSV.Name = "chkCSV"
        '
        'chkTXT
        '
        Me.chkTXT.Caption = "Text File"
        Me.chkTXT.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportTxt
        Me.chkTXT.Enabled = False
        Me.chkTXT.GroupIndex = 2
        Me.chkTXT.Hint = "Text File"
        Me.chkTXT.Id = 47
        Me.chkTXT.Name = "chkTXT"
        '
        'chkImage
        '
        Me.chkImage.Caption = "Image File"
        Me.chkImage.Command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportGraphic
        Me.chkImage.Enabled = False
        Me.chkImage.GroupIndex = 2
        Me.chkImage.Hint = "Image File"
        Me.chkImage.Id = 48
        Me.chkImage.Name = "chkImage"
        '
        'chkPDF2
        '
        Me.chkPDF2.Caption = "PDF File"
        Me.chkPDF2.Checked = True
        Me.chkPDF2.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendPdf
        Me.chkPDF2.Enabled = False
        Me.chkPDF2.GroupIndex = 1
        Me.chkPDF2.Hint = "PDF File"
        Me.chkPDF2.Id = 49
        Me.chkPDF2.Name = "chkPDF2"
        '
        'chkHTML2
        '
        Me.chkHTML2.Caption = "MHT File"
        Me.chkHTML2.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendMht
        Me.chkHTML2.Enabled = False
        Me.chkHTML2.GroupIndex = 1
        Me.chkHTML2.Hint = "MHT File"
        Me.chkHTML2.Id = 50
        Me.chkHTML2.Name = "chkHTML2"
        '
        'chkRTF2
        '
        Me.chkRTF2.Caption = "RTF File"
        Me.chkRTF2.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendRtf
        Me.chkRTF2.Enabled = False
        Me.chkRTF2.GroupIndex = 1
        Me.chkRTF2.Hint = "RTF File"
        Me.chkRTF2.Id = 51
        Me.chkRTF2.Name = "chkRTF2"
        '
        'chkXLS2
        '
        Me.chkXLS2.Caption = "XLS File"
        Me.chkXLS2.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendXls
        Me.chkXLS2.Enabled = False
        Me.chkXLS2.GroupIndex = 1
        Me.chkXLS2.Hint = "XLS File"
        Me.chkXLS2.Id = 52
        Me.chkXLS2.Name = "chkXLS2"
        '
        'chkXLSX2
        '
        Me.chkXLSX2.Caption = "XLSX File"
        Me.chkXLSX2.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendXlsx
        Me.chkXLSX2.Enabled = False
        Me.chkXLSX2.GroupIndex = 1
        Me.chkXLSX2.Hint = "XLSX File"
        Me.chkXLSX2.Id = 53
        Me.chkXLSX2.Name = "chkXLSX2"
        '
        'chkCSV2
        '
        Me.chkCSV2.Caption = "CSV File"
        Me.chkCSV2.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendCsv
        Me.chkCSV2.Enabled = False
        Me.chkCSV2.GroupIndex = 1
        Me.chkCSV2.Hint = "CSV File"
        Me.chkCSV2.Id = 54
        Me.chkCSV2.Name = "chkCSV2"
        '
        'chkTXT2
        '
        Me.chkTXT2.Caption = "Text File"
        Me.chkTXT2.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendTxt
        Me.chkTXT2.Enabled = False
        Me.chkTXT2.GroupIndex = 1
        Me.chkTXT2.Hint = "Text File"
        Me.chkTXT2.Id = 55
        Me.chkTXT2.Name = "chkTXT2"
        '
        'chkImage2
        '
        Me.chkImage2.Caption = "Image File"
        Me.chkImage2.Command = DevExpress.XtraPrinting.PrintingSystemCommand.SendGraphic
        Me.chkImage2.Enabled = False
        Me.chkImage2.GroupIndex = 1
        Me.chkImage2.Hint = "Image File"
        Me.chkImage2.Id = 56
        Me.chkImage2.Name = "chkImage2"
        '
        'reportViewer
        '
        Me.reportViewer.BackColor = System.Drawing.Color.Empty
        Me.reportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.reportViewer.ForeColor = System.Drawing.Color.Empty
        Me.reportViewer.IsMetric = True
        Me.reportViewer.Location = New System.Drawing.Point(0, 53)
        Me.reportViewer.Name = "reportViewer"
        Me.reportViewer.Size = New System.Drawing.Size(1043, 596)
        Me.reportViewer.TabIndex = 4
        Me.reportViewer.TooltipFont = New System.Drawing.Font("Tahoma", 8.25!)
        '
        'frmPrintPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1043, 677)
        Me.Controls.Add(Me.reportViewer)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "frmPrintPreview"
        Me.Text = "Print Preview"
        CType(Me.PrintBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintPreviewRepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemZoomTrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrintBarManager1 As DevExpress.XtraPrinting.Preview.PrintBarManager
    Friend WithEvents PreviewBar1 As DevExpress.XtraPrinting.Preview.PreviewBar
    Friend WithEvents btnSave As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnPrint As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnPageSetup As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnHandTool As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnMagnifier As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnZoomOut As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents cmbZoom As DevExpress.XtraPrinting.Preview.ZoomBarEditItem
    Friend WithEvents PrintPreviewRepositoryItemComboBox1 As DevExpress.XtraPrinting.Preview.PrintPreviewRepositoryItemComboBox
    Friend WithEvents btnZoomIn As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnFirstPage As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnPreviousPage As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnNextPage As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnLastPage As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnMultiplePages As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnEmail As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents btnExit As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents PreviewBar2 As DevExpress.XtraPrinting.Preview.PreviewBar
    Friend WithEvents lblStatus As DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ProgressBarEditItem1 As DevExpress.XtraPrinting.Preview.ProgressBarEditItem
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents btnStop As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lbl100 As DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
    Friend WithEvents ZoomTrackBarEditItem1 As DevExpress.XtraPrinting.Preview.ZoomTrackBarEditItem
    Friend WithEvents RepositoryItemZoomTrackBar1 As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
    Friend WithEvents PreviewBar3 As DevExpress.XtraPrinting.Preview.PreviewBar
    Friend WithEvents mnuFile As DevExpress.XtraPrinting.Preview.PrintPreviewSubItem
    Friend WithEvents mnuView As DevExpress.XtraPrinting.Preview.PrintPreviewSubItem
    Friend WithEvents mnuPageLayout As DevExpress.XtraPrinting.Preview.PrintPreviewSubItem
    Friend WithEvents mnuFacing As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents mnuContinuous As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    Friend WithEvents munBars As DevExpress.XtraBars.BarToolbarsListItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents reportViewer As DevExpress.XtraPrinting.Control.PrintControl
    Friend WithEvents chkPDF As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkHTML As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkMHT As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkRTF As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkXLS As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkXLSX As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkCSV As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkTXT As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkImage As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkPDF2 As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkHTML2 As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkRTF2 As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkXLS2 As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkXLSX2 As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkCSV2 As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkTXT2 As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
    Friend WithEvents chkImage2 As DevExpress.XtraPrinting.Preview.PrintPreviewBarCheckItem
End Class
