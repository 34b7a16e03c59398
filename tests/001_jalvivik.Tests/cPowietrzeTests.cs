/*
 * Checks the moist-air functions of cPowietrze and the Matematyka.Gauss_Jordan solver against
 * fixed values. Every call is static, so the tests share no state and can run in any order.
 */
using System;
using jalvivik;
using Xunit;

namespace jalvivik.Tests
{
    // Expected values worked out by hand from the formulas' constants at 1013 hPa.
    public class cPowietrzeTests
    {
        [Fact]
        public void SaturationPressureUsesWaterAboveZeroAndIceBelow()
        {
            Assert.Equal(23.3695, cPowietrze.rCisnienieParyNasyconej(20), 3);
            Assert.Equal(6.105, cPowietrze.rCisnienieParyNasyconej(0), 3);
            Assert.Equal(2.5933, cPowietrze.rCisnienieParyNasyconej(-10), 3);
        }

        [Fact]
        public void DewPointOfTenGramsPerKilogram()
        {
            Assert.Equal(14.059, cPowietrze.rTemp_min(10), 2);
            // Assert.Throws<Exception> passes only when exactly Exception is thrown, not a derived
            // type, and zero moisture must fail rather than return a temperature.
            Assert.Throws<Exception>(() => cPowietrze.rTemp_min(0));
        }

        [Fact]
        public void EnthalpyAndItsInverse()
        {
            double h = cPowietrze.rEntalpia_kJ_kg(20, 10);
            Assert.Equal(45.393, h, 2);
            // Feeding the computed enthalpy back with the same 10 g/kg must recover 20 °C to six
            // places.
            Assert.Equal(20, cPowietrze.IH_grkg2_T(h, 10), 6);
            // 0.1 K scan: the saturation temperature of the enthalpy of saturated air at 20 °C.
            double hs = cPowietrze.rEntalpia_kJ_kg(20.05, cPowietrze.rXmax(20.05));
            Assert.Equal(20.1, cPowietrze.rEntalpia2_Tnas(hs), 1);
        }

        [Fact]
        public void RelativeAndAbsoluteHumidity()
        {
            Assert.Equal(68.5654, cPowietrze.rgkg2pr(10, 20), 3);
            // 30 g/kg is above the 14.688 g/kg saturation value at 20 °C asserted below, so the
            // relative humidity is held at exactly 100.
            Assert.Equal(100, cPowietrze.rgkg2pr(30, 20));
            Assert.Equal(7.2607, cPowietrze.rPr2gkg(50, 20), 3);
            Assert.Equal(14.688, cPowietrze.rXmax(20), 2);
        }

        [Fact]
        public void GaussJordanSolvesAnAugmentedSystem()
        {
            // 2x + y = 5, x + 3y = 10
            var m = Matematyka.Gauss_Jordan(new double[,] { { 2, 1, 5 }, { 1, 3, 10 } }, 2);
            // The solution is in the last column of the returned augmented matrix: x = 1 and y =
            // 3, since 2*1 + 3 = 5 and 1 + 3*3 = 10.
            Assert.Equal(1, m[0, 2], 9);
            Assert.Equal(3, m[1, 2], 9);
        }

        [Fact]
        public void GaussJordanReturnsTheUnknownsInTheirOrderAfterAZeroPivot()
        {
            // y = 2, x = 3: the zero on the diagonal makes the solver swap the first two columns
            var m = Matematyka.Gauss_Jordan(new double[,] { { 0, 1, 2 }, { 1, 0, 3 } }, 2);
            Assert.Equal(3, m[0, 2], 9);
            Assert.Equal(2, m[1, 2], 9);
        }

        [Fact]
        public void GaussJordanRejectsASingularSystem()
        {
            var ex = Assert.Throws<Exception>(() => Matematyka.Gauss_Jordan(new double[,] { { 0, 0, 1 }, { 0, 0, 1 } }, 2));
            // Both rows are zero in every coefficient column, so there is no pivot, and the exact
            // message text is checked.
            Assert.Equal("Błąd procedury G-J", ex.Message);
        }
    }
}
