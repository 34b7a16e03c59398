<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptCommonLandscape
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Visual Basic Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Visual Basic Component Designer
    'It can be modified using the Visual Basic Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

     'Required by the Visual Basic Component Designer
    'It can be modified using the Visual Basic Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptCommonLandscape))
    Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
    Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
    Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
    Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
    Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
    Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celAddress1Value = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celAddress2Value = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celAddress3Value = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celAddress4Value = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow12 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celTel = New DevExpress.XtraReports.UI.XRTableCell()
    Me.celTelValue = New DevExpress.XtraReports.UI.XRTableCell()
    Me.celFax = New DevExpress.XtraReports.UI.XRTableCell()
    Me.celFaxValue = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow13 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celEmail = New DevExpress.XtraReports.UI.XRTableCell()
    Me.celEmailValue = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
    Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celDate = New DevExpress.XtraReports.UI.XRTableCell()
    Me.celDateValue = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celCompany = New DevExpress.XtraReports.UI.XRTableCell()
    Me.celCompanyValue = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celAttention = New DevExpress.XtraReports.UI.XRTableCell()
    Me.celAttentionValue = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celProject = New DevExpress.XtraReports.UI.XRTableCell()
    Me.celProjectValue = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.celReference = New DevExpress.XtraReports.UI.XRTableCell()
    Me.celReferenceValue = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrPictureBox1 = New DevExpress.XtraReports.UI.XRPictureBox()
    Me.XrLine8 = New DevExpress.XtraReports.UI.XRLine()
    Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
    Me.lblReportFooter = New DevExpress.XtraReports.UI.XRLabel()
    CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Detail
    '
    Me.Detail.HeightF = 0.0!
    Me.Detail.Name = "Detail"
    Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'TopMargin
    '
    Me.TopMargin.HeightF = 79.0!
    Me.TopMargin.Name = "TopMargin"
    Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'BottomMargin
    '
    Me.BottomMargin.HeightF = 39.0!
    Me.BottomMargin.Name = "BottomMargin"
    Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'ReportHeader
    '
    Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2, Me.XrTable1, Me.XrPictureBox1, Me.XrLine8})
    Me.ReportHeader.HeightF = 252.0!
    Me.ReportHeader.Name = "ReportHeader"
    '
    'XrTable2
    '
    Me.XrTable2.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(750.125!, 3.999996!)
    Me.XrTable2.Name = "XrTable2"
    Me.XrTable2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow8, Me.XrTableRow9, Me.XrTableRow10, Me.XrTableRow11, Me.XrTableRow12, Me.XrTableRow13})
    Me.XrTable2.SizeF = New System.Drawing.SizeF(308.262!, 101.0079!)
    Me.XrTable2.StylePriority.UseFont = False
    Me.XrTable2.StylePriority.UsePadding = False
    Me.XrTable2.StylePriority.UseTextAlignment = False
    Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'XrTableRow8
    '
    Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celAddress1Value})
    Me.XrTableRow8.Name = "XrTableRow8"
    Me.XrTableRow8.Weight = 1.0R
    '
    'celAddress1Value
    '
    Me.celAddress1Value.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celAddress1Value.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celAddress1Value.Multiline = True
    Me.celAddress1Value.Name = "celAddress1Value"
    Me.celAddress1Value.StylePriority.UseFont = False
    Me.celAddress1Value.StylePriority.UseForeColor = False
    Me.celAddress1Value.Weight = 2.00000010172526R
    '
    'XrTableRow9
    '
    Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celAddress2Value})
    Me.XrTableRow9.Name = "XrTableRow9"
    Me.XrTableRow9.Weight = 1.0R
    '
    'celAddress2Value
    '
    Me.celAddress2Value.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celAddress2Value.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celAddress2Value.Name = "celAddress2Value"
    Me.celAddress2Value.StylePriority.UseFont = False
    Me.celAddress2Value.StylePriority.UseForeColor = False
    Me.celAddress2Value.Weight = 2.00000010172526R
    '
    'XrTableRow10
    '
    Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celAddress3Value})
    Me.XrTableRow10.Name = "XrTableRow10"
    Me.XrTableRow10.Weight = 1.0R
    '
    'celAddress3Value
    '
    Me.celAddress3Value.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celAddress3Value.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celAddress3Value.Name = "celAddress3Value"
    Me.celAddress3Value.StylePriority.UseFont = False
    Me.celAddress3Value.StylePriority.UseForeColor = False
    Me.celAddress3Value.Weight = 2.00000010172526R
    '
    'XrTableRow11
    '
    Me.XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celAddress4Value})
    Me.XrTableRow11.Name = "XrTableRow11"
    Me.XrTableRow11.Weight = 1.0R
    '
    'celAddress4Value
    '
    Me.celAddress4Value.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celAddress4Value.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celAddress4Value.Name = "celAddress4Value"
    Me.celAddress4Value.StylePriority.UseFont = False
    Me.celAddress4Value.StylePriority.UseForeColor = False
    Me.celAddress4Value.Weight = 2.00000010172526R
    '
    'XrTableRow12
    '
    Me.XrTableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celTel, Me.celTelValue, Me.celFax, Me.celFaxValue})
    Me.XrTableRow12.Name = "XrTableRow12"
    Me.XrTableRow12.Weight = 1.0R
    '
    'celTel
    '
    Me.celTel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.celTel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celTel.Name = "celTel"
    Me.celTel.StylePriority.UseFont = False
    Me.celTel.StylePriority.UseForeColor = False
    Me.celTel.Text = "Tel:"
    Me.celTel.Weight = 0.3270070673009642R
    '
    'celTelValue
    '
    Me.celTelValue.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celTelValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celTelValue.Multiline = True
    Me.celTelValue.Name = "celTelValue"
    Me.celTelValue.StylePriority.UseFont = False
    Me.celTelValue.StylePriority.UseForeColor = False
    Me.celTelValue.Weight = 0.74016372297086566R
    '
    'celFax
    '
    Me.celFax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.celFax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celFax.Name = "celFax"
    Me.celFax.StylePriority.UseFont = False
    Me.celFax.StylePriority.UseForeColor = False
    Me.celFax.Text = "Fax:"
    Me.celFax.Weight = 0.23182046882604046R
    '
    'celFaxValue
    '
    Me.celFaxValue.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celFaxValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celFaxValue.Name = "celFaxValue"
    Me.celFaxValue.StylePriority.UseFont = False
    Me.celFaxValue.StylePriority.UseForeColor = False
    Me.celFaxValue.Weight = 0.70100884262738967R
    '
    'XrTableRow13
    '
    Me.XrTableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celEmail, Me.celEmailValue})
    Me.XrTableRow13.Name = "XrTableRow13"
    Me.XrTableRow13.Weight = 1.0R
    '
    'celEmail
    '
    Me.celEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.celEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celEmail.Name = "celEmail"
    Me.celEmail.StylePriority.UseFont = False
    Me.celEmail.StylePriority.UseForeColor = False
    Me.celEmail.Text = "Email:"
    Me.celEmail.Weight = 0.32700703902983871R
    '
    'celEmailValue
    '
    Me.celEmailValue.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celEmailValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celEmailValue.Name = "celEmailValue"
    Me.celEmailValue.StylePriority.UseFont = False
    Me.celEmailValue.StylePriority.UseForeColor = False
    Me.celEmailValue.Weight = 1.6729930626954213R
    '
    'XrTable1
    '
    Me.XrTable1.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(112.5!, 4.0!)
    Me.XrTable1.Name = "XrTable1"
    Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2, Me.XrTableRow3, Me.XrTableRow5, Me.XrTableRow4, Me.XrTableRow6})
    Me.XrTable1.SizeF = New System.Drawing.SizeF(268.7501!, 88.5135!)
    Me.XrTable1.StylePriority.UseFont = False
    Me.XrTable1.StylePriority.UseTextAlignment = False
    Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'XrTableRow2
    '
    Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celDate, Me.celDateValue})
    Me.XrTableRow2.Name = "XrTableRow2"
    Me.XrTableRow2.Weight = 1.0R
    '
    'celDate
    '
    Me.celDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.celDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celDate.Name = "celDate"
    Me.celDate.StylePriority.UseFont = False
    Me.celDate.StylePriority.UseForeColor = False
    Me.celDate.Text = "Date"
    Me.celDate.Weight = 0.54166676839192705R
    '
    'celDateValue
    '
    Me.celDateValue.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celDateValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celDateValue.Name = "celDateValue"
    Me.celDateValue.StylePriority.UseFont = False
    Me.celDateValue.StylePriority.UseForeColor = False
    Me.celDateValue.Weight = 1.4583332316080728R
    '
    'XrTableRow3
    '
    Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celCompany, Me.celCompanyValue})
    Me.XrTableRow3.Name = "XrTableRow3"
    Me.XrTableRow3.Weight = 1.0R
    '
    'celCompany
    '
    Me.celCompany.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.celCompany.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celCompany.Name = "celCompany"
    Me.celCompany.StylePriority.UseFont = False
    Me.celCompany.StylePriority.UseForeColor = False
    Me.celCompany.Text = "Company"
    Me.celCompany.Weight = 0.54166676839192705R
    '
    'celCompanyValue
    '
    Me.celCompanyValue.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celCompanyValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celCompanyValue.Name = "celCompanyValue"
    Me.celCompanyValue.StylePriority.UseFont = False
    Me.celCompanyValue.StylePriority.UseForeColor = False
    Me.celCompanyValue.Text = "-"
    Me.celCompanyValue.Weight = 1.4583332316080728R
    '
    'XrTableRow5
    '
    Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celAttention, Me.celAttentionValue})
    Me.XrTableRow5.Name = "XrTableRow5"
    Me.XrTableRow5.Weight = 1.0R
    '
    'celAttention
    '
    Me.celAttention.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.celAttention.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celAttention.Name = "celAttention"
    Me.celAttention.StylePriority.UseFont = False
    Me.celAttention.StylePriority.UseForeColor = False
    Me.celAttention.Text = "Attention"
    Me.celAttention.Weight = 0.54166676839192705R
    '
    'celAttentionValue
    '
    Me.celAttentionValue.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celAttentionValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celAttentionValue.Name = "celAttentionValue"
    Me.celAttentionValue.StylePriority.UseFont = False
    Me.celAttentionValue.StylePriority.UseForeColor = False
    Me.celAttentionValue.Text = "-"
    Me.celAttentionValue.Weight = 1.4583332316080728R
    '
    'XrTableRow4
    '
    Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celProject, Me.celProjectValue})
    Me.XrTableRow4.Name = "XrTableRow4"
    Me.XrTableRow4.Weight = 1.0R
    '
    'celProject
    '
    Me.celProject.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.celProject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celProject.Name = "celProject"
    Me.celProject.StylePriority.UseFont = False
    Me.celProject.StylePriority.UseForeColor = False
    Me.celProject.Text = "Project"
    Me.celProject.Weight = 0.54166676839192705R
    '
    'celProjectValue
    '
    Me.celProjectValue.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celProjectValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celProjectValue.Name = "celProjectValue"
    Me.celProjectValue.StylePriority.UseFont = False
    Me.celProjectValue.StylePriority.UseForeColor = False
    Me.celProjectValue.Text = "-"
    Me.celProjectValue.Weight = 1.4583332316080728R
    '
    'XrTableRow6
    '
    Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celReference, Me.celReferenceValue})
    Me.XrTableRow6.Name = "XrTableRow6"
    Me.XrTableRow6.Weight = 1.0R
    '
    'celReference
    '
    Me.celReference.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.celReference.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celReference.Name = "celReference"
    Me.celReference.StylePriority.UseFont = False
    Me.celReference.StylePriority.UseForeColor = False
    Me.celReference.StylePriority.UseTextAlignment = False
    Me.celReference.Text = "Reference"
    Me.celReference.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    Me.celReference.Weight = 0.54166676839192705R
    '
    'celReferenceValue
    '
    Me.celReferenceValue.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.celReferenceValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
    Me.celReferenceValue.Name = "celReferenceValue"
    Me.celReferenceValue.StylePriority.UseFont = False
    Me.celReferenceValue.StylePriority.UseForeColor = False
    Me.celReferenceValue.Text = "-"
    Me.celReferenceValue.Weight = 1.4583332316080728R
    '
    'XrPictureBox1
    '
    Me.XrPictureBox1.Image = CType(resources.GetObject("XrPictureBox1.Image"), System.Drawing.Image)
    Me.XrPictureBox1.LocationFloat = New DevExpress.Utils.PointFloat(1.999982!, 1.999998!)
    Me.XrPictureBox1.Name = "XrPictureBox1"
    Me.XrPictureBox1.SizeF = New System.Drawing.SizeF(100.0!, 103.0079!)
    Me.XrPictureBox1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.ZoomImage
    '
    'XrLine8
    '
    Me.XrLine8.AnchorVertical = DevExpress.XtraReports.UI.VerticalAnchorStyles.Top
    Me.XrLine8.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 105.0079!)
    Me.XrLine8.Name = "XrLine8"
    Me.XrLine8.SizeF = New System.Drawing.SizeF(1062.0!, 2.166687!)
    '
    'ReportFooter
    '
    Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblReportFooter})
    Me.ReportFooter.HeightF = 34.0!
    Me.ReportFooter.Name = "ReportFooter"
    Me.ReportFooter.PrintAtBottom = True
    '
    'lblReportFooter
    '
    Me.lblReportFooter.AnchorVertical = DevExpress.XtraReports.UI.VerticalAnchorStyles.Bottom
    Me.lblReportFooter.CanGrow = False
    Me.lblReportFooter.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.lblReportFooter.LocationFloat = New DevExpress.Utils.PointFloat(5.208334!, 8.907476!)
    Me.lblReportFooter.Name = "lblReportFooter"
    Me.lblReportFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.lblReportFooter.SizeF = New System.Drawing.SizeF(1050.722!, 15.70833!)
    Me.lblReportFooter.StylePriority.UseFont = False
    Me.lblReportFooter.Text = "lblReportFooter"
    '
    'rptCommonLandscape
    '
    Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.ReportFooter})
    Me.Landscape = True
    Me.Margins = New System.Drawing.Printing.Margins(79, 28, 79, 39)
    Me.PageHeight = 827
    Me.PageWidth = 1169
    Me.PaperKind = System.Drawing.Printing.PaperKind.A4
    Me.Version = "10.2"
    CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
  Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
  Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
  Protected WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
  Protected WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
  Friend WithEvents lblReportFooter As DevExpress.XtraReports.UI.XRLabel
  Protected WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
  Friend WithEvents XrLine8 As DevExpress.XtraReports.UI.XRLine
  Friend WithEvents XrPictureBox1 As DevExpress.XtraReports.UI.XRPictureBox
  Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
  Friend WithEvents XrTableRow8 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celAddress1Value As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow9 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celAddress2Value As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow10 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celAddress3Value As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow11 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celAddress4Value As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow12 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celTel As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents celTelValue As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents celFax As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents celFaxValue As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow13 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celEmail As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents celEmailValue As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
  Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celDate As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents celDateValue As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celCompany As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents celCompanyValue As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celAttention As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents celAttentionValue As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celProject As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents celProjectValue As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents celReference As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents celReferenceValue As DevExpress.XtraReports.UI.XRTableCell
End Class
