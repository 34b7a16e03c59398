Imports Drabetec.Cheetah2.ObnoNia

Public Class rptCommonLandscape
  Protected myFan As RALVOTROFan
  Protected myProject As Project

  Public Sub New()
    MyBase.New()

    'This call is required by the Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call.

  End Sub

  Public Sub New(ByVal Fan As RALVOTROFan)
    MyBase.New()

    'This call is required by the Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call.
    myFan = Fan
  End Sub


  Public Sub New(ByVal Project As Project)
    MyBase.New()

    'This call is required by the Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call.
    myProject = Project
  End Sub

  Private Sub rptCommonLandscape_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
    PopulateHeaderFooter()
  End Sub

  Private Sub PopulateHeaderFooter()
    ' A report built with a Project hides the whole date block.
    If myProject IsNot Nothing Then
      XrTable1.Visible = False
    Else
      XrTable1.Visible = True

      ' Only an empty date gets today's date, so a date set before printing survives; the other
      ' four cells are reset to "-" on every print.
      If celDateValue.Text = "" Then celDateValue.Text = DateAndTime.Now.ToShortDateString()
      celCompanyValue.Text = "-"
      celAttentionValue.Text = "-"
      celProjectValue.Text = "-"
      celReferenceValue.Text = "-"
    End If

    celAddress1Value.Text = My.Settings.Address1
    celAddress2Value.Text = My.Settings.Address2
    celAddress3Value.Text = My.Settings.Address3
    celAddress4Value.Text = My.Settings.Address4

    celTelValue.Text = My.Settings.Phone
    celFaxValue.Text = My.Settings.Fax
    celEmailValue.Text = My.Settings.Email

    ' Reads the version from the main form's caption, turning each "&&" into one "&".
    lblReportFooter.Text = String.Format("{0} Date: {1} Time: {2}", My.Forms.frmMain.lblVersion.Caption.Replace("&&", "&"), DateAndTime.Now.ToShortDateString(), DateAndTime.Now.ToShortTimeString())
  End Sub
End Class
