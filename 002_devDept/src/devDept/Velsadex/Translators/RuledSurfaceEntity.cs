/*
 * Stores two curve pointers and two flags for a ruled surface and moves them between IGES text and
 * geometry. WriteParameters emits them after the base parameters, and ReadParameters parses them
 * back from a split parameter line. BuildSurface turns each referenced curve into NURBS form and
 * joins the pair with Surface.Ruled. It reverses the second curve when the direction flag is 1 and
 * applies a placement transform when ers is not -1.
 */
using System.Collections.Generic;
using devDept.Velsadex.Entities;
using devDept.Geometry;
namespace devDept.Velsadex.Translators
{
    using devDept.Velsadex;
    internal sealed class RuledSurfaceEntity : IgesEntity
    {
        int firstCurveIndex;
        int secondCurveIndex;
        int directionFlag;
        int developableFlag;
        int formNumber;
        /// <summary>
        /// Writing constructor: both flags start at zero, so the written record always carries
        /// direction 0 and developable 0 unless they are changed elsewhere.
        /// </summary>
        public RuledSurfaceEntity(int firstCurve, int secondCurve, int form, colorMethodType colorMethod, int colorNumber, System.Drawing.Color color) : base(StringLookup.fiz(1484092852), colorMethod, colorNumber, color)
        {
            firstCurveIndex = firstCurve;
            secondCurveIndex = secondCurve;
            formNumber = form;
            directionFlag = 0;
            developableFlag = 0;
            this.eru = 118;
            this.erv = StringLookup.fiz(1484014937);
        }

        /// <summary>
        /// Reading constructor: passes the directory values to the base unchanged and leaves the
        /// curve indices and flags at zero until ReadParameters sets them.
        /// </summary>
        internal RuledSurfaceEntity(int first, int second, int third, int fourth, bool firstFlag, bool secondFlag, int fifth) : base(first, second, third, fourth, firstFlag, secondFlag, fifth)
        {
        }

        public override void WriteParameters(System.Collections.Generic.Dictionary<string, int> pointers)
        {
            base.WriteParameters(pointers);
            // Fixed order: first curve, second curve, direction flag, developable flag. Only the
            // last uses ';', which ends the parameter record.
            this.AddParameter(firstCurveIndex, ',');
            this.AddParameter(secondCurveIndex, ',');
            this.AddParameter(directionFlag, ',');
            this.AddParameter(developableFlag, ';');
        }

        internal override void ReadParameters(string line, List<IgesEntity> entities)
        {
            // Field 0 is skipped and fields 1 to 4 are read, so a line with fewer than five fields
            // throws on indexing.
            string[] fields = IgesEntity.SplitParameters(line);
            firstCurveIndex = ReadIGES.ParseIntegerField(fields[1]);
            this.ResolvePointer(firstCurveIndex, entities);
            secondCurveIndex = ReadIGES.ParseIntegerField(fields[2]);
            this.ResolvePointer(secondCurveIndex, entities);
            directionFlag = ReadIGES.ParseIntegerField(fields[3]);
            developableFlag = ReadIGES.ParseIntegerField(fields[4]);
        }

        internal override Entity BuildSurface(List<IgesEntity> entities, Dictionary<string, Block> blocks, bool flag)
        {
            devDept.Velsadex.Entities.Curve firstCurve = null;
            devDept.Velsadex.Entities.Curve secondCurve = null;
            // IGES directory pointers are odd because each entry spans two lines, so integer
            // division by 2 gives the list index; for example, pointers 1, 3 and 7 map to indices
            // 0, 1 and 3.
            IgesEntity firstEntity = entities[firstCurveIndex / 2];
            IgesEntity secondEntity = entities[secondCurveIndex / 2];
            // Types are matched exactly with GetType, so a subclass does not match. Any other type
            // leaves the curve null, and BuildSurface then returns null.
            if (firstEntity.GetType() == typeof(CurveEntity))
            {
                CurveEntity firstSegment = (CurveEntity)firstEntity;
                Line firstLine = new Line(firstSegment.GetStartPoint(), firstSegment.GetEndPoint());
                firstCurve = firstLine.GetNurbsForm();
            }
            else if (firstEntity.GetType() == typeof(CircleEntity))
            {
                Circle firstCircle = (Circle)(((CircleEntity)firstEntity).__nd14c62869dd840d956c0a53a(entities, blocks, flag));
                // Arc is tested before the plain circle case so that the arc's own NURBS form is
                // used and not that of a full circle.
                if (firstCircle is Arc)
                {
                    firstCurve = ((Arc)firstCircle).GetNurbsForm();
                }
                else
                {
                    firstCurve = firstCircle.GetNurbsForm();
                }
            }
            else if (firstEntity.GetType() == typeof(RationalBSplineCurve))
            {
                firstCurve = (Curve)(((RationalBSplineCurve)firstEntity).CreateEntity(entities, blocks, flag));
            }

            if (secondEntity.GetType() == typeof(CurveEntity))
            {
                CurveEntity secondSegment = (CurveEntity)secondEntity;
                Line secondLine = new Line(secondSegment.GetStartPoint(), secondSegment.GetEndPoint());
                secondCurve = secondLine.GetNurbsForm();
            }
            else if (secondEntity.GetType() == typeof(CircleEntity))
            {
                Circle secondCircle = (Circle)(((CircleEntity)secondEntity).__nd14c62869dd840d956c0a53a(entities, blocks, flag));
                if (secondCircle is Arc)
                {
                    secondCurve = ((Arc)secondCircle).GetNurbsForm();
                }
                else
                {
                    secondCurve = secondCircle.GetNurbsForm();
                }
            }
            else if (secondEntity.GetType() == typeof(RationalBSplineCurve))
            {
                secondCurve = (Curve)(((RationalBSplineCurve)secondEntity).CreateEntity(entities, blocks, flag));
            }

            Surface surface = null;
            // Both curves must have resolved; otherwise no surface is built.
            if (firstCurve != null && secondCurve != null)
            {
                // A direction flag of 1 joins the first end of one curve to the last end of the other.
                if (directionFlag == 1)
                {
                    // Reverse changes secondCurve in place before it is ruled, so the rulings join
                    // the first curve's start to the second curve's original end.
                    secondCurve.Reverse();
                }
                surface = Surface.Ruled(firstCurve, secondCurve);
            }

            // ers is a directory pointer like the curve pointers; -1 means no transform, and any
            // other value is halved to find the Placement entity.
            if (ers != -1 && surface != null)
            {
                Placement placement = entities[ers / 2] as Placement;
                surface.TransformBy(placement.bqh());
            }

            return surface;
        }
    }
}
