Imports Drabetec.Cheetah2.ObnoNia

''' <summary>
''' The project: the fans added from the selection and technical screens, listed with their
''' references and quantities, the project's header (the fields the summary prints), and the
''' printout of the summary and of the fans' datasheets.
''' </summary>
Public Class frmProject
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Project is the one store for the listed fans. The grid rows, removal, quantity edits and the
    ''' printout all read or change it, and the grid is rebuilt from it after each change.
    ''' </summary>
    Public Project As New Project

    Friend WithEvents tblHeader As New TableLayoutPanel
    Friend WithEvents lblName As New Label With {.Name = "lblName", .Text = "Project"}
    Friend WithEvents txtName As New TextBox
    Friend WithEvents lblQuoteNumber As New Label With {.Name = "lblQuoteNumber", .Text = "Quote Number"}
    Friend WithEvents txtQuoteNumber As New TextBox
    Friend WithEvents lblProjectDate As New Label With {.Name = "lblProjectDate", .Text = "Date"}
    Friend WithEvents txtProjectDate As New TextBox
    Friend WithEvents lblContact As New Label With {.Name = "lblContact", .Text = "Contact"}
    Friend WithEvents txtContact As New TextBox
    Friend WithEvents lblCompany As New Label With {.Name = "lblCompany", .Text = "Company"}
    Friend WithEvents txtCompany As New TextBox
    Friend WithEvents lblAddress As New Label With {.Name = "lblAddress", .Text = "Address"}
    Friend WithEvents txtAddress As New TextBox
    Friend WithEvents lblTelephone As New Label With {.Name = "lblTelephone", .Text = "Telephone"}
    Friend WithEvents txtTelephone As New TextBox
    Friend WithEvents lblFax As New Label With {.Name = "lblFax", .Text = "Fax"}
    Friend WithEvents txtFax As New TextBox
    Friend WithEvents lblEmail As New Label With {.Name = "lblEmail", .Text = "Email"}
    Friend WithEvents txtEmail As New TextBox
    Friend WithEvents lblNotes As New Label With {.Name = "lblNotes", .Text = "Notes"}
    Friend WithEvents txtNotes As New TextBox

    Friend WithEvents dgvFans As New DataGridView
    Friend WithEvents colReference As New DataGridViewTextBoxColumn With {.Name = "colReference", .HeaderText = "Reference"}
    Friend WithEvents colQuantity As New DataGridViewTextBoxColumn With {.Name = "colQuantity", .HeaderText = "Qty"}
    Friend WithEvents colDescription As New DataGridViewTextBoxColumn With {.Name = "colDescription", .HeaderText = "Model", .ReadOnly = True, .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill}

    Friend WithEvents pnlButtons As New FlowLayoutPanel
    Friend WithEvents btnRemove As New Button With {.Name = "btnRemove", .Text = "Remove Fan", .AutoSize = True}
    Friend WithEvents btnPrintSummary As New Button With {.Name = "btnPrintSummary", .Text = "Print Summary", .AutoSize = True}

    Public Sub New()
        tblHeader.Dock = DockStyle.Top
        tblHeader.AutoSize = True
        ' The header uses four columns: label, box, label, box. The two box columns split the
        ' spare width 50/50, and the label columns size to their text.
        tblHeader.ColumnCount = 4
        tblHeader.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        tblHeader.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        tblHeader.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        tblHeader.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        txtAddress.Multiline = True
        txtAddress.Height = 60
        txtNotes.Multiline = True
        txtNotes.Height = 60
        ' The pairs fill tblHeader's four cells per row in this order, so they land two to a row:
        ' Name and Quote Number, Date and Contact, Company and Telephone, Fax and Email, then the
        ' 60-pixel multiline Address and Notes boxes.
        For Each Pair As Control() In New Control()() {New Control() {lblName, txtName}, New Control() {lblQuoteNumber, txtQuoteNumber}, _
                                                      New Control() {lblProjectDate, txtProjectDate}, New Control() {lblContact, txtContact}, _
                                                      New Control() {lblCompany, txtCompany}, New Control() {lblTelephone, txtTelephone}, _
                                                      New Control() {lblFax, txtFax}, New Control() {lblEmail, txtEmail}, _
                                                      New Control() {lblAddress, txtAddress}, New Control() {lblNotes, txtNotes}}
            Pair(0).AutoSize = True
            Pair(0).Anchor = AnchorStyles.Left
            Pair(1).Dock = DockStyle.Fill
            tblHeader.Controls.AddRange(Pair)
        Next

        dgvFans.Name = "dgvFans"
        dgvFans.Dock = DockStyle.Fill
        dgvFans.AllowUserToAddRows = False
        dgvFans.AllowUserToDeleteRows = False
        dgvFans.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvFans.MultiSelect = False
        dgvFans.RowHeadersVisible = False
        ' Column order here fixes the argument order of Rows.Add in ListFans: reference, quantity,
        ' then description.
        dgvFans.Columns.AddRange(New DataGridViewColumn() {colReference, colQuantity, colDescription})

        pnlButtons.Dock = DockStyle.Bottom
        pnlButtons.AutoSize = True
        pnlButtons.Controls.AddRange(New Control() {btnRemove, btnPrintSummary})

        ' dgvFans goes first in the collection so it docks last. It fills only the space left
        ' after the header docks to the top and the buttons dock to the bottom.
        Controls.AddRange(New Control() {dgvFans, pnlButtons, tblHeader})
        Name = "frmProject"
        Text = "Project"
    End Sub

    ''' <summary>
    ''' Adds a fan with a quantity of one; the same fan added again raises its quantity instead.
    ''' </summary>
    Public Sub AddFan(ByVal Fan As RALVOTROFan)
        ' A fan is matched by its Guid string, not by reference, so a second object with the same
        ' Guid counts as already listed. The string must parse as a Guid or New Guid throws.
        Dim Listed As Drabetec.Cheetah2.BaseItem = Project.FindByGuid(New Guid(Fan.Guid))
        If Listed Is Nothing Then
            ' Only a quantity below one is raised to one. For example, a new fan that carries 3 is
            ' added as 3, and adding it again makes the listed item 4.
            If Fan.Quantity < 1 Then Fan.Quantity = 1
            Project.Add(Fan)
        Else
            ' A repeat changes the listed item's quantity, not that of the fan passed in.
            Listed.Quantity += 1
        End If
        ListFans()
    End Sub

    Private Sub ListFans()
        ' The grid is cleared and refilled in Project.Items order. Every item must be a
        ' RALVOTROFan, because the loop casts each one.
        dgvFans.Rows.Clear()
        For Each Fan As RALVOTROFan In Project.Items
            ' Rows.Add returns the new row's index. The fan is stored as that row's Tag so edits
            ' and removal reach the same object.
            dgvFans.Rows(dgvFans.Rows.Add(Fan.Reference, Fan.Quantity, Fan.FullDescription)).Tag = Fan
        Next
    End Sub

    ''' <summary>
    ''' Edits go straight into the fan held in the row's Tag. colDescription is read-only, so only
    ''' the reference and quantity columns are handled.
    ''' </summary>
    Private Sub dgvFans_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvFans.CellEndEdit
        Dim Row As DataGridViewRow = dgvFans.Rows(e.RowIndex)
        Dim Fan As RALVOTROFan = DirectCast(Row.Tag, RALVOTROFan)
        If e.ColumnIndex = colReference.Index Then
            Fan.Reference = CStr(Row.Cells(e.ColumnIndex).Value)
        ElseIf e.ColumnIndex = colQuantity.Index Then
            ' Only a whole number of one or more is taken; anything else puts the quantity back.
            Dim Quantity As Integer
            ' "3" sets the quantity to 3. "0", "-2" or "abc" fail the test and leave the old
            ' quantity.
            If Integer.TryParse(CStr(Row.Cells(e.ColumnIndex).Value), Quantity) AndAlso Quantity > 0 Then Fan.Quantity = Quantity
            ' The cell is always rewritten from the fan, so a rejected entry shows the previous
            ' quantity again.
            Row.Cells(e.ColumnIndex).Value = Fan.Quantity
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemove.Click
        ' With no current row there is nothing to remove.
        If dgvFans.CurrentRow Is Nothing Then Exit Sub
        ' The fan is removed by the Guid of the fan in the row's Tag, then the grid is rebuilt
        ' from Project.
        Project.RemoveByGuid(New Guid(DirectCast(dgvFans.CurrentRow.Tag, RALVOTROFan).Guid))
        ListFans()
    End Sub

    ''' <summary>Copies the header fields into the project, where the summary reads them.</summary>
    Private Sub ReadHeader()
        ' The text boxes reach Project only here, and only PrintPreview calls this.
        Project.Name = txtName.Text
        Project.QuoteNumber = txtQuoteNumber.Text
        Project.ProjectDate = txtProjectDate.Text
        Project.Contact = txtContact.Text
        Project.Company = txtCompany.Text
        Project.Address = txtAddress.Text
        Project.Telephone = txtTelephone.Text
        Project.Fax = txtFax.Text
        Project.Email = txtEmail.Text
        Project.Notes = txtNotes.Text
    End Sub

    Private Sub btnPrintSummary_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintSummary.Click
        PrintPreview()
    End Sub

    ''' <summary>
    ''' The summary first, then each fan's chosen datasheets in the project's order, with the
    ''' project's date, company, contact and name in their header cells.
    ''' </summary>
    Private Sub PrintPreview()
        ' The header is copied before the options dialog opens, so Project keeps the typed values
        ' even if printing is cancelled.
        ReadHeader()
        ' Both options are enabled before each showing of the options dialog.
        frmPrintOptions.chkSummary.Enabled = True
        frmPrintOptions.chkPrintTechnical.Enabled = True
        If frmPrintOptions.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' rptCombined only gathers pages. Each report must run CreateDocument before its Pages are
        ' copied, or it has no pages to give.
        Dim rptCombined As New DevExpress.XtraReports.UI.XtraReport
        If frmPrintOptions.chkSummary.Checked Then
            Dim rptProject As New rptSummary(Project)
            rptProject.PopulateProject()
            rptProject.PopulateFans()
            rptProject.CreateDocument()
            ' Summary pages go in first, ahead of every fan's sheets.
            rptCombined.Pages.AddRange(rptProject.Pages)
        End If

        For Each Fan As RALVOTROFan In Project.Items
            Dim Sheets As New List(Of DevExpress.XtraReports.UI.XtraReport)
            If frmPrintOptions.chkPrintTechnical.Checked Then Sheets.Add(New rptTechInfo(Fan))
            ' The sound design sheet is added only when the fan has a sound design with at least
            ' one ductwork section and is neither a propeller nor a cabinet fan.
            If frmPrintOptions.chkSoundDesign.Checked AndAlso Fan.SoundDesign IsNot Nothing AndAlso Fan.SoundDesign.DuctWorkSections.Count > 0 _
                AndAlso Not (Fan.FanType = Drabetec.Cheetah2.Constants.FanType.Propeller Or Fan.FanType = Drabetec.Cheetah2.Constants.FanType.CabinetFan) Then Sheets.Add(New rptSoundDesign(Fan))
            ' The isolator sheet is skipped for a fan without isolators, even when chosen.
            If frmPrintOptions.chkIsolator.Checked AndAlso Fan.Isolators IsNot Nothing Then Sheets.Add(New rptIsolators(Fan))
            If frmPrintOptions.chkPrintChart.Checked Then Sheets.Add(New rptChart(Fan))
            If frmPrintOptions.chkPrintDrawing.Checked Then Sheets.Add(New rptDrawing(Fan))
            For Each Sheet As DevExpress.XtraReports.UI.XtraReport In Sheets
                ' Only sheets that are rptCommonPortrait get the project header cells. TryCast
                ' gives Nothing for other sheets, and they print without them.
                Dim Portrait As rptCommonPortrait = TryCast(Sheet, rptCommonPortrait)
                If Portrait IsNot Nothing Then
                    Portrait.celDateValue.Text = Project.ProjectDate
                    Portrait.celCompanyValue.Text = Project.Company
                    Portrait.celAttentionValue.Text = Project.Contact
                    Portrait.celProjectValue.Text = Project.Name
                End If
                ' The header cells are set before CreateDocument so the generated pages include
                ' them.
                Sheet.CreateDocument()
                rptCombined.Pages.AddRange(Sheet.Pages)
            Next
        Next

        ' The print is recorded under the project name before the preview opens, whether or not
        ' anything is then printed.
        Metrics.Record(Metrics.ElementType.Print, Project.Name)
        ' The preview is modal to this form and is disposed when it closes.
        Using Preview As New frmPrintPreview
            Preview.Report = rptCombined
            Preview.DocumentName = Project.Name
            Preview.Icon = frmMain.Icon
            Preview.ShowDialog(Me)
        End Using
    End Sub

    Private Sub frmProject_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Text is processed on Load, after the constructor has created every control.
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub

End Class
