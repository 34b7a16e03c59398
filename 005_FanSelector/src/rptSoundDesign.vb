' Builds the printed sound-design page for one fan, rebuilding two DevExpress tables every time
' the report is about to print. ProcessSoundDesign first clears soundTable and refills it with an
' octave-band header and one row per step of the calculation. Those steps run from the fan's sound
' power entering the system, through each duct section and the outlet, to room and listener
' effects, resultant SPL, required levels and treatment. It then refills attenutatorTable with its
' own header and, when one is set, the active attenuator. AddRow shapes the key-plus-eight-values
' rows, and the LangText fields supply every caption.
Imports Drabetec.Cheetah2.ObnoNia

''' <summary>
''' A portrait report whose two tables are filled in code at print time, not bound to data. Column
''' widths are fixed numbers chosen so each table adds up to the 690 width set at the end of
''' ProcessSoundDesign.
''' </summary>
Public Class rptSoundDesign
    Inherits rptCommonPortrait

#Region " Variable "
    ''' <summary>
    ''' KEY_WIDTH and VALUES_WIDTH must add up to the table width set at the end: 290 + 8 × 50 =
    ''' 690. AddRow sizes its cells by them too.
    ''' </summary>
    Private Const KEY_WIDTH As Integer = 290
    ''' <summary>
    ''' Eight value columns follow the key column, one per octave band from 63 Hz to 8k, in the same
    ''' order as the header row.
    ''' </summary>
    Private Const VALUES_WIDTH As Integer = 50

    ''' <summary>
    ''' Each LangText is built from a name matching its field and a caption, and the report reads
    ''' only its Text. Captions holding {n} go through String.Format, so a replacement text must
    ''' keep the same placeholders. lblRoomSize needs {0} to {3} and the others need only {0}; any
    ''' index beyond the arguments supplied makes String.Format throw.
    ''' </summary>
    Public lblOctiveBand As New LangText("lblOctiveBand", "Octave band centre frequency (Hz)")
    Public lblSWLEnteringSystem As New LangText("lblSWLEnteringSystem", "SWL entering system")
    Public lblSWLLeavingSystem As New LangText("lblSWLLeavingSystem", "SWL leaving system")
    ''' <summary>
    ''' This caption has no placeholder, because the outlet sizes are appended to it by
    ''' concatenation, which is why it ends with a space.
    ''' </summary>
    Public lblOutlet As New LangText("lblOutlet", "Outlet: ")
    Public lblPercentageOfSoundRoom As New LangText("lblPercentageOfSoundRoom", "Percentage sound reaching room {0}%")
    Public lblRoomSize As New LangText("lblRoomSize", "Room {0}x{1}x{2} = {3}m³")
    Public lblReverberationTime As New LangText("lblReverberationTime", "Reverberation Time {0} secs")
    Public lblReverberantSPL As New LangText("lblReverberantSPL", "Reverberant SPL")
    Public lblPercentageOfSoundOutlet As New LangText("lblPercentageOfSoundOutlet", "Percentage sound reaching outlet {0}%")
    Public lblDistanceToListener As New LangText("lblDistanceToListener", "Distance to listener {0}m")
    Public lblOutletSize As New LangText("lblOutletSize", "Outlet ({0}m²) in free space:")
    Public lblDirectSPL As New LangText("lblDirectSPL", "Direct SPL")
    Public lblResultantSPL As New LangText("lblResultantSPL", "RESULTANT SPL")
    Public lblRequiredNoise As New LangText("lblRequiredNoise", "Required noise levels {0}")
    Public lblAdditionalTreatmentRequired As New LangText("lblAdditionalTreatmentRequired", "Additional treatment required")
    Public lblModule As New LangText("lblModule", "Module")
    Public lblType As New LangText("lblType", "Type")
    Public lblLength As New LangText("lblLength", "Length")
    Public lblWidth As New LangText("lblWidth", "Width")
    Public lblHeight As New LangText("lblHeight", "Height")
    Public lblVel As New LangText("lblVel", "Vel.")
    Public lblLoss As New LangText("lblLoss", "Loss")
#End Region

#Region " Constructors "
    Public Sub New()
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Hands the fan to the base constructor before InitializeComponent runs. ProcessSoundDesign
    ''' later reads everything through myFan, never through this argument directly.
    ''' </summary>
    Public Sub New(ByVal Fan As RALVOTROFan)
        MyBase.New(Fan)

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

    End Sub
#End Region

#Region " Print All Sound Design Related "
    ''' <summary>
    ''' Runs on every print or preview pass, so both tables reflect the fan's sound data as it
    ''' stands at that moment, not as it was when the report was created.
    ''' </summary>
    Private Sub rptSoundDesign_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ProcessSoundDesign()
    End Sub

    ''' <summary>
    ''' Fills soundTable top to bottom in a fixed order. The order is: header, fan sound power, one
    ''' row per duct section, outlet, sound leaving the system, room, reverberation, reverberant
    ''' SPL, outlet share, listener distance, outlet in free space, direct SPL, resultant SPL,
    ''' required levels and treatment. It then fills attenutatorTable, and sets width and font on
    ''' both tables last.
    ''' </summary>
    Private Sub ProcessSoundDesign()
        Dim oRow As DevExpress.XtraReports.UI.XRTableRow

        ' With no sound design the method leaves both tables untouched, so whatever rows they
        ' already hold are printed as they stand.
        If myFan.SoundDesign Is Nothing = False Then

            '1.Remove all
            soundTable.Rows.Clear()

            ' The table has just been cleared so that a second BeforePrint does not append a
            ' second copy. The header is then built by hand with the same widths AddRow uses, 290
            ' for the key and 50 for each band, so headings line up with the values below.
            oRow = New DevExpress.XtraReports.UI.XRTableRow
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = lblOctiveBand.Text, .WidthF = KEY_WIDTH})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "63", .WidthF = VALUES_WIDTH})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "125", .WidthF = VALUES_WIDTH})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "250", .WidthF = VALUES_WIDTH})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "500", .WidthF = VALUES_WIDTH})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "1k", .WidthF = VALUES_WIDTH})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "2k", .WidthF = VALUES_WIDTH})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "4k", .WidthF = VALUES_WIDTH})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "8k", .WidthF = VALUES_WIDTH})
            soundTable.Rows.Add(oRow)

            ' Inside this With block the dotted names read from SoundDesign.Calculations, while
            ' FanSWLdB, DuctWorkSections and RequireddB are read from SoundDesign itself. Every
            ' band array is read at indices 0 to 7, matching 63 Hz to 8k in the header, so each
            ' must hold at least eight entries or the indexing throws.
            With myFan.SoundDesign.Calculations
                ' Fan sound power per band, each fixed to two decimals before AddRow sees it;
                ' 78.456 prints as 78.46.
                soundTable.Rows.Add(AddRow(New Object() {lblSWLEnteringSystem.Text, myFan.SoundDesign.FanSWLdB(0).ToString("f2"), _
                                                         myFan.SoundDesign.FanSWLdB(1).ToString("f2"), _
                                                         myFan.SoundDesign.FanSWLdB(2).ToString("f2"), _
                                                         myFan.SoundDesign.FanSWLdB(3).ToString("f2"), _
                                                         myFan.SoundDesign.FanSWLdB(4).ToString("f2"), _
                                                         myFan.SoundDesign.FanSWLdB(5).ToString("f2"), _
                                                         myFan.SoundDesign.FanSWLdB(6).ToString("f2"), _
                                                         myFan.SoundDesign.FanSWLdB(7).ToString("f2")}))
                ' One row per duct section, in collection order. An empty collection adds nothing
                ' between the fan row and the outlet row.
                For Each ductSection In myFan.SoundDesign.DuctWorkSections
                    Dim desc As String
                    ' A positive length shows all three sizes; zero or a negative length shows
                    ' only width and height. For example, 400, 300, 1500 gives "(400mm x 300mm x
                    ' 1500mm)" and a length of 0 gives "(400mm x 300mm)".
                    If ductSection.DuctLength > 0 Then
                        desc = ductSection.SubDuctTypeStr & " (" & ductSection.DuctWidth & "mm x " & ductSection.DuctHeight & "mm x " & ductSection.DuctLength & "mm)"
                    Else
                        desc = ductSection.SubDuctTypeStr & " (" & ductSection.DuctWidth & "mm x " & ductSection.DuctHeight & "mm)"
                    End If
                    ' Corrections are shown negated: each is formatted to two decimals, parsed
                    ' back with CDbl and negated, so AddRow receives a Double and prints it with
                    ' its default ToString. A correction of 3.456 becomes "3.46", then -3.46. A
                    ' correction of 2 becomes "2.00", then -2, printed as "-2" without the
                    ' trailing zeros other rows keep. Both ToString("f2") and CDbl follow the
                    ' current culture, so the round trip also holds where the decimal separator is
                    ' a comma.
                    soundTable.Rows.Add(AddRow(New Object() {desc, -CDbl(ductSection.CorrectionsdB(0).ToString("f2")), _
                                                                    -CDbl(ductSection.CorrectionsdB(1).ToString("f2")), _
                                                                    -CDbl(ductSection.CorrectionsdB(2).ToString("f2")), _
                                                                    -CDbl(ductSection.CorrectionsdB(3).ToString("f2")), _
                                                                    -CDbl(ductSection.CorrectionsdB(4).ToString("f2")), _
                                                                    -CDbl(ductSection.CorrectionsdB(5).ToString("f2")), _
                                                                    -CDbl(ductSection.CorrectionsdB(6).ToString("f2")), _
                                                                    -CDbl(ductSection.CorrectionsdB(7).ToString("f2"))}))

                Next

                ' The area is worked in square metres from millimetre sizes. VB's / always yields
                ' a Double, so 500 mm by 400 mm gives 0.5 × 0.4 = 0.20 rather than 0, and the key
                ' reads "Outlet: 500mm x 400mm = 0.20m²".
                soundTable.Rows.Add(AddRow(New Object() {lblOutlet.Text & myFan.SoundDesign.OutletWidthMM & "mm x " & myFan.SoundDesign.OutletHeightMM & "mm = " & (myFan.SoundDesign.OutletWidthMM / 1000 * (myFan.SoundDesign.OutletHeightMM / 1000)).ToString("f2") & "m²", _
                                                         .OutletCorrections(0).ToString("f2"), _
                                                         .OutletCorrections(1).ToString("f2"), _
                                                         .OutletCorrections(2).ToString("f2"), _
                                                         .OutletCorrections(3).ToString("f2"), _
                                                         .OutletCorrections(4).ToString("f2"), _
                                                         .OutletCorrections(5).ToString("f2"), _
                                                         .OutletCorrections(6).ToString("f2"), _
                                                         .OutletCorrections(7).ToString("f2")}))

                ' Sound power leaving the system is taken from the calculations per band; this
                ' report only formats it.
                soundTable.Rows.Add(AddRow(New Object() {lblSWLLeavingSystem.Text, _
                                                         .SWLLeavingSystem(0).ToString("f2"), _
                                                         .SWLLeavingSystem(1).ToString("f2"), _
                                                         .SWLLeavingSystem(2).ToString("f2"), _
                                                         .SWLLeavingSystem(3).ToString("f2"), _
                                                         .SWLLeavingSystem(4).ToString("f2"), _
                                                         .SWLLeavingSystem(5).ToString("f2"), _
                                                         .SWLLeavingSystem(6).ToString("f2"), _
                                                         .SWLLeavingSystem(7).ToString("f2")}))

                ' The percentage fills the caption unrounded through its default ToString, while
                ' the band cells are fixed to two decimals.
                soundTable.Rows.Add(AddRow(New Object() {String.Format(lblPercentageOfSoundRoom.Text, myFan.SoundDesign.SoundReachingRoomPC), _
                                                         .SoundReachingRoom(0).ToString("f2"), _
                                                         .SoundReachingRoom(1).ToString("f2"), _
                                                         .SoundReachingRoom(2).ToString("f2"), _
                                                         .SoundReachingRoom(3).ToString("f2"), _
                                                         .SoundReachingRoom(4).ToString("f2"), _
                                                         .SoundReachingRoom(5).ToString("f2"), _
                                                         .SoundReachingRoom(6).ToString("f2"), _
                                                         .SoundReachingRoom(7).ToString("f2")}))

                ' Width, height and length fill {0}x{1}x{2} in that order, and {3} is their
                ' product to two decimals. A 5 by 3 by 4 m room prints "Room 5x3x4 = 60.00m³". The
                ' three sizes themselves are not rounded.
                soundTable.Rows.Add(AddRow(New Object() {String.Format(lblRoomSize.Text, myFan.SoundDesign.RoomSizeWidthM, myFan.SoundDesign.RoomSizeHeightM, myFan.SoundDesign.RoomSizeLengthM, (myFan.SoundDesign.RoomSizeWidthM * myFan.SoundDesign.RoomSizeHeightM * myFan.SoundDesign.RoomSizeLengthM).ToString("f2")), _
                                                         .RoomVolume(0).ToString("f2"), _
                                                         .RoomVolume(1).ToString("f2"), _
                                                         .RoomVolume(2).ToString("f2"), _
                                                         .RoomVolume(3).ToString("f2"), _
                                                         .RoomVolume(4).ToString("f2"), _
                                                         .RoomVolume(5).ToString("f2"), _
                                                         .RoomVolume(6).ToString("f2"), _
                                                         .RoomVolume(7).ToString("f2")}))

                ' The reverberation time fills the caption as given; the band cells are the
                ' per-band Reverberation values from the calculations.
                soundTable.Rows.Add(AddRow(New Object() {String.Format(lblReverberationTime.Text, myFan.SoundDesign.ReverberationTimeS), _
                                                         .Reverberation(0).ToString("f2"), _
                                                         .Reverberation(1).ToString("f2"), _
                                                         .Reverberation(2).ToString("f2"), _
                                                         .Reverberation(3).ToString("f2"), _
                                                         .Reverberation(4).ToString("f2"), _
                                                         .Reverberation(5).ToString("f2"), _
                                                         .Reverberation(6).ToString("f2"), _
                                                         .Reverberation(7).ToString("f2")}))

                soundTable.Rows.Add(AddRow(New Object() {lblReverberantSPL.Text, _
                                                         .SPLReverberant(0).ToString("f2"), _
                                                         .SPLReverberant(1).ToString("f2"), _
                                                         .SPLReverberant(2).ToString("f2"), _
                                                         .SPLReverberant(3).ToString("f2"), _
                                                         .SPLReverberant(4).ToString("f2"), _
                                                         .SPLReverberant(5).ToString("f2"), _
                                                         .SPLReverberant(6).ToString("f2"), _
                                                         .SPLReverberant(7).ToString("f2")}))
                ' The share reaching the outlet is passed to the caption unformatted. The rows
                ' from here on cover the outlet-to-listener path, after the room rows above.
                soundTable.Rows.Add(AddRow(New Object() {String.Format(lblPercentageOfSoundOutlet.Text, myFan.SoundDesign.SoundReachingOutletPC), _
                                                         .SoundReachingOutlet(0).ToString("f2"), _
                                                         .SoundReachingOutlet(1).ToString("f2"), _
                                                         .SoundReachingOutlet(2).ToString("f2"), _
                                                         .SoundReachingOutlet(3).ToString("f2"), _
                                                         .SoundReachingOutlet(4).ToString("f2"), _
                                                         .SoundReachingOutlet(5).ToString("f2"), _
                                                         .SoundReachingOutlet(6).ToString("f2"), _
                                                         .SoundReachingOutlet(7).ToString("f2")}))
                ' Listener distance in metres fills {0} as given, and the band cells hold the
                ' calculation's SoundDistance values.
                soundTable.Rows.Add(AddRow(New Object() {String.Format(lblDistanceToListener.Text, myFan.SoundDesign.DistanceToListenerM), _
                                                         .SoundDistance(0).ToString("f2"), _
                                                         .SoundDistance(1).ToString("f2"), _
                                                         .SoundDistance(2).ToString("f2"), _
                                                         .SoundDistance(3).ToString("f2"), _
                                                         .SoundDistance(4).ToString("f2"), _
                                                         .SoundDistance(5).ToString("f2"), _
                                                         .SoundDistance(6).ToString("f2"), _
                                                         .SoundDistance(7).ToString("f2")}))
                ' The outlet area is recomputed with the same millimetre-to-square-metre sum as
                ' the outlet row, so both rows show the same two-decimal figure. The band cells
                ' come from OutletType.
                soundTable.Rows.Add(AddRow(New Object() {String.Format(lblOutletSize.Text, (myFan.SoundDesign.OutletWidthMM / 1000 * (myFan.SoundDesign.OutletHeightMM / 1000)).ToString("f2")), _
                                                         .OutletType(0).ToString("f2"), _
                                                         .OutletType(1).ToString("f2"), _
                                                         .OutletType(2).ToString("f2"), _
                                                         .OutletType(3).ToString("f2"), _
                                                         .OutletType(4).ToString("f2"), _
                                                         .OutletType(5).ToString("f2"), _
                                                         .OutletType(6).ToString("f2"), _
                                                         .OutletType(7).ToString("f2")}))
                soundTable.Rows.Add(AddRow(New Object() {lblDirectSPL.Text, _
                                                         .DirectSPL(0).ToString("f2"), _
                                                         .DirectSPL(1).ToString("f2"), _
                                                         .DirectSPL(2).ToString("f2"), _
                                                         .DirectSPL(3).ToString("f2"), _
                                                         .DirectSPL(4).ToString("f2"), _
                                                         .DirectSPL(5).ToString("f2"), _
                                                         .DirectSPL(6).ToString("f2"), _
                                                         .DirectSPL(7).ToString("f2")}))
                ' Resultant SPL is printed as the calculations hold it; this method does not
                ' combine the direct and reverberant rows above.
                soundTable.Rows.Add(AddRow(New Object() {lblResultantSPL.Text, _
                                                         .ResultantSPL(0).ToString("f2"), _
                                                         .ResultantSPL(1).ToString("f2"), _
                                                         .ResultantSPL(2).ToString("f2"), _
                                                         .ResultantSPL(3).ToString("f2"), _
                                                         .ResultantSPL(4).ToString("f2"), _
                                                         .ResultantSPL(5).ToString("f2"), _
                                                         .ResultantSPL(6).ToString("f2"), _
                                                         .ResultantSPL(7).ToString("f2")}))
                ' Required levels come from SoundDesign rather than Calculations, and the rating
                ' criterion fills the caption through its default ToString.
                soundTable.Rows.Add(AddRow(New Object() {String.Format(lblRequiredNoise.Text, myFan.SoundDesign.RequiredNoiseRatingCriteria), _
                                                         myFan.SoundDesign.RequireddB(0).ToString("f2"), _
                                                         myFan.SoundDesign.RequireddB(1).ToString("f2"), _
                                                         myFan.SoundDesign.RequireddB(2).ToString("f2"), _
                                                         myFan.SoundDesign.RequireddB(3).ToString("f2"), _
                                                         myFan.SoundDesign.RequireddB(4).ToString("f2"), _
                                                         myFan.SoundDesign.RequireddB(5).ToString("f2"), _
                                                         myFan.SoundDesign.RequireddB(6).ToString("f2"), _
                                                         myFan.SoundDesign.RequireddB(7).ToString("f2")}))
                ' The last row of the sound table holds the per-band treatment figures, read from
                ' the calculations and only formatted here.
                soundTable.Rows.Add(AddRow(New Object() {lblAdditionalTreatmentRequired.Text, _
                                                         .TreatmentRequired(0).ToString("f2"), _
                                                         .TreatmentRequired(1).ToString("f2"), _
                                                         .TreatmentRequired(2).ToString("f2"), _
                                                         .TreatmentRequired(3).ToString("f2"), _
                                                         .TreatmentRequired(4).ToString("f2"), _
                                                         .TreatmentRequired(5).ToString("f2"), _
                                                         .TreatmentRequired(6).ToString("f2"), _
                                                         .TreatmentRequired(7).ToString("f2")}))
            End With

            '2.
            attenutatorTable.Rows.Clear()
            ' The attenuator header is built whether or not an attenuator is active, just after
            ' the table is cleared so reprints do not stack rows. Its widths, 70 + 130 + 5 × 50 +
            ' 8 × 30 = 690, equal the table width set at the end.
            oRow = New DevExpress.XtraReports.UI.XRTableRow
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = lblModule.Text, .WidthF = 70})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = lblType.Text, .WidthF = 130})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = lblLength.Text, .WidthF = 50})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = lblWidth.Text, .WidthF = 50})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = lblHeight.Text, .WidthF = 50})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = lblVel.Text, .WidthF = 50})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = lblLoss.Text, .WidthF = 50})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "63", .WidthF = 30})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "125", .WidthF = 30})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "250", .WidthF = 30})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "500", .WidthF = 30})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "1k", .WidthF = 30})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "2k", .WidthF = 30})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "4k", .WidthF = 30})
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = "8k", .WidthF = 30})
            attenutatorTable.Rows.Add(oRow)

            ' Only an active attenuator gets a data row; with none, the table prints its header
            ' alone.
            If myFan.SoundDesign.Attenuators.ActiveAttenuator Is Nothing = False Then
                oRow = New DevExpress.XtraReports.UI.XRTableRow
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.ModuleStr, .WidthF = 70})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.TypeStr, .WidthF = 130})
                ' Numeric properties are assigned to Text directly and turned into strings by VB's
                ' implicit conversion, so they print without rounding or fixed decimals.
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Length, .WidthF = 50})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Width, .WidthF = 50})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Height, .WidthF = 50})
                ' Velocity is the one attenuator value rounded before printing, to two decimals,
                ' so 3.14159 shows as 3.14.
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = Math.Round(myFan.SoundDesign.Attenuators.ActiveAttenuator.Velocity, 2), .WidthF = 50})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.PressureLoss, .WidthF = 50})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Attenuation63Hz, .WidthF = 30})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Attenuation125Hz, .WidthF = 30})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Attenuation250Hz, .WidthF = 30})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Attenuation500Hz, .WidthF = 30})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Attenuation1000Hz, .WidthF = 30})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Attenuation2000Hz, .WidthF = 30})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Attenuation4000Hz, .WidthF = 30})
                oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = myFan.SoundDesign.Attenuators.ActiveAttenuator.Attenuation8000Hz, .WidthF = 30})
                attenutatorTable.Rows.Add(oRow)
            End If

            ' Width and font are set on both tables after their rows are in. Each table is then
            ' 690 wide, equal to the sum of its column widths, and prints in Arial 8.25 whatever
            ' the designer gave it.
            soundTable.WidthF = 690
            soundTable.Font = New System.Drawing.Font("Arial", 8.25!)
            attenutatorTable.WidthF = 690
            attenutatorTable.Font = New System.Drawing.Font("Arial", 8.25!)

        End If
    End Sub

    ''' <summary>
    ''' Turns one value array into a table row. Cell 0 is the KEY_WIDTH wide key column and every
    ''' later cell is VALUES_WIDTH wide. Values are printed with plain ToString, so callers format
    ''' or round first. An element set to Nothing throws at ToString.
    ''' </summary>
    Private Function AddRow(ByVal values() As Object) As DevExpress.XtraReports.UI.XRTableRow

        Dim oRow As New DevExpress.XtraReports.UI.XRTableRow
        ' Cell width depends only on position: index 0 is the key column and every other index is
        ' a band column. The usual nine-element array gives 290 + 8 × 50 = 690, and a shorter
        ' array gives a narrower row.
        For i As Integer = 0 To values.Length - 1
            Dim cellWidth As Single
            If i = 0 Then
                cellWidth = KEY_WIDTH
            Else
                cellWidth = VALUES_WIDTH
            End If
            ' Text is each element's own ToString. For the Double values from the duct rows that
            ' follows the current culture, so the negated corrections print with the locale's
            ' decimal separator.
            oRow.Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.Text = values(i).ToString, .WidthF = cellWidth})
        Next
        Return oRow
    End Function

#End Region
End Class
