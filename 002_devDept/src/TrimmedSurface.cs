/*
 * Converts between a trimmed-surface entity and a trimmed Surface. On export, the constructor
 * takes a region's contours. AssignDirectoryPointers then emits each contour as a child edge
 * wrapped in a CurveOnSurface and stores the wrappers' pointers in types and paramLines.
 * WriteParameters prints those pointers, so it must run after AssignDirectoryPointers. On import,
 * ReadParameters stores the surface, outer-boundary and hole pointers, and BuildEntity resolves
 * them against the entity list, halving each pointer into a list index. Trimming is rebuilt from
 * parameter-space curves paired with 3D edges, or else from model-space curves.
 */
using System;
using System.Collections.Generic;
using devDept.Velsadex.Translators;

internal sealed class TrimmedSurface : IgesEntity {
    /// <summary>
    /// Pointer to the base surface entity; it is written as is on export and halved to index the
    /// entity list on import.
    /// </summary>
    public int SurfaceIndex;

    /// <summary>
    /// Pointers to the CurveOnSurface entities of the holes, one per contour after the first; on
    /// import it has as many entries as the parsed hole count.
    /// </summary>
    private int[] paramLines;

    /// <summary>
    /// Set from the third parameter field, true only when that field equals 1; when false,
    /// BuildEntity returns the surface untrimmed.
    /// </summary>
    private bool rational;

    /// <summary>
    /// Pointer to the outer-boundary CurveOnSurface, filled by AssignDirectoryPointers on export
    /// and by ReadParameters on import.
    /// </summary>
    private int types;

    /// <summary>
    /// Hole count read from the fourth parameter field.
    /// </summary>
    private int numContours;

    /// <summary>
    /// Contours of the exported region; index 0 is written as the outer boundary and every later
    /// one as a hole.
    /// </summary>
    private devDept.Velsadex.Entities.ICurve[] Edges;

    /// <summary>
    /// Copies the region's contours and sizes paramLines for every contour but the first, so a
    /// one-contour region gets an empty array; the entries are filled later by
    /// AssignDirectoryPointers.
    /// </summary>
    public TrimmedSurface(int surfaceIndex, devDept.Velsadex.Entities.Region region, devDept.Velsadex.Entities.colorMethodType colorMethod, int colorNumber, System.Drawing.Color color)
        : base(StringLookup.GetString(1484092852), colorMethod, colorNumber, color) {
        SurfaceIndex = surfaceIndex;
        Edges = region.ContourList.ToArray();
        paramLines = new int[Edges.Length - 1];
        entityType = 144;
        entityName = StringLookup.GetString(1484014890);
    }

    internal TrimmedSurface(int entityNumber, int parameterPointer, int lineCount, int form, bool hidden, bool dependent, int sequence) : base(entityNumber, parameterPointer, lineCount, form, hidden, dependent, sequence) {
    }

    /// <summary>
    /// Writes the surface pointer, the constant 1, the hole count, the outer-boundary pointer, then
    /// each hole pointer, ending with ';' after the last value. With two holes the output reads
    /// S,1,2,T,P0,P1; and with none it reads S,1,0,T; so types and paramLines must already be set
    /// by AssignDirectoryPointers.
    /// </summary>
    public override void WriteParameters(System.Collections.Generic.Dictionary<string, int> blockPointers) {
        base.WriteParameters(blockPointers);
        writStr(SurfaceIndex, ',');
        writStr(1, ',');
        writStr(paramLines.Length, ',');
        // Without holes the outer pointer is the last value, so it carries the terminator.
        if (paramLines.Length != 0) {
            writStr(types, ',');
        }
        else {
            writStr(types, ';');
        }

        int num = paramLines.Length - 1;
        // The first n-1 hole pointers get commas and the last gets the terminator; the single-hole
        // branch below writes the same terminator.
        if (paramLines.Length > 1) {
            for (int i = 0; i < paramLines.Length - 1; i++) {
                writStr(paramLines[i], ',');
            }

            writStr(paramLines[num], ';');
        }
        else if (paramLines.Length == 1) {
            writStr(paramLines[num], ';');
        }
    }

    /// <summary>
    /// Allocates pointers in a fixed order: outer edge, its CurveOnSurface, then for each hole its
    /// edge followed by its CurveOnSurface. Each edge's pointer, taken from pDir right after its
    /// directory pointers, goes to the CurveOnSurface that follows. Each CurveOnSurface's pointer,
    /// taken the same way, is kept in types or paramLines for WriteParameters. Every child is also
    /// added to childEntities.
    /// </summary>
    public override void AssignDirectoryPointers(ref int pDir) {
        base.AssignDirectoryPointers(ref pDir);
        int num;

        // Only the first entity produced by the edge's conversion is used, and Edges[0] must be an
        // Entity or the cast throws.
        IgesEntity outerEdge = ((devDept.Velsadex.Entities.Entity)Edges[0]).WriteToIgesEntities()[0];
        outerEdge.AssignDirectoryPointers(ref pDir);
        int pDEnd;
        pDEnd = pDir;
        outerEdge.AssignParameterPointer(ref pDir);
        outerEdge.SetStatus(StringLookup.GetString(1484013241));
        childEntities.Add(outerEdge);

        IgesEntity outerBoundary = new CurveOnSurface(SurfaceIndex, 0, pDEnd);
        outerBoundary.AssignDirectoryPointers(ref pDir);
        // The outer wrapper's pointer is captured after its directory pointers, at the same point
        // where edge pointers are captured.
        types = pDir;
        outerBoundary.AssignParameterPointer(ref pDir);
        outerBoundary.SetStatus(StringLookup.GetString(1484013241));
        childEntities.Add(outerBoundary);

        // Hole k, that is Edges[k], fills paramLines[k - 1], which is why paramLines has one fewer
        // entry than Edges.
        for (num = 1; num < Edges.Length; num++) {
            IgesEntity innerEdge = ((devDept.Velsadex.Entities.Entity)Edges[num]).WriteToIgesEntities()[0];
            innerEdge.AssignDirectoryPointers(ref pDir);
            int innerEdgePointer = pDir;
            innerEdge.AssignParameterPointer(ref pDir);
            innerEdge.SetStatus(StringLookup.GetString(1484013241));
            childEntities.Add(innerEdge);

            IgesEntity innerBoundary = new CurveOnSurface(SurfaceIndex, 0, innerEdgePointer);
            innerBoundary.AssignDirectoryPointers(ref pDir);
            paramLines[num - 1] = pDir;
            innerBoundary.AssignParameterPointer(ref pDir);
            innerBoundary.SetStatus(StringLookup.GetString(1484013241));
            childEntities.Add(innerBoundary);
        }
    }

    /// <summary>
    /// Splits the parameter text and reads fields 1 to 4 as the surface pointer, the rational flag,
    /// the hole count and the outer-boundary pointer. It then reads one hole pointer per hole from
    /// field 5 on. Every pointer is passed to MarkAsReferenced.
    /// </summary>
    internal override void ReadParameters(string parameters, System.Collections.Generic.List<IgesEntity> entities) {
        string[] array = IgesEntity.SplitParameters(parameters);
        SurfaceIndex = devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(array[1]);
        MarkAsReferenced(SurfaceIndex, entities);
        rational = devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(array[2]) == 1;
        numContours = devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(array[3]);
        types = devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(array[4]);
        MarkAsReferenced(types, entities);
        // Rejects a negative count or one that would run past the fields, so each array[5 + i]
        // read stays in range; with 8 fields at most 3 holes are accepted.
        if (numContours < 0 || numContours > array.Length - 5) {
            throw new FormatException();
        }

        paramLines = new int[numContours];
        if (numContours > 0) {
            for (int i = 0; i < paramLines.Length; i++) {
                paramLines[i] = devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(array[5 + i]);
                MarkAsReferenced(paramLines[i], entities);
            }
        }
    }

    internal override devDept.Velsadex.Entities.Entity BuildEntity(System.Collections.Generic.List<IgesEntity> entities, System.Collections.Generic.Dictionary<string, devDept.Velsadex.Block> blocks, bool convert) {
        // A null surface means ReadSurface does not handle the entity's type, which leads to the
        // PlaneSurface branch or to null.
        devDept.Velsadex.Entities.Surface surface = ReadSurface(SurfaceIndex / 2, entities, formNumber, blocks, convert);
        if (surface != null) {
            devDept.Geometry.Transformation xform = null;
            // NormalizeDomain may return a reparameterised copy plus xform. ReadBoundary applies
            // xform to each parameter-space curve so the trims follow the new domain. When it
            // returns null, the original surface stays.
            if (convert) {
                devDept.Velsadex.Entities.Surface lifted = surface.NormalizeDomain(out xform);
                if (lifted != null) {
                    surface = lifted;
                }
            }

            if (!rational) {
                return surface;
            }

            // An outer pointer of zero or less skips trimming and returns the surface as built.
            if (types > 0) {
                CurveOnSurface boundary = (CurveOnSurface)entities[types / 2];
                // flag means a model curve with no parameter curve. flag2 means a model curve on a
                // revolved or planar surface, or over an OffsetSurface entity. Either one sends
                // trimming to model space through TrimSurfaceBackwardCompatibility.
                bool flag = boundary.ParameterCurvePointer() == 0 && boundary.ModelCurvePointer() > 0;
                bool flag2 = boundary.ModelCurvePointer() > 0 && (surface is devDept.Velsadex.Entities.RevolvedSurface || surface is devDept.Velsadex.Entities.PlanarSurface || entities[SurfaceIndex / 2] is OffsetSurface);
                if (flag || flag2) {
                    surface = TrimSurfaceBackwardCompatibility(entities, blocks, convert, boundary, surface);
                }
                else {
                    // The control-box diagonal sets the scale of the later tolerances and is
                    // passed to ReadBoundary as UVTol.
                    double num = surface.ControlBoundingBox().Diagonal;
                    MarkAsReferenced(boundary.ParameterCurvePointer(), entities);
                    devDept.Velsadex.Entities.ICurve outerCurve = ReadBoundary(boundary.ParameterCurvePointer() / 2, boundary.ModelCurvePointer() / 2, entities, blocks, surface, num, convert, xform);
                    devDept.Velsadex.Entities.ICurve[] individualCurves = outerCurve != null ? outerCurve.GetIndividualCurves() : new devDept.Velsadex.Entities.ICurve[0];
                    // With no holes and an outer loop of two to four curves that each match a side
                    // of the surface perimeter, the trim equals the natural boundary, so the
                    // untrimmed surface is returned.
                    if (paramLines.Length == 0 && HasValidBoundary(surface, individualCurves)) {
                        return surface;
                    }

                    bool flag3 = false;
                    // The tolerance is 0.1% of the diagonal, for example 0.2 for a diagonal of
                    // 200.
                    double num2 = num * 0.001;
                    // For tabulated surfaces, the trim loop is checked against its 3D edges. A
                    // mismatch retries on a clone whose U and V knot data are scaled by one over
                    // the domain length, then offset by minus the domain low end re-read after
                    // scaling. For a U domain of [10,30] the factor is 1/20 = 0.05.
                    if (surface is devDept.Velsadex.Entities.TabulatedSurface && individualCurves.Length > 0) {
                        devDept.Velsadex.Entities.TrimCurve pTrim = (devDept.Velsadex.Entities.TrimCurve)individualCurves[0];
                        int matchCt;
                        if (CountMatches(pTrim, surface, num2, individualCurves, out matchCt) != matchCt) {
                            devDept.Velsadex.Entities.TabulatedSurface tabulatedSurface = (devDept.Velsadex.Entities.TabulatedSurface)surface.Clone();
                            double[] xKnot = tabulatedSurface.knotVectorU;
                            double num3 = 1.0;
                            devDept.Geometry.Interval domainU = tabulatedSurface.DomainU;
                            devDept.Velsadex.Entities.KnotVectorExtender.Scale(xKnot, num3 / domainU.Length);
                            double[] xKnot2 = tabulatedSurface.knotVectorU;
                            domainU = tabulatedSurface.DomainU;
                            devDept.Velsadex.Entities.KnotVectorExtender.Offset(xKnot2, 0.0 - domainU.Low);
                            double[] knot1 = tabulatedSurface.V;
                            double num4 = 1.0;
                            domainU = tabulatedSurface.DomainV;
                            devDept.Velsadex.Entities.KnotVectorExtender.Scale(knot1, num4 / domainU.Length);
                            double[] knot2 = tabulatedSurface.V;
                            domainU = tabulatedSurface.DomainV;
                            devDept.Velsadex.Entities.KnotVectorExtender.Offset(knot2, 0.0 - domainU.Low);
                            // The second check evaluates the rescaled clone; a second failure
                            // falls back to model-space trimming and skips the lift pass below.
                            if (CountMatches(pTrim, tabulatedSurface, num2, individualCurves, out matchCt) != matchCt) {
                                surface = TrimSurfaceBackwardCompatibility(entities, blocks, convert, boundary, surface);
                                flag3 = true;
                            }
                            else {
                                surface = tabulatedSurface;
                            }
                        }
                    }

                    // Skipped when trimming already ran in model space.
                    if (!flag3) {
                        List<devDept.Velsadex.Entities.ICurve> list = new List<devDept.Velsadex.Entities.ICurve>();
                        if (outerCurve != null) {
                            list.Add(outerCurve);
                        }

                        // Holes use the same surface, scale and transform as the outer loop; an
                        // unreadable hole is dropped rather than failing the build.
                        for (int i = 0; i < paramLines.Length; i++) {
                            int num5 = paramLines[i];
                            boundary = (CurveOnSurface)entities[num5 / 2];
                            devDept.Velsadex.Entities.ICurve curve = ReadBoundary(boundary.ParameterCurvePointer() / 2, boundary.ModelCurvePointer() / 2, entities, blocks, surface, num, convert, xform);
                            if (curve != null) {
                                list.Add(curve);
                            }
                        }

                        // The region lies on the XY plane because trim curves are in the surface's
                        // parameter space, with u as X and v as Y, as the Evaluate calls below
                        // read them.
                        surface.Trimming = new devDept.Velsadex.Entities.Region(list, devDept.Geometry.Plane.XY, false);
                        // num6 is the 3D tolerance and num7 its square for comparison with squared
                        // distances: a diagonal of 200 gives 0.2 and 0.04.
                        double num6 = num * 0.001;
                        double num7 = num6 * num6;
                        foreach (devDept.Velsadex.Entities.ICurve contour in surface.Trimming.ContourList) {
                            foreach (devDept.Velsadex.Entities.ICurve individualCurve in contour.GetIndividualCurves()) {
                                devDept.Velsadex.Entities.TrimCurve trimCurve = (devDept.Velsadex.Entities.TrimCurve)individualCurve;
                                // An edge that is missing or only a Point falls through to
                                // relifting from the trim curve.
                                if (trimCurve.Edge != null && !(trimCurve.Edge is devDept.Velsadex.Entities.Point)) {
                                    devDept.Geometry.Point3D startPoint = trimCurve.StartPoint;
                                    devDept.Geometry.Point3D endPoint = trimCurve.EndPoint;
                                    devDept.Geometry.Point3D item = surface.Evaluate(((devDept.Geometry.Point2D)startPoint).X, ((devDept.Geometry.Point2D)startPoint).Y);
                                    devDept.Geometry.Point3D item2 = surface.Evaluate(((devDept.Geometry.Point2D)endPoint).X, ((devDept.Geometry.Point2D)endPoint).Y);
                                    devDept.Geometry.Point3D startPoint2 = trimCurve.Edge.StartPoint;
                                    devDept.Geometry.Point3D endPoint2 = trimCurve.Edge.EndPoint;
                                    bool isClosed = trimCurve.Edge.IsClosed;
                                    // If the surface point at either trim end lies farther than
                                    // the tolerance from the matching edge end, the edge is
                                    // replaced by lifting the trim onto the surface and
                                    // regenerated.
                                    if (devDept.Geometry.Point3D.DistanceSquared(item, startPoint2) > num7 || devDept.Geometry.Point3D.DistanceSquared(item2, endPoint2) > num7) {
                                        trimCurve.Edge = surface.LiftCurve(trimCurve, num6);
                                        ((devDept.Velsadex.Entities.Entity)trimCurve.Edge).Regen(num6);
                                        continue;
                                    }

                                    // A closed edge starts and ends at one point, so the end check
                                    // cannot show its direction. The trim is sampled at 30% and
                                    // 60% of its domain and both points are projected on the edge.
                                    // A decreasing projected parameter means the edge runs
                                    // backwards, so it is reversed.
                                    if (isClosed) {
                                        double num8 = trimCurve.Domain.ParameterAt(0.3);
                                        devDept.Geometry.Point3D pt = surface.Evaluate(trimCurve.PointAt(num8));
                                        double firstParam;
                                        trimCurve.Edge.Project(pt, out firstParam);
                                        double num9 = trimCurve.Domain.ParameterAt(0.6);
                                        devDept.Geometry.Point3D pt2 = surface.Evaluate(trimCurve.PointAt(num9));
                                        double secondParam;
                                        trimCurve.Edge.Project(pt2, out secondParam);
                                        if (firstParam > secondParam) {
                                            trimCurve.Edge.Reverse();
                                        }
                                    }

                                    continue;
                                }

                                trimCurve.Edge = surface.LiftCurve(trimCurve, num6);
                                ((devDept.Velsadex.Entities.Entity)trimCurve.Edge).Regen(num6);
                            }
                        }
                    }
                }
            }
        }
        else if (entities[SurfaceIndex / 2].GetType() == typeof(PlaneSurface)) {
            PlaneSurface planeEntity = (PlaneSurface)entities[SurfaceIndex / 2];
            planeEntity.SetTrimmingMode(false);
            CurveOnSurface boundary = (CurveOnSurface)entities[types / 2];
            List<devDept.Velsadex.Entities.ICurve> list2 = new List<devDept.Velsadex.Entities.ICurve>(paramLines.Length + 1);
            // The outer model curve is added even when null, while null holes are skipped, so the
            // null check below can only reject the outer curve.
            list2.Add(ReadModelCurve(boundary.ModelCurvePointer() / 2, entities, blocks, convert, false, 0, null));
            for (int j = 0; j < paramLines.Length; j++) {
                int num10 = paramLines[j];
                boundary = (CurveOnSurface)entities[num10 / 2];
                devDept.Velsadex.Entities.ICurve curve2 = ReadModelCurve(boundary.ModelCurvePointer() / 2, entities, blocks, convert, false, 0, null);
                if (curve2 != null) {
                    list2.Add(curve2);
                }
            }

            foreach (devDept.Velsadex.Entities.ICurve item3 in list2) {
                if (item3 == null) {
                    return null;
                }
            }

            surface = planeEntity.BuildTrimmedSurface(entities, list2.ToArray(), list2[0].StartPoint);
        }
        else {
            return null;
        }

        return surface;
    }

    /// <summary>
    /// Returns how many boundary points agree with the surface within tolerance, and reports in
    /// count how many were checked; BuildEntity treats any difference as a mismatch. A closed
    /// degree-1 trim compares its control points against the edge's control points, or against each
    /// segment start for a composite edge. Otherwise each trim's start, mapped through the surface,
    /// is compared with its edge's start.
    /// </summary>
    private static int CountMatches(devDept.Velsadex.Entities.TrimCurve trim, devDept.Velsadex.Entities.Surface surface, double tolerance, devDept.Velsadex.Entities.ICurve[] curves, out int count) {
        count = 0;
        int num = 0;
        // For a closed degree-1 trim whose edge is neither a Curve nor a CompositeCurve, count
        // stays 0 and the result is 0, which BuildEntity reads as a match.
        if (trim.IsClosed && trim.Degree == 1) {
            if (trim.Edge is devDept.Velsadex.Entities.Curve) {
                count = trim.ControlPointCount();
                devDept.Velsadex.Entities.Curve curve = (devDept.Velsadex.Entities.Curve)trim.Edge;
                // When degreeU is not 1 nothing is counted, so a non-zero count reports a
                // mismatch.
                if (surface.degreeU == 1) {
                    for (int i = 0; i < trim.ControlPointCount(); i++) {
                        if (surface.PointAt((devDept.Geometry.Point2D)trim.ControlPoints[i]).DistanceTo((devDept.Geometry.Point3D)curve.ControlPoints[i]) < tolerance) {
                            num++;
                        }
                    }
                }
            }
            else if (trim.Edge is devDept.Velsadex.Entities.CompositeCurve) {
                count = trim.SegmentCount();
                devDept.Velsadex.Entities.CompositeCurve compositeCurve = (devDept.Velsadex.Entities.CompositeCurve)trim.Edge;
                // Differing segment counts likewise leave the result at 0 against the count just
                // set.
                if (compositeCurve.CurveList.Count == trim.SegmentCount()) {
                    for (int j = 0; j < trim.SegmentCount(); j++) {
                        devDept.Geometry.Point4D point = trim.ControlPoints[j];
                        if (surface.PointAt(point).DistanceTo(compositeCurve.CurveList[j].StartPoint) < tolerance) {
                            num++;
                        }
                    }
                }
            }
        }
        else {
            // For example, four trim curves with three starts within tolerance return 3 against a
            // count of 4.
            count = curves.Length;
            devDept.Velsadex.Entities.ICurve[] array = curves;
            foreach (devDept.Velsadex.Entities.ICurve curve2 in array) {
                devDept.Velsadex.Entities.TrimCurve trimCurve = (devDept.Velsadex.Entities.TrimCurve)curve2;
                if (surface.PointAt(trimCurve.StartPoint).DistanceTo(trimCurve.Edge.StartPoint) < tolerance) {
                    num++;
                }
            }
        }

        return num;
    }

    /// <summary>
    /// Trims in model space by reading the outer and hole model curves from their CurveOnSurface
    /// entities and skipping any that fail. A PlanarSurface gets a region built on its plane; other
    /// surfaces go through DropLoops. The first resulting surface replaces srf; a null or empty
    /// result leaves srf as passed.
    /// </summary>
    private devDept.Velsadex.Entities.Surface TrimSurfaceBackwardCompatibility(System.Collections.Generic.List<IgesEntity> pDEList, System.Collections.Generic.Dictionary<string, devDept.Velsadex.Block> blocks, bool converToDvVector, CurveOnSurface outerParams, devDept.Velsadex.Entities.Surface srf) {
        List<devDept.Velsadex.Entities.ICurve> list = new List<devDept.Velsadex.Entities.ICurve>();
        MarkAsReferenced(outerParams.ModelCurvePointer(), pDEList);
        bool dv = srf is devDept.Velsadex.Entities.RevolvedSurface;
        devDept.Velsadex.Entities.ICurve curve = ReadModelCurve(outerParams.ModelCurvePointer() / 2, pDEList, blocks, converToDvVector, dv, outerParams.ParameterCurvePointer() / 2, srf);
        if (curve != null) {
            list.Add(curve);
        }

        for (int i = 0; i < paramLines.Length; i++) {
            devDept.Velsadex.Entities.ICurve curve2 = null;
            int num = paramLines[i];
            outerParams = (CurveOnSurface)pDEList[num / 2];
            curve2 = ReadModelCurve(outerParams.ModelCurvePointer() / 2, pDEList, blocks, converToDvVector, dv, outerParams.ParameterCurvePointer() / 2, srf);
            if (curve2 != null) {
                list.Add(curve2);
            }
        }

        devDept.Velsadex.Entities.Surface[] array;
        if (srf is devDept.Velsadex.Entities.PlanarSurface) {
            devDept.Velsadex.Entities.Region region = devDept.Velsadex.Entities.Surface.BuildRegion(((devDept.Velsadex.Entities.PlanarSurface)srf).Plane, list.ToArray());
            array = new devDept.Velsadex.Entities.Surface[1] { region.ConvertToSurface() };
        }
        else {
            array = devDept.Velsadex.Entities.Surface.DropLoops(srf, list.ToArray());
        }

        if (array != null && array.Length != 0) {
            srf = array[0];
        }

        return srf;
    }

    /// <summary>
    /// True only when the loop has two, three or four curves and each one matches a side of the
    /// surface perimeter; any other count returns false without building the perimeter.
    /// </summary>
    internal static bool HasValidBoundary(devDept.Velsadex.Entities.Surface surface, System.Collections.Generic.IList<devDept.Velsadex.Entities.ICurve> curves) {
        int num = 0;
        int count = curves.Count;
        if (count == 2 || count == 3 || count == 4) {
            if (MatchesPerimeter(surface, curves, count, num)) {
                return true;
            }
        }

        return false;
    }

    /// <summary>
    /// Tries each curve against the four perimeter sides and marks a side in mat once it matches,
    /// so no later curve can claim it. Success needs the match count to equal numCurves;
    /// successfulMatches starts at the passed count, 0 from HasValidBoundary. Curves and sides must
    /// be Curve instances, and the perimeter's first contour must be a CompositeCurve of at least
    /// four curves, or the casts and indexing throw.
    /// </summary>
    private static bool MatchesPerimeter(devDept.Velsadex.Entities.Surface surface, System.Collections.Generic.IList<devDept.Velsadex.Entities.ICurve> curves, int numCurves, int successfulMatches) {
        devDept.Velsadex.Entities.Region perimeter;
        double tol;
        bool[] mat;
        PreparePerimeter(surface, out perimeter, out tol, out mat);
        for (int i = 0; i < numCurves; i++) {
            devDept.Velsadex.Entities.Curve curve = (devDept.Velsadex.Entities.Curve)curves[i];
            for (int j = 0; j < 4; j++) {
                if (!mat[j]) {
                    devDept.Velsadex.Entities.Curve curve2 = (devDept.Velsadex.Entities.Curve)((devDept.Velsadex.Entities.CompositeCurve)perimeter.ContourList[0]).CurveList[j];
                    if (AreMatching(curve, curve2, tol)) {
                        successfulMatches++;
                        mat[j] = true;
                    }
                }
            }
        }

        if (successfulMatches == numCurves) {
            return true;
        }

        return false;
    }

    private static void PreparePerimeter(devDept.Velsadex.Entities.Surface pSrf, out devDept.Velsadex.Entities.Region perimeter, out double tol, out bool[] pMatched) {
        pMatched = new bool[4];
        perimeter = pSrf.GetPerimeter(devDept.Velsadex.Entities.Surface.BoundsStyle.Default);
        // The tolerance is squared for use with DistanceSquared: a bounding-box diagonal of 50
        // gives 0.05 and a squared tolerance of 0.0025.
        double num = pSrf.ComputeBoundingBox().Diagonal * 0.001;
        tol = num * num;
    }

    /// <summary>
    /// Endpoints must coincide within the squared tolerance in the same or the reversed direction.
    /// In both cases the start tangents, then the end tangents, must be parallel as
    /// Vector3D.AreParallel judges.
    /// </summary>
    private static bool AreMatching(devDept.Velsadex.Entities.Curve first, devDept.Velsadex.Entities.Curve second, double distTolSqrd) {
        devDept.Geometry.Point3D startPoint = first.StartPoint;
        devDept.Geometry.Point3D endPoint = first.EndPoint;
        devDept.Geometry.Point3D startPoint2 = second.StartPoint;
        devDept.Geometry.Point3D endPoint2 = second.EndPoint;
        devDept.Geometry.Vector3D startTangent = first.StartTangent;
        devDept.Geometry.Vector3D endTangent = first.EndTangent;
        devDept.Geometry.Vector3D startTangent2 = second.StartTangent;
        devDept.Geometry.Vector3D endTangent2 = second.EndTangent;
        if ((devDept.Geometry.Point3D.DistanceSquared(startPoint, startPoint2) < distTolSqrd && devDept.Geometry.Point3D.DistanceSquared(endPoint, endPoint2) < distTolSqrd) || (devDept.Geometry.Point3D.DistanceSquared(startPoint, endPoint2) < distTolSqrd && devDept.Geometry.Point3D.DistanceSquared(endPoint, startPoint2) < distTolSqrd)) {
            if (devDept.Geometry.Vector3D.AreParallel(startTangent, startTangent2) && devDept.Geometry.Vector3D.AreParallel(endTangent, endTangent2)) {
                return true;
            }
        }

        return false;
    }

    /// <summary>
    /// Dispatches on the exact runtime type, so subclasses of the listed types do not match, and
    /// any other type gives null. index is an already-halved list index.
    /// </summary>
    internal static devDept.Velsadex.Entities.Surface ReadSurface(int index, System.Collections.Generic.List<IgesEntity> entities, int form, System.Collections.Generic.Dictionary<string, devDept.Velsadex.Block> blocks, bool toCADObject) {
        Type type = entities[index].GetType();
        devDept.Velsadex.Entities.Surface result = null;
        if (type == typeof(RationalBSplineSurface)) {
            result = (devDept.Velsadex.Entities.Surface)((RationalBSplineSurface)entities[index]).BuildEntity(entities, blocks, toCADObject);
        }
        else if (type == typeof(RevolutionSurfaceEntity)) {
            result = (devDept.Velsadex.Entities.Surface)((RevolutionSurfaceEntity)entities[index]).Build(entities, blocks, toCADObject);
        }
        else if (type == typeof(RuledSurfaceEntity)) {
            result = (devDept.Velsadex.Entities.Surface)((RuledSurfaceEntity)entities[index]).BuildSurface(entities, blocks, toCADObject);
        }
        else if (type == typeof(EntityFactory)) {
            result = (devDept.Velsadex.Entities.Surface)((EntityFactory)entities[index]).BuildEntity(entities, blocks, toCADObject);
        }
        else if (type == typeof(OffsetSurface)) {
            result = (devDept.Velsadex.Entities.Surface)((OffsetSurface)entities[index]).BuildEntity(entities, blocks, toCADObject);
        }
        else if (type == typeof(TabulatedCylinderSurface)) {
            result = (devDept.Velsadex.Entities.Surface)((TabulatedCylinderSurface)entities[index]).BuildEntity(entities, blocks, toCADObject);
        }

        return result;
    }

    /// <summary>
    /// Builds one trim loop in parameter space from the entity at index, pairing trims with 3D
    /// edges from edgeIndex where possible and otherwise lifting them onto surf. An index past the
    /// list end, or any unreadable trim curve, yields null. xform, when set, moves each trim into
    /// the normalized domain.
    /// </summary>
    private static devDept.Velsadex.Entities.ICurve ReadBoundary(int index, int edgeIndex, System.Collections.Generic.List<IgesEntity> entities, System.Collections.Generic.Dictionary<string, devDept.Velsadex.Block> blocks, devDept.Velsadex.Entities.Surface surf, double UVTol, bool rev, devDept.Geometry.Transformation xform) {
        if (index > entities.Count - 1) {
            return null;
        }

        if (!(entities[index].GetType() == typeof(IgesCompositeCurve))) {
            devDept.Velsadex.Entities.TrimCurve trimCurve = ReadTrimCurve(index, entities, blocks, surf, rev);
            if (trimCurve == null) {
                return null;
            }

            if (xform != null) {
                trimCurve.TransformBy(xform);
            }

            // A single piece keeps the edge read from edgeIndex. Several pieces become a composite
            // whose edges are lifted with tolerance UVTol * 0.001, which is 0.0002 for a diagonal
            // of 200.
            devDept.Velsadex.Entities.ICurve[] array = trimCurve.SplitAtDiscontinuities(false);
            if (array.Length == 1) {
                AssignEdge(trimCurve, edgeIndex, surf, entities, blocks, rev);
                return trimCurve;
            }

            devDept.Velsadex.Entities.CompositeCurve compositeCurve = new devDept.Velsadex.Entities.CompositeCurve();
            for (int i = 0; i < array.Length; i++) {
                devDept.Velsadex.Entities.TrimCurve trimCurve2 = ((devDept.Velsadex.Entities.Curve)array[i]).ToTrimCurve(surf.LiftCurve((devDept.Velsadex.Entities.Curve)array[i], UVTol * 0.001));
                compositeCurve.CurveList.Add(trimCurve2);
            }

            return compositeCurve;
        }

        IgesCompositeCurve composite = (IgesCompositeCurve)entities[index];
        int num = composite.GetCurveIndices().Length;
        devDept.Velsadex.Entities.CompositeCurve compositeCurve2 = new devDept.Velsadex.Entities.CompositeCurve();
        for (int j = 0; j < num; j++) {
            devDept.Velsadex.Entities.TrimCurve trimCurve3 = ReadTrimCurve(composite.GetCurveIndices()[j] / 2, entities, blocks, surf, rev);
            if (trimCurve3 == null) {
                return null;
            }

            if (xform != null) {
                trimCurve3.TransformBy(xform);
            }

            compositeCurve2.CurveList.Add(trimCurve3);
        }

        int num2 = 0;
        IgesCompositeCurve edgeComposite = null;
        // Edges are paired one to one only when the model curve has the same number of children.
        // The entity at edgeIndex is cast to IgesCompositeCurve, so it must be one whenever
        // edgeIndex is positive.
        if (edgeIndex > 0) {
            edgeComposite = (IgesCompositeCurve)entities[edgeIndex];
            num2 = edgeComposite.GetCurveIndices().Length;
        }

        devDept.Velsadex.Entities.ICurve[] array2;
        if (num2 > 0 && num2 == num) {
            for (int k = 0; k < num2; k++) {
                AssignEdge((devDept.Velsadex.Entities.TrimCurve)compositeCurve2.CurveList[k], edgeComposite.GetCurveIndices()[k] / 2, surf, entities, blocks, rev);
            }
        }
        else {
            // Otherwise every trim is split at discontinuities, and each piece gets an edge lifted
            // from the surface.
            List<devDept.Velsadex.Entities.ICurve> list = new List<devDept.Velsadex.Entities.ICurve>();
            for (int l = 0; l < num; l++) {
                array2 = ((devDept.Velsadex.Entities.Curve)compositeCurve2.CurveList[l]).SplitAtDiscontinuities(true);
                list.AddRange(array2);
            }

            compositeCurve2.CurveList = new List<devDept.Velsadex.Entities.ICurve>(list);
            for (int m = 0; m < compositeCurve2.CurveList.Count; m++) {
                ((devDept.Velsadex.Entities.TrimCurve)compositeCurve2.CurveList[m]).Edge = surf.LiftCurve((devDept.Velsadex.Entities.Curve)list[m], UVTol * 0.001);
            }
        }

        List<devDept.Velsadex.Entities.ICurve> list2 = new List<devDept.Velsadex.Entities.ICurve>();
        // Pieces whose length does not exceed a millionth of the surface box diagonal are dropped
        // before SortAndOrient handles the rest; a diagonal of 200 drops pieces of length 0.0002
        // or less.
        double diagonal = surf.ComputeBoundingBox().Diagonal;
        foreach (devDept.Velsadex.Entities.TrimCurve curve in compositeCurve2.CurveList) {
            if (curve.Length() > diagonal * 1E-06) {
                list2.Add(curve);
            }
        }

        compositeCurve2.CurveList = list2;
        compositeCurve2.SortAndOrient();
        return compositeCurve2;
    }

    /// <summary>
    /// Sets the trim's 3D edge to the curve BoundedSurface2.BuildCurve builds from the entity at
    /// ptr.
    /// </summary>
    private static void AssignEdge(devDept.Velsadex.Entities.TrimCurve trim, int ptr, devDept.Velsadex.Entities.Surface surf, System.Collections.Generic.List<IgesEntity> pDEList, System.Collections.Generic.Dictionary<string, devDept.Velsadex.Block> blocks, bool toCADObject) {
        trim.Edge = BoundedSurface2.BuildCurve(ptr, pDEList, blocks, toCADObject);
    }

    public static devDept.Velsadex.Entities.TrimCurve ReadTrimCurve(int ptr, System.Collections.Generic.List<IgesEntity> entities, System.Collections.Generic.Dictionary<string, devDept.Velsadex.Block> blocks, devDept.Velsadex.Entities.Surface surf, bool rev) {
        // The curve is turned into NURBS form only when BuildCurve returns one; a null curve
        // yields null.
        devDept.Velsadex.Entities.Curve curve = BoundedSurface2.BuildCurve(ptr, entities, blocks, rev)?.GetNurbsForm();
        if (curve == null) {
            return null;
        }

        return curve.GetTrimCurve();
    }

    /// <summary>
    /// Reads a 3D boundary curve from the entity at ptr, an already-halved index. A non-composite
    /// is built by CurveOnSurface.BuildCurve and, if it is a Curve with discontinuities, split into
    /// a CompositeCurve. For a composite, each child is built by BoundedSurface2.BuildCurve; any
    /// failed child returns null, and a lone child is returned without wrapping.
    /// </summary>
    private devDept.Velsadex.Entities.ICurve ReadModelCurve(int ptr, System.Collections.Generic.List<IgesEntity> pDEList, System.Collections.Generic.Dictionary<string, devDept.Velsadex.Block> blocks, bool converToDvVector, bool isOfst, int outerParamPtr, devDept.Velsadex.Entities.Surface outerSurf) {
        if (!(pDEList[ptr].GetType() == typeof(IgesCompositeCurve))) {
            if (outerParamPtr > 0) {
                _ = pDEList[outerParamPtr];
            }

            devDept.Velsadex.Entities.ICurve curve = CurveOnSurface.BuildCurve(ptr, pDEList, blocks, converToDvVector);
            if (curve is devDept.Velsadex.Entities.Curve) {
                devDept.Velsadex.Entities.ICurve[] array = ((devDept.Velsadex.Entities.Curve)curve).SplitAtDiscontinuities(false);
                if (array.Length > 1) {
                    return new devDept.Velsadex.Entities.CompositeCurve(array, false);
                }
            }

            return curve;
        }

        IgesCompositeCurve composite = (IgesCompositeCurve)pDEList[ptr];
        if (outerParamPtr > 0) {
            _ = (IgesCompositeCurve)pDEList[outerParamPtr];
        }

        int num = composite.GetCurveIndices().Length;
        devDept.Velsadex.Entities.ICurve[] array2 = new devDept.Velsadex.Entities.ICurve[num];
        for (int i = 0; i < num; i++) {
            array2[i] = BoundedSurface2.BuildCurve(composite.GetCurveIndices()[i] / 2, pDEList, blocks, converToDvVector);
            if (array2[i] == null) {
                return null;
            }
        }

        if (num > 1) {
            return new devDept.Velsadex.Entities.CompositeCurve(array2, false);
        }

        return array2[0];
    }
}
