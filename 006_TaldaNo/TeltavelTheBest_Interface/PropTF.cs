/*
 * Result contracts of the property operations: PropTF_Refrigerante comes back from the refrigerant
 * calculations and PropTF_FluidoSecondario from CalcolaProprietaTermofisiche. The 41-element
 * DatiRefrigerante leaves index 0 outside both of its documented ranges. Its initializer runs only
 * when the object is built in code, because DataContractSerializer skips constructors, so a
 * received object holds whatever array was sent.
 */
using System.Runtime.Serialization;

namespace TeltavelTheBest_Interface
{
    [DataContract]
    public class PropTF_Refrigerante
    {
        [DataMember] public double Densita { get; set; }
        [DataMember] public double CaloreSpecifico { get; set; }
        [DataMember] public double Viscosita { get; set; }
        [DataMember] public double CondTermica { get; set; }
        [DataMember] public double Temperatura { get; set; }
        [DataMember] public double Pressione { get; set; }
        [DataMember] public double PresAss { get; set; }
        [DataMember] public double GrGlide { get; set; }
        /// <summary>1..20: the input vector of REFR, 21..40: its output vector.</summary>
        [DataMember] public double[] DatiRefrigerante { get; set; } = new double[41];
    }

    [DataContract]
    public class PropTF_FluidoSecondario
    {
        [DataMember] public double TemperaturaCongelamento { get; set; }
        [DataMember] public double Densita { get; set; }
        [DataMember] public double CaloreSpecifico { get; set; }
        [DataMember] public double CondTermica { get; set; }
        [DataMember] public double Viscosita { get; set; }
        [DataMember] public double Titolo { get; set; }
        /// <summary>655 or 656 when the fluid is out of its range, else 0.</summary>
        [DataMember] public int ErrorNr { get; set; }
        [DataMember] public int IndiceFluidoFuoriFase { get; set; }
        [DataMember] public double TemperaturaMedia { get; set; }
        [DataMember] public double TemperaturaIngresso { get; set; }
        [DataMember] public double TemperaturaUscita { get; set; }
    }
}
