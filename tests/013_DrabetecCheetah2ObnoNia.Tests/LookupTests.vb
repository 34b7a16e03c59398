Imports System.IO
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Drabetec.Cheetah2.ObnoNia.dbRALVOTROTableAdapters
Imports Xunit

''' <summary>
''' DatabaseFile.Prepare is tested against an empty folder, so it has to build the database file
''' before it can return a working connection string.
''' </summary>
Public Class DatabaseFileTests
    ' The program's own setting (Jet provider, password, |DataDirectory|\Data\...) names the file;
    ' the file is made from the scripts the first time the string is asked for.
    <Fact>
    Public Sub TheDatabaseIsMadeFromTheScriptsWhenMissing()
        ' A fresh, uniquely named temporary path means the data file cannot exist yet, so the
        ' creation path runs.
        Dim folder As String = NewFolder()
        ' The |DataDirectory| token in the connection string resolves against this AppDomain
        ' value, so the file lands under the new folder.
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Try
            Dim connection As String = DatabaseFile.Prepare("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\Data\ralvotro.dat;Persist Security Info=True;Jet OLEDB:Database Password=x;")
            Dim file As String = Path.Combine(folder, "Data", "ralvotro.dat")
            Assert.True(System.IO.File.Exists(file))
            ' Only the expanded file path and the SQLite version survive the rewrite; the Jet
            ' provider, the password and Persist Security Info are all dropped.
            Assert.Equal("Data Source=" & file & ";Version=3;", connection)
            Using db As New Mono.Data.Sqlite.SqliteConnection(connection), command As New Mono.Data.Sqlite.SqliteCommand("SELECT fVersion FROM tVersion", db)
                db.Open()
                ' Reading the version row through a plain SQLite connection shows that the scripts
                ' ran, not just that an empty file was created.
                Assert.Equal("2.4.1", command.ExecuteScalar())
            End Using
        Finally
            ' The value is cleared even when an assertion fails, so later tests in the process
            ' don't resolve |DataDirectory| to this temporary folder.
            AppDomain.CurrentDomain.SetData("DataDirectory", Nothing)
        End Try
    End Sub
End Class

Public Class LookupTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor runs before every test;
    ''' TestDatabase.Use sets the shared override connection string only while it is still empty, so
    ''' every test in the run reads the same database file.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    ' Unit ids are 009's enum values, in the table's order, visible units only.
    <Fact>
    Public Sub UnitsByTypeCarryTheEnumValues()
        Using ta As New tUnitsTableAdapter
            Dim dt As dbRALVOTRO.tUnitsDataTable = ta.GetDataByUnitType("VOLUME")
            ' The rows come back in the table's order, so index 2 is "l/s" and its id must equal
            ' the vuLS enum value.
            Assert.Equal({"m³/s", "m³/h", "l/s", "cfm"}, dt.Select(Function(r) r.fUnitText).ToArray())
            Assert.Equal(CShort(Constants.VolumeUnit.vuLS), dt(2).fUnitId)
            Assert.Equal(CShort(Constants.PressureUnit.puMMwg), ta.GetDataByUnitType("PRESSURE")(1).fUnitId)
        End Using
    End Sub

    <Fact>
    Public Sub VersionBrandsAndLanguages()
        Using ta As New tVersionTableAdapter
            Assert.Equal("2.4.1", ta.GetVersion())
        End Using
        Using ta As New vMotorBrandsTableAdapter
            Assert.Equal({"AC Motor", "Premium Motor"}, ta.GetData().Select(Function(r) r.fBrand).ToArray())
        End Using
        Using ta As New tLexiconLanguageTableAdapter, dt As New dbRALVOTRO.tLexiconLanguageDataTable
            ta.Fill(dt)
            Assert.Equal(3, dt.Count)
            ' FindByfLanguageKey looks the row up by its key column, so this test does not depend
            ' on the row's position.
            Assert.Equal("gb.png", dt.FindByfLanguageKey(1).fFlag)
        End Using
    End Sub

    ' Specific speed 100 with flow 0.3 and pressure 0.4 falls in both ranges; 300 only in the axial.
    <Fact>
    Public Sub FanTypesByParametersAndSizesFromArea()
        Using ta As New tFanTypeSelectionTableAdapter, dt As New dbRALVOTRO.tFanTypeSelectionDataTable
            ' Each of the three quantities is passed twice, with both values equal, so the query
            ' is checked at a single point.
            ta.FillByParameters(dt, 80, 80, 0.3, 0.3, 0.4, 0.4)
            Assert.Equal({"CENT", "AXIAL"}, dt.Select(Function(r) r.fFanType).ToArray())
            ' The same DataTable is filled again; a typed adapter clears it before each fill by
            ' default, so only the rows from this call remain.
            ta.FillByParameters(dt, 300, 300, 0.3, 0.3, 0.4, 0.4)
            Assert.Equal({"AXIAL"}, dt.Select(Function(r) r.fFanType).ToArray())
        End Using
        ' Outlet areas: SISW BDB400 0.16, ANA500 0.196, BDB500 0.25 m²; DIDW FDA400 0.176, FDA500
        ' 0.275, BDB630 0.397 m².
        Using ta As New QueriesTableAdapter
            ' The expected sizes fit the smallest listed area that is at or above the asked area:
            ' 0.2 m² passes ANA500's 0.196 and reaches BDB500's 0.25.
            Assert.Equal(500, ta.CalculateFanSizeFromAreaSISW(0.2))
            ' 0.3 m² is above FDA500's 0.275, so the answer is BDB630 at 0.397 and not the nearer
            ' FDA500.
            Assert.Equal(630, ta.CalculateFanSizeFromAreaDIDW(0.3))
            ' 5 m² is above every listed area, and the query then returns 0 rather than a size.
            Assert.Equal(0, ta.CalculateFanSizeFromAreaDIDW(5))
        End Using
    End Sub
End Class

Public Class FanGroupTests
    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub GroupsByCategoryTypeAndLicence()
        Using ta As New tFanGroupsTableAdapter, dt As New dbRALVOTRO.tFanGroupsDataTable
            ta.FillByCategory(dt, 1, "CENT", 0, 1)
            Assert.Equal({"BDB", "FDA"}, dt.Select(Function(r) r.fFanGroupId).ToArray())
            Assert.True(dt(0).fSingleScroll)
            Assert.False(dt(1).fSingleFrame)
            ' A licence level below the groups' level shows none.
            ta.FillByCategory(dt, 1, "CENT", 0, 0)
            ' The table is cleared before the fill, so zero here means the query matched nothing,
            ' not that rows were lost.
            Assert.Equal(0, dt.Count)
            ta.FillByFanType(dt, "AXIAL", 0, 1)
            Assert.Equal("ANA", dt(0).fFanGroupId)
            ta.FillByFanGroupCategory(dt, 2, 0, 1)
            Assert.Equal(1, dt.Count)
            ' FillByDesign takes no licence arguments and returns both centrifugal groups.
            ta.FillByDesign(dt, "CENT")
            Assert.Equal(2, dt.Count)
        End Using
        Using ta As New tFanGroupCategoryTableAdapter, dt As New dbRALVOTRO.tFanGroupCategoryDataTable
            ta.Fill(dt)
            Assert.Equal({"Centrifugal fans", "Axial fans"}, dt.Select(Function(r) r.fFanGroupCategory).ToArray())
        End Using
    End Sub
End Class

Public Class SystemBalanceLookupTests
    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub SizesOfAGroupAndStylesOfAModel()
        Using ta As New DistinctFanSizeTableAdapter, dt As New dbRALVOTRO.DistinctFanSizeDataTable
            ta.Fill(dt, "BDB")
            Assert.Equal({400S, 500S, 630S, 800S}, dt.Select(Function(r) r.fFanSize).ToArray())
        End Using
        Using ta As New DistinctFanStylesTableAdapter
            Dim dt As dbRALVOTRO.DistinctFanStylesDataTable = ta.GetDataByFanTestId("BDB500")
            Assert.Equal({"S1", "S2", "S3"}, dt.Select(Function(r) r.fFanStyle).ToArray())
            ' BDB500 runs to 2600 rpm in style S3, 0.62 of that (1612) in S1.
            Assert.Equal(1612S, dt(0).fMaxSpeed)
            Assert.Equal(2600S, dt(2).fMaxSpeed)
            Assert.Equal(200, dt(0).fMinSpeed)
        End Using
    End Sub
End Class

Public Class SoundDesignLookupTests
    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub DuctTypesCriteriaOutletsAndCorrections()
        Using ta As New tDuctTypeTableAdapter
            Assert.Equal(2, ta.GetData().Count)
        End Using
        Using ta As New tSubDuctTypeTableAdapter
            ' Bends have no length, which is why the first sub type reports that a length is not
            ' allowed.
            Dim dt As dbRALVOTRO.tSubDuctTypeDataTable = ta.GetDataByDuctType(Constants.DuctType._90DegreeBend)
            Assert.Equal(5, dt.Count)
            Assert.Equal(CInt(Constants.SubDuctType.MitreBend_LinedAfter), dt(0).fSubDuctTypeId)
            Assert.False(dt(0).fLengthAllowed)
        End Using
        Using ta As New tNoiseRatingCriterionTableAdapter
            ' FindByfRating uses the rating text as the key, so "NR35" picks its row directly.
            Dim nr As dbRALVOTRO.tNoiseRatingCriterionRow = ta.GetData().FindByfRating("NR35")
            ' NR curves: 63 Hz 55.4 + 0.681·35 = 79.2, 1 kHz 4.8 + 0.974·35 = 38.9.
            Assert.Equal(79, nr.f63)
            Assert.Equal(39, nr.f1k)
        End Using
        Using ta As New tOutletTypeTableAdapter
            Assert.Equal(CInt(Constants.OutletType.InFreeSpace), ta.GetData()(0).fOutletTypeId)
        End Using
        Using ta As New tSoundDesignDuctCorrectionsTableAdapter
            ' A 500 mm rectangular duct: 0.15 dB/m at 1 kHz, per mm of length.
            Dim dt As dbRALVOTRO.tSoundDesignDuctCorrectionsDataTable = ta.GetDataByDuctSection(Constants.DuctType.UnlinedStaightDuct, Constants.SubDuctType.Rectangular, 500)
            Assert.Equal(1, dt.Count)
            ' 0.15 dB/m divided by 1000 gives 0.00015 dB per mm, checked to six decimal places.
            Assert.Equal(0.00015, dt(0).f1000, 6)
            ' A 2500 mm width has no matching row, so the result is an empty table rather than an
            ' error.
            Assert.Equal(0, ta.GetDataByDuctSection(Constants.DuctType.UnlinedStaightDuct, Constants.SubDuctType.Rectangular, 2500).Count)
        End Using
    End Sub
End Class

Public Class DrawingTests
    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub DrawingAndDimensionsByCriteria()
        Using ta As New tDrawingTableAdapter, dt As New dbRALVOTRO.tDrawingDataTable
            ta.FillByCriteria(dt, "BDB", "S2", 500, "CW90", "Z", "SET")
            Assert.Equal("bdb-cw90-z.wmf", dt(0).fDrawing)
        End Using
        Using ta As New tDimensionsTableAdapter, dt As New dbRALVOTRO.tDimensionsDataTable
            ta.FillByCriteria(dt, "S2", 500, 112, "W", "-", "BDB-500", 90, "SET")
            ' The keys come back in this order, so index 2 is "$H".
            Assert.Equal({"$A", "$B", "$H"}, dt.Select(Function(r) r.fKey).ToArray())
            ' H is 1.1 × size plus the frame for position W: 550 + 112.
            Assert.Equal("662", dt(2).fValue)
        End Using
    End Sub
End Class
