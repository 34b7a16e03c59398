' Lays out a printed fan selection summary report from a Project. PopulateProject copies the
' project's header details into fixed cells. PopulateFans builds one table per fan below the
' existing Detail-band controls. It sizes each column from the matching header cell so the rows
' line up under the header. Both methods read myProject, so build the report with the Project
' constructor before calling them.
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Public Class rptSummary

    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Passes the project to the base report constructor. PopulateFans and PopulateProject later
    ''' read the project through myProject.
    ''' </summary>
    Public Sub New(ByVal Project As Project)
        MyBase.New(Project)

        InitializeComponent()

    End Sub

#Region " Class Members "

    Public TotalPrice As String

#End Region

#Region " Class Methods "

    ''' <summary>
    ''' Builds one single-row table per fan and appends it to the Detail band. Every item in the
    ''' project must be an RALVOTROFan, or the loop throws. Calling this again appends a second set of
    ''' rows.
    ''' </summary>
    Public Sub PopulateFans()

        'Loop into selections
        For Each fan As RALVOTROFan In myProject.Items

            Dim tblRow As New XRTableRow, tblCell As New XRTableCell
            ' tblWidth adds up the width of each cell as it is added. tblHeight takes the single
            ' row's height, and both feed the table size at the end.
            Dim tblGrid As New XRTable, tblWidth As Integer = 0, tblHeight As Integer = 0
            Dim info As RALVOTROSelectionInformation = fan.SelectionInformation

            ' BeginInit and EndInit bracket the table so its cells and size are set as one batch
            ' before it joins the band.
            tblGrid.BeginInit()
            tblGrid.Width = tblSummaryGrid.WidthF

            tblCell.Text = fan.Reference
            ' Every cell copies its width from the matching header cell, so the columns line up
            ' with the header grid, and uses a fixed height of 10.
            tblCell.Size = New Drawing.Size(cellGridReference.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell

            ' Quantity, like the rounded numbers below, becomes the cell text through implicit
            ' conversion to String.
            tblCell.Text = fan.Quantity
            tblCell.Size = New Drawing.Size(cellGridQty.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell
            tblCell.Text = fan.FullDescription
            tblCell.Size = New Drawing.Size(cellGridModel.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell
            tblCell.Text = fan.Diameter
            tblCell.Size = New Drawing.Size(cellGridDiameter.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)

            tblCell = New XRTableCell
            ' Converts the volume from the selection's own unit and volume type to actual m³/s at
            ' the selection's conditions, so every row shows the same unit whatever unit was
            ' entered.
            tblCell.Text = Conversion.VolumeToString(Conversion.ChangeVolumeUnit(fan.SelectionVolume, info.VolumeUnit, Constants.VolumeUnit.vuM3S, info.VolumeType, Constants.VolumeType.vtActual, info.Conditions))
            tblCell.Size = New Drawing.Size(cellGridVolume.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell
            ' Both pressures go from the selection's pressure unit to Pa, and velocity and power
            ' below go to m/s and kW, the latter with up to 3 decimals.
            tblCell.Text = Conversion.PressureToString(Conversion.ChangePressureUnit(fan.SelectionTotalPressure, info.PressureUnit, Constants.PressureUnit.puPa))
            tblCell.Size = New Drawing.Size(cellGridTotalPressure.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell
            tblCell.Text = Conversion.PressureToString(Conversion.ChangePressureUnit(fan.SelectionStaticPressure, info.PressureUnit, Constants.PressureUnit.puPa))
            tblCell.Size = New Drawing.Size(cellGridStaticPressure.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell
            tblCell.Text = Conversion.VelocityToString(Conversion.ChangeVelocityUnit(fan.SelectionVelocity, info.VelocityUnit, Constants.VelocityUnit.vuMS))
            tblCell.Size = New Drawing.Size(cellGridVelocity.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell
            tblCell.Text = Conversion.PowerToString(Conversion.ChangePowerUnit(fan.SelectionPower, info.PowerUnit, Constants.PowerUnit.pukW), MaxDecimalPlaces:=3)
            tblCell.Size = New Drawing.Size(cellGridAbsorbedPower.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell
            ' Efficiencies are rounded to one decimal place, so 72.46 prints as 72.5.
            tblCell.Text = Math.Round(fan.SelectionTotalEfficiency, 1)
            tblCell.Size = New Drawing.Size(cellGridTotalEff.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell
            tblCell.Text = Math.Round(fan.SelectionStaticEfficiency, 1)
            tblCell.Size = New Drawing.Size(cellGridStaticEff.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)


            tblCell = New XRTableCell
            ' Overall inlet sound power in dB(A), rounded to a whole number, or "-" when the fan
            ' has no inlet spectrum.
            tblCell.Text = If(fan.InletSpectrum IsNot Nothing, Math.Round(fan.InletSpectrum.Overall(Constants.SoundUnit.dBA)), "-")
            tblCell.Size = New Drawing.Size(cellGridLw.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            ' This rewrites the shared Lp header text on each pass. The header therefore shows the
            ' distance of the last fan in the loop that has an inlet spectrum.
            If fan.InletSpectrum IsNot Nothing Then
                cellGridLp.Text = "Lp dB(A) @ " & fan.InletSpectrum.Distance & Conversion.DistanceUnitToString(fan.InletSpectrum.DistanceUnit)
            End If
            tblCell = New XRTableCell
            tblCell.Text = If(fan.InletSpectrum IsNot Nothing, Math.Round(fan.InletSpectrum.Overall(Constants.SoundUnit.SoundPressureLpA)), "-")
            tblCell.Size = New Drawing.Size(cellGridLp.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)
            tblCell = New XRTableCell
            tblCell.Text = Math.Round(fan.SelectionSpeed)
            tblCell.Size = New Drawing.Size(cellGridSpeed.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblCell.TextAlignment = TextAlignment.MiddleLeft
            tblRow.Cells.Add(tblCell)

            tblCell = New XRTableCell

            If fan.Motors.ActiveMotor IsNot Nothing Then
                Dim motor As RALVOTROMotor = fan.Motors.ActiveMotor
                ' Prints the motor description followed by rated power/poles/minimum
                ' voltage/phase/hertz. A fan with no active motor shows "-".
                tblCell.Text = String.Format("{0} {1}/{2}/{3}/{4}/{5}", motor.Description, Conversion.PowerToString(motor.RatedPower, MaxDecimalPlaces:=3), motor.Poles, motor.MinimumVoltage, motor.Phase, motor.Hertz)
            Else
                tblCell.Text = "-"
            End If
            tblCell.Size = New Drawing.Size(cellGridMotor.SizeF.Width, 10)
            tblWidth += tblCell.Width
            tblRow.Cells.Add(tblCell)
            tblHeight += tblRow.Height
            tblGrid.Rows.Add(tblRow)

            ' KeepTogether stops a fan's table from splitting across a page break.
            tblGrid.KeepTogether = True

            tblGrid.Font = New Drawing.Font("Arial", 7, Drawing.FontStyle.Regular)
            tblGrid.Left = 6
            ' Places the table 10 units below the bottom of the last control in the Detail band,
            ' so the tables stack in project order. For example, a last control at Top 40 with
            ' Height 20 gives a Top of 70. The band must already hold at least one control, or the
            ' index -1 throws.
            tblGrid.Top = Bands("Detail").Controls(Bands("Detail").Controls.Count - 1).Height + Bands("Detail").Controls(Bands("Detail").Controls.Count - 1).Top + 10
            ' The table has a single row, so dividing by the row count leaves tblWidth as the sum
            ' of all 15 cell widths. That sum then replaces the width set from tblSummaryGrid.
            tblWidth = CInt(tblWidth / tblGrid.Rows.Count)
            tblGrid.Size = New Drawing.Size(tblWidth, tblHeight)

            tblGrid.EndInit()
            Bands("Detail").Controls.Add(tblGrid)

        Next

    End Sub

    ''' <summary>
    ''' Fills the project header cells straight from myProject's fields, with no formatting.
    ''' Non-string values such as ProjectDate become text through implicit conversion.
    ''' </summary>
    Public Sub PopulateProject()


        celProjectNameValue.Text = myProject.Name
        celProjectQuoteValue.Text = myProject.QuoteNumber
        celProjectDateValue.Text = myProject.ProjectDate
        celProjectContactValue.Text = myProject.Contact
        celProjectCompanyValue.Text = myProject.Company
        celProjectAddressValue.Text = myProject.Address
        celProjectTelephoneValue.Text = myProject.Telephone
        celProjectFaxValue.Text = myProject.Fax
        celProjectEmailValue.Text = myProject.Email
        celProjectNotesValue.Text = myProject.Notes

    End Sub

#End Region

End Class
