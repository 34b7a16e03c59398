/*
 * Groups three lists of step points, curves and surfaces. The constructor starts each list empty,
 * and the getters hand out the live lists so callers can add to them. Each setter replaces the
 * stored list with the caller's own instance rather than a copy.
 */
using System.Collections.Generic;

namespace StepTranslator
{
    public class Shell
    {
        private List<StepPoint> listOfpoints;
        private List<StepCurve> listOfCurves;
        private List<StepSurface> listOfSurafces;

        public Shell()
        {
            listOfpoints = new List<StepPoint>();
            listOfCurves = new List<StepCurve>();
            listOfSurafces = new List<StepSurface>();
        }

        public List<StepPoint> getlistofpoints
        {
          get{
              return listOfpoints;
             }
        }
        public List<StepCurve> getlistofCurves
        {
            get
            {
                return listOfCurves;
            }
        }
        /// <summary>
        /// Passing null here makes getlistofCurves return null afterwards.
        /// </summary>
        public void setlistofCurve(List<StepCurve> listOfcurve)
        {
            listOfCurves = listOfcurve;
        }
        public List<StepSurface> getlistofSurafces
        {
            get
            {
                return listOfSurafces;
            }
        }
        public void setlistofPoints(List<StepPoint> listOfpoints)
        {
           this.listOfpoints = listOfpoints;
        }
        public void setlistofSurafces(List<StepSurface> listOfsurface)
        {
            listOfSurafces = listOfsurface;
        }
    }
}
