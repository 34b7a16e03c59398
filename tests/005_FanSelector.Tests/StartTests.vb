Imports System.Reflection
Imports Xunit

''' <summary>
''' The start (J1): the splash screen, then the main window with its version caption and the
''' product groups of the shipped data by category.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsSplashThenMainWindowWithVersionsAndProductGroups()
        ' The application model names the splash screen and the main form.
        Dim app As New Global.FanSelector.My.MyApplication
        GetType(Global.FanSelector.My.MyApplication).GetMethod("OnCreateSplashScreen", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim splash As splSolerPalau = Assert.IsType(Of splSolerPalau)(app.SplashScreen)
        splash.Show()
        Application.DoEvents()
        Assert.Equal("Version " & GetType(frmMain).Assembly.GetName().Version.ToString(), splash.lblVersion.Text)
        splash.Close()
        GetType(Global.FanSelector.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Assert.IsType(Of frmMain)(GetType(Global.FanSelector.My.MyApplication).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app, Nothing))

        Dim main As frmMain = Program.Start()
        ' Program version 1.0.0.0 and the version row of the shipped database.
        Dim databaseVersion As String
        Using adapter As New Drabetec.Cheetah2.ObnoNia.dbRALVOTROTableAdapters.tVersionTableAdapter
            databaseVersion = adapter.GetVersion()
        End Using
        Assert.False(String.IsNullOrEmpty(databaseVersion))
        Assert.Equal("Version: 1.0.0.0 (Database: " & databaseVersion & ") (N&&V)", main.lblVersion.Caption)

        ' The product groups open inside the main window: one label per category, one button per
        ' group, in the shipped order.
        Dim products As frmFanSizingProducts = Program.Forms.frmFanSizingProducts
        Assert.Same(main, products.MdiParent)
        Assert.Equal({"Centrifugal fans", "Axial fans"}, products.pnlFanGroupCategory.Controls.Cast(Of Control)().Select(Function(c) c.Text).ToArray())
        Dim rows As Control() = products.pnlFanGroups.Controls.Cast(Of Control)().ToArray()
        Assert.Equal({"BDB", "FDA"}, rows(0).Controls.Cast(Of Control)().Select(Function(c) c.Text).ToArray())
        Assert.Equal({"ANA"}, rows(1).Controls.Cast(Of Control)().Select(Function(c) c.Text).ToArray())
        Assert.Equal("BDB;CENT;1", rows(0).Controls(0).Tag)

        ' Without a licence, the menu shows what the licence's defaults allow.
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, main.btnDuctCalculation.Visibility)
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, main.btnSystemBalance.Visibility)
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, main.btnProjects.Visibility)
    End Sub

End Class
