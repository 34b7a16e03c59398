using Xunit;

namespace TaldaNo.Tests
{
    // Worked by hand at 20 °C, 50 % and 1.01325 bar, with the steam tables' ps(20 °C) = 2339.2 Pa:
    //   pv = 1169.6 Pa;  x = 0.621945 * 1169.6 / (101325 - 1169.6) = 0.0072630 kg/kg = 7.263 g/kg
    //   rho = 100155.4 / (287.042 * 293.15) + 1169.6 / (461.524 * 293.15) = 1.19025 + 0.00864 = 1.1989 kg/m3
    //   h = 1.006 * 20 + 0.007263 * (2501 + 1.86 * 20) = 20.12 + 18.435 = 38.555 kJ/kg
    // and with a wet bulb of 14 °C, ps(14 °C) = 1598.9 Pa:
    //   xs = 0.621945 * 1598.9 / (101325 - 1598.9) = 0.0099716
    //   x = ((2501 - 2.326 * 14) * 0.0099716 - 1.006 * 6) / (2501 + 1.86 * 20 - 4.186 * 14) = 0.0074925
    //   pv = 101325 * 0.0074925 / (0.621945 + 0.0074925) = 1206.1 Pa;  RH = 1206.1 / 2339.2 = 51.56 %
    [Collection("host")]
    public class MoistAirTests
    {
        private const double P = 1.01325;
        private readonly ServiceFixture fixture;

        public MoistAirTests(ServiceFixture fixture) { this.fixture = fixture; }

        [Fact]
        public void DensityEnthalpyAndHumidity()
        {
            var s = fixture.Service;
            Assert.Equal(1.1989, s.GetDensitaAria(20, 50, P), 3);
            Assert.Equal(38.555, s.GetEntalpiaAria(20, 50, P), 2);
            Assert.Equal(7.263, s.GetUmiditaSpecificaAria(20, 50, P), 2);
            Assert.Equal(50, s.GetUmiditaRelativaAriaByUS(20, 7.263, P), 1);
        }

        [Fact]
        public void WetBulbAndRelativeHumidityFromIt()
        {
            Assert.Equal(14, fixture.Service.GetTemperaturaAriaBulboUmido(20, 51.56, P), 1);
            Assert.Equal(51.56, fixture.Service.GetUmiditaRelativaAriaBYTbulb(20, 14, P), 1);
        }

        // The operations named after the routines take the same states in their own argument order.
        [Fact]
        public void ShortNamedOperationsAgree()
        {
            var s = fixture.Service;
            Assert.Equal(1.1989, s.PROP5(20, 50, P), 3);
            Assert.Equal(7.263, s.PROP1(20, 50, P), 2);
            Assert.Equal(7.263, s.PRO13(20, 50, P), 2);
            Assert.Equal(50, s.PROPUS(20, 7.263, P), 1);
            Assert.Equal(14, s.PRO12(20, 51.56, P), 1);
            Assert.Equal(51.56, s.PRO11(20, 14, P), 1);
        }

        // Steam tables: 101.42 kPa at 100 °C, 99.61 °C at 100 kPa; latent heat 2501 - 2.326 * 20 = 2454.48 kJ/kg.
        [Fact]
        public void WaterSaturationAndLatentHeat()
        {
            var s = fixture.Service;
            Assert.Equal(1.0142, s.GetPressioneVapore(100), 4);
            Assert.Equal(99.61, s.GetTemperaturaVapore(1.0), 2);
            Assert.Equal(1.0142, s.PSL(100), 4);
            Assert.Equal(99.61, s.TSL(1.0), 2);
            Assert.Equal(2454.48, s.CALEN(1, 1, 20), 1);
        }
    }
}
