using System;
using System.IO;
using jalvivik;
using Xunit;

namespace jalvivik.Tests
{
    // Runs against welvavex.mdb made from welvavex.sql. Expected values worked out by hand from the
    // script's rows: at the inputs below the base row of the fitted plane is Vn = 1000, r = 1.0,
    // tn = -30, tw = 40, fi_w = 0, and the data are linear along each axis from it.
    public class cRRTests
    {
        static cRRTests()
        {
            // The database is made anew from the script on the first connection (Application.StartupPath
            // is the folder of the running executable).
            File.Delete(Path.Combine(Path.GetDirectoryName(Environment.GetCommandLineArgs()[0]), "welvavex.mdb"));
        }

        // 500 mm non-hygroscopic wheel, 200 mm wide, 1.9 mm fins, winter air.
        static cRR Kolo(int Vn, int Vw)
        {
            return new cRR { Vn = Vn, Vw = Vw, tn_in = -20, tw_in = 22, fin_in_pr = 80, fiw_in_pr = 40, B_mm = 700, H_mm = 700, D_mm = 500 };
        }

        [Fact]
        public void OperatingPointOfOneWheel()
        {
            var rr = Kolo(1300, 1200);
            Assert.Equal(0, rr.iOblicz());
            // eta_dry = 75.7 + 300*(70.1-75.7)/600 + (12/13-1)*(67.0-75.7)/(0.8-1.0) = 69.553846, less 0.02
            Assert.Equal(69.533846, rr.eta_n_dry, 5);
            Assert.Equal(76.015385, rr.eta_w_dry, 5);
            // condensation: 40 % of the fi_w = 100 row's 0.5*75.7
            Assert.Equal(15.14, rr.eta_n_wet, 6);
            // -20 + 0.69533846*42, 22 + 0.76015385*(-42)
            Assert.Equal(9.204215, rr.tn_out, 5);
            Assert.Equal(-9.926462, rr.tw_out, 5);
            // x: 0.505245 -> 1.422008 g/kg supply, 6.560482 -> 5.643719 g/kg exhaust (saturated)
            Assert.Equal(19.854932, rr.fin_out_pr, 5);
            Assert.Equal(100, rr.fiw_out_pr, 6);
            // dP at tn = -30 (rows 113 Pa at 1000, 194 Pa at 1600) and at tn = 10 (126, 216), integer interpolation
            Assert.Equal(154, rr.dPn);
            Assert.Equal(156, rr.dPw);
            Assert.Equal(54.145379, rr.rMasa_kg, 5);
            Assert.Equal(12.65516, rr.rMocDry_kW, 5);
            Assert.Equal(13.723107, rr.rMoc_n_total_kW, 5);
            Assert.Equal(5.702203, rr.kondensat_w_kg_h, 5);
            Assert.Equal("CRA-19-200-500-700x700-V-0-1-00", rr.sKod);
        }

        [Fact]
        public void OperatingPointOfTwoWheelsInSeries()
        {
            var rr = Kolo(1200, 1300);
            rr.RRLiczbaWymiennikow = 2;
            Assert.Equal(0, rr.iOblicz());
            // one wheel: eta_dry 75.73, eta_wet 15.14; in series 1 - (1 - e)^2
            Assert.Equal(94.109671, rr.eta_n_dry, 5);
            Assert.Equal(27.987804, rr.eta_n_wet, 5);
            Assert.Equal(19.526062, rr.tn_out, 5);
            // exhaust from the enthalpy balance: h = -1.9215 kJ/kg, saturated at -7.0 C
            Assert.Equal(-7.0, rr.tw_out, 6);
            Assert.Equal(69.047619, rr.eta_w_dry, 5);
            Assert.Equal(15.728179, rr.fin_out_pr, 5);
            Assert.Equal(100, rr.fiw_out_pr, 6);
            Assert.Equal(280, rr.dPn);
            Assert.Equal(342, rr.dPw);
            Assert.Equal(15.810425, rr.rMocDry_kW, 5);
            Assert.Equal("CRA-19-400-500-700x700-V-0-1-00", rr.sKod);
            // two 500 mm wheels of the one-wheel case's mass
            Assert.Equal(108.290758, rr.rMasa_kg, 5);

            // hygroscopic wheels in mild air: the moisture one stream takes the other gives, so none condenses
            foreach (var flows in new[] { new[] { 1200, 1300 }, new[] { 1300, 1200 } })
            {
                rr = Kolo(flows[0], flows[1]);
                rr.MaterialRotora = eRRMaterialRotora.Higroskopijny;
                rr.RRLiczbaWymiennikow = 2;
                rr.tn_in = 5;
                rr.fin_in_pr = 50;
                rr.iOblicz();
                Assert.Equal(0, rr.kondensat_w_kg_h, 9);
            }
        }

        [Fact]
        public void WheelUnder500mmIsComputedAsA500mmWheelAtTheSameFaceVelocity()
        {
            var rr = Kolo(640, 640);
            rr.SrednicaRotora = eRRSredniceRotora._400mm;
            rr.B_mm = 600;
            rr.H_mm = 600;
            rr.D_mm = 400;
            rr.iOblicz();
            // 640 * (500/400)^2 = 1000 m3/h on the 500 mm rows: eta 75.7 (less 0.02 on the supply side)
            Assert.Equal(11.7856, rr.tn_out, 6);
            Assert.Equal(-9.794, rr.tw_out, 6);
            Assert.Equal(113, rr.dPn);
            Assert.Equal(126, rr.dPw);
            // mass and code of the 400 mm wheel itself
            Assert.Equal(47.422643, rr.rMasa_kg, 5);
            Assert.Equal("CRA-19-200-400-600x600-V-0-1-00", rr.sKod);
            // January's savings on the 500 mm table: 1.2*640*(22+1.8)/3600 kW * (75.68 - 0.02) % over 12 h * 31 days
            rr.idMiasto = 1;
            rr.iObliczOszczednosci();
            Assert.Equal(1429.041869, rr.oszczednosci[0], 5);
        }

        [Fact]
        public void InputAndFlowRatioOutOfRangeThrowTheirMessages()
        {
            var rr = Kolo(1300, 1100);
            var ex = Assert.Throws<Exception>(() => rr.iOblicz());
            Assert.Equal("Przekroczony dozwolony stosunek strumieni powietrza / Air flow ratio beyond the limit", ex.Message);

            rr = Kolo(1000, 1000);
            rr.tn_in = -35;
            ex = Assert.Throws<Exception>(() => rr.iOblicz());
            Assert.Equal("Supply temp. out of range/Temperatura nawiewu poza dozwolonym zakresem <-30..35>", ex.Message);

            rr = Kolo(1700, 1700);
            ex = Assert.Throws<Exception>(() => rr.iOblicz());
            Assert.Equal("Wrong air volume/Wprowadzone natężenie przepływu poza dozwolonym zakresem: <500...1600>", ex.Message);
        }

        [Fact]
        public void YearlySavingsByMonthAndYear()
        {
            var rr = Kolo(1300, 1200);
            rr.iOblicz();
            rr.idMiasto = 1;
            Assert.Equal(0, rr.iObliczOszczednosci());
            Assert.Equal(-1.8, rr.temperatury[0], 9);
            Assert.Equal(-0.4, rr.temperatury[11], 9);
            // January: 1.2*1300*(22+1.8)/3600 kW over 12 h * 31 days, with eta 69.533846 - 0.02
            Assert.Equal(3836.56, rr.bez_wymiennika[0], 6);
            Assert.Equal(2666.940416, rr.oszczednosci[0], 5);
            // February has 28 days, at the same efficiency
            Assert.Equal(3290.56, rr.bez_wymiennika[1], 6);
            Assert.Equal(2287.394816, rr.oszczednosci[1], 5);
            Assert.Equal(69.553846, rr.sprawnosci[6], 5);
            Assert.Equal(17301.85728, rr.oszczednosci_rok, 4);
            // a second run gives the same year
            rr.iObliczOszczednosci();
            Assert.Equal(17301.85728, rr.oszczednosci_rok, 4);
        }

        [Fact]
        public void ExhaustAtTheTablesHighestTemperature()
        {
            var rr = Kolo(1000, 1000);
            rr.tw_in = 40;
            Assert.Equal(0, rr.iOblicz());
            // on the tw = 40 rows: -20 + (0.757 - 0.0002)*60
            Assert.Equal(25.408, rr.tn_out, 6);
        }

        [Fact]
        public void ProductCode()
        {
            var rr = new cRR
            {
                MaterialRotora = eRRMaterialRotora.Higroskopijny, RRRozstawLamel = eRRRozstawLamel._17,
                SzerokoscRotora = eRRSzerokosciRotora._250mm, SrednicaRotora = eRRSredniceRotora._700mm,
                RRLiczbaWymiennikow = 2, B_mm = 800, H_mm = 900, PodzialWymiennika = eRRPodzialWymiennika.poziomy,
                SektorCzyszczacy = eRRSektorCzyszczacy.tyl_lewa_dol, PolozenieSilnika = eRRPolozenieSilnika.na_górze_z_prawej_strony,
                RodzajNapedu = eRRRodzajNapedu.Standardowy_napęd_i_sterowanie
            };
            Assert.Equal("CRH-17-500-700-800x900-H-R2-4-DC", rr.sWyznaczKod());
        }

        [Fact]
        public void PressureDrop()
        {
            var rr = Kolo(1000, 1000);
            rr.iOblicz();
            // on a row: 129 Pa * (1 + 0.0025*(-30 - 20))
            Assert.Equal(113, rr.iObliczSpadek(1000, -20));
            // between rows: 194 + (1300-1600)*(113-194)/(1000-1600), integer division
            Assert.Equal(154, rr.iObliczSpadek(1300, -20));
            // 250 mm wide and 1.7 mm fins: 1.4 * 1.25 = 1.75 times
            rr.SzerokoscRotora = eRRSzerokosciRotora._250mm;
            rr.RRRozstawLamel = eRRRozstawLamel._17;
            Assert.Equal(269, rr.iObliczSpadek(1300, -20));
            var ex = Assert.Throws<Exception>(() => rr.iObliczSpadek(1700, -20));
            Assert.Equal("Brak danych dla wymiennika", ex.Message);
        }

        [Fact]
        public void PlateExchangerData()
        {
            cRC_dane d = cCPdm.RCCzytajDaneWymiennika(400, 400);
            Assert.Equal(71.2, d.a);
            Assert.Equal(-0.012, d.b);
            Assert.Equal(0.0000019, d.c);
            Assert.Equal(0.061, d.d);
            Assert.Equal(0.000028, d.e);
            Assert.Equal(250, d.V_min);
            Assert.Equal(1400, d.V_max);
            var ex = Assert.Throws<Exception>(() => cCPdm.RCCzytajDaneWymiennika(400, 600));
            Assert.Equal("No data for exhanger in database/Brak danych wymiennika w bazie", ex.Message);
        }
    }
}
