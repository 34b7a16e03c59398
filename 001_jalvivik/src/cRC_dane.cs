/*
 * Holds one RC exchanger row, whose columns a–e and V_min/V_max RCCzytajDaneWymiennika copies into
 * the fields of the same name.
 */
using System;

namespace jalvivik
{
    [Serializable]
    public class cRC_dane
    {
        public double a;
        public double b;
        public double c;
        public double d;
        public double e;
        public int V_min;
        public int V_max;
    }
}
