/*
 * Data contracts for setting up a fluid and asking what it is. A client sends INIZFLUIDO_Input to
 * the INIZFLUIDO operation and gets back an INIZFLUIDO_Output that starts from the same fluid and
 * side indices. That output is then passed, as is, to InfoFluido or InfoRefrigerante, whose
 * replies carry it back in their Fluido property next to the ranges and critical data. Only
 * properties marked DataMember cross the service boundary.
 */
using System.Runtime.Serialization;

namespace TeltavelTheBest_Interface
{
    /// <summary>Kind of fluid a client states in INIZFLUIDO_Output.TipoFluido before it asks InfoFluido.</summary>
    public enum ITipoFluidoConst
    {
        /// <summary>
        /// Members number from 0 in declaration order, so Nessuno is 0 and Miscela_REFROP_PROP8 is
        /// 5. TipoFluido keeps the number, not the name, so inserting or reordering members changes
        /// what stored values mean.
        /// </summary>
        Nessuno,
        Non_Gestito,
        Miscela_Binaria_NH3_H2O,
        Miscela_PROP8_Refrigerante,
        Miscela_REFPROP_ZEOTROPA,
        Miscela_REFROP_PROP8
    }

    [DataContract]
    public class INIZFLUIDO_Input
    {
        [DataMember] public int IndFluido { get; set; }
        [DataMember] public int IndLato { get; set; }
        /// <summary>Fluid file, relative to the host's folder.</summary>
        [DataMember] public string Filename { get; set; }
    }

    [DataContract]
    public class INIZFLUIDO_Output
    {
        /// <summary>
        /// Only the two indices are copied. Filename is not carried over, and the constructor
        /// leaves Filename_Completed null. DataContractSerializer builds received objects without
        /// running constructors, so this runs only where the output is first made in code, and no
        /// parameterless constructor is needed.
        /// </summary>
        public INIZFLUIDO_Output(INIZFLUIDO_Input input)
        {
            IndFluido = input.IndFluido;
            IndLato = input.IndLato;
        }

        [DataMember] public int IndFluido { get; set; }
        [DataMember] public int IndLato { get; set; }
        [DataMember] public string Filename_Completed { get; set; }
        [DataMember] public bool Inizializzato { get; set; }
        [DataMember] public int IER { get; set; }
        [DataMember] public bool NoGlide { get; set; }
        /// <summary>An ITipoFluidoConst value; the client sets it from its fluid catalogue.</summary>
        [DataMember] public int TipoFluido { get; set; }
        /// <summary>Structure of the fluid file; 3 is a fluid derived from REFPROP.</summary>
        [DataMember] public int TipoStruttura { get; set; }
    }

    [DataContract]
    public class InfoFluido
    {
        /// <summary>
        /// The reply holds the INIZFLUIDO_Output it was asked about, so a caller can match the
        /// ranges to the fluid and side they belong to; InfoRefrigerante does the same.
        /// </summary>
        public InfoFluido(INIZFLUIDO_Output fluido)
        {
            Fluido = fluido;
        }

        [DataMember] public INIZFLUIDO_Output Fluido { get; set; }
        [DataMember] public double ConcentrazioneMinima { get; set; }
        [DataMember] public double ConcentrazioneMassima { get; set; }
        [DataMember] public double TemperaturaMinima { get; set; }
        [DataMember] public double TemperaturaMassima { get; set; }
        [DataMember] public bool DerivatoRefProp { get; set; }
        [DataMember] public double DerivatoRefProp_PressioneCritica { get; set; }
        [DataMember] public double DerivatoRefProp_TemperaturaCritica { get; set; }
        [DataMember] public double DerivatoRefProp_PesoMolecolare { get; set; }
    }

    [DataContract]
    public class InfoRefrigerante
    {
        public InfoRefrigerante(INIZFLUIDO_Output fluido)
        {
            Fluido = fluido;
        }

        [DataMember] public INIZFLUIDO_Output Fluido { get; set; }
        [DataMember] public double PressioneCritica { get; set; }
        [DataMember] public double TemperaturaCritica { get; set; }
        [DataMember] public double PesoMolecolare { get; set; }
        [DataMember] public bool FluidoBifase { get; set; }
        [DataMember] public double TemperaturaMinima { get; set; }
        [DataMember] public double TemperaturaMassima { get; set; }
        [DataMember] public double PressioneMinima { get; set; }
        [DataMember] public double PressioneMassima { get; set; }
        [DataMember] public double TemperaturaMinimaCurvaSatura { get; set; }
        [DataMember] public double TemperaturaMassimaCurvaSatura { get; set; }
        [DataMember] public double PressioneMinimaCurvaSatura { get; set; }
        [DataMember] public double PressioneMassimaCurvaSatura { get; set; }
    }
}
