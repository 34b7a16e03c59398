''' <summary>
''' Fills the report's header and footer just before printing, using the supplied fan's reference,
''' contact details from application settings, and the main form's version caption.
''' </summary>
Public Class rptCommonPortrait

    Protected myFan As Drabetec.Cheetah2.ObnoNia.RALVOTROFan

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal Fan As Drabetec.Cheetah2.ObnoNia.RALVOTROFan)
        MyBase.New()
        InitializeComponent()
        ' PopulateHeaderFooter reads Reference from this fan, so a fan must be set before the
        ' report prints.
        myFan = Fan
    End Sub
    Private Sub rptCommonPortrait_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint
        PopulateHeaderFooter()
    End Sub
    Private Sub PopulateHeaderFooter()
        ' Only a blank or "-" date is replaced; any other date already set is kept.
        If celDateValue.Text = "" Or celDateValue.Text = "-" Then
            celDateValue.Text = Now.ToShortDateString
        End If


        celReferenceValue.Text = myFan.Reference


        celAddress1Value.Text = My.Settings.Address1
        celAddress2Value.Text = My.Settings.Address2
        celAddress3Value.Text = My.Settings.Address3
        celAddress4Value.Text = My.Settings.Address4


        celTelValue.Text = My.Settings.Phone
        celFaxValue.Text = My.Settings.Fax
        celEmailValue.Text = My.Settings.Email

        ' Replace turns "&&" into one "&", so "A && B" prints as "A & B".
        lblReportFooter.Text = String.Format("{0} Date: {1} Time: {2}", frmMain.lblVersion.Caption.Replace("&&", "&"), Now.ToShortDateString, Now.ToShortTimeString)
    End Sub


End Class
