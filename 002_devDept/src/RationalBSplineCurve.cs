/*
 * Converts a rational B-spline curve to and from IGES entity 126 parameter records. The public
 * constructor captures a curve for export and WriteFields emits its parameters. The internal
 * constructor plus ReadFields fill the same fields from a parsed record, and CreateEntity then
 * builds a library Curve from them. Control points are held with X, Y and Z multiplied by their
 * weight. The parameter range comes from the first and last knot on export and from the record on
 * import.
 */
using System;
using System.Collections.Generic;
using devDept.Geometry;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;

sealed class RationalBSplineCurve : IgesEntity
{
    private double[] knotVector;
    private int curveDegree;
    private Point4D[] weightedPoints;
    private int pointCount;
    private bool isClosed;
    private bool isPeriodic;
    private int knotMultiplicity;
    private bool formFlag;
    private double startParam;
    private double endParam;

    #region Constructors
    public RationalBSplineCurve(int degree, double[] knots, Point4D[] controlPoints, int numberOfControlPoints,
                bool closed, bool periodic, int knotMultFlag, bool form, colorMethodType cm, int cid, System.Drawing.Color c, bool nrb)
        : base(StringLookup.Get(1484092852), cm, cid, c)
    {
        // The knots are copied, but the control-point array is kept by reference, so later changes
        // the caller makes to it show up here.
        knotVector = new double[knots.Length];
        knots.CopyTo(knotVector, 0);
        curveDegree = degree;
        weightedPoints = controlPoints;
        pointCount = numberOfControlPoints;
        isClosed = closed;
        isPeriodic = periodic;
        knotMultiplicity = knotMultFlag;
        formFlag = form;
        startParam = knots[0];
        endParam = knots[knots.Length - 1];

        TypeNumber = 126;
        TypeName = StringLookup.Get(1483997356);
    }

    internal RationalBSplineCurve(int type, int layer, int colorIndex, int color, bool isVisible, bool lineTypeFlags, int lineWeight)
        : base(type, layer, colorIndex, color, isVisible, lineTypeFlags, lineWeight)
    {
    }
    #endregion

    #region Methods

    public override void WriteFields(Dictionary<string, int> s)
    {
        base.WriteFields(s);

        //PARAMETER 2 - Upper index sum. This number is related to the number of control points defining the curve.
        AppendField(weightedPoints.GetLength(0) - 1, ',');
        //PARAMETER 3 - Degree of basis function.
        AppendField(curveDegree, ',');
        //PARAMETER 4 - Flag = TRUE / FALSE = 1/0
        AppendField(isClosed, ',');
        //PARAMETER 5 - Flag = TRUE / FALSE = 1/0
        AppendField(isPeriodic, ',');
        //PARAMETER 6 - Flag = TRUE / FALSE = 1/0
        AppendField(0, ',');
        //PARAMETER 7 - Flag = TRUE / FALSE = 1/0
        AppendField(0, ',');

        // Velsadex needs degree + point count + 1 knots in a NURBS, which matches the count the
        // reader expects, so the knot array can be written unchanged.
        for (int i = 0; i < knotVector.Length; ++i)
        {
            AppendField(knotVector[i], ',');                   // knot vector
        }
        for (int i = 0; i < weightedPoints.Length; ++i)
        {
            AppendField(weightedPoints[i].W, ',');             // weights
        }

        for (int i = 0; i < weightedPoints.GetLength(0); i++)
        {
            Point3D point = weightedPoints[i].Euclid; // Points are scaled by 1/W
            AppendField(point.X, ',');             // x of control point I
            AppendField(point.Y, ',');             // y of control point I
            AppendField(point.Z, ',');             // z of control point I
        }
        // V(0) and V(N) are the first and last knot captured by the constructor; the normal is
        // always written as 0, 0, 1, and its semicolon ends the record.
        AppendField(startParam, ',');              // V(0)
        AppendField(endParam, ',');                // V(N)
        AppendField(0.0, ',');                     // XNORM
        AppendField(0.0, ',');                     // YNORM
        AppendField(1.0, ';');                     // ZNORM
    }

    internal override void ReadFields(string arrayOfStrings, List<IgesEntity> igesEntities)
    {
        string[] @do = SplitFields(arrayOfStrings);

        // Field 1 is the upper index, one less than the point count; parsing it into a long and
        // comparing it with the field count rejects negative or oversized counts before any
        // allocation.
        long pointTotal = (long)ReadIGES.ParseIntegerField(@do[1]) + 1;
        if (pointTotal < 0 || pointTotal > @do.Length)
            throw new FormatException();

        weightedPoints = new Point4D[pointTotal];
        curveDegree = ReadIGES.ParseIntegerField(@do[2]);

        // A degree of -1 returns with the point array allocated but unfilled, and every other
        // field left as it was.
        if ( curveDegree == -1 )
            return;

        // 7 header fields, knots, weights, XYZ control points and the two parameter bounds
        if (curveDegree < 0 || 7L + (pointTotal + curveDegree + 1) + pointTotal + 3L * pointTotal + 2 > @do.Length)
            throw new FormatException();

        // Fields 3 to 6 are read as closed, periodic, knot multiplicity and form flag, and any
        // nonzero integer counts as true.
        isClosed = System.Convert.ToBoolean(ReadIGES.ParseIntegerField(@do[3]));
        isPeriodic = System.Convert.ToBoolean(ReadIGES.ParseIntegerField(@do[4]));
        knotMultiplicity = ReadIGES.ParseIntegerField(@do[5]);
        formFlag = System.Convert.ToBoolean(ReadIGES.ParseIntegerField(@do[6]));
        // The knot count is points + degree + 1, matching the length check: degree 3 with 4 points
        // gives 8 knots and needs 7 + 8 + 4 + 12 + 2 = 33 fields.
        knotVector = new double[weightedPoints.GetLength(0) + curveDegree + 1];

        //PARAMETER 7 - Start reading the knot vector
        int pos = 7;
        // pos runs through the knots, the weights, the coordinates and the range, in the same
        // order the length check assumes.
        for (int i = 0; i < knotVector.Length; i++)
        {
            knotVector[i] = devDept.Geometry.Utility.DoubleParse(@do[pos++]);
        }

        // Start reading Weights
        for (int i = 0; i < weightedPoints.GetLength(0); i++)
        {
            weightedPoints[i] = new Point4D();
            weightedPoints[i].W = devDept.Geometry.Utility.DoubleParse(@do[pos++]);
        }

        // Start reading the control points
        for (int i = 0; i < weightedPoints.GetLength(0); i++)
        {
            // X, Y and Z are multiplied by the weight to give homogeneous coordinates, which
            // WriteFields divides back through Euclid.
            double w = weightedPoints[i].W;                    // Weight
            weightedPoints[i].X = devDept.Geometry.Utility.DoubleParse(@do[pos++]) * w;
            weightedPoints[i].Y = devDept.Geometry.Utility.DoubleParse(@do[pos++]) * w;
            weightedPoints[i].Z = devDept.Geometry.Utility.DoubleParse(@do[pos++]) * w;
        }
        // These two fields bound the range that CreateEntity trims the curve to.
        startParam = devDept.Geometry.Utility.DoubleParse(@do[pos++]);    // Start V
        endParam = devDept.Geometry.Utility.DoubleParse(@do[pos++]);      // End V
    }

    internal override Entity CreateEntity(List<IgesEntity> pmlist, Dictionary<string, Block> blocksIgesIndex, bool addToLayer)
    {
        devDept.Velsadex.Entities.Curve curve;
        try
        {
            // Degree 1 curves first drop coincident control points; if only one point survives, a
            // Point entity is returned instead of a curve.
            if (curveDegree == 1)
            {
                List<Point4D> controlPoints2;
                List<double> knots2;
                bool cleaned = RemoveCoincidentPoints(weightedPoints, out controlPoints2, out knots2);
                if (controlPoints2.Count == 1)
                {
                    return new devDept.Velsadex.Entities.Point(controlPoints2[0]);
                }
                else
                {
                    // When points were dropped, the rebuilt knots replace the stored ones, whose
                    // length no longer matches the new point count.
                    if (cleaned)
                    {
                        curve = new devDept.Velsadex.Entities.Curve(curveDegree, knots2.ToArray(), controlPoints2.ToArray(), true);
                    }
                    else
                    {
                        curve = new devDept.Velsadex.Entities.Curve(curveDegree, knotVector, weightedPoints, true);
                    }
                }
            }
            else
            {
                int lk = knotVector.Length, cpl = weightedPoints.Length;
                if (knotVector != null && weightedPoints != null)
                {
                    // SanitizeWeirdkNURBS runs only when the knot count equals points + degree +
                    // 1; the lengths are read again afterwards because trimming can shorten both
                    // arrays.
                    if (cpl + curveDegree + 1 == lk)
                    {
                        SanitizeWeirdkNURBS(curveDegree, ref knotVector, ref weightedPoints);
                        lk = knotVector.Length;
                        cpl = weightedPoints.Length;
                    }
                }
                // The copies give the Curve arrays of its own, separate from this object's fields.
                double[] knots = new double[lk];
                Array.Copy(knotVector, knots, lk);

                Point4D[] controlPoints = new Point4D[cpl];
                Array.Copy(weightedPoints, controlPoints, cpl);

                curve = new devDept.Velsadex.Entities.Curve(curveDegree, knots, controlPoints, true);
            }
        }
        catch (Exception)
        {
            // Any exception while building the curve makes this method return null instead of an
            // entity.
            return null;
        }

        ICurve subc;
        // The curve is replaced by its piece between the stored range bounds only when SubCurve
        // reports success; otherwise the full curve is kept.
        if (curve.SubCurve(startParam, endParam, out subc))
        {
            curve = (devDept.Velsadex.Entities.Curve)subc;
        }

        // A pointer of -1 means no transformation is applied.
        if (TransformationPointer != -1)
        {
            // IGES directory-entry pointers are odd numbers, 2n - 1 for the nth entity, so integer
            // halving gives the zero-based list index: pointer 5 becomes index 2.
            Placement transformationMatrix = (Placement)pmlist[TransformationPointer / 2];
            curve.TransformBy(transformationMatrix.GetTransformation());
        }
        return curve;
    }

    private void SanitizeWeirdkNURBS(int degree, ref double[] knots, ref Point4D[] controlPoints)
    {
        // Counts equal leading knots; more than degree + 1 of them is a surplus, removed together
        // with the same number of leading control points so the knot count stays points + degree +
        // 1. With degree 2, knots 0,0,0,0,1,2,2,2 and five points, four equal starts drop one of
        // each, leaving 0,0,0,1,2,2,2 and four points.
        int numStart = 1;
        for (int i = 0; i < knots.Length - 2; i++)
        {
            if (knots[i] == knots[i + 1])
                numStart++;
            else
                break;
        }

        if (numStart > degree + 1)
        {
            int numToTrimStart = numStart - degree - 1;

            // new curve without redundant knots and control points
            double[] newKnots = new double[knots.Length - numToTrimStart];
            Point4D[] newControlPoints = new Point4D[controlPoints.Length - numToTrimStart];

            for (int i = 0; i < newKnots.Length; i++)
            {
                newKnots[i] = knots[i + numToTrimStart];
                if (i < newControlPoints.Length)
                    newControlPoints[i] = controlPoints[i + numToTrimStart];
            }

            knots = newKnots;
            controlPoints = newControlPoints;
        }

        // check end
        int numEnd = 1;
        for (int i = knots.Length - 1; i > 0; i--)
        {
            if (knots[i] == knots[i - 1])
                numEnd++;
            else
                break;
        }

        // The end is trimmed the same way, dropping surplus trailing knots along with as many
        // trailing control points.
        if (numEnd > degree + 1)
        {
            int numToTrimEnd = numEnd - degree - 1;

            // new curve without redundant knots and control points
            double[] newKnots = new double[knots.Length - numToTrimEnd];
            Point4D[] newControlPoints = new Point4D[controlPoints.Length - numToTrimEnd];

            for (int i = 0; i < newKnots.Length; i++)
            {
                newKnots[i] = knots[i];
                if (i < newControlPoints.Length)
                    newControlPoints[i] = controlPoints[i];
            }

            knots = newKnots;
            controlPoints = newControlPoints;
        }
    }

    public static bool RemoveCoincidentPoints(IList<Point4D> controlPoints, out List<Point4D> newControlPoints, out List<double> newKnots)
    {
        bool cleaned = false;

        // Needs at least one point: an empty list makes the distance array size negative, and the
        // allocation throws.
        int cpLength = controlPoints.Count;

        // Calculate distances
        double totalDistance = 0.0;
        double[] cpDistances = new double[cpLength - 1];
        for (int i = 0; i < cpLength - 1; i++)
        {
            cpDistances[i] = controlPoints[i].DistanceTo(controlPoints[i + 1]);
            totalDistance += cpDistances[i];
        }

        // The tolerance is a billionth of the total polyline length, but never below 1e-12.
        double epsilon = totalDistance * 1e-9;
        if (epsilon < 1e-12)
            epsilon = 1e-12;


        // Skip points which are too close
        newControlPoints = new List<Point4D>(cpLength);
        newKnots = new List<double>(cpLength);

        int index = 0;

        newKnots.Add(0);
        // A point is kept when its distance to the next point exceeds the tolerance, so only the
        // last point of a coincident run survives; the final point is always kept.
        for (int i = 0; i < cpLength - 1; i++)
        {
            if (cpDistances[i] > epsilon)
            {
                newControlPoints.Add(controlPoints[i]);
                newKnots.Add(index++);
            }
            else
            {
                cleaned = true;
            }
        }
        newControlPoints.Add(controlPoints[cpLength - 1]);
        // The knots are 0, then 0 to n-1, then the end value repeated: a clamped degree-1 vector
        // of n + 2 entries. For example, distances 1, 0, 1 keep three points and give knots
        // 0,0,1,2,2.
        newKnots.Add(newControlPoints.Count - 1);
        newKnots.Add(newControlPoints.Count - 1);

        // Returns whether any point was dropped; both out lists are filled either way.
        return cleaned;
    }
    #endregion
}
