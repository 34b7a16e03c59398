/*
 * Holds a direction as three doubles parsed from a bracketed, comma-separated STEP value; it has
 * no references, so the single parse pass solves it.
 */
using System;
using System.Collections;

namespace StepTranslator
{
    public class StepDirection : StepEntity
    {
        internal double[] Components;

        internal StepDirection(int ID, string command, string value, Hashtable activeStpList) : base(ID, command, value, activeStpList) 
        {
            Components = new double[3];

            ResolveValue();
        }

        /// <summary>
        /// Builds a direction directly from the given ratios without a table entry; the array
        /// reference is stored as is, not copied.
        /// </summary>
        internal StepDirection(double []ratios) 
        {
            Components = ratios;
        }

        internal override void ResolveValue()
        {
            solved = false;

            switch (State)
            {
                case ParseState.hug:
                    {
                        // Trims brackets and spaces only at the ends, so '(0.,0.,1.)' becomes
                        // '0.,0.,1.' and splits into three tokens.
                        valueStr = valueStr.Trim(new Char[] { '(', ' ', ')' });
                        string[] token = valueStr.Split(new Char[] { ',' });

                        double ratio_1 = devDept.Geometry.Utility.DoubleParse(token[0]);
                        double ratio_2 = devDept.Geometry.Utility.DoubleParse(token[1]);
                        // A two-component value gets z = 0, so '(1.,0.)' yields {1,0,0}.
                        double ratio_3 = 0.0;
                        if (token.Length > 2)
                            ratio_3 = devDept.Geometry.Utility.DoubleParse(token[2]);

                        Components = new double[3] { ratio_1, ratio_2, ratio_3 };
                        solved = true;
                        State = ParseState.huj;
                    }
                    break;

                // Nothing to resolve here, because the hug pass moves straight to huj.
                case ParseState.hui:

                    break;

                case ParseState.huj:
                    //  it already solved   
                    break;
            }

           
        }
    }
}
