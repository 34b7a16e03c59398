Imports System.IO
Imports Xunit

''' <summary>
''' The duct calculation launcher (J15), from behind the licence's AllowDuctCalculator gate: it
''' starts the calculator installed beside the program, else says it is not installed.
''' </summary>
Public Class DuctCalculationTests

    <Fact>
    Public Sub LauncherStartsTheInstalledCalculatorElseSaysItIsMissing()
        Dim main As frmMain = Program.Start()
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, main.btnDuctCalculation.Visibility)
        Dim folder As String = Path.Combine(Program.Folder, "PressureLoss")
        Dim modals As New Program.Modals
        modals.Run(Sub() main.btnDuctCalculation.PerformClick())
        Assert.Equal({"Garverel Duct Calculator is not installed, please install"}, modals.Messages)

        ' A calculator that leaves a mark when it runs.
        Directory.CreateDirectory(folder)
        Dim marker As String = Path.Combine(folder, "started")
        Try
            File.WriteAllText(Path.Combine(folder, "PressureLosses.exe"), "#!/bin/sh" & vbLf & "touch """ & marker & """" & vbLf)
            Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(folder, "PressureLosses.exe") & """").WaitForExit()
            modals = New Program.Modals
            modals.Run(Sub() main.btnDuctCalculation.PerformClick())
            Assert.Empty(modals.Messages)
            Program.Pump(Function() File.Exists(marker))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
