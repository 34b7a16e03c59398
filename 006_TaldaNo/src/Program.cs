/*
 * Hosts a WCF service over net.tcp that exposes native calculation routines (refrigerant, fluid
 * and moist-air properties, plus grid and exchange data) to other processes. Host takes an
 * instance id from the command line and derives a loopback address and port from it. It opens a
 * ServiceHost for the single TeltavelTheBest_Service instance, prints a ready line for the
 * launcher and keeps serving until a line arrives on standard input. Each service method copies
 * its arguments into the locals or arrays that the matching TeltavelTheBest routine takes by
 * reference, then maps the results back. Most methods catch exceptions, write them to the Windows
 * event log and still return whatever the buffers hold.
 */
using System;
using System.IO;
using System.ServiceModel;
using System.Threading;
using TeltavelTheBest_Interface;
using SollaZa;

namespace TaldaNo
{
    /// <summary>
    /// Process entry point and WCF host setup; InstanceID must be set before ServiceAddress is
    /// read, because the address and port are derived from it.
    /// </summary>
    class Host
    {        
        /// <summary>
        /// Set once from the first command-line argument; the same id gives the same address in
        /// every process, so a launcher can compute where to connect.
        /// </summary>
        public static string InstanceID { get; set; }

        public static string ServiceAddress
        {
            // net.tcp://127.0.0.1:{port}/TeltavelTheBest/{InstanceID}, the port (20000-29999) from the characters of the id
            get
            {
                // Hash of the id characters kept below 10000 at every step. For "AB": 65 gives 65,
                // then 65*31+66 = 2081, so the port is 22081. A null InstanceID throws here.
                int port = 0;
                foreach (char c in InstanceID)
                    port = (port * 31 + c) % 10000;
                return string.Format("net.tcp://127.0.0.1:{0}/TeltavelTheBest/{1}", 20000 + port, InstanceID);
            }
        }

        /// <summary>
        /// Runs the host for as long as standard input stays open. Any exception, including a
        /// missing argument or a failed Open, is printed with the "Errore Servizio" prefix, and the
        /// process then ends.
        /// </summary>
        static void Main(string[] args)
        {
            try
            {
                // With no arguments this throws IndexOutOfRangeException, which the catch below
                // prints.
                InstanceID = args[0];

                // The using block closes and disposes the host when Main leaves the block, after
                // ReadLine returns.
                using (ServiceHost serviceHost = CreateServiceHost(ServiceAddress))
                {
                    Console.WriteLine("Path: " + AppDomain.CurrentDomain.BaseDirectory);

                    // Run Server
                    serviceHost.Open();

                    Console.WriteLine(string.Format("Avviato istanza: {0}", InstanceID));

                    // Tell the launcher that the host is ready
                    SignalReady();

                    // Blocks the main thread so the host keeps serving; a line, or the end of the
                    // input stream, ends the service.
                    Console.ReadLine();
                }
            }
            catch (Exception exc)
            {
                Console.WriteLine("Errore Servizio: " + exc.Message);
            }
        }

        /// <summary>
        /// Builds the host at the given base address with one endpoint for ITeltavelTheBest; the
        /// host is returned unopened, so Main must still call Open.
        /// </summary>
        private static ServiceHost CreateServiceHost(string address)
        {
            ServiceHost serviceHost = new ServiceHost(typeof(TeltavelTheBest_Service), new Uri(address));

            // The empty relative address puts the endpoint at the base address itself, and
            // SecurityMode.None turns off transport and message security on the binding.
            var endpoint = serviceHost.AddServiceEndpoint(typeof(ITeltavelTheBest), new NetTcpBinding(SecurityMode.None), string.Empty);

            // Limit the amount of time a connection can be alive
            endpoint.Binding.OpenTimeout = TimeSpan.FromMinutes(10);
            endpoint.Binding.CloseTimeout = TimeSpan.FromMinutes(10);
            endpoint.Binding.SendTimeout = TimeSpan.FromMinutes(10);
            endpoint.Binding.ReceiveTimeout = TimeSpan.FromMinutes(10);

            return serviceHost;
        }

        /// <summary>
        /// The printed text is the prefix followed by the same ServiceAddress that was opened, so a
        /// reader can take everything after "Pronto: " as the endpoint to connect to.
        /// </summary>
        private static void SignalReady()
        {
            // A named event does not cross processes on Mono: the launcher reads this line from standard output
            Console.WriteLine(string.Format("Pronto: {0}", ServiceAddress));
        }
    }

    /// <summary>
    /// InstanceContextMode.Single means one object serves every call from every client, so the
    /// constructor runs once. IncludeExceptionDetailInFaults sends the details of any unhandled
    /// exception back to the client in the fault.
    /// </summary>
    [ServiceBehavior(InstanceContextMode = InstanceContextMode.Single, IncludeExceptionDetailInFaults = true)]
    class TeltavelTheBest_Service : ITeltavelTheBest
    {
        /// <summary>
        /// Logs one Information entry when the single instance is created; an exception from the
        /// event log here would stop the instance from being created.
        /// </summary>
        public TeltavelTheBest_Service()
        {
            WriteEventLogEntry("TeltavelTheBest_Service Started", System.Diagnostics.EventLogEntryType.Information);
        }

        /// <summary>
        /// Writes the inputs and outputs of a GLOBALDLL call to a timestamped text file, but only
        /// when debug.ini exists in the application base directory. Any I/O error is logged, not
        /// thrown.
        /// </summary>
        private void SaveDataElaborate(double[] m_VV1, double[] m_VV2)
        {
            try
            {
                string Path = AppDomain.CurrentDomain.BaseDirectory;

                if (!File.Exists(System.IO.Path.Combine(Path, "debug.ini")))
                    return;

                // The timestamp goes down to hundredths of a second, so two calls in the same
                // hundredth produce the same name, and FileMode.Create overwrites the earlier
                // file.
                var Out = string.Format("DataElaborateG-{0}.txt", DateTime.Now.ToString("yyyy-MM-dd-HH-mm-ss-ff"));

                // The base directory and file name are joined by string concatenation, so the file
                // lands in that directory only when BaseDirectory ends with a separator.
                var FileOut = new FileStream(System.IO.Path.GetFullPath(System.IO.Path.Combine(Path + Out)), FileMode.Create, FileAccess.Write);
                var sr = new StreamWriter(FileOut);

                sr.WriteLine("VV1 1 to 150");

                // Index 0 is skipped in both loops because the native call uses the arrays from
                // element 1; VV1 rows come first, then VV2 rows, both numbered from 1.
                for (int w = 1; w < m_VV1.Length; w++)
                {
                    sr.WriteLine(w + "\t" + m_VV1[w]);
                }

                for (int w = 1; w < m_VV2.Length; w++)
                {
                    sr.WriteLine(w + "\t" + m_VV2[w]);
                }

                sr.Close();
                FileOut.Close();
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }
        }

        /// <summary>
        /// Returns a copy at least length long, with values at the start and zeros after, so a
        /// native routine can read up to length elements without running off the caller's array.
        /// Example: 10 values and length 301 give 301 slots, and slots 10 to 300 are 0. Longer
        /// input is copied whole; null input throws.
        /// </summary>
        private static double[] EnsureLength(double[] values, int length)
        {
            double[] buffer = new double[Math.Max(length, values.Length)];
            values.CopyTo(buffer, 0);
            return buffer;
        }

        /// <summary>
        /// The 301-element result is always returned, even after a failure, when it may still be
        /// all zeros.
        /// </summary>
        public double[] GLOBALDLL(int ICODE, double[] m_VV1)
        {
            double[] m_VV2 = new double[301];

            try
            {
                double[] vv1 = EnsureLength(m_VV1, m_VV2.Length);
                // Passing element 1 by reference hands the routine the address of that element, so
                // its first value is index 1 of each array and index 0 stays unused.
                TeltavelTheBest.GLOBALDLL(ref ICODE, ref vv1[1], ref m_VV2[1]);

                // The caller's original array is logged, not the padded copy.
                SaveDataElaborate(m_VV1, m_VV2);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return m_VV2;
        }

        /// <summary>
        /// Passes the index to the native initialisation routine; errors are only logged, so the
        /// caller gets no signal of a failure.
        /// </summary>
        public void INIZAPPLI(int IndiceAppli)
        {
            try
            {
                TeltavelTheBest.INIZAPPLI(ref IndiceAppli);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }
        }

        /// <summary>
        /// Single native call for a refrigerant on one side: the mean of the inlet and outlet
        /// temperatures and the pressure go in, and density, specific heat, viscosity and
        /// conductivity come out.
        /// </summary>
        public PropTF_Refrigerante CalcolaProprietaRefrigerante_PROP8_RiscRaffr(
            int INDFLUIDO, int INDLATO,
            double TemperaturaIngresso_C, double TemperaturaUscita_C,
            double vPressione_kPa
            )
        {
            // Widened to long for the native signature; note that NEWREFR1 takes the side first
            // and the fluid second, the reverse of this method's parameters.
            long indFluido = INDFLUIDO, indLato = INDLATO;

            double[] m_V1 = new double[20];
            double[] m_V2 = new double[20];
            var prop = new PropTF_Refrigerante();

            try
            {
                // Temp di elabora
                m_V1[10] = (TemperaturaIngresso_C + TemperaturaUscita_C) / 2;

                // Slots 13 and 14 are fixed inputs (2 and 0) for every call from this method.
                m_V1[12] = vPressione_kPa;
                m_V1[13] = 2;
                m_V1[14] = 0;

                // Unlike the REFR calls, both arrays are passed from index 0, so positions here
                // match the native positions directly.
                TeltavelTheBest.NEWREFR1(ref indLato, ref indFluido, ref m_V1[0], ref m_V2[0]);

                prop.Densita = m_V2[0];
                // Scaled results: a returned 1.2 in slot 1 becomes 1200, and 150 in slot 2 becomes
                // 0.000015.
                prop.CaloreSpecifico = m_V2[1] * 1000;
                prop.Viscosita = m_V2[2] / 10000000;
                prop.CondTermica = m_V2[3];

                // Reports the computed mean temperature, e.g. 40 and 30 give 35.
                prop.Temperatura = m_V1[10];
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return prop;
        }

        /// <summary>
        /// Calls REFR twice at the condensing temperature, first with subcooling and superheat at 0
        /// and then with the real values, keeps slots 4 and 5 from the first pass, then asks GLIDEP
        /// for the glide at the resulting pressure.
        /// </summary>
        public PropTF_Refrigerante CalcolaProprietaRefrigerante_PROP8_Condesazione(
            int INDFLUIDO, int INDLATO,
            double TempEvaporazioneFluido_C, double TempCondensazioneFluido_C,
            double SottoraffreddamentoFluido_K, double SurriscaldamentoFluido_K
            )
        {
            PropTF_Refrigerante prop = new PropTF_Refrigerante();

            long indFluido = INDFLUIDO, indLato = INDLATO;

            double[] M_V1 = new double[21];
            double[] M_V2 = new double[21];

            try
            {
                // Because REFR gets M_V1 from index 1, these slots sit one position earlier on the
                // native side; slots 1 and 2 carry the side and fluid indices inside the array as
                // well.
                M_V1[11] = TempCondensazioneFluido_C;
                M_V1[13] = 1;
                M_V1[1] = indLato;
                M_V1[2] = indFluido;
                M_V1[15] = 0;
                M_V1[14] = 0;

                // First pass with subcooling and superheat set to 0 above.
                TeltavelTheBest.REFR(ref indLato, ref indFluido, ref M_V1[1], ref M_V2[1]);

                // Saved because the second REFR call overwrites M_V2, and these two values must
                // come from the zero-subcooling, zero-superheat pass.
                var tempCondTus = M_V2[4];
                var evapCondTus = M_V2[5];

                M_V1[15] = SottoraffreddamentoFluido_K;
                M_V1[14] = SurriscaldamentoFluido_K;

                // Second pass with the real subcooling and superheat; it reuses the same arrays,
                // so anything REFR left in M_V1 on the first pass is fed back in.
                TeltavelTheBest.REFR(ref indLato, ref indFluido, ref M_V1[1], ref M_V2[1]);


                // Puts the first-pass values back over the second pass's results before they are
                // copied out.
                M_V2[4] = tempCondTus;
                M_V2[5] = evapCondTus;

                // Pressure comes from the second pass, not from the restored slots.
                prop.Pressione = M_V2[14];

                // Packs both arrays into one: M_V1[1..20] go to DatiRefrigerante[1..20] and
                // M_V2[1..20] to [21..40], so DatiRefrigerante must hold at least 41 elements or
                // this throws and the error is logged.
                for (int i = 1; i < 21; i++)
                {
                    prop.DatiRefrigerante[i] = M_V1[i];
                    prop.DatiRefrigerante[20 + i] = M_V2[i];
                }

                {
                    float vPressAssGlide;
                    float vGradGlide;

                    // Narrowed to float for GLIDEP; the glide gradient starts at 0 and both values
                    // are read back after the call.
                    vPressAssGlide = (float)prop.Pressione;
                    vGradGlide = 0;
                    TeltavelTheBest.GLIDEP(ref indLato, ref indFluido, ref vPressAssGlide, ref vGradGlide);

                    prop.PresAss = vPressAssGlide;
                    prop.GrGlide = vGradGlide;
                }
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return prop;
        }

        /// <summary>
        /// First REFR call at the condensing temperature supplies the pressure for GLIDEP; the
        /// second at the evaporating temperature supplies the array data that is copied out.
        /// </summary>
        public PropTF_Refrigerante CalcolaProprietaRefrigerante_PROP8_EspansioneDiretta(
            int INDFLUIDO, int INDLATO,
            double TempEvaporazioneFluido_C, double TempCondensazioneFluido_C,
            double SottoraffreddamentoFluido_K, double SurriscaldamentoFluido_K
            )
        {
            PropTF_Refrigerante prop = new PropTF_Refrigerante();

            long indFluido = INDFLUIDO, indLato = INDLATO;

            double[] M_V1 = new double[21];
            double[] M_V2 = new double[21];

            try
            {
                M_V1[11] = TempCondensazioneFluido_C;
                M_V1[13] = 1;
                M_V1[1] = indLato;
                M_V1[2] = indFluido;
                M_V1[15] = SottoraffreddamentoFluido_K;
                M_V1[14] = SurriscaldamentoFluido_K;

                // Condensing pass; only its output slot 14 is kept.
                TeltavelTheBest.REFR(ref indLato, ref indFluido, ref M_V1[1], ref M_V2[1]);

                prop.Pressione = M_V2[14];

                // Same arrays reused for the evaporating pass, so only the slots set here change
                // on the input side before the call.
                M_V1[11] = TempEvaporazioneFluido_C;
                M_V1[13] = 1;
                M_V1[15] = SottoraffreddamentoFluido_K;
                M_V1[14] = SurriscaldamentoFluido_K;

                // Its M_V1 and M_V2 overwrite the condensing results, and these are what get
                // packed into DatiRefrigerante.
                TeltavelTheBest.REFR(ref indLato, ref indFluido, ref M_V1[1], ref M_V2[1]);

                for (int i = 1; i < 21; i++)
                {
                    prop.DatiRefrigerante[i] = M_V1[i];
                    prop.DatiRefrigerante[20 + i] = M_V2[i];
                }

                {
                    float vPressAssGlide;
                    float vGradGlide;

                    // The glide is computed at the condensing-pass pressure, not the evaporating
                    // one.
                    vPressAssGlide = (float)prop.Pressione;
                    vGradGlide = 0;
                    TeltavelTheBest.GLIDEP(ref indLato, ref indFluido, ref vPressAssGlide, ref vGradGlide);

                    prop.PresAss = vPressAssGlide;
                    prop.GrGlide = vGradGlide;
                }
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return prop;
        }

        /// <summary>
        /// Runs the same sequence as CalcolaProprietaRefrigerante_PROP8_EspansioneDiretta: a
        /// condensing pass for the pressure, an evaporating pass for the packed data, then the
        /// glide at the condensing pressure.
        /// </summary>
        public PropTF_Refrigerante CalcolaProprietaRefrigerante_PROP8_EvaporatorePompa(
            int INDFLUIDO, int INDLATO,
            double TempEvaporazioneFluido_C, double TempCondensazioneFluido_C,
            double SottoraffreddamentoFluido_K, double SurriscaldamentoFluido_K
            )
        {
            PropTF_Refrigerante prop = new PropTF_Refrigerante();
            long indFluido = INDFLUIDO, indLato = INDLATO;

            double[] M_V1 = new double[21];
            double[] M_V2 = new double[21];

            try
            {

                M_V1[11] = TempCondensazioneFluido_C;
                M_V1[13] = 1;
                M_V1[1] = indLato;
                M_V1[2] = indFluido;
                M_V1[15] = SottoraffreddamentoFluido_K;
                M_V1[14] = SurriscaldamentoFluido_K;

                TeltavelTheBest.REFR(ref indLato, ref indFluido, ref M_V1[1], ref M_V2[1]);

                prop.Pressione = M_V2[14];

                M_V1[11] = TempEvaporazioneFluido_C;
                M_V1[13] = 1;
                M_V1[15] = SottoraffreddamentoFluido_K;
                M_V1[14] = SurriscaldamentoFluido_K;

                TeltavelTheBest.REFR(ref indLato, ref indFluido, ref M_V1[1], ref M_V2[1]);

                for (int i = 1; i < 21; i++)
                {
                    prop.DatiRefrigerante[i] = M_V1[i];
                    prop.DatiRefrigerante[20 + i] = M_V2[i];
                }

                {
                    float vPressAssGlide;
                    float vGradGlide;

                    vPressAssGlide = (float)prop.Pressione;
                    vGradGlide = 0;
                    TeltavelTheBest.GLIDEP(ref indLato, ref indFluido, ref vPressAssGlide, ref vGradGlide);

                    prop.PresAss = vPressAssGlide;
                    prop.GrGlide = vGradGlide;

                }
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return prop;
        }

        /// <summary>
        /// Properties of a secondary fluid at the mean temperature, given its concentration and
        /// pressure; FLUIDDATA is called before PROPTHPHMXSH with the same concentration and
        /// pressure.
        /// </summary>
        public PropTF_FluidoSecondario CalcolaProprietaTermofisiche(int INDFLUIDO, int INDLATO, double Concentrazione, double TemperaturaIngresso_C, double TemperaturaUscita_C, double vPressione_barA)
        {
            var propTF = new PropTF_FluidoSecondario();

            try
            {
                double vTemperaturaMedia = (TemperaturaIngresso_C + TemperaturaUscita_C) / 2;
                double vPressione = vPressione_barA;

                // A pressure of exactly 0 is treated as 1.0, so callers can pass 0 for the
                // default.
                if (vPressione_barA == 0)
                    vPressione = 1.0;

                TeltavelTheBest.FLUIDDATA(ref Concentrazione, ref vPressione);

                int ErrorNr = 0;
                double Titolo2 = 0;
                int IndiceFluidoFuoriFase = 0;
                double[] vetTermofisiche = new double[9];
                int numDati = 2;
                // Requests 2 data items; results land in vetTermofisiche from index 0, and the
                // error code and out-of-phase fluid index come back through their own references.
                TeltavelTheBest.PROPTHPHMXSH(ref INDFLUIDO, ref INDLATO, ref numDati, ref vTemperaturaMedia, ref Titolo2, ref Concentrazione, ref vPressione, ref vetTermofisiche[0], ref ErrorNr, ref IndiceFluidoFuoriFase);

                // Codes 655 and 656 are the only ones copied together with the out-of-phase fluid
                // index.
                if (ErrorNr == 655)
                {
                    propTF.ErrorNr = 655;
                    propTF.IndiceFluidoFuoriFase = IndiceFluidoFuoriFase;
                }
                if (ErrorNr == 656)
                {
                    propTF.ErrorNr = 656;
                    propTF.IndiceFluidoFuoriFase = IndiceFluidoFuoriFase;
                }

                propTF.TemperaturaCongelamento = vetTermofisiche[0];
                propTF.Densita = vetTermofisiche[1];
                propTF.CaloreSpecifico = vetTermofisiche[2];
                propTF.CondTermica = vetTermofisiche[3];
                propTF.Viscosita = vetTermofisiche[4];

                // Read after the call, so it holds whatever PROPTHPHMXSH left in the variable
                // passed by reference.
                propTF.TemperaturaMedia = vTemperaturaMedia;
                propTF.Titolo = vetTermofisiche[5];
                // Slot 6 of the array supplies the error code unless 655 or 656 was already set.
                // Example: ErrorNr 0 and slot 6 = 3.0 give 3; ErrorNr 655 keeps 655 whatever slot
                // 6 holds.
                if (propTF.ErrorNr != 655 && propTF.ErrorNr != 656)
                    propTF.ErrorNr = (int)vetTermofisiche[6];

                propTF.TemperaturaIngresso = TemperaturaIngresso_C;
                propTF.TemperaturaUscita = TemperaturaUscita_C;
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return propTF;
        }

        /// <summary>
        /// Initialises a fluid from a file in the base directory; the output starts as a copy built
        /// from the input and is filled from the values the routine writes back.
        /// </summary>
        public INIZFLUIDO_Output INIZFLUIDO(INIZFLUIDO_Input input)
        {
            INIZFLUIDO_Output output = new INIZFLUIDO_Output(input);

            try
            {
                // Parametri che servono alla funzione esterna
                var indFluido = input.IndFluido;
                var indLato = input.IndLato;

                bool inizializzato = false;
                bool noGlide = false;
                int ier = 0;

                // Relative names are resolved against the application base directory; an absolute
                // input.Filename replaces it, as Path.Combine does.
                string filename =Path.Combine( AppDomain.CurrentDomain.BaseDirectory,input.Filename);

                // The string goes by reference together with its length, and whatever the routine
                // leaves in filename is returned as Filename_Completed.
                TeltavelTheBest.INIZFLUIDO(ref indFluido, ref indLato, ref inizializzato, ref noGlide, ref ier, ref filename, filename.Length);

                // Ritorno elementi
                output.Filename_Completed = filename;

                output.Inizializzato = inizializzato;
                output.IER = ier;
                output.NoGlide = noGlide;
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return output;
        }

        /// <summary>
        /// Reads range data for the fluid type. There is no try block here, so a native or cast
        /// failure reaches the WCF client as a fault. Types not named in the switch return the info
        /// with zero concentrations and whatever InfoFluido's constructor sets.
        /// </summary>
        public InfoFluido InfoFluido(INIZFLUIDO_Output fluido)
        {
            var info = new InfoFluido(fluido);

            var indLato = fluido.IndLato;
            var indFluido = fluido.IndFluido;

            double[] temperaturaMinima = new double[3];
            double[] temperaturaMassima = new double[3];
            double[] antToxLettLimit = new double[3];
            double[] PoderecalentamentoGlobal100anni = new double[3];

            info.ConcentrazioneMinima = 0;
            info.ConcentrazioneMassima = 0;

            var readOpt = true;

            switch ((ITipoFluidoConst)fluido.TipoFluido)
            {
                case ITipoFluidoConst.Miscela_Binaria_NH3_H2O:
                    // The arrays are passed from index 1; for this mixture slot 1 holds the
                    // temperature limit and slot 2 the concentration limit.
                    TeltavelTheBest.RPAR(ref indFluido, ref indLato, ref readOpt, ref temperaturaMinima[1], ref temperaturaMassima[1], ref antToxLettLimit[1], ref PoderecalentamentoGlobal100anni[1]);
                    info.ConcentrazioneMinima = temperaturaMinima[2];
                    info.ConcentrazioneMassima = temperaturaMassima[2];

                    info.TemperaturaMinima = temperaturaMinima[1];
                    info.TemperaturaMassima = temperaturaMassima[1];
                    break;
                case ITipoFluidoConst.Miscela_PROP8_Refrigerante:
                case ITipoFluidoConst.Miscela_REFPROP_ZEOTROPA:
                case ITipoFluidoConst.Miscela_REFROP_PROP8:
                    TeltavelTheBest.RPAR(ref indFluido, ref indLato, ref readOpt, ref temperaturaMinima[1], ref temperaturaMassima[1], ref antToxLettLimit[1], ref PoderecalentamentoGlobal100anni[1]);
                    info.TemperaturaMinima = temperaturaMinima[1];
                    info.TemperaturaMassima = temperaturaMassima[1];

                    // Only structure type 3 also reads the critical data through INFOFLUIDO.
                    if (fluido.TipoStruttura == 3)
                    {
                        info.DerivatoRefProp = true;

                        long indLatoInfo = fluido.IndLato;
                        long indFluidoInfo = fluido.IndFluido;
                        float[] vetInfo = new float[12];
                        TeltavelTheBest.INFOFLUIDO(ref indLatoInfo, ref indFluidoInfo, ref vetInfo[1]);

                        info.DerivatoRefProp_PressioneCritica = vetInfo[1];
                        // Kelvin to Celsius, e.g. 373.15 becomes 100.
                        info.DerivatoRefProp_TemperaturaCritica = vetInfo[2] - 273.15f;
                        info.DerivatoRefProp_PesoMolecolare = vetInfo[3];
                    }
                    break;

                // Unsupported types give null, so callers must check the result.
                case ITipoFluidoConst.Nessuno:
                case ITipoFluidoConst.Non_Gestito:
                    return null;
            }

            return info;
        }

        /// <summary>
        /// Reads critical data and, for files whose name contains .fbf, the temperature and
        /// pressure limits. There is no try block, so a null Filename_Completed or a native failure
        /// reaches the client as a fault.
        /// </summary>
        public InfoRefrigerante InfoRefrigerante(INIZFLUIDO_Output fluido)
        {
            InfoRefrigerante info = new InfoRefrigerante(fluido);

            float[] LimInf = new float[12];
            long indLato = fluido.IndLato;
            long indFluido = fluido.IndFluido;

            // Filled from index 1, so slots 1 to 11 of the 12 are used.
            TeltavelTheBest.INFOFLUIDO(ref indLato, ref indFluido, ref LimInf[1]);

            info.PressioneCritica = LimInf[1];
            info.TemperaturaCritica = LimInf[2] - 273.15f;
            info.PesoMolecolare = LimInf[3];

            // The check ignores case and matches ".fbf" anywhere in the path, not just as the
            // extension.
            if (fluido.Filename_Completed.ToLower().Contains(".fbf"))
            {
                info.FluidoBifase = true;

                info.TemperaturaMinima = LimInf[4];
                info.TemperaturaMassima = LimInf[5];
                // Pressures are scaled by 100, e.g. 1.5 becomes 150.
                info.PressioneMinima = LimInf[6] * 100;
                info.PressioneMassima = LimInf[7] * 100;
                info.TemperaturaMinimaCurvaSatura = LimInf[8];
                info.TemperaturaMassimaCurvaSatura = LimInf[9];
                info.PressioneMinimaCurvaSatura = LimInf[10] * 100;
                info.PressioneMassimaCurvaSatura = LimInf[11] * 100;
            }
            else
            {
                // Non-.fbf fluids report every limit as 0, so 0 here means no data rather than a
                // real limit.
                info.FluidoBifase = false;

                info.TemperaturaMinima = 0;
                info.TemperaturaMassima = 0;
                info.PressioneMinima = 0;
                info.PressioneMassima = 0;
                info.TemperaturaMinimaCurvaSatura = 0;
                info.TemperaturaMassimaCurvaSatura = 0;
                info.PressioneMinimaCurvaSatura = 0;
                info.PressioneMassimaCurvaSatura = 0;
            }

            return info;
        }

        /// <summary>
        /// Generic REFR call with a 301-slot output; the input is padded to 301 so the routine can
        /// read that far, and both arrays are used from index 1.
        /// </summary>
        public double[] REFR(long INDLATO, long INDFLUIDO, double[] V1)
        {
            double[] V2 = new double[301];

            try
            {
                double[] v1 = EnsureLength(V1, V2.Length);
                TeltavelTheBest.REFR(ref INDLATO, ref INDFLUIDO, ref v1[1], ref V2[1]);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return V2;
        }

        /// <summary>
        /// Resolves the name against the base directory and passes it with its length; errors are
        /// only logged.
        /// </summary>
        public void TUBOCALC(string Filename)
        {
            try
            {
                Filename = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Filename);
                int Lung = Filename.Length;
                TeltavelTheBest.TUBOCALC(ref Filename, Lung);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }
        }

        /// <summary>
        /// TSL takes the output temperature first and the input pressure second; values go through
        /// float, so precision beyond single precision is lost both ways.
        /// </summary>
        public double GetTemperaturaVapore(double P1)
        {
            float E1 = 0;
            float E0 = (float)P1;

            try
            {
                TeltavelTheBest.TSL(ref E1, ref E0);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return E1;
        }

        /// <summary>
        /// PSL takes the input temperature first and the output pressure second, the opposite order
        /// from TSL.
        /// </summary>
        public double GetPressioneVapore(double T1)
        {
            float E0 = (float)T1;
            float E1 = 0;
            try
            {
                TeltavelTheBest.PSL(ref E0, ref E1);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return  E1;
        }

        /// <summary>
        /// Same call as the PROP5 method below; the result is the density written into RO, 0 if the
        /// call fails.
        /// </summary>
        public double GetDensitaAria(double T1, double UM, double P1)
        {
            float TT = (float)T1;
            float XU = (float)UM;
            float P0 = (float)P1;
            float RO = 0;

            try
            {
                TeltavelTheBest.PROP5(ref TT, ref XU, ref P0, ref RO);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return RO;
        }

        public double GetEntalpiaAria(double T1, double UM, double P1)
        {
            float TT = (float)T1;
            float XU = (float)UM;
            float P0 = (float)P1;
            float Vol = 0;
            float E = 0;
            // A fixed input of 1 to PROPA; only the enthalpy E is returned, and Vol is discarded.
            int IAR = 1;
            try
            {
                TeltavelTheBest.PROPA(ref TT, ref XU, ref P0, ref E, ref Vol, ref IAR);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }
            return E;
        }

        /// <summary>
        /// Same call as the PRO12 method below, returning the value written into the fourth
        /// argument.
        /// </summary>
        public double GetTemperaturaAriaBulboUmido(double T1, double UM, double P1)
        {
            float TBS = (float)T1;
            float UMR = (float)UM;
            float PRE = (float)P1;
            float TBU = 0;
            try
            {
                TeltavelTheBest.PRO12(ref TBS, ref UMR, ref PRE, ref TBU);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return TBU;
        }

        /// <summary>
        /// T1 goes into the first position and T2 into the second; UMR, the fourth argument, is
        /// returned.
        /// </summary>
        public double GetUmiditaRelativaAriaBYTbulb(double T1, double T2, double P1)
        {
            float TBU = (float)T1;
            float TBS = (float)T2;
            float PRE = (float)P1;
            float UMR = 0;
            try
            {
                TeltavelTheBest.PRO11(ref TBU, ref TBS, ref PRE, ref UMR);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return UMR;
        }

        public double GetUmiditaRelativaAriaByUS(double T, double US, double P)
        {
            float TBS = (float)T;
            float PRE = (float)P;
            float UMS = (float)US;
            float UMR = 0;
            try
            {
                // PROP4 writes its result into the second argument (UMR), while the specific
                // humidity goes in fourth.
                TeltavelTheBest.PROP4(ref TBS, ref UMR, ref PRE, ref UMS);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return UMR;
        }

        /// <summary>
        /// Same call as the PROP1 method below, returning the fourth argument.
        /// </summary>
        public double GetUmiditaSpecificaAria(double T, double UM, double P)
        {
            float TBS = (float)T;
            float PRE = (float)P;
            float UMR = (float)UM;
            float UMS = 0;
            try
            {
                TeltavelTheBest.PROP1(ref TBS, ref UMR, ref PRE, ref UMS);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return UMS;
        }

        /// <summary>
        /// Passes the three inputs as floats and returns what PRO13 writes into the fourth
        /// argument, 0 on failure.
        /// </summary>
        public double PRO13(double tempBS, double umRel, double pres)
        {
            float tempBsFloat = (float)tempBS;
            float umRelFloat = (float)umRel;
            float presFloat = (float)pres;
            float umSpecFloat = 0;
            try
            {
                TeltavelTheBest.PRO13(ref tempBsFloat, ref umRelFloat, ref presFloat, ref umSpecFloat);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return umSpecFloat;
        }

        /// <summary>
        /// Enthalpy for the given side and fluid at the dry-bulb temperature, through float.
        /// </summary>
        public double CALEN(long iLATO, long iFLUIDO, double tempBS)
        {
            float TBS1 = (float)tempBS;
            float ENTALP = 0;
            try
            {
                TeltavelTheBest.CALEN(ref iLATO, ref iFLUIDO, ref TBS1, ref ENTALP);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return ENTALP;
        }

        /// <summary>
        /// Same native call as GetPressioneVapore.
        /// </summary>
        public double PSL(double TSat)
        {
            float TEM = (float)TSat;
            float PRE = 0;
            try
            {
                TeltavelTheBest.PSL(ref TEM, ref PRE);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return  PRE;
        }

        /// <summary>
        /// Same native call as GetTemperaturaVapore, with the output first.
        /// </summary>
        public double TSL(double PSat)
        {
            float PRE = (float)PSat;
            float TEM = 0;
            try
            {
                TeltavelTheBest.TSL(ref TEM, ref PRE);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return TEM;
        }

        /// <summary>
        /// Fills a 20 by 200 matrix in one native call and returns it transposed to 200 by 20 as a
        /// jagged array; on failure the untransposed 20 by 200 matrix is returned instead, so
        /// callers see different shapes in the two cases.
        /// </summary>
        public double[][] GRIGLIADATI()
        {
            double[,] DATIESPORTA = new double[20, 200];

            try
            {
                // A C# rectangular array is stored row by row, so the routine writes from [0,0]
                // along the second index first.
                TeltavelTheBest.GRIGLIADATI(ref DATIESPORTA[0, 0]);

                // After the transpose, element [3,150] of the native data ends up at [150][3].
                return GiraMatrice_2D(DATIESPORTA).ToJagged();
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);

                return DATIESPORTA.ToJagged();
            }
        }        

        /// <summary>
        /// Swaps rows and columns: an m+1 by n+1 input gives an n+1 by m+1 result. Example: 20 by
        /// 200 gives m = 19, n = 199 and a 200 by 20 result. Null in gives null out; a zero
        /// dimension gives an empty result.
        /// </summary>
        public double[,] GiraMatrice_2D(double[,] mat)
        {
            if (mat == null)
                return null;

            long i, j;

            long m = mat.GetLength(0) - 1;
            long n = mat.GetLength(1) - 1;

            var newMat = new double[n + 1, m + 1];

            for (i = 0; i <= m; i++)
            {
                for (j = 0; j <= n; j++)
                {
                    newMat[j, i] = mat[i, j];
                }
            }

            return newMat;
        }

        /// <summary>
        /// Copies the steps into a 100-slot buffer, so the routine always gets 100 values with
        /// zeros after the input. More than 100 input values, or null, throw in CopyTo and are only
        /// logged.
        /// </summary>
        public void GRIGLIAPASSI(double[] vett)
        {
            try
            {
                double[] vet = new double[100];
                vett.CopyTo(vet, 0);
                TeltavelTheBest.GRIGLIAPASSI(ref vet[0]);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }
        }

        /// <summary>
        /// Both arrays are passed from index 1 with no padding, so the caller must size them for
        /// what C06 reads and writes; ref lets the filled v2 go back to the WCF client.
        /// </summary>
        public void C06(double[] v1, ref double[] v2)
        {
            try
            {
                TeltavelTheBest.C06(ref v1[1], ref v2[1]);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }
        }

        /// <summary>
        /// Passes the dry-bulb temperature first and the wet-bulb second, and returns the value
        /// written into the fourth argument.
        /// </summary>
        public double PRO11(double tempIngressoBSAria, double tempIngressoBUAria, double pressioneAtmosferica)
        {
            float TBS = (float)tempIngressoBSAria, TBU = (float)tempIngressoBUAria, PRE = (float)pressioneAtmosferica;
            float UMR = 0;

            try
            {
                TeltavelTheBest.PRO11(ref TBS, ref TBU, ref PRE, ref UMR);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return UMR;
        }

        /// <summary>
        /// Same argument order as GetUmiditaSpecificaAria; returns the fourth argument.
        /// </summary>
        public double PROP1(double tempIngressoBSAria, double umiditaRelativa, double pressioneAtmosferica)
        {
            float TBS = (float)tempIngressoBSAria, PRE = (float)pressioneAtmosferica, UMR = (float)umiditaRelativa;
            float UMS = 0;

            try
            {
                TeltavelTheBest.PROP1(ref TBS, ref UMR, ref PRE, ref UMS);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return UMS;
        }

        /// <summary>
        /// Same native call as GetDensitaAria.
        /// </summary>
        public double PROP5(double tempBS, double umRel, double pressione)
        {
            float TT = (float)tempBS, XU = (float)umRel, P0 = (float)pressione;
            float RO = 0;

            try
            {
                TeltavelTheBest.PROP5(ref TT, ref XU, ref P0, ref RO);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return RO;
        }

        /// <summary>
        /// Same native call as GetTemperaturaAriaBulboUmido.
        /// </summary>
        public double PRO12(double tempBS, double umRel, double press)
        {
            float TBS = (float)tempBS, UMR = (float)umRel, PRE =(float)press;
            float TBU = 0;

            try
            {
                TeltavelTheBest.PRO12(ref TBS, ref UMR, ref PRE, ref TBU);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return TBU;
        }

        /// <summary>
        /// Takes the specific humidity and returns the value written into the fourth argument, the
        /// reverse of PROP1.
        /// </summary>
        public double PROPUS(double tempBS, double umSpec, double press)
        {
            float TBS = (float)tempBS, UMS = (float)umSpec, PRE = (float)press;
            float UMR = 0;

            try
            {
                TeltavelTheBest.PROPUS(ref TBS, ref UMS, ref PRE, ref UMR);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return UMR;
        }

        /// <summary>
        /// Every entry goes to the Application log with event id 8, with a source named after the
        /// class that is created on first use. Nothing here catches, so a failure in SourceExists
        /// or CreateEventSource escapes from the catch blocks that call it.
        /// </summary>
        private void WriteEventLogEntry(string message, System.Diagnostics.EventLogEntryType errorLevel)
        {
            System.Diagnostics.EventLog eventLog = new System.Diagnostics.EventLog();
            if (!System.Diagnostics.EventLog.SourceExists(nameof(TeltavelTheBest_Service)))
            {
                System.Diagnostics.EventLog.CreateEventSource(nameof(TeltavelTheBest_Service), "Application");
            }

            eventLog.Source = nameof(TeltavelTheBest_Service);

            const int eventId = 8; // ID:008 Errore Nella funzione
            eventLog.WriteEntry(message, errorLevel, eventId);

            eventLog.Close();
        }

        /// <summary>
        /// Output fixed at 21 slots; the input is padded to at least 21, and both arrays are used
        /// from index 1.
        /// </summary>
        public double[] DammiTdewCond(long INDLATO, long INDFLUIDO, double[] Vin)
        {
            double[] dammiTdewCond = new double[21];

            try
            {
                double[] vin = EnsureLength(Vin, dammiTdewCond.Length);
                TeltavelTheBest.DammiTdewCond(ref INDLATO, ref INDFLUIDO, ref vin[1], ref dammiTdewCond[1]);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return dammiTdewCond;
        }

        /// <summary>
        /// The parameters are passed in a different order from this signature, so the mapping to
        /// the native positions is set by the call below. FAATU, SPAPB, ERR0 and VFAN are fixed
        /// inputs; only PARORTSC is returned, and ERR0 is not reported.
        /// </summary>
        public double PARIAN(float PORAR, float DENSA, float SPESG, float ITIPO, float PATU, float De, float SPAL, float NALM, float PARA, float ALTBA, float LUNBA, float NRAN, float FA04, float F8, float IFACO)
        {
            float FAATU = 1.0309278f;

            float SPAPB = 0.0f;

            float ERR0 = 0.0f;

            float VFAN = 1;

            float PARORTSC = 0.0f;

            try
            {
                TeltavelTheBest.PARIAN(ref ITIPO, ref PATU, ref De, ref SPAL, ref NALM, ref PARA, ref ALTBA, ref LUNBA, ref PORAR, ref NRAN, ref DENSA, ref PARORTSC, ref SPAPB, ref SPESG, ref VFAN, ref FA04, ref F8, ref IFACO, ref FAATU, ref ERR0);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

            return PARORTSC;

        }

        /// <summary>
        /// Every value is passed by reference straight to the routine, so the caller gets the
        /// results back through the same variables; on an exception they keep whatever the routine
        /// wrote before failing.
        /// </summary>
        public void EBILTER(ref long ILA, ref long IUN, ref long ITIP, ref float QF, ref float G2, ref float WP, ref float TMIN, ref float TMOUT, ref float TFIF, ref float TFOUT, ref float CALSP, ref float CASP2, ref float TEVAP, ref float TCOND, ref float DTSOTT, ref float DTSURR, ref float TSAT, ref long NSCAMBP, ref long ier, ref long j)
        {
            try
            {
                TeltavelTheBest.EBILTER(ref ILA,
                                ref IUN,
                                ref ITIP,
                                ref QF,
                                ref G2,
                                ref WP,
                                ref TMIN,
                                ref TMOUT,
                                ref TFIF,
                                ref TFOUT,
                                ref CALSP,
                                ref CASP2,
                                ref TEVAP,
                                ref TCOND,
                                ref DTSOTT,
                                ref DTSURR,
                                ref TSAT,
                                ref NSCAMBP,
                                ref ier,
                                ref j);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }
        }

        /// <summary>
        /// The array is passed from index 0 with no padding, so the caller must supply one big
        /// enough for DATISCAMBIO; an empty or null array throws, and the error is logged.
        /// </summary>
        public void DATISCAMBIO(ref double[] vet)
        {
            try
            {
                TeltavelTheBest.DATISCAMBIO(ref vet[0]);
            }
            catch (Exception exc)
            {
                WriteEventLogEntry(exc.ToString(), System.Diagnostics.EventLogEntryType.Error);
            }

        }
    }
}
