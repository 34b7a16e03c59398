/*
 * WCF service contract: each method below is exposed as a request-reply operation, so even the
 * void ones make the caller wait for the host to finish. Fluid work starts with INIZFLUIDO, whose
 * returned INIZFLUIDO_Output is what InfoFluido and InfoRefrigerante take. The property operations
 * name a fluid by the same pair of indices. The other operations take and return plain numbers or
 * number vectors, and a few pass arrays or scalars by ref so that the host sends back their new
 * values.
 */
using System.ServiceModel;

namespace TeltavelTheBest_Interface
{
    /// <summary>
    /// Contract of the fluid-property service hosted by TaldaNo.exe (one host process per instance id).
    /// </summary>
    [ServiceContract]
    public interface ITeltavelTheBest
    {
        [OperationContract]
        double[] GLOBALDLL(int ICODE, double[] m_VV1);

        [OperationContract]
        void INIZAPPLI(int IndiceAppli);

        /// <summary>
        /// Pressure here is in kPa, while CalcolaProprietaTermofisiche takes bar absolute.
        /// Temperatures are in °C, and sub-cooling and superheat in the operations below are in K.
        /// </summary>
        [OperationContract]
        PropTF_Refrigerante CalcolaProprietaRefrigerante_PROP8_RiscRaffr(int INDFLUIDO, int INDLATO, double TemperaturaIngresso_C, double TemperaturaUscita_C, double vPressione_kPa);

        [OperationContract]
        PropTF_Refrigerante CalcolaProprietaRefrigerante_PROP8_Condesazione(int INDFLUIDO, int INDLATO, double TempEvaporazioneFluido_C, double TempCondensazioneFluido_C, double SottoraffreddamentoFluido_K, double SurriscaldamentoFluido_K);

        [OperationContract]
        PropTF_Refrigerante CalcolaProprietaRefrigerante_PROP8_EspansioneDiretta(int INDFLUIDO, int INDLATO, double TempEvaporazioneFluido_C, double TempCondensazioneFluido_C, double SottoraffreddamentoFluido_K, double SurriscaldamentoFluido_K);

        [OperationContract]
        PropTF_Refrigerante CalcolaProprietaRefrigerante_PROP8_EvaporatorePompa(int INDFLUIDO, int INDLATO, double TempEvaporazioneFluido_C, double TempCondensazioneFluido_C, double SottoraffreddamentoFluido_K, double SurriscaldamentoFluido_K);

        [OperationContract]
        PropTF_FluidoSecondario CalcolaProprietaTermofisiche(int INDFLUIDO, int INDLATO, double Concentrazione, double TemperaturaIngresso_C, double TemperaturaUscita_C, double vPressione_barA);

        [OperationContract]
        INIZFLUIDO_Output INIZFLUIDO(INIZFLUIDO_Input input);

        [OperationContract]
        InfoFluido InfoFluido(INIZFLUIDO_Output fluido);

        [OperationContract]
        InfoRefrigerante InfoRefrigerante(INIZFLUIDO_Output fluido);

        /// <summary>
        /// Side comes before fluid here and in CALEN and DammiTdewCond, the reverse of the
        /// CalcolaProprieta operations, and both indices are long rather than int. A call with the
        /// pair swapped still compiles.
        /// </summary>
        [OperationContract]
        double[] REFR(long INDLATO, long INDFLUIDO, double[] V1);

        [OperationContract]
        void TUBOCALC(string Filename);

        [OperationContract]
        double GetTemperaturaVapore(double P1);

        [OperationContract]
        double GetPressioneVapore(double T1);

        [OperationContract]
        double GetDensitaAria(double T1, double UM, double P1);

        [OperationContract]
        double GetEntalpiaAria(double T1, double UM, double P1);

        [OperationContract]
        double GetTemperaturaAriaBulboUmido(double T1, double UM, double P1);

        [OperationContract]
        double GetUmiditaRelativaAriaBYTbulb(double T1, double T2, double P1);

        [OperationContract]
        double GetUmiditaRelativaAriaByUS(double T, double US, double P);

        [OperationContract]
        double GetUmiditaSpecificaAria(double T, double UM, double P);

        [OperationContract]
        double PRO13(double tempBS, double umRel, double pres);

        [OperationContract]
        double CALEN(long iLATO, long iFLUIDO, double tempBS);

        [OperationContract]
        double PSL(double TSat);

        [OperationContract]
        double TSL(double PSat);

        [OperationContract]
        double[][] GRIGLIADATI();

        [OperationContract]
        void GRIGLIAPASSI(double[] vett);

        /// <summary>
        /// v1 only goes to the host; v2 is sent as well, and its replaced contents come back in the
        /// reply.
        /// </summary>
        [OperationContract]
        void C06(double[] v1, ref double[] v2);

        [OperationContract]
        double PRO11(double tempIngressoBSAria, double tempIngressoBUAria, double pressioneAtmosferica);

        [OperationContract]
        double PROP1(double tempIngressoBSAria, double umiditaRelativa, double pressioneAtmosferica);

        [OperationContract]
        double PROP5(double tempBS, double umRel, double pressione);

        [OperationContract]
        double PRO12(double tempBS, double umRel, double press);

        [OperationContract]
        double PROPUS(double tempBS, double umSpec, double press);

        [OperationContract]
        double[] DammiTdewCond(long INDLATO, long INDFLUIDO, double[] Vin);

        [OperationContract]
        double PARIAN(float PORAR, float DENSA, float SPESG, float ITIPO, float PATU, float De, float SPAL, float NALM, float PARA, float ALTBA, float LUNBA, float NRAN, float FA04, float F8, float IFACO);

        /// <summary>
        /// Every parameter is by ref, so each value goes out in the request and the host's value
        /// for it comes back in the reply. This is the only way the operation returns its results.
        /// </summary>
        [OperationContract]
        void EBILTER(ref long ILA, ref long IUN, ref long ITIP, ref float QF, ref float G2, ref float WP, ref float TMIN, ref float TMOUT, ref float TFIF, ref float TFOUT, ref float CALSP, ref float CASP2, ref float TEVAP, ref float TCOND, ref float DTSOTT, ref float DTSURR, ref float TSAT, ref long NSCAMBP, ref long ier, ref long j);

        /// <summary>
        /// The array comes back in the reply, so afterwards the caller's variable may refer to a
        /// new array rather than to the one it passed.
        /// </summary>
        [OperationContract]
        void DATISCAMBIO(ref double[] vet);
    }
}
