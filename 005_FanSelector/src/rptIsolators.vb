Imports Drabetec.Cheetah2.ObnoNia
Imports DevExpress.XtraReports.UI

''' <summary>
''' A fan's isolator page on the common portrait layout: the isolator points A to D with their
''' positions, loads, isolator models and deflections, as the isolator selection left them.
''' </summary>
Public Class rptIsolators
    Inherits rptCommonPortrait

    Public lblIsolatorSelection As New LangText("lblIsolatorSelection", "Isolator Selection")
    Public lblPoint As New LangText("lblPoint", "Point")
    Public lblUnits As New LangText("lblUnits", "Units")
    Public lblMinimumDeflection As New LangText("lblMinimumDeflection", "Minimum Deflection {0} mm")

    Friend WithEvents lblTitle As XRLabel
    Friend WithEvents tblIsolators As XRTable
    Friend WithEvents lblDeflection As XRLabel

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Fan As RALVOTROFan)
        MyBase.New(Fan)
        PopulateIsolators()
    End Sub

    ''' <summary>
    ''' A header row, then one row per entry of the fan's isolator list (a list holding only a
    ''' message prints that message).
    ''' </summary>
    Private Sub PopulateIsolators()
        lblTitle = New XRLabel With {.Dpi = 254.0!, .Name = "lblTitle", .LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 25.0!), .SizeF = New SizeF(1800.0!, 60.0!), _
                                     .Font = New Font("Arial", 12.0!, FontStyle.Bold), .Text = lblIsolatorSelection.Text}
        tblIsolators = New XRTable With {.Dpi = 254.0!, .Name = "tblIsolators", .LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 100.0!), .SizeF = New SizeF(1800.0!, 0.0!), _
                                         .Font = New Font("Arial", 8.25!), .Borders = DevExpress.XtraPrinting.BorderSide.All}
        Detail.Controls.AddRange(New XRControl() {lblTitle, tblIsolators})

        AddRow(New String() {lblPoint.Text, "A", "B", "C", "D", lblUnits.Text}).Font = New Font("Arial", 8.25!, FontStyle.Bold)
        For Each Item As Isolator In myFan.Isolators.List
            AddRow(New String() {Item.IsolatorText, Item.PtA, Item.PtB, Item.PtC, Item.PtD, Item.IsolatorUnits})
        Next

        lblDeflection = New XRLabel With {.Dpi = 254.0!, .Name = "lblDeflection", .LocationFloat = New DevExpress.Utils.PointFloat(0.0!, tblIsolators.TopF + tblIsolators.HeightF + 25.0!), _
                                          .SizeF = New SizeF(1800.0!, 45.0!), .Font = New Font("Arial", 8.25!), _
                                          .Text = String.Format(lblMinimumDeflection.Text, myFan.Isolators.MinimumDeflection.ToString("f2"))}
        Detail.Controls.Add(lblDeflection)
    End Sub

    ''' <summary>The first cell is twice as wide as each of the others.</summary>
    Private Function AddRow(ByVal Values() As String) As XRTableRow
        Dim oRow As New XRTableRow
        tblIsolators.Rows.Add(oRow)
        oRow.HeightF = 45.0!
        For i As Integer = 0 To Values.Length - 1
            oRow.Cells.Add(New XRTableCell With {.Text = Values(i), .Weight = If(i = 0, 2.0R, 1.0R)})
        Next
        Return oRow
    End Function

End Class
