' Builds a product picker from the database: each fan group category gets a label in one panel
' and, beside it, a row of image buttons for its fan groups in another panel. Only groups returned
' for the current program mode and licence level are shown. Each button's Tag carries the group
' id, selection screen and category, separated by semicolons. The click handler parses that Tag,
' passes the group to the centrifugal or axial selection form and switches to it. Loading applies
' language text before building the buttons, and ResetPermissions rebuilds them.
Imports System.IO
Imports DevExpress.XtraBars
Imports Drabetec.Cheetah2.ObnoNia.dbRALVOTROTableAdapters
Imports Drabetec.Cheetah2.ObnoNia.dbRALVOTRO
Imports DevExpress.XtraEditors


Public Class frmFanSizingProducts

    Public Sub UpdateLanguages()
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub


    ''' <summary>
    ''' Rebuilding is enough, because ReloadProducts reads the licence values again each time it
    ''' runs.
    ''' </summary>
    Public Sub ResetPermissions()
        ReloadProducts()
    End Sub

    Private Sub btnClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnClose.ItemClick
        Close()
    End Sub


    ''' <summary>
    ''' The Tag has the form "id;screen;category" as built in ReloadProducts. Index 1 chooses the
    ''' form. Index 2 goes through CInt, so it must be numeric. Screens other than CENT and AXIAL do
    ''' nothing.
    ''' </summary>
    Private Sub button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As HoverButton = DirectCast(sender, HoverButton)
        Dim clickString As String() = btn.Tag.ToString().Split(";"c)
        Select Case clickString(1)
            Case "CENT"
                frmFanCentrifugalSelect.SetFanGroups(clickString(0), CInt(clickString(2)))
                clsGlobal.SwitchForm(frmFanCentrifugalSelect)

            Case "AXIAL"
                frmFanAxialSelect.SetFanGroups(clickString(0), CInt(clickString(2)))
                clsGlobal.SwitchForm(frmFanAxialSelect)
        End Select
    End Sub


    Public Sub ReloadProducts()
        ' The previous buttons and labels are disposed and removed before the panels are refilled,
        ' so repeated reloads start from empty panels.
        clsGlobal.DisposeChildControls(pnlFanGroups)
        clsGlobal.DisposeChildControls(pnlFanGroupCategory)
        pnlFanGroups.Controls.Clear()
        pnlFanGroupCategory.Controls.Clear()

        ' Program mode and licence level are passed to the per-category group query below and
        ' decide which groups appear.
        Dim programMode As Integer = frmMain.Licence("Program Mode").AsInteger(0)
        Dim eLicenceLevel As Integer = frmMain.Licence("LicenceLevel").AsInteger(1)
        Dim eLicenceClass As Integer = frmMain.Licence("LicenceClass").AsInteger(0)

        ' Both panels share currentTop, so each category label lines up with its button row. For
        ' shown categories it goes 8, 104, 200.
        Dim currentTop As Integer = 8
        Dim currentLeft As Integer = 8

        Using tFanGroupCategoryTA As New tFanGroupCategoryTableAdapter()
            Using tFanGroupCategoryDT As New tFanGroupCategoryDataTable()
                Using tFanGroupTA As New tFanGroupsTableAdapter()
                    Using tFanGroupDT As New tFanGroupsDataTable()
                        tFanGroupCategoryTA.Fill(tFanGroupCategoryDT)

                        For i As Integer = 0 To tFanGroupCategoryDT.Count - 1
                            ' The table is cleared before each fill, so rows from the previous
                            ' category are not carried into this one.
                            tFanGroupDT.Clear()

                            tFanGroupTA.FillByFanGroupCategory(tFanGroupDT, tFanGroupCategoryDT(i).fFanGroupCategoryId, programMode, eLicenceLevel)
                            ' A category with no groups for this licence gets no label and no row,
                            ' and currentTop does not move, so it leaves no gap.
                            If (tFanGroupDT.Count() > 0) Then
                                Dim lblCategory As New Label()
                                lblCategory.Text = tFanGroupCategoryDT(i).fFanGroupCategory
                                lblCategory.Left = 5
                                lblCategory.Top = currentTop
                                lblCategory.Width = pnlFanGroupCategory.Width
                                lblCategory.TextAlign = ContentAlignment.MiddleLeft
                                lblCategory.Height = 90
                                lblCategory.Visible = True
                                pnlFanGroupCategory.Controls.Add(lblCategory)


                                Dim pnl As New DevExpress.XtraEditors.PanelControl()
                                pnl.Location = New Point(0, currentTop)
                                pnl.LookAndFeel.UseDefaultLookAndFeel = False
                                pnl.LookAndFeel.SkinName = "DevExpress Style"
                                pnlFanGroups.Controls.Add(pnl)
                                ' The step of 96 is the 88-pixel panel height plus an 8-pixel gap.
                                currentTop += 96

                                currentLeft = 8
                                ' Buttons are 94 wide and placed 102 apart, starting at 8.
                                For j As Integer = 0 To tFanGroupDT.Count() - 1
                                    Dim btnFan As New HoverButton()
                                    btnFan.Tag = String.Format("{0};{1};{2}", tFanGroupDT(j).fFanGroupId, tFanGroupDT(j).fSelectionScreen, tFanGroupDT(j).fFanGroupCategory)
                                    btnFan.Size = New Size(94, 70)
                                    btnFan.SizeMode = PictureBoxSizeMode.CenterImage
                                    btnFan.TextAlignment = ContentAlignment.BottomCenter
                                    btnFan.TextPadding = New Padding(0, 0, 0, 3)
                                    btnFan.Text = tFanGroupDT(j).fFanGroupId
                                    btnFan.TextColor = Color.White
                                    btnFan.Font = New Font(Font.FontFamily, 9, FontStyle.Bold)
                                    ' The image name comes from the group id in lower case, with
                                    ' "/" changed to "-", so "AB/12" gives button-ab-12.png. Only
                                    ' the normal image is checked for; the -h and -d hover and
                                    ' down variants are loaded with it.
                                    If File.Exists(My.Application.Info.DirectoryPath + "\Images\Products\button-" + tFanGroupDT(j).fFanGroupId.ToLower().Replace("/", "-") + ".png") Then
                                        btnFan.NormalImage = Image.FromFile(My.Application.Info.DirectoryPath + "\Images\Products\button-" + tFanGroupDT(j).fFanGroupId.ToLower().Replace("/", "-") + ".png")
                                        btnFan.HoverImage = Image.FromFile(My.Application.Info.DirectoryPath + "\Images\Products\button-" + tFanGroupDT(j).fFanGroupId.ToLower().Replace("/", "-") + "-h.png")
                                        btnFan.DownImage = Image.FromFile(My.Application.Info.DirectoryPath + "\Images\Products\button-" + tFanGroupDT(j).fFanGroupId.ToLower().Replace("/", "-") + "-d.png")
                                    End If

                                    AddHandler btnFan.Click, AddressOf button_Click
                                    btnFan.Location = New Point(currentLeft, 8)
                                    pnl.Controls.Add(btnFan)
                                    currentLeft += 102
                                    ' The width is recomputed after each button. For three buttons
                                    ' it is 3*102+8 = 314.
                                    pnl.Size = New Size((pnl.Controls.Count * 102) + 8, 88)
                                Next
                            End If
                        Next
                    End Using
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Language text is applied before the dynamic controls are created.
    ''' </summary>
    Private Sub frmFanSizingProducts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateLanguages()
        ReloadProducts()
    End Sub
End Class
