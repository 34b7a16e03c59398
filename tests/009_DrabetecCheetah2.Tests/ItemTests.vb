Imports System.IO
Imports Drabetec.Cheetah2
Imports Mono.Data.Sqlite
Imports Xunit

Public Class HelpersTests
    <Fact>
    Public Sub DeepCloneCopiesTheWholeFan()
        Dim f = MakeFan()
        Dim c = CType(Helpers.Clone(f, True), Fan)
        Assert.NotSame(f.Curves(0), c.Curves(0))
        Assert.Equal(f.Curves(0).Pressure, c.Curves(0).Pressure)
        Assert.NotEqual(f.Guid, c.Guid)
        c.Curves(0).Pressure(0) = 1
        Assert.Equal(300, f.Curves(0).Pressure(0))
        Assert.Equal(f.Guid, CType(Helpers.Clone(f, False), Fan).Guid)
    End Sub

    ' Saved to a file (zipped) and read back into another fan: fields of every level, curves,
    ' nested lists, colours and the duty points come back (ActiveDutyPoint is XmlIgnore).
    <Fact>
    Public Sub XmlSaveAndLoadRoundTrip()
        Dim f = MakeFan()
        f.Description = "Test fan" : f.FanType = Constants.FanType.Centrifugal
        f.ChartOptions.ColorPower = Drawing.Color.FromArgb(1, 2, 3, 4)
        f.SelectionInformation.Conditions.OperatingTemperature = 40
        f.Accessories.UseKFactor = True
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".xml")
        Try
            Helpers.SerializeToFile(f, path, False, True)
            Assert.Throws(Of IOException)(Sub() Helpers.SerializeToFile(f, path))
            Dim g As New Fan
            Helpers.DeserializeFromPath(path, g, True)
            Assert.Equal("Test fan", g.Description)
            Assert.Equal(Constants.FanType.ftCentrifugal, g.FanType)
            Assert.Equal(f.Guid, g.Guid)
            Assert.Equal(1, g.Curves.Count)
            Assert.Equal({300.0, 600, 800, 900, 950, 980, 1000}, g.Curves(0).Pressure)
            Assert.Equal(Drawing.Color.FromArgb(1, 2, 3, 4).ToArgb, g.ChartOptions.ColorPower.ToArgb)
            Assert.Equal(40, g.SelectionInformation.Conditions.OperatingTemperature)
            Assert.Equal(2.5, g.SelectionInformation.Advanced.DutyPoints(0).Volume)
            Assert.True(g.Accessories.UseKFactor)
        Finally
            File.Delete(path)
        End Try
        Dim doc = Helpers.SerializeToXML(f)
        Dim h As New Fan
        Helpers.DeserializeFromString(doc.OuterXml, h)
        Assert.Equal(630, h.Diameter)
    End Sub
End Class

Public Class AccessoryTests
    ' Velocity polynomial 2 + 3v²: 2.5 m³/s through 0.5 m² is 5 m/s, 77 Pa; a constant 20 Pa adds
    ' on; a disabled accessory counts for nothing.
    <Fact>
    Public Sub PressureLossOfTheEnabledAccessories()
        Dim a As New Accessories
        a.Add(New Accessory With {.KFactor = {2, 0, 3}})
        a.Add(New Accessory With {.KFactorType = Constants.KFactorPolyType.Constant, .KFactor = {20}})
        a.Add(New Accessory With {.KFactorType = Constants.KFactorPolyType.m3h, .KFactor = {0, 1}, .Enabled = False})
        Assert.Equal(97, a.CalculatePressureLoss(2.5, 0.5), 9)
    End Sub

    ' The selection takes the loss off the fan pressure: (900 - (2 + 3 · 5²)) / 900 at the 2.5 m³/s
    ' test point.
    <Fact>
    Public Sub SelectionUsesTheLossThroughKFactor()
        Dim a As New Accessories With {.UseKFactor = True}
        a.Add(New Accessory With {.KFactor = {2, 0, 3}})
        Assert.Equal((900 - 77) / 900.0, AeroDynamicSelection.CalculateKfR(a, 2.5, 900, 630, 1450, 0.5, 0, 0), 12)
    End Sub

    ' 200 less 15 % is 170, × 3 = 510; with 100 × 2 = 200 the accessories come to 710, and a fan
    ' of 1000 with them, quantity 2, to 3420. A negative price makes the total unknown (-1).
    <Fact>
    Public Sub TotalPriceWithDiscountAndQuantity()
        Dim f As New Fan With {.Price = 1000, .Quantity = 2}
        f.Accessories.Add(New Accessory With {.Price = 200, .Discount = 15, .Quantity = 3})
        f.Accessories.Add(New Accessory With {.Price = 100, .Quantity = 2})
        Assert.Equal(710D, f.Accessories.TotalPrice())
        Assert.Equal(3420D, f.TotalPrice())
        Assert.Equal(1000D, f.TotalPrice(IncludeQuantity:=False, IncludeAccessories:=False))
        f.Accessories.Add(New Accessory With {.Price = -5, .Quantity = 1})
        Assert.Equal(-1D, f.TotalPrice())
    End Sub
End Class

Public Class LookUpTests
    <Fact>
    Public Sub LookUpReadsKeyValuePairsFromSqlite()
        Using conn As New SqliteConnection("Data Source=:memory:")
            conn.Open()
            Using cmd As New SqliteCommand("CREATE TABLE tUnits (fUnitId INTEGER, fUnitText TEXT); INSERT INTO tUnits VALUES (0, 'm³/s'), (1, 'm³/h');", conn)
                cmd.ExecuteNonQuery()
            End Using
            Dim l As New LookUp("Volume", conn, "SELECT fUnitId, fUnitText FROM tUnits ORDER BY fUnitId")
            Assert.Equal(2, l.Count)
            Assert.Equal("m³/h", l(1L))
            Assert.Equal(7L, l(7L))
            Dim all As New LookUps
            all.Add(l)
            Assert.Equal("m³/s", all("Volume", 0L))
            Assert.Equal(2, l.ToDataTable.Rows.Count)

            ' A duplicate key stops the load; the table it read stays free for the next command.
            Using cmd As New SqliteCommand("INSERT INTO tUnits VALUES (1, 'l/s');", conn)
                cmd.ExecuteNonQuery()
            End Using
            Assert.Throws(Of ArgumentException)(Sub() l.GetLookUp("Volume", conn, "SELECT fUnitId, fUnitText FROM tUnits ORDER BY fUnitId"))
            Using cmd As New SqliteCommand("DROP TABLE tUnits;", conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
