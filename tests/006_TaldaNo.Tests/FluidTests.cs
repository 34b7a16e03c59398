/*
 * Runs fluid property calls against the shared service host through its client channel. Each test
 * writes a small fluid file to the temporary folder, initialises a fluid slot from it and deletes
 * the file. It then asks for refrigerant properties (liquid, condensing, pump evaporator,
 * information) or secondary-fluid properties, and compares them with values worked by hand in the
 * comments. Every test uses its own slot, 1 to 7, so none depends on another's initialisation. The
 * last tests cover a missing file and the zero defaults returned when a calculation fails.
 */
using System.IO;
using TeltavelTheBest_Interface;
using Xunit;

namespace TaldaNo.Tests
{
    /// <summary>
    /// The collection name ties this class to the single ServiceFixture instance. All host tests
    /// therefore share one process, and they do not run in parallel with each other.
    /// </summary>
    [Collection("host")]
    public class FluidTests
    {
        /// <summary>
        /// The same side index goes to every initialisation and property call in this class.
        /// </summary>
        private const int Lato = 1;
        private readonly ServiceFixture fixture;

        public FluidTests(ServiceFixture fixture) { this.fixture = fixture; }

        private INIZFLUIDO_Output Initialise(int indFluido, string extension, params string[] lines)
        {
            // The file is deleted straight after initialisation. The later property calls still
            // succeed, so the service keeps what it read and needs the file only during this call.
            string file = ServiceFixture.FluidFile(extension, lines);
            var output = fixture.Service.INIZFLUIDO(new INIZFLUIDO_Input { IndFluido = indFluido, IndLato = Lato, Filename = file });
            File.Delete(file);
            Assert.True(output.Inizializzato);
            Assert.Equal(0, output.IER);
            // The service reports back the path it used. The path given here is already complete,
            // so it must come back unchanged.
            Assert.Equal(file, output.Filename_Completed);
            return output;
        }

        private static readonly string[] Refrigerant =
        {
            "TC 374.21", "PC 40.59", "M 102.03", "OMEGA 0.327", "GLIDE 0",
            "RHO 1295 -3.3 0", "CP 1.34 0.0034 0", "K 0.092 -0.0004 0", "MU 2.67e-4 -2.7e-6 0",
            "LIM -40 100 0.5 40 -30 90 0.8 35"
        };

        // Liquid at (0 + 20) / 2 = 10 °C: rho = 1295 - 33 = 1262, cp = 1.374 kJ/kgK, k = 0.088, mu = 2.4e-4 Pa s.
        // Saturation at 40 °C (Wilson): 40.59 * exp(5.373 * 1.327 * (1 - 374.21 / 313.15)) = 40.59 * 0.24902 = 10.108 bar.
        [Fact]
        public void RefrigerantFromItsFluidFile()
        {
            var s = fixture.Service;
            var fluido = Initialise(1, ".fbf", Refrigerant);
            Assert.True(fluido.NoGlide);

            var prop = s.CalcolaProprietaRefrigerante_PROP8_RiscRaffr(1, Lato, 0, 20, 500);
            Assert.Equal(10, prop.Temperatura);
            Assert.Equal(1262, prop.Densita, 6);
            // CaloreSpecifico is in J/kg K: 1.34 + 0.0034 × 10 = 1.374 kJ/kg K comes back as 1374.
            Assert.Equal(1374, prop.CaloreSpecifico, 6);
            Assert.Equal(0.088, prop.CondTermica, 6);
            Assert.Equal(2.4e-4, prop.Viscosita, 9);

            var cond = s.CalcolaProprietaRefrigerante_PROP8_Condesazione(1, Lato, 5, 40, 3, 5);
            Assert.Equal(10.108, cond.Pressione, 2);
            // Index 11 of the returned data holds the condensing temperature, and index 34 the
            // same pressure as Pressione. PresAss is that pressure narrowed to float, hence the
            // cast in the comparison.
            Assert.Equal(40, cond.DatiRefrigerante[11]);
            Assert.Equal(cond.Pressione, cond.DatiRefrigerante[34]);
            Assert.Equal((float)cond.Pressione, cond.PresAss);
            Assert.Equal(0, cond.GrGlide);

            var info = s.InfoRefrigerante(fluido);
            Assert.True(info.FluidoBifase);
            Assert.Equal(40.59, info.PressioneCritica, 4);
            // The critical temperature is reported in °C: 374.21 K - 273.15 = 101.06.
            Assert.Equal(101.06, info.TemperaturaCritica, 3);
            Assert.Equal(102.03, info.PesoMolecolare, 4);
            Assert.Equal(50, info.PressioneMinima, 4);
            Assert.Equal(-30, info.TemperaturaMinimaCurvaSatura, 4);
            Assert.Equal(3500, info.PressioneMassimaCurvaSatura, 3);
        }

        [Fact]
        public void FluidInformationByKind()
        {
            var fluido = Initialise(3, ".fbf", Refrigerant);
            // The kind and structure are overwritten on the output returned by initialisation
            // before it goes to InfoFluido, so the answer follows these fields. Setting the kind
            // to Nessuno below makes the call return null.
            fluido.TipoFluido = (int)ITipoFluidoConst.Miscela_REFPROP_ZEOTROPA;
            fluido.TipoStruttura = 3;
            var info = fixture.Service.InfoFluido(fluido);
            Assert.Equal(-40, info.TemperaturaMinima);
            Assert.Equal(100, info.TemperaturaMassima);
            Assert.True(info.DerivatoRefProp);
            Assert.Equal(101.06, info.DerivatoRefProp_TemperaturaCritica, 3);

            fluido.TipoFluido = (int)ITipoFluidoConst.Nessuno;
            Assert.Null(fixture.Service.InfoFluido(fluido));
        }

        // The pump evaporator takes its pressure from the condensing side, 10.108 bar at 40 °C as
        // above, and the glide is read at that pressure.
        [Fact]
        public void PumpEvaporatorGivesTheCondensingPressure()
        {
            Initialise(6, ".fbf", Refrigerant);
            var pump = fixture.Service.CalcolaProprietaRefrigerante_PROP8_EvaporatorePompa(6, Lato, 5, 40, 3, 5);
            Assert.Equal(10.108, pump.Pressione, 2);
            Assert.Equal((float)pump.Pressione, pump.PresAss);
        }

        // An ammonia-water mixture reports the limits of its fluid file: -40 °C to 100 °C.
        [Fact]
        public void AmmoniaWaterInformationGivesTheMaximumTemperature()
        {
            var fluido = Initialise(7, ".fbf", Refrigerant);
            fluido.TipoFluido = (int)ITipoFluidoConst.Miscela_Binaria_NH3_H2O;
            var info = fixture.Service.InfoFluido(fluido);
            Assert.Equal(-40, info.TemperaturaMinima);
            Assert.Equal(100, info.TemperaturaMassima);
        }

        [Fact]
        public void MissingFluidFileIsNotInitialised()
        {
            // No file was written under this name. The service reports failure through
            // Inizializzato and IER = 1 rather than by throwing.
            var output = fixture.Service.INIZFLUIDO(new INIZFLUIDO_Input { IndFluido = 4, IndLato = Lato, Filename = "missing.fbf" });
            Assert.False(output.Inizializzato);
            Assert.Equal(1, output.IER);
        }

        private static readonly string[] Brine =
        {
            "TF 0 -0.5", "RHO 1045 -0.3 0", "CP 3.55 0.004 0", "K 0.44 0.001 0", "MU 0.004 -0.0001 0"
        };

        // 30 % at (5 + 15) / 2 = 10 °C: freezing 0 - 0.5 * 30 = -15 °C, rho 1042, cp 3.59, k 0.45, mu 0.003.
        [Fact]
        public void SecondaryFluidProperties()
        {
            Initialise(2, ".dat", Brine);
            // The mean of inlet 5 and outlet 15 is the 10 °C at which properties are evaluated; 30
            // is the concentration used for the freezing point.
            var prop = fixture.Service.CalcolaProprietaTermofisiche(2, Lato, 30, 5, 15, 0);
            Assert.Equal(0, prop.ErrorNr);
            Assert.Equal(-15, prop.TemperaturaCongelamento, 9);
            // Each property is its first coefficient plus the second times the 10 °C mean, with
            // the third coefficient 0 here. For example, density is 1045 - 0.3 × 10 = 1042, and
            // viscosity is 0.004 - 0.0001 × 10 = 0.003.
            Assert.Equal(1042, prop.Densita, 9);
            Assert.Equal(3.59, prop.CaloreSpecifico, 9);
            Assert.Equal(0.45, prop.CondTermica, 9);
            Assert.Equal(0.003, prop.Viscosita, 9);
            Assert.Equal(10, prop.TemperaturaMedia);
            Assert.Equal(5, prop.TemperaturaIngresso);
            Assert.Equal(15, prop.TemperaturaUscita);
        }

        // Below -15 °C it freezes (655); at 105 °C it boils at the default 1 bar (656, water boils at 99.6 °C)
        // but not at 2 bar (120.2 °C). A failed routine leaves the service's defaults, zero properties.
        [Fact]
        public void NativeErrorsReachTheCallerAsDefaults()
        {
            var s = fixture.Service;
            Initialise(5, ".dat", Brine);

            // Inlet -25 °C and outlet -15 °C reach below the -15 °C freezing point. The call
            // returns 655 with out-of-phase index 1 and leaves the properties at zero.
            var frozen = s.CalcolaProprietaTermofisiche(5, Lato, 30, -25, -15, 0);
            Assert.Equal(655, frozen.ErrorNr);
            Assert.Equal(1, frozen.IndiceFluidoFuoriFase);
            Assert.Equal(0, frozen.Densita);

            // Inlet 100 °C and outlet 110 °C reach past the boiling point with last argument 0,
            // giving 656 and index 2. The same range with last argument 2 returns no error.
            var boiling = s.CalcolaProprietaTermofisiche(5, Lato, 30, 100, 110, 0);
            Assert.Equal(656, boiling.ErrorNr);
            Assert.Equal(2, boiling.IndiceFluidoFuoriFase);
            Assert.Equal(0, boiling.Viscosita);
            Assert.Equal(0, s.CalcolaProprietaTermofisiche(5, Lato, 30, 100, 110, 2).ErrorNr);

            // Slot 42 was never initialised, so the routine fails and the returned object keeps
            // its zero defaults.
            var unknown = s.CalcolaProprietaRefrigerante_PROP8_RiscRaffr(42, Lato, 0, 20, 500);
            Assert.Equal(0, unknown.Densita);
            Assert.Equal(0, unknown.CaloreSpecifico);
        }
    }
}
