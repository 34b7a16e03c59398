<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSoundDesign
    Inherits rptCommonPortrait

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the XtraReport designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the XtraReport designer
    'It can be modified using the XtraReport designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSoundDesign = New DevExpress.XtraReports.UI.XRLabel
        Me.soundTable = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XRTableCell1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.attenutatorTable = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell
        CType(Me.soundTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.attenutatorTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.attenutatorTable, Me.XrLabel1, Me.soundTable, Me.lblSoundDesign})
        Me.Detail.Dpi = 100.0!
        Me.Detail.HeightF = 151.25!
        '
        'ReportHeader
        '
        Me.ReportHeader.Dpi = 100.0!
        Me.ReportHeader.HeightF = 119.0!
        '
        'lblSoundDesign
        '
        Me.lblSoundDesign.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSoundDesign.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 10.0!)
        Me.lblSoundDesign.Name = "lblSoundDesign"
        Me.lblSoundDesign.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.lblSoundDesign.SizeF = New System.Drawing.SizeF(239.5833!, 21.95833!)
        Me.lblSoundDesign.StylePriority.UseFont = False
        Me.lblSoundDesign.StylePriority.UsePadding = False
        Me.lblSoundDesign.Text = "Sound Design Report"
        '
        'soundTable
        '
        Me.soundTable.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.soundTable.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 44.79167!)
        Me.soundTable.Name = "soundTable"
        Me.soundTable.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.soundTable.SizeF = New System.Drawing.SizeF(689.0001!, 25.0!)
        Me.soundTable.StylePriority.UseFont = False
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XRTableCell1})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XRTableCell1
        '
        Me.XRTableCell1.Name = "XRTableCell1"
        Me.XRTableCell1.Text = "XRTableCell1"
        Me.XRTableCell1.Weight = 3.0R
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 82.29166!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(239.5833!, 21.95833!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UsePadding = False
        Me.XrLabel1.Text = "Selected Attenuator"
        '
        'attenutatorTable
        '
        Me.attenutatorTable.LocationFloat = New DevExpress.Utils.PointFloat(9.999879!, 116.25!)
        Me.attenutatorTable.Name = "attenutatorTable"
        Me.attenutatorTable.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow14})
        Me.attenutatorTable.SizeF = New System.Drawing.SizeF(689.0001!, 25.0!)
        '
        'XrTableRow14
        '
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell2})
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Weight = 1.0R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Text = "XRTableCell1"
        Me.XrTableCell2.Weight = 3.0R
        '
        'rptSoundDesign
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.ReportHeader})
        Me.Dpi = 100.0!
        Me.Margins = New System.Drawing.Printing.Margins(79, 39, 20, 20)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.HundredthsOfAnInch
        Me.SnapGridSize = 12.5!
        Me.Version = "10.2"
        CType(Me.soundTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.attenutatorTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents soundTable As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XRTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents lblSoundDesign As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents attenutatorTable As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow14 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
End Class
