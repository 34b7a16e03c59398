Imports System.IO
Imports System.Text
Imports Xunit

''' <summary>
''' The collection file layer and the search over the shipped sample collection (data\MZFan.*.sql):
''' 7 products, 6 of them checked for customers; tests of NVA-300-4E serve NVA-300-4D (its base type).
''' </summary>
Public Class CollectionTests
    Implements IDisposable

    Private ReadOnly m_Dir As String = Path.Combine(Path.GetTempPath(), "PrilaRenTest" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Err As New StringBuilder(4000)
    Private ReadOnly m_Out As New StringBuilder(4000)

    Public Sub New()
        ' A fresh collection built from the shipped scripts, as at a first start.
        ProgramTests.CopyScripts(m_Dir)
        Assert.Equal(0, Class_MZProduct.SET_DBPATHNAME(Path.Combine(m_Dir, "MZFan.db"), m_Err))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Class_MZProduct.SET_DBPATHNAME(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "MZFan.db"), m_Err)
        Directory.Delete(m_Dir, True)
    End Sub

    Private Function Search(ByVal Request As String) As String
        Assert.True(Class_MZProduct.SEARCH_PRODUCTS(Request, m_Out, m_Err) >= 0, m_Err.ToString())
        Return m_Out.ToString()
    End Function

    <Fact>
    Public Sub MissingCollectionIsBuiltFromItsScriptsAndCounted()
        Dim p As New Class_MZProduct
        Assert.True(File.Exists(Path.Combine(m_Dir, "MZFan.db")))
        Assert.Equal(7, p.GetProductsCount(False))
        Assert.Equal(6, p.GetProductsCount(True))
        Assert.Equal("DB-2026-12-01", p.GetDBSerialNo())
        Assert.Equal(7, Class_MZProduct.GET_PRODUCT_TYPE(m_Out, m_Err, 2))
        Assert.Contains("6:EC plug fan", m_Out.ToString().Split(";"c))
        Assert.Equal(20, Class_MZProduct.GET_PHASE_TYPE(m_Out, m_Err, 2))
        Assert.Equal("6#3#380#440#3~ 380-440V", m_Out.ToString().Split(";"c)(5))
    End Sub

    <Fact>
    Public Sub CollectionWithoutFileOrScriptsIsRefusedAndTheCurrentOneKept()
        Assert.Equal(-1, Class_MZProduct.SET_DBPATHNAME(Path.Combine(m_Dir, "none.db"), m_Err))
        Assert.Contains("none.db", m_Err.ToString())
        Class_MZProduct.GET_CURRENT_DBNAME(m_Out, m_Err)
        Assert.Equal(Path.Combine(m_Dir, "MZFan.db"), m_Out.ToString())
    End Sub

    <Fact>
    Public Sub SearchByCriteriaKeepsOnlyProductsMeetingEveryKey()
        ' Ordered by type, size and name; NVF-160-4E is too small, the EC fans are not AC.
        Assert.Equal("NVB-250-2E;NVA-300-4D;NVA-300-4E", Search("MotorType=AC#MinSize=250#MaxSize=300#"))
        Assert.Equal("NVP-400-EC;NVP-450-EC", Search("ProductType=6#AmbTempMax= 60#AmbTempMin= -25#IsChecked=1"))
        ' Only the unchecked prototype is forward curved.
        Assert.Equal("NVF-160-4E", Search("ProductType=4#"))
        Assert.Equal("", Search("ProductType=4#IsChecked=1"))
        Assert.Equal("NVP-450-EC", Search("Phase=6#ErP=2015#MaxNoise=80#"))
    End Sub

    <Fact>
    Public Sub SearchWithNoMatchListsNothing()
        Assert.Equal(0, Class_MZProduct.SEARCH_PRODUCTS("ProductType=3#", m_Out, m_Err))
        Assert.Equal("", m_Out.ToString())
        Assert.Equal(-1, Class_MZProduct.SEARCH_PRODUCTS("Colour=red#", m_Out, m_Err))
        Assert.Contains("Colour", m_Err.ToString())
    End Sub

    <Fact>
    Public Sub DutyPointSearchKeepsTheCurvesThroughTheToleranceBox()
        ' NVA-300-4E's curve passes (1000 m³/h, 95 Pa); NVA-300-4D uses the same test.
        Assert.Equal("NVA-300-4D;NVA-300-4E", Search("AirFlow=1000#StPressure=95#ToleranceUp=10#ToleranceDown=10#IsChecked=1"))
        ' 80 Pa at 1.2 kg/m³: the system curve meets it near 1080 m³/h and 93 Pa, above 88 Pa.
        Assert.Equal("", Search("AirFlow=1000#StPressure=80#ToleranceUp=10#ToleranceDown=10#IsChecked=1"))
        ' The same 80 Pa at 1.0 kg/m³ is sent as 80 x 1.2 / 1.0 = 96 Pa, inside the box.
        Assert.Equal("NVA-300-4D;NVA-300-4E", Search("AirFlow=1000#StPressure=96#ToleranceUp=10#ToleranceDown=10#IsChecked=1"))
        ' (1500 m³/h, 77 Pa) is a point of the total pressure curve (70 Pa static + 7 Pa dynamic);
        ' the static curve meets that system curve near 1462 m³/h and 72 Pa, outside 2 %.
        Assert.Equal("NVA-300-4D;NVA-300-4E", Search("AirFlow=1500#TotalPressure=77#ToleranceUp=2#ToleranceDown=2#"))
        Assert.Equal("", Search("AirFlow=1500#StPressure=77#ToleranceUp=2#ToleranceDown=2#"))
    End Sub

    <Fact>
    Public Sub ProductInfoAnswersTheAttributeAliasesInTheAskedOrder()
        Assert.Equal(1, Class_MZProduct.GET_PRODUCT_INFO("NVB-250-2E", "[Size][IPClass][OpMode][InletType][MotorType]", m_Out, m_Err))
        Assert.Equal("250#IP44#S1#1#AC", m_Out.ToString())
        Assert.Equal(0, Class_MZProduct.GET_PRODUCT_INFO("NO-SUCH", "[Size]", m_Out, m_Err))
    End Sub

    <Fact>
    Public Sub TestsOfTheBaseTypeServeAProductWithoutItsOwn()
        Assert.Equal(1, Class_MZProduct.GET_PRODUCT_TESTINFO("NVA-300-4D", m_Out, m_Err))
        Dim f() As String = m_Out.ToString().Split("#"c)
        Assert.Equal(30, f.Length)
        Assert.Equal("2026111501", f(0))
        Assert.Equal(0, Class_MZProduct.GET_PRODUCT_TESTINFO_NOBASE("NVA-300-4D", m_Out, m_Err))
        Assert.Equal(6, Class_MZProduct.GET_PRODUCT_TESTDATA("2026111501", m_Out, m_Err))
        Dim first() As String = m_Out.ToString().Split(";"c)(0).Split("#"c)
        Assert.Equal(40, first.Length)
        Assert.Equal("0", first(4))
        Assert.Equal("120", first(5))
    End Sub

    <Fact>
    Public Sub TestDataRowIsReadByItsIDWithItsOutletLevels()
        Dim row As Class_MZProduct.TestData
        Dim info As String = ""
        Assert.Equal(1, New Class_MZProduct().GetTestDataRowByID("202611150101", row, info))
        Assert.Equal(53.1, row.Lp_In.L_Octave.F63)
        Assert.Equal(55.1, row.Lp_Out.L_Octave.F63)
        Assert.Equal(63.7, row.Lp_Out.LA)
    End Sub

    <Fact>
    Public Sub ProductTestDataHoldsEveryPointOfEveryTest()
        Dim rows() As Class_MZProduct.TestData = Nothing
        Dim info As String = ""
        ' NVA-300-4E gets NVA-350-4E's test beside its own: 2 test IDs and 6 + 6 points.
        Assert.Equal(0, Class_MZProduct.EXEC_CMD(1, "update TestInfo set [ProductName]='NVA-300-4E' where [TestID]='2026111502'", m_Out, m_Err))
        Assert.Equal(14, New Class_MZProduct().GetProductTestDataByName("NVA-300-4E", 0, rows, info))
        Assert.Equal({0, 500, 1000, 1500, 1900, 2150}, rows.Where(Function(r) r.TestID = "2026111501").Select(Function(r) r.AirFlow))
        Assert.Equal(6, rows.Count(Function(r) r.TestID = "2026111502"))
    End Sub

    <Fact>
    Public Sub CommandsQueryWriteReadMemosAndMovePictures()
        Assert.Equal(0, Class_MZProduct.EXEC_CMD(1, "update FanInfo set [Memo]='note;1' where [ProductName]='NVA-300-4E'", m_Out, m_Err))
        Assert.Equal(1, Class_MZProduct.EXEC_CMD(3, "select [Memo] from FanInfo where [ProductName]='NVA-300-4E'", m_Out, m_Err))
        Assert.Equal("note;1", m_Out.ToString())
        Assert.Equal(3, Class_MZProduct.EXEC_CMD(0, "select [TypeID],[descript_EN] from WheelType", m_Out, m_Err))
        Assert.Equal("0#N/A;1#Forward curved impeller;2#Backward curved impeller", m_Out.ToString())
        ' A picture stored from a file (mode 2) comes back as a file (mode 4).
        Dim pic As String = Path.Combine(m_Dir, "in.bin")
        File.WriteAllBytes(pic, {1, 2, 3, 250})
        m_Out.Clear().Append(pic)
        Assert.Equal(0, Class_MZProduct.EXEC_CMD(2, "update FanPhotoLib set [PhotoData]=? where [PhotoID]=2", m_Out, m_Err))
        m_Out.Clear().Append("Photo2")
        Assert.Equal(1, Class_MZProduct.EXEC_CMD(4, "select [PhotoData] from FanPhotoLib where [PhotoID]=2", m_Out, m_Err))
        Assert.Equal(New Byte() {1, 2, 3, 250}, File.ReadAllBytes(m_Out.ToString()))
        Assert.Equal(-1, Class_MZProduct.EXEC_CMD(0, "select nothing from nowhere", m_Out, m_Err))
        Assert.NotEqual("", m_Err.ToString())
    End Sub
End Class
