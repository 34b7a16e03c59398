/*
 * Holds a double array for an IDoubleSource consumer: SetValues stores the array reference as
 * given, and the special-named method returns that same reference, which is null before any
 * SetValues call.
 */
using System;
namespace devDept.Velsadex.Translators
{
    using devDept.Velsadex.Entities;
    internal sealed class CoordinateData : IDoubleSource
    {
        public int Index;
        double[] values;
        public CoordinateData()
        {
        }
        [System.Runtime.CompilerServices.SpecialName]
        public double[] __nf604bd69502a2bafe8cce198()
        {
            return values;
        }
        public void SetValues(double[] newValues)
        {
            values = newValues;
        }
    }
}
