Imports System.IO
Imports Drabetec.Cheetah2.Licence
Imports Xunit

''' <summary>
''' The licence dialog (J18), reached from Configuration: it shows this machine's id, copies it,
''' imports a licence file and reports it invalid; without a valid licence every key keeps its
''' default.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub DialogShowsAndCopiesTheMachineIdAndRefusesAnUnsignedLicence()
        Dim main As frmMain = Program.Start()
        Dim configuration As frmConfiguration = ConfigurationTests.OpenConfiguration()
        Assert.Equal("Invalid licence key", configuration.lblLicenceStatus.Text)
        ' A licence file for this product and this machine that grants everything, but that the
        ' issuer never signed.
        Dim file As String = Path.Combine(Path.GetTempPath(), "fan-" & Guid.NewGuid().ToString("N") & ".lic")
        IO.File.WriteAllText(file, "<Licence Product=""00000000-0000-0000-0000-000000000000"" Machine=""" & main.Licence.MachineID() & """ Id=""1"">" &
                             "<Entry Name=""AllowDuctCalculator"" Value=""True""/><Entry Name=""WebupdateProfile"" Value=""FULL""/>" &
                             "<Signature>AAAA</Signature></Licence>")
        Dim copy As String = Path.Combine(Program.Folder, "licence.lic")
        Dim shownId As String = Nothing
        Dim modals As New Program.Modals
        modals.Files.Enqueue(file)
        modals.Dialogs.Enqueue(Sub(dialog)
                                   Dim licenceKey As frmLicenceKey = DirectCast(dialog, frmLicenceKey)
                                   shownId = licenceKey.txtMachineID.Text
                                   licenceKey.btnMachineIDCopy.PerformClick()
                                   licenceKey.btnLicence.PerformClick()
                                   licenceKey.lblCancel.PerformClick()
                               End Sub)
        Try
            modals.Run(Sub() configuration.btnChangeLicence.PerformClick())

            Assert.Matches("^[0-9A-F]{4}-[0-9A-F]{4}-[0-9A-F]{4}-[0-9A-F]{4}$", shownId)
            Assert.Equal(main.Licence.MachineID(), shownId)
            Assert.Equal(shownId, Clipboard.GetText())
            Assert.Equal({"Your Unique Code has been copied to the clipboard.", "Not Valid"}, modals.Messages)
            ' The file is kept as the code does (settings and licence.lic), but it does not count.
            Assert.True(IO.File.Exists(copy))
            Assert.Contains("AllowDuctCalculator", Program.Settings.LF_Licence)
            Assert.False(main.Licence.IsValid(Nothing))
            Assert.False(main.Licence("AllowDuctCalculator").AsBoolean(False))
            Assert.Equal("", main.Licence("WebupdateProfile").AsString(""))
            ' A licence read at the next start from the settings is refused the same way.
            Dim nextStart As New LicenceFile("00000000-0000-0000-0000-000000000000")
            Assert.False(nextStart.IsValid(Nothing))
            Assert.Equal(1, nextStart("LicenceLevel").AsInteger(1))
        Finally
            configuration.btnClose.PerformClick()
            IO.File.Delete(file)
            IO.File.Delete(copy)
            Program.Settings.LF_Licence = ""
            Program.Settings.Save()
        End Try
    End Sub

End Class
