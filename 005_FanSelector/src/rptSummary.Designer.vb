<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSummary
    Inherits FanSelector.rptCommonLandscape

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tblSummary = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow18 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectContactValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow19 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectCompanyValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow20 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectAddressValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow21 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectTelephoneValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow22 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectFaxValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow23 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectEmailValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.tblNotes = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectNotesValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.tblSummary2 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectNameValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow15 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectQuoteValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow16 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celProjectDateValue = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow17 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell
        Me.celNotesOld = New DevExpress.XtraReports.UI.XRTableCell
        Me.tblSummaryGrid = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow24 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellGridReference = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridQty = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridModel = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridDiameter = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridVolume = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridTotalPressure = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridStaticPressure = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridVelocity = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridAbsorbedPower = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridTotalEff = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridStaticEff = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridLw = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridLp = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridSpeed = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellGridMotor = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
        CType(Me.tblSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblSummary2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblSummaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine2, Me.tblSummaryGrid})
        Me.Detail.HeightF = 43.70829!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine1, Me.tblSummary2, Me.tblNotes, Me.tblSummary})
        Me.ReportHeader.HeightF = 258.6146!
        Me.ReportHeader.Controls.SetChildIndex(Me.tblSummary, 0)
        Me.ReportHeader.Controls.SetChildIndex(Me.tblNotes, 0)
        Me.ReportHeader.Controls.SetChildIndex(Me.tblSummary2, 0)
        Me.ReportHeader.Controls.SetChildIndex(Me.XrLine1, 0)
        '
        'tblSummary
        '
        Me.tblSummary.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tblSummary.LocationFloat = New DevExpress.Utils.PointFloat(342.7083!, 114.4479!)
        Me.tblSummary.Name = "tblSummary"
        Me.tblSummary.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.tblSummary.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow18, Me.XrTableRow19, Me.XrTableRow20, Me.XrTableRow21, Me.XrTableRow22, Me.XrTableRow23})
        Me.tblSummary.SizeF = New System.Drawing.SizeF(358.0!, 137.0!)
        Me.tblSummary.StylePriority.UseFont = False
        Me.tblSummary.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow18
        '
        Me.XrTableRow18.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell5, Me.celProjectContactValue})
        Me.XrTableRow18.Name = "XrTableRow18"
        Me.XrTableRow18.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow18.Weight = 0.25274725274725274
        '
        'XrTableCell5
        '
        Me.XrTableCell5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell5.StylePriority.UseForeColor = False
        Me.XrTableCell5.Text = "Contact"
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell5.Weight = 0.329608938547486
        '
        'celProjectContactValue
        '
        Me.celProjectContactValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectContactValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.celProjectContactValue.Name = "celProjectContactValue"
        Me.celProjectContactValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectContactValue.StylePriority.UseFont = False
        Me.celProjectContactValue.StylePriority.UseForeColor = False
        Me.celProjectContactValue.Text = "-"
        Me.celProjectContactValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.celProjectContactValue.Weight = 0.6703910614525139
        '
        'XrTableRow19
        '
        Me.XrTableRow19.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell6, Me.celProjectCompanyValue})
        Me.XrTableRow19.Name = "XrTableRow19"
        Me.XrTableRow19.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow19.Weight = 0.25274725274725274
        '
        'XrTableCell6
        '
        Me.XrTableCell6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell6.StylePriority.UseForeColor = False
        Me.XrTableCell6.Text = "Company:"
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell6.Weight = 0.329608938547486
        '
        'celProjectCompanyValue
        '
        Me.celProjectCompanyValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectCompanyValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.celProjectCompanyValue.Name = "celProjectCompanyValue"
        Me.celProjectCompanyValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectCompanyValue.StylePriority.UseFont = False
        Me.celProjectCompanyValue.StylePriority.UseForeColor = False
        Me.celProjectCompanyValue.Text = "-"
        Me.celProjectCompanyValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.celProjectCompanyValue.Weight = 0.6703910614525139
        '
        'XrTableRow20
        '
        Me.XrTableRow20.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell10, Me.celProjectAddressValue})
        Me.XrTableRow20.Name = "XrTableRow20"
        Me.XrTableRow20.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow20.Weight = 0.24175824175824176
        '
        'XrTableCell10
        '
        Me.XrTableCell10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell10.StylePriority.UseForeColor = False
        Me.XrTableCell10.Text = "Address:"
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell10.Weight = 0.329608938547486
        '
        'celProjectAddressValue
        '
        Me.celProjectAddressValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectAddressValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.celProjectAddressValue.Multiline = True
        Me.celProjectAddressValue.Name = "celProjectAddressValue"
        Me.celProjectAddressValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectAddressValue.StylePriority.UseFont = False
        Me.celProjectAddressValue.StylePriority.UseForeColor = False
        Me.celProjectAddressValue.Text = "-"
        Me.celProjectAddressValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.celProjectAddressValue.Weight = 0.6703910614525139
        '
        'XrTableRow21
        '
        Me.XrTableRow21.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell13, Me.celProjectTelephoneValue})
        Me.XrTableRow21.Name = "XrTableRow21"
        Me.XrTableRow21.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow21.Weight = 0.25274725274725274
        '
        'XrTableCell13
        '
        Me.XrTableCell13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell13.StylePriority.UseForeColor = False
        Me.XrTableCell13.Text = "Telephone:"
        Me.XrTableCell13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell13.Weight = 0.329608938547486
        '
        'celProjectTelephoneValue
        '
        Me.celProjectTelephoneValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectTelephoneValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.celProjectTelephoneValue.Name = "celProjectTelephoneValue"
        Me.celProjectTelephoneValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectTelephoneValue.StylePriority.UseFont = False
        Me.celProjectTelephoneValue.StylePriority.UseForeColor = False
        Me.celProjectTelephoneValue.Text = "-"
        Me.celProjectTelephoneValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.celProjectTelephoneValue.Weight = 0.6703910614525139
        '
        'XrTableRow22
        '
        Me.XrTableRow22.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell9, Me.celProjectFaxValue})
        Me.XrTableRow22.Name = "XrTableRow22"
        Me.XrTableRow22.Weight = 0.25274725274725274
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell9.StylePriority.UsePadding = False
        Me.XrTableCell9.Text = "Fax:"
        Me.XrTableCell9.Weight = 0.329608938547486
        '
        'celProjectFaxValue
        '
        Me.celProjectFaxValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectFaxValue.Name = "celProjectFaxValue"
        Me.celProjectFaxValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectFaxValue.StylePriority.UseFont = False
        Me.celProjectFaxValue.StylePriority.UsePadding = False
        Me.celProjectFaxValue.Text = "-"
        Me.celProjectFaxValue.Weight = 0.6703910614525139
        '
        'XrTableRow23
        '
        Me.XrTableRow23.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell12, Me.celProjectEmailValue})
        Me.XrTableRow23.Name = "XrTableRow23"
        Me.XrTableRow23.Weight = 0.25274725274725274
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell12.StylePriority.UsePadding = False
        Me.XrTableCell12.Text = "Email:"
        Me.XrTableCell12.Weight = 0.329608938547486
        '
        'celProjectEmailValue
        '
        Me.celProjectEmailValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectEmailValue.Name = "celProjectEmailValue"
        Me.celProjectEmailValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectEmailValue.StylePriority.UseFont = False
        Me.celProjectEmailValue.StylePriority.UsePadding = False
        Me.celProjectEmailValue.Text = "-"
        Me.celProjectEmailValue.Weight = 0.6703910614525139
        '
        'tblNotes
        '
        Me.tblNotes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tblNotes.LocationFloat = New DevExpress.Utils.PointFloat(712.5!, 114.4479!)
        Me.tblNotes.Name = "tblNotes"
        Me.tblNotes.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.tblNotes.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.tblNotes.SizeF = New System.Drawing.SizeF(343.4304!, 23.00002!)
        Me.tblNotes.StylePriority.UseFont = False
        Me.tblNotes.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell7, Me.celProjectNotesValue})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell7.StylePriority.UseForeColor = False
        Me.XrTableCell7.Text = "Notes:"
        Me.XrTableCell7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell7.Weight = 0.15606936416184972
        '
        'celProjectNotesValue
        '
        Me.celProjectNotesValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectNotesValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.celProjectNotesValue.Multiline = True
        Me.celProjectNotesValue.Name = "celProjectNotesValue"
        Me.celProjectNotesValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectNotesValue.StylePriority.UseFont = False
        Me.celProjectNotesValue.StylePriority.UseForeColor = False
        Me.celProjectNotesValue.Text = "-"
        Me.celProjectNotesValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.celProjectNotesValue.Weight = 0.313583865583549
        '
        'tblSummary2
        '
        Me.tblSummary2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tblSummary2.LocationFloat = New DevExpress.Utils.PointFloat(5.208366!, 114.4479!)
        Me.tblSummary2.Name = "tblSummary2"
        Me.tblSummary2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.tblSummary2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow14, Me.XrTableRow15, Me.XrTableRow16, Me.XrTableRow17})
        Me.tblSummary2.SizeF = New System.Drawing.SizeF(325.0!, 92.0!)
        Me.tblSummary2.StylePriority.UseFont = False
        Me.tblSummary2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow14
        '
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell17, Me.celProjectNameValue})
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow14.Weight = 0.25
        '
        'XrTableCell17
        '
        Me.XrTableCell17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell17.StylePriority.UseForeColor = False
        Me.XrTableCell17.Text = "Project Name:"
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell17.Weight = 0.3323076923076923
        '
        'celProjectNameValue
        '
        Me.celProjectNameValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectNameValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.celProjectNameValue.Name = "celProjectNameValue"
        Me.celProjectNameValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectNameValue.StylePriority.UseFont = False
        Me.celProjectNameValue.StylePriority.UseForeColor = False
        Me.celProjectNameValue.Text = "-"
        Me.celProjectNameValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.celProjectNameValue.Weight = 0.6676923076923077
        '
        'XrTableRow15
        '
        Me.XrTableRow15.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell2, Me.celProjectQuoteValue})
        Me.XrTableRow15.Name = "XrTableRow15"
        Me.XrTableRow15.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow15.Weight = 0.25
        '
        'XrTableCell2
        '
        Me.XrTableCell2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell2.StylePriority.UseForeColor = False
        Me.XrTableCell2.Text = "Quote Number:"
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell2.Weight = 0.3323076923076923
        '
        'celProjectQuoteValue
        '
        Me.celProjectQuoteValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectQuoteValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.celProjectQuoteValue.Name = "celProjectQuoteValue"
        Me.celProjectQuoteValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectQuoteValue.StylePriority.UseFont = False
        Me.celProjectQuoteValue.StylePriority.UseForeColor = False
        Me.celProjectQuoteValue.Text = "-"
        Me.celProjectQuoteValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.celProjectQuoteValue.Weight = 0.6676923076923077
        '
        'XrTableRow16
        '
        Me.XrTableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell3, Me.celProjectDateValue})
        Me.XrTableRow16.Name = "XrTableRow16"
        Me.XrTableRow16.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow16.Weight = 0.25
        '
        'XrTableCell3
        '
        Me.XrTableCell3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell3.StylePriority.UseForeColor = False
        Me.XrTableCell3.Text = "Date:"
        Me.XrTableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell3.Weight = 0.3323076923076923
        '
        'celProjectDateValue
        '
        Me.celProjectDateValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.celProjectDateValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.celProjectDateValue.Multiline = True
        Me.celProjectDateValue.Name = "celProjectDateValue"
        Me.celProjectDateValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celProjectDateValue.StylePriority.UseFont = False
        Me.celProjectDateValue.StylePriority.UseForeColor = False
        Me.celProjectDateValue.Text = "-"
        Me.celProjectDateValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.celProjectDateValue.Weight = 0.6676923076923077
        '
        'XrTableRow17
        '
        Me.XrTableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell15, Me.celNotesOld})
        Me.XrTableRow17.Name = "XrTableRow17"
        Me.XrTableRow17.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow17.Weight = 0.25
        '
        'XrTableCell15
        '
        Me.XrTableCell15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell15.StylePriority.UseForeColor = False
        Me.XrTableCell15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell15.Weight = 0.3323076923076923
        '
        'celNotesOld
        '
        Me.celNotesOld.ForeColor = System.Drawing.SystemColors.ControlText
        Me.celNotesOld.Multiline = True
        Me.celNotesOld.Name = "celNotesOld"
        Me.celNotesOld.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.celNotesOld.StylePriority.UseForeColor = False
        Me.celNotesOld.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.celNotesOld.Weight = 0.6676923076923077
        '
        'tblSummaryGrid
        '
        Me.tblSummaryGrid.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tblSummaryGrid.LocationFloat = New DevExpress.Utils.PointFloat(3.613027!, 0.0!)
        Me.tblSummaryGrid.Name = "tblSummaryGrid"
        Me.tblSummaryGrid.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow24})
        Me.tblSummaryGrid.SizeF = New System.Drawing.SizeF(1054.774!, 35.08335!)
        Me.tblSummaryGrid.StylePriority.UseFont = False
        Me.tblSummaryGrid.StylePriority.UseTextAlignment = False
        Me.tblSummaryGrid.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow24
        '
        Me.XrTableRow24.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellGridReference, Me.cellGridQty, Me.cellGridModel, Me.cellGridDiameter, Me.cellGridVolume, Me.cellGridTotalPressure, Me.cellGridStaticPressure, Me.cellGridVelocity, Me.cellGridAbsorbedPower, Me.cellGridTotalEff, Me.cellGridStaticEff, Me.cellGridLw, Me.cellGridLp, Me.cellGridSpeed, Me.cellGridMotor})
        Me.XrTableRow24.Name = "XrTableRow24"
        Me.XrTableRow24.Weight = 1.0R
        '
        'cellGridReference
        '
        Me.cellGridReference.Name = "cellGridReference"
        Me.cellGridReference.StylePriority.UseTextAlignment = False
        Me.cellGridReference.Text = "Reference"
        Me.cellGridReference.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.cellGridReference.Weight = 0.3161634150982826
        '
        'cellGridQty
        '
        Me.cellGridQty.Name = "cellGridQty"
        Me.cellGridQty.Text = "Qty"
        Me.cellGridQty.Weight = 0.08092443158588257
        '
        'cellGridModel
        '
        Me.cellGridModel.Name = "cellGridModel"
        Me.cellGridModel.StylePriority.UseTextAlignment = False
        Me.cellGridModel.Text = "Model"
        Me.cellGridModel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridModel.Weight = 0.3577231259222748
        '
        'cellGridDiameter
        '
        Me.cellGridDiameter.Name = "cellGridDiameter"
        Me.cellGridDiameter.StylePriority.UseTextAlignment = False
        Me.cellGridDiameter.Text = "Normal Diameter (mm)"
        Me.cellGridDiameter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridDiameter.Weight = 0.19811874906746552
        '
        'cellGridVolume
        '
        Me.cellGridVolume.Name = "cellGridVolume"
        Me.cellGridVolume.StylePriority.UseTextAlignment = False
        Me.cellGridVolume.Text = "Air Volume (m3/s)"
        Me.cellGridVolume.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridVolume.Weight = 0.1683174521123169
        '
        'cellGridTotalPressure
        '
        Me.cellGridTotalPressure.Name = "cellGridTotalPressure"
        Me.cellGridTotalPressure.StylePriority.UseTextAlignment = False
        Me.cellGridTotalPressure.Text = "Total Pressure (Pa)"
        Me.cellGridTotalPressure.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridTotalPressure.Weight = 0.1735953669758717
        '
        'cellGridStaticPressure
        '
        Me.cellGridStaticPressure.Name = "cellGridStaticPressure"
        Me.cellGridStaticPressure.StylePriority.UseTextAlignment = False
        Me.cellGridStaticPressure.Text = "Static Pressure (Pa)"
        Me.cellGridStaticPressure.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridStaticPressure.Weight = 0.18238879016670634
        '
        'cellGridVelocity
        '
        Me.cellGridVelocity.Name = "cellGridVelocity"
        Me.cellGridVelocity.StylePriority.UseTextAlignment = False
        Me.cellGridVelocity.Text = "Velocity (m/s)"
        Me.cellGridVelocity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridVelocity.Weight = 0.12896318579119095
        '
        'cellGridAbsorbedPower
        '
        Me.cellGridAbsorbedPower.Name = "cellGridAbsorbedPower"
        Me.cellGridAbsorbedPower.StylePriority.UseTextAlignment = False
        Me.cellGridAbsorbedPower.Text = "Absorbed Power (kW)"
        Me.cellGridAbsorbedPower.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridAbsorbedPower.Weight = 0.1959617810133097
        '
        'cellGridTotalEff
        '
        Me.cellGridTotalEff.Name = "cellGridTotalEff"
        Me.cellGridTotalEff.StylePriority.UseTextAlignment = False
        Me.cellGridTotalEff.Text = "Total Efficiency (%)"
        Me.cellGridTotalEff.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridTotalEff.Weight = 0.18255417930712795
        '
        'cellGridStaticEff
        '
        Me.cellGridStaticEff.Name = "cellGridStaticEff"
        Me.cellGridStaticEff.StylePriority.UseTextAlignment = False
        Me.cellGridStaticEff.Text = "Static Efficiency (%)"
        Me.cellGridStaticEff.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridStaticEff.Weight = 0.19096503296121467
        '
        'cellGridLw
        '
        Me.cellGridLw.Name = "cellGridLw"
        Me.cellGridLw.StylePriority.UseTextAlignment = False
        Me.cellGridLw.Text = "Lw dB(A)"
        Me.cellGridLw.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridLw.Weight = 0.07481722677486988
        '
        'cellGridLp
        '
        Me.cellGridLp.Name = "cellGridLp"
        Me.cellGridLp.StylePriority.UseTextAlignment = False
        Me.cellGridLp.Text = "Lp dB(A)"
        Me.cellGridLp.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridLp.Weight = 0.10612773913334174
        '
        'cellGridSpeed
        '
        Me.cellGridSpeed.Name = "cellGridSpeed"
        Me.cellGridSpeed.StylePriority.UseTextAlignment = False
        Me.cellGridSpeed.Text = "Fan Speed (rpm)"
        Me.cellGridSpeed.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellGridSpeed.Weight = 0.15296129199562186
        '
        'cellGridMotor
        '
        Me.cellGridMotor.Name = "cellGridMotor"
        Me.cellGridMotor.StylePriority.UseTextAlignment = False
        Me.cellGridMotor.Text = "Motor kW/Pole/V/Ph/Hz"
        Me.cellGridMotor.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.cellGridMotor.Weight = 0.32163970826315735
        '
        'XrLine1
        '
        Me.XrLine1.AnchorVertical = DevExpress.XtraReports.UI.VerticalAnchorStyles.Top
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 256.4479!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(1062.0!, 2.166687!)
        '
        'XrLine2
        '
        Me.XrLine2.AnchorVertical = DevExpress.XtraReports.UI.VerticalAnchorStyles.Top
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 35.99999!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.SizeF = New System.Drawing.SizeF(1062.0!, 2.0!)
        '
        'rptSummary
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.ReportHeader, Me.ReportFooter})
        Me.Version = "10.2"
        CType(Me.tblSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblSummary2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblSummaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents tblSummary2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow14 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectNameValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow15 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectQuoteValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow16 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectDateValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow17 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celNotesOld As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tblNotes As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectNotesValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tblSummary As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow18 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectContactValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow19 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectCompanyValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow20 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectAddressValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow21 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectTelephoneValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow22 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectFaxValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow23 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celProjectEmailValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tblSummaryGrid As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow24 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellGridReference As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridQty As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridModel As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridDiameter As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridVolume As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridTotalPressure As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridVelocity As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridAbsorbedPower As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridTotalEff As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridLw As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridLp As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridSpeed As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridMotor As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridStaticPressure As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGridStaticEff As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine

End Class
