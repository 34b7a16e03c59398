/*
 * Represents a seam curve record: one base curve plus a list of further referenced entities,
 * either read from parsed text or supplied for writing. Reading follows the two-call ResolveValue
 * pattern: the first call parses the base curve id and the delimited id list, and a later call
 * resolves them against stepListHTable. WriteSeamCurve first writes every listed entity through
 * getItemlist, then the base curve, and finally one record combining the base curve id with the
 * item id list. Each write dispatches on the runtime type of the stored entity.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using devDept.Geometry;
namespace StepTranslator
{
    public class Seam_Curve : StepEntity
    {
        /// <summary>
        /// Id of the base curve as read from the text; -1 until parsing sets it.
        /// </summary>
        internal int baseCurveId;
        internal StepEntity baseCurve;
        /// <summary>
        /// Ids from the delimited list, in text order; -1 marks a field that did not parse.
        /// </summary>
        internal List<int> trimIds;
        /// <summary>
        /// Resolved entities matching trimIds by position; null until ResolveValue runs in the
        /// Parsed state or the write-side constructor fills it.
        /// </summary>
        internal List<StepEntity> trimEntities;
        /// <summary>
        /// Passes a looked-up type name to the base constructor and runs only the parsing step.
        /// </summary>
        internal Seam_Curve(int id, string valueString, Hashtable stepListHTable) : base(id, StringLookup.fiz(1484105727), valueString, stepListHTable)
        {
            baseCurveId = -1;
            baseCurve = null;
            trimIds = null;
            trimEntities = null;
            ResolveValue();
        }
        /// <summary>
        /// Builds an entity for writing only; trimIds stays null, and getItemlist writes the given
        /// item entities.
        /// </summary>
        internal Seam_Curve(StepCurve CurveVal, List<StepEntity> itemVal)
        {
            baseCurve = CurveVal.TrimmedCurve;
            trimEntities = new List<StepEntity>();
            foreach (StepEntity ent in itemVal)
                trimEntities.Add(ent);
        }

        internal override void ResolveValue()
        {
            solved = false;
            string itemField = "";
            string itemvalstr = "";
            int i = 0;
            string valuestr;
            switch (State)
            {
                case ParseState.Unparsed:
                    valuestr = valueStr;
                    itemField = "";
                    // The first field, cut from the front of valuestr, is the base curve id.
                    // int.TryParse sets tempInt to 0 on failure, so an unparsable field becomes 0
                    // here rather than -1.
                    StepTextParser.cvk(ref valuestr, ref itemField);
                    itemField = itemField.Trim();
                    itemField = itemField.Remove(0, 1);
                    int tempInt;
                    int.TryParse(itemField, out tempInt);
                    baseCurveId = tempInt;

                    int openbpos;
                    int closebpos;
                    // The list markers are searched in what remains of valuestr after the first
                    // field was removed.
                    openbpos = valuestr.IndexOf(StringLookup.fiz(1484106139));
                    closebpos = valuestr.IndexOf(StringLookup.fiz(1484106115));
                        trimIds = new List<int>();
                        string itemStr = valuestr.Substring(openbpos + 1, closebpos - openbpos - 1);
                        itemvalstr = "";
                        tempInt = -1;
                        // Fields are handled like the base id, except that a failed parse stores
                        // -1. For a field like X7, the trimmed text loses its first character and
                        // 7 is stored.
                        while (itemStr.Length > 0)
                        {
                            StepTextParser.cvk(ref itemStr, ref itemvalstr);
                            itemvalstr = itemvalstr.Trim();
                            itemvalstr = itemvalstr.Remove(0, 1);
                            if (!int.TryParse(itemvalstr, out tempInt))
                            {
                                i = -1;
                            }
                            else
                            {
                                i = tempInt;
                            }
                            trimIds.Add(i);
                        }
                    
                    
                    
                    solved = false;
                    State = ParseState.Parsed;
                    break;
                case ParseState.Parsed:
                    // Lookups are kept as StepEntity with no type filter; the write methods decide
                    // later how each one is written.
                    baseCurve = FindEntity(baseCurveId, stepListHTable);
                    trimEntities = new List<StepEntity>();
                    for (i = 0; i < trimIds.Count; i++)
                    {
                        tempInt = trimIds[i];
                        StepEntity item = FindEntity(tempInt, stepListHTable);
                        trimEntities.Add(item);
                        // The state moves to Solved only inside the loop, so an empty trimIds list
                        // or a missing base curve leaves the entity Parsed and unsolved.
                        if (baseCurve != null && trimEntities != null)
                        {
                            solved = true;
                            State = ParseState.Solved;
                        }
                    }
                    break;
                case ParseState.Solved:
                    solved = true;
                    break;

            }
        }

        internal int WriteSeamCurve()
        {
            int id = -1;
            string wrString = string.Empty;
            string itemList = string.Empty;
            // Item records are written before the base curve and before this record, so their ids
            // exist when itemList is formatted into the line.
            getItemlist(ref itemList);
            // The first matching type test decides which write method runs. A base curve of none
            // of these types, or a null one, leaves id at -1, and that value is written.
            if (baseCurve is ArcEntity)
            {
                id = ((ArcEntity)baseCurve).WriteEntity();
            }
            else if (baseCurve is BoundedCurve)
            {
                id = ((BoundedCurve)baseCurve).WriteToStream();
            }
            else if (baseCurve is StepQuasiUniformCurve)
            {
                id = ((StepQuasiUniformCurve)baseCurve).WriteDescription();
            }
            else if (baseCurve is CompositeCurve2)
            {
                id = ((CompositeCurve2)baseCurve).WriteEntity();
            }
            else if (baseCurve is AxisDirectionEntity)
            {
                id = ((AxisDirectionEntity)baseCurve).LogDirection();
            }
            else if (baseCurve is ConeEntity)
            {
                id = ((ConeEntity)baseCurve).WriteEntity();
            }
            else if (baseCurve is CurveEntity2)
            {
                id = ((CurveEntity2)baseCurve).WriteEntity();
            }
            else if (baseCurve is StepPlaneDefinition)
            {
                id = ((StepPlaneDefinition)baseCurve).WriteReport();
            }
            else if (baseCurve is Trimmed_Curve)
            {
                id = ((Trimmed_Curve)baseCurve).WriteEntity();
            }
            // The record's own index comes from bsh after all referenced records are written, and
            // it is what the method returns.
            int newIndex = ReportWriter.bsh(StringLookup.fiz(1484113475), ref wrString);
            string valstr = string.Format(StringLookup.fiz(1484113534), id, itemList);
            wrString += valstr;
            ReportWriter.bsm().WriteLine(wrString);
            return newIndex;
        }

        /// <summary>
        /// Writes each referenced item from trimEntities and appends the new ids as one list to
        /// itemStr.
        /// </summary>
        private void getItemlist(ref String itemStr)
        {
            List<int> idlist = new List<int>();
            int i = -1;
            // trimEntities must be set, either by ResolveValue or by the write-side constructor,
            // before this runs.
            int count = trimEntities.Count;
            for (int k = 0; k < count; k++)
            {
                StepEntity entity = trimEntities[k];
                // An entity matching none of the type tests, including a null left by a failed
                // lookup, is skipped with no placeholder, so idlist can be shorter than
                // trimEntities.
                if (entity is ArcEntity)
                {
                     int Id = ((ArcEntity)entity).WriteEntity();
                     idlist.Add(Id);
                }
                else if (entity is BSplineSurface)
                {
                     int Id = ((BSplineSurface)entity).Serialize();
                     idlist.Add(Id);
                }
                else if (entity is BoundedCurve)
                {
                     int Id = ((BoundedCurve)entity).WriteToStream();
                     idlist.Add(Id);
                }
                else if (entity is StepRadiusPlacement)
                {
                     int Id = ((StepRadiusPlacement)entity).WriteReport();
                     idlist.Add(Id);
                }
                else if (entity is CylinderEntity)
                {
                     int Id = ((CylinderEntity)entity).ReportCount();
                     idlist.Add(Id);
                }
                else if (entity is BoundedSurface)
                {
                     int Id = ((BoundedSurface)entity).WriteDefinition();
                     idlist.Add(Id);
                }
                else if (entity is StepTorus)
                {
                     int Id = ((StepTorus)entity).Write();
                     idlist.Add(Id);
                }
                else if (entity is SurfaceOfLinearExtrusion)
                {
                     int Id = ((SurfaceOfLinearExtrusion)entity).Write();
                     idlist.Add(Id);
                }
                else if (entity is SurfaceOfRevolution)
                {
                     int Id = ((SurfaceOfRevolution)entity).Write();
                     idlist.Add(Id);
                }
                else if (entity is CompositeCurve2)
                {
                     int Id = ((CompositeCurve2)entity).WriteEntity();
                     idlist.Add(Id);
                }
                else if (entity is Trimmed_Curve)
                {
                     int Id = ((Trimmed_Curve)entity).WriteEntity();
                     idlist.Add(Id);
                }
                else if (entity is ConeEntity)
                {
                     int Id = ((ConeEntity)entity).WriteEntity();
                     idlist.Add(Id);
                }
                else if (entity is CurveEntity2)
                {
                     int Id = ((CurveEntity2)entity).WriteEntity();
                     idlist.Add(Id);
                }
                else if (entity is StepPlaneDefinition)
                {
                     int Id = ((StepPlaneDefinition)entity).WriteReport();
                     idlist.Add(Id);
                }
                else if (entity is AxisDirectionEntity)
                {
                     int Id = ((AxisDirectionEntity)entity).LogDirection();
                     idlist.Add(Id);
                }
                else if (entity is AxisEntity)
                {
                     int Id = ((AxisEntity)entity).WriteEntity();
                     idlist.Add(Id);
                }
                else if (entity is Cone2)
                {
                     int Id = ((Cone2)entity).WriteEntity();
                     idlist.Add(Id);
                }
                else if (entity is Curve3D)
                {
                     int Id = ((Curve3D)entity).WriteEntity();
                     idlist.Add(Id);
                }
            }
            string idStr = string.Empty;
            StepTextParser.FormatIdList(idlist, ref idStr);
            // The formatted list is appended to whatever itemStr already holds rather than
            // replacing it.
            itemStr = itemStr + idStr;
        }

    }
}
