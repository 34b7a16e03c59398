/*
 * Parses a STEP entity whose value holds a bracketed list of references followed by one more
 * reference, resolves both against the shared entity table, and writes a pair of output records
 * for it. ResolveValue moves through its states in order. The hug pass turns the text into two
 * integer ids. The hui pass looks them up and marks the entity solved only when both are found,
 * and huj just reports solved. WriteDefinition depends on that resolution, because it dispatches
 * on the runtime type of FirstEntity to write the shape before writing the records that reference
 * it.
 */
using System;
using System.Collections;
using System.IO;
using devDept.Geometry;


namespace StepTranslator
{
    public class StepDefRep : StepEntity
    {
        /// <summary>
        /// Parsed reference ids stay -1 until parsed or when a token is not an integer; FindEntity
        /// returns null for any negative id.
        /// </summary>
        private int ctxIndex;
        private int shapeDefIndex;

        /// <summary>
        /// Resolved targets of shapeDefIndex and ctxIndex, which stay null until the hui pass finds
        /// both.
        /// </summary>
        internal StepEntity FirstEntity;
        internal StepEntity SecondEntity;

        internal StepDefRep(int ID, string command, string value, Hashtable activeStpList) : base(ID, command, value, activeStpList)
        {
            ctxIndex = -1;
            shapeDefIndex = -1;
            SecondEntity = null;
            FirstEntity = null;
            // Only the text pass runs here, because the base constructor sets State to hug; the
            // lookup happens when ResolveValue is called again.
            ResolveValue();
        }

        internal override void ResolveValue()
        {
            solved = false;

            string buffer, token, tok;
            int start, end;

            switch (State)
            {
                case ParseState.hug:

                    buffer = valueStr;
                    start = buffer.IndexOf(StringLookup.fiz(1484106139));
                    end = buffer.IndexOf(StringLookup.fiz(1484106115));

                    // The text between the first opening and the first closing delimiter is the
                    // reference list.
                    string miniBuff = buffer.Substring(start + 1, end - start - 1);
                    token = string.Empty;
                    int v = -1;

                    // Each pass takes the next token off miniBuff. Because shapeDefIndex is
                    // overwritten every time, only the last entry survives, e.g. a list #5,#9
                    // yields 9.
                    while (miniBuff.Length > 0)
                    {
                        StepTextParser.cvk(ref miniBuff, ref token);
                        token = token.Trim();
                        // Drops the leading prefix character so that only the digits reach
                        // int.TryParse.
                        token = token.Remove(0, 1);

                        if (int.TryParse(token, out v))
                        {
                            shapeDefIndex = v;
                        }
                        else
                        {
                            shapeDefIndex = -1;
                        }
                    }

                    // Skips past the list and then past the next separator, so the following token
                    // is the second reference.
                    buffer = buffer.Remove(0, end + 1);
                    int nextIndex = buffer.IndexOf(StringLookup.fiz(1484093741));
                    buffer = buffer.Remove(0, nextIndex + 1);
                    buffer = buffer.Trim();

                    tok = string.Empty;
                    StepTextParser.cvk(ref buffer, ref tok);
                    tok = tok.Trim();
                    tok = tok.Remove(0, 1);

                    if (int.TryParse(tok, out v))
                    {
                        ctxIndex = v;
                    }
                    else
                    {
                        ctxIndex = -1;
                    }

                    // Moves to hui even when parsing failed; an id of -1 then resolves to null and
                    // the entity stays unsolved.
                    solved = false;
                    State = ParseState.hui;

                    break;

                case ParseState.hui:

                    FirstEntity = FindEntity(shapeDefIndex, stepListHTable);
                    SecondEntity = FindEntity(ctxIndex, stepListHTable);

                    // Both references must resolve; otherwise State stays hui, so a later call
                    // retries the lookup.
                    if (SecondEntity != null && FirstEntity != null)
                    {
                        solved = true;
                        State = ParseState.huj;
                    }
                    
                    break;

                case ParseState.huj:
                    solved = true;

                    break;
            }
        }
        
        /// <summary>
        /// Writes the referenced shape through its own writer, then emits two records and returns
        /// the id of the second. If FirstEntity is null or is none of the listed types, shpId stays
        /// -1 and is still formatted into the record.
        /// </summary>
        internal int WriteDefinition()
        {
            int shpId = -1;
           
            if (FirstEntity is ArcEntity)
            {
                shpId = ((ArcEntity)FirstEntity).WriteEntity();
             
            }
            else if (FirstEntity is BSplineSurface)
            {
                shpId = ((BSplineSurface)FirstEntity).Serialize();
             
            }
            else if (FirstEntity is BoundedCurve)
            {
                shpId = ((BoundedCurve)FirstEntity).WriteToStream();
              
            }
            else if (FirstEntity is StepRadiusPlacement)
            {
                shpId = ((StepRadiusPlacement)FirstEntity).WriteReport();
               
            }
            else if (FirstEntity is CylinderEntity)
            {
                shpId = ((CylinderEntity)FirstEntity).ReportCount();
               
            }
            else if (FirstEntity is BoundedSurface)
            {
                shpId = ((BoundedSurface)FirstEntity).WriteDefinition();
               
            }
            else if (FirstEntity is StepTorus)
            {
                shpId = ((StepTorus)FirstEntity).Write();
               
            }
            else if (FirstEntity is SurfaceOfLinearExtrusion)
            {
                shpId = ((SurfaceOfLinearExtrusion)FirstEntity).Write();
              
            }
            else if (FirstEntity is SurfaceOfRevolution)
            {
                shpId = ((SurfaceOfRevolution)FirstEntity).Write();   
            }
            else if (FirstEntity is CompositeCurve2)
            {
                shpId = ((CompositeCurve2)FirstEntity).WriteEntity();
              
            }
            else if (FirstEntity is Trimmed_Curve)
            {
                shpId = ((Trimmed_Curve)FirstEntity).WriteEntity();
               
            }
            else if (FirstEntity is ConeEntity)
            {
                shpId = ((ConeEntity)FirstEntity).WriteEntity();
               
            }
            else if (FirstEntity is CurveEntity2)
            {
                shpId = ((CurveEntity2)FirstEntity).WriteEntity();
             
            }
            else if (FirstEntity is StepPlaneDefinition)
            {
                shpId = ((StepPlaneDefinition)FirstEntity).WriteReport();
               
            }
            else if (FirstEntity is AxisDirectionEntity)
            {
                shpId = ((AxisDirectionEntity)FirstEntity).LogDirection();
              
            }
            else if (FirstEntity is AxisEntity)
            {
                shpId = ((AxisEntity)FirstEntity).WriteEntity();

            }
            else if (FirstEntity is Cone2)
            {
                shpId = ((Cone2)FirstEntity).WriteEntity();
            }



            string buffer;

            string msg = string.Empty;
            // This record is written first because the second record embeds replicaID together
            // with shpId.
            int replicaID = ReportWriter.bsh(StringLookup.fiz(1484112736), ref msg);

            StreamWriter outfile = ReportWriter.bsm();
            outfile.WriteLine(msg);

            buffer = string.Empty;
            // geomRepiD is the id returned to the caller, so other records can reference this
            // definition.
            int geomRepiD = ReportWriter.bsh(StringLookup.fiz(1484112895), ref buffer);
            string tmp = string.Format(StringLookup.fiz(1484112773), shpId, replicaID);
            buffer += tmp;

            outfile.WriteLine(buffer);



            return geomRepiD;
        }

    }
}
