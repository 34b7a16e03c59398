/*
 * Finds the curves where a solid's faces meet a plane or another surface, and splits paired
 * boundary curves during Boolean operations. Section and Intersection both call IntersectSurface.
 * It rebuilds the solid, builds a reference surface and shifts it by the negated bounding-box
 * minimum. It then collects candidate face/loop pairs and computes curves for each pair, either
 * through a planar shortcut or through intersection points that Parallel.For hands to par.Execute.
 * Last, it shifts the results back and joins them. SplitBoundaryCurves cuts a pair of 3D curves
 * and their trims at the points where one curve's end lies inside the other; CopyEdgeInfo carries
 * edge bookkeeping onto each piece.
 */
using devDept.Geometry;
using System;
using System.Linq;
using System.Collections.Generic;
using System.Threading.Tasks;

namespace devDept.Velsadex.Entities
{
	public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
	{
		#region Booleans methods

		/// <summary>
		/// Curve c carries trims t and s, and curve k carries trims o and q, on two surfaces each.
		/// Depending on the Boolean mode, the method finds where one curve's end lies strictly
		/// inside the other and splits the 3D curve and both its trims there. It appends the 3D
		/// pieces to list1, the pieces from t or o to list2, and those from s or q to list3. It
		/// returns false for an unhandled mode or when a split yields mismatched piece counts; by
		/// then list1 to list3 may already hold pieces of c.
		/// </summary>
		internal static bool SplitBoundaryCurves(ICurve curveC, ICurve curveT, ICurve curveS, ICurve curveK, ICurve curveO, ICurve curveQ,
			List<ICurve> list1, List<ICurve> list2, List<ICurve> list3, UtilityEx.CurveSide booleanOperation, double tol, double toleranceAbs)
		{
			// Cloning means the Reverse calls below never touch the caller's curves. The splits
			// later run on curveC and curveK themselves, so the pieces keep the caller's
			// orientation.
			ICurve c = (ICurve)((Entity)curveC).Clone();
			TrimCurve t = (TrimCurve)curveT;
			TrimCurve s = (TrimCurve)curveS;

			ICurve k = (ICurve)((Entity)curveK).Clone();
			TrimCurve o = (TrimCurve)curveO;
			TrimCurve q = (TrimCurve)curveQ;

			// sames3D collects points of c lying inside k, which are used to split k; sames3DT
			// collects points of k lying inside c, which are used to split c. Each list gets at
			// most two points, one per tested end.
			List<Point3D> sames3D = new List<Point3D>(2);
			List<Point3D> sames3DT = new List<Point3D>(2);

			// The 2D lists hold parameter-space coordinates on the owner surfaces of t, s, o and
			// q. They are filled in step with the matching 3D list, so index n in each refers to
			// the same split point.
			List<Point3D> pointT2D = new List<Point3D>(2);
			List<Point3D> pointS2D = new List<Point3D>(2);
			List<Point3D> pointO2D = new List<Point3D>(2);
			List<Point3D> pointQ2D = new List<Point3D>(2);

			// When the curves start in opposite directions, one is turned so both run the same
			// way. Union reverses c; the other modes reverse k.
			if (Vector3D.AreOpposite(c.StartTangent, k.StartTangent))
			{
				if (booleanOperation == UtilityEx.CurveSide.Union)
					c.Reverse();
				else
					k.Reverse();
			}

			// An InitialPoint records the 3D point plus (u,v) on one surface and (s,t) on the
			// other, as built in IntersectSurface. These records are reused below to avoid point
			// inversion.
			InitialPoint startPointT = t.startPoint;
			InitialPoint endPointT = t.endPoint;
			InitialPoint startPointO = o.startPoint;
			InitialPoint endPointO = o.endPoint;

			double knots;
			Point2D point2DFirst;
			Point2D point2DSecond;

			bool connectedT = false;
			bool connectedTEnd = false;
			bool connectedQ = false;
			bool connectedQEnd = false;

			// In Union mode, c's two ends are tested against k's interior. A hit means k gets
			// split there, and connectedT or connectedTEnd chooses which end piece of k is kept.
			if (booleanOperation == UtilityEx.CurveSide.Union)
			{
				k.Project(c.StartPoint, out knots);

				// The point counts as interior only if its projected parameter falls in k's domain
				// within tol and equals neither end; AreEqual is scaled by the domain length. For
				// example, with domain [0,10], a result of 10 is an endpoint, so no split happens.
				if (k.Domain.Includes(knots, tol)
					&& !Utility.AreEqual(knots, k.Domain.Low, k.Domain.Length)
					&& !Utility.AreEqual(knots, k.Domain.High, k.Domain.Length))
				{
					sames3D.Add(c.StartPoint);
					// Stored 2D coordinates are used when the record matches the owner surface.
					// Otherwise PointInversion recomputes them on that surface with toleranceAbs.
					if (endPointT.same2D0 && endPointT.startPointCurveOwner == o.owner)
						point2DFirst = new Point3D(startPointT.u, startPointT.v);
					else
						o.owner.PointInversion(c.StartPoint, toleranceAbs, out point2DFirst);
					if (!endPointT.same2D0 && endPointT.startPointCurveOwner == q.owner)
						point2DSecond = new Point3D(startPointT.s, startPointT.t);
					else
						q.owner.PointInversion(c.StartPoint, toleranceAbs, out point2DSecond);

					pointO2D.Add(new Point3D(point2DFirst.X, point2DFirst.Y));
					pointQ2D.Add(new Point3D(point2DSecond.X, point2DSecond.Y));

					connectedT = true;
				}

				k.Project(c.EndPoint, out knots);
				if (k.Domain.Includes(knots, tol)
					&& !Utility.AreEqual(knots, k.Domain.Low, k.Domain.Length)
					&& !Utility.AreEqual(knots, k.Domain.High, k.Domain.Length))
				{
					sames3D.Add(c.EndPoint);
					if (endPointT.same2D0 && endPointT.startPointCurveOwner == o.owner)
						point2DFirst = new Point3D(endPointT.u, endPointT.v);
					else
						o.owner.PointInversion(c.EndPoint, toleranceAbs, out point2DFirst);
					if (!endPointT.same2D0 && endPointT.startPointCurveOwner == q.owner)
						point2DSecond = new Point3D(endPointT.s, endPointT.t);
					else
						q.owner.PointInversion(c.EndPoint, toleranceAbs, out point2DSecond);

					pointO2D.Add(new Point3D(point2DFirst.X, point2DFirst.Y));
					pointQ2D.Add(new Point3D(point2DSecond.X, point2DSecond.Y));

					connectedTEnd = true;
				}
			}
			else if (booleanOperation == UtilityEx.CurveSide.Difference)
			{
				c.Project(k.StartPoint, out knots);

				if (c.Domain.Includes(knots, tol)
					&& !Utility.AreEqual(knots, c.Domain.Low, c.Domain.Length)
					&& !Utility.AreEqual(knots, c.Domain.High, c.Domain.Length))
				{
					sames3DT.Add(k.StartPoint);
					if (startPointO.same2D0 && startPointO.startPointCurveOwner == t.owner)
						point2DFirst = new Point3D(startPointO.u, startPointO.v);
					else
						t.owner.PointInversion(k.StartPoint, toleranceAbs, out point2DFirst);
					if (!startPointO.same2D0 && startPointO.startPointCurveOwner == s.owner)
						point2DSecond = new Point3D(startPointO.s, startPointO.t);
					else
						s.owner.PointInversion(k.StartPoint, toleranceAbs, out point2DSecond);

					pointT2D.Add(new Point3D(point2DFirst.X, point2DFirst.Y));
					pointS2D.Add(new Point3D(point2DSecond.X, point2DSecond.Y));

					connectedQ = true;
				}

				c.Project(k.EndPoint, out knots);

				if (c.Domain.Includes(knots, tol)
					&& !Utility.AreEqual(knots, c.Domain.Low, c.Domain.Length)
					&& !Utility.AreEqual(knots, c.Domain.High, c.Domain.Length))
				{
					sames3DT.Add(k.EndPoint);
					if (endPointO.same2D0 && endPointO.startPointCurveOwner == t.owner)
						point2DFirst = new Point3D(endPointO.u, endPointO.v);
					else
						t.owner.PointInversion(k.EndPoint, toleranceAbs, out point2DFirst);
					if (!endPointO.same2D0 && endPointO.startPointCurveOwner == s.owner)
						point2DSecond = new Point3D(endPointO.s, endPointO.t);
					else
						s.owner.PointInversion(k.EndPoint, toleranceAbs, out point2DSecond);

					pointT2D.Add(new Point3D(point2DFirst.X, point2DFirst.Y));
					pointS2D.Add(new Point3D(point2DSecond.X, point2DSecond.Y));

					connectedQEnd = true;
				}
			}
			else if (booleanOperation == UtilityEx.CurveSide.Intersection)
			{
				c.Project(k.StartPoint, out knots);

				if (c.Domain.Includes(knots, tol)
					&& !Utility.AreEqual(knots, c.Domain.Low, c.Domain.Length)
					&& !Utility.AreEqual(knots, c.Domain.High, c.Domain.Length))
				{
					sames3DT.Add(k.StartPoint);
					if (startPointO.same2D0 && startPointO.startPointCurveOwner == t.owner)
						point2DFirst = new Point3D(startPointO.u, startPointO.v);
					else
						t.owner.PointInversion(k.StartPoint, toleranceAbs, out point2DFirst);
					if (!startPointO.same2D0 && startPointO.startPointCurveOwner == s.owner)
						point2DSecond = new Point3D(startPointO.s, startPointO.t);
					else
						s.owner.PointInversion(k.StartPoint, toleranceAbs, out point2DSecond);

					pointT2D.Add(new Point3D(point2DFirst.X, point2DFirst.Y));
					pointS2D.Add(new Point3D(point2DSecond.X, point2DSecond.Y));

					// k starts inside c, so both end pieces of c are kept.
					connectedQ = connectedQEnd = true;
					k.Project(c.EndPoint, out knots);

					if (k.Domain.Includes(knots, tol)
						&& !Utility.AreEqual(knots, k.Domain.Low, k.Domain.Length)
						&& !Utility.AreEqual(knots, k.Domain.High, k.Domain.Length))
					{
						sames3D.Add(c.EndPoint);
						if (endPointT.same2D0 && endPointT.startPointCurveOwner == o.owner)
							point2DFirst = new Point3D(endPointT.u, endPointT.v);
						else
							o.owner.PointInversion(c.EndPoint, toleranceAbs, out point2DFirst);
						if (!endPointT.same2D0 && endPointT.startPointCurveOwner == q.owner)
							point2DSecond = new Point3D(endPointT.s, endPointT.t);
						else
							q.owner.PointInversion(c.EndPoint, toleranceAbs, out point2DSecond);

						pointO2D.Add(new Point3D(point2DFirst.X, point2DFirst.Y));
						pointQ2D.Add(new Point3D(point2DSecond.X, point2DSecond.Y));

						// c ends inside k, so only the last piece of k is kept.
						connectedT = false;
						connectedTEnd = true;
					}
				}
				else
				{
					c.Project(k.EndPoint, out knots);
					if (c.Domain.Includes(knots, tol)
						&& !Utility.AreEqual(knots, c.Domain.Low, c.Domain.Length)
						&& !Utility.AreEqual(knots, c.Domain.High, c.Domain.Length))
					{
						sames3DT.Add(k.EndPoint);
						if (endPointO.same2D0 && endPointO.startPointCurveOwner == t.owner)
							point2DFirst = new Point3D(endPointO.u, endPointO.v);
						else
							t.owner.PointInversion(k.EndPoint, toleranceAbs, out point2DFirst);
						if (!endPointO.same2D0 && endPointO.startPointCurveOwner == s.owner)
							point2DSecond = new Point3D(endPointO.s, endPointO.t);
						else
							s.owner.PointInversion(k.EndPoint, toleranceAbs, out point2DSecond);

						pointT2D.Add(new Point3D(point2DFirst.X, point2DFirst.Y));
						pointS2D.Add(new Point3D(point2DSecond.X, point2DSecond.Y));

						connectedQ = connectedQEnd = true;
						k.Project(c.StartPoint, out knots);

						if (k.Domain.Includes(knots, tol)
							&& !Utility.AreEqual(knots, k.Domain.Low, k.Domain.Length)
							&& !Utility.AreEqual(knots, k.Domain.High, k.Domain.Length))
						{
							sames3D.Add(c.StartPoint);
							if (endPointT.same2D0 && endPointT.startPointCurveOwner == o.owner)
								point2DFirst = new Point3D(startPointT.u, startPointT.v);
							else
								o.owner.PointInversion(c.StartPoint, toleranceAbs, out point2DFirst);
							if (!endPointT.same2D0 && endPointT.startPointCurveOwner == q.owner)
								point2DSecond = new Point3D(startPointT.s, startPointT.t);
							else
								q.owner.PointInversion(c.StartPoint, toleranceAbs, out point2DSecond);

							pointO2D.Add(new Point3D(point2DFirst.X, point2DFirst.Y));
							pointQ2D.Add(new Point3D(point2DSecond.X, point2DSecond.Y));

							// c starts inside k, so only the first piece of k is kept.
							connectedT = true;
							connectedTEnd = false;
						}
					}
				}
			}
			else
				return false;

			// The 3D curve and both trims are split at the same points. Equal piece counts let
			// index n refer to matching pieces in all three arrays.
			if (sames3DT.Count > 0)
			{
				ICurve[] curvesT2 = null;
				ICurve[] curvesS2 = null;
				curveC.SplitBy(sames3DT, out ICurve[] curves3);
				t.SplitBy(pointT2D, out curvesT2);
				s.SplitBy(pointS2D, out curvesS2);
				if (curvesT2.Length != curves3.Length || curvesS2.Length != curves3.Length)
					return false;

				if (connectedQ)
				{
					CopyEdgeInfo(curveC, curves3[0]);
					list1.Add(curves3[0]);

					// Each trim piece is reversed if needed to follow its 3D piece. It then gets
					// t's owner and surface index. Its start keeps t's start record, and its end
					// gets o's start record at the split point.
					curvesT2[0] = ((Curve)curvesT2[0]).ReversedIfNecessary(curves3[0]);
					((TrimCurve)curvesT2[0]).owner = t.owner;
					((TrimCurve)curvesT2[0]).surfaceIndex = t.surfaceIndex;
					((TrimCurve)curvesT2[0]).startPoint = startPointT;
					((TrimCurve)curvesT2[0]).endPoint = startPointO;
					CopyEdgeInfo(t, curvesT2[0]);

					curvesS2[0] = ((Curve)curvesS2[0]).ReversedIfNecessary(curves3[0]);
					((TrimCurve)curvesS2[0]).owner = s.owner;
					((TrimCurve)curvesS2[0]).surfaceIndex = s.surfaceIndex;
					((TrimCurve)curvesS2[0]).startPoint = startPointT;
					((TrimCurve)curvesS2[0]).endPoint = startPointO;
					CopyEdgeInfo(s, curvesS2[0]);

					list2.Add(curvesT2[0]);
					list3.Add(curvesS2[0]);
				}

				if (connectedQEnd)
				{
					// The last piece keeps t's end record at its end and gets o's end record at
					// its start.
					int auxIndex = curves3.Length - 1;
					CopyEdgeInfo(curveC, curves3[auxIndex]);
					list1.Add(curves3[auxIndex]);

					curvesT2[auxIndex] = ((Curve)curvesT2[auxIndex]).ReversedIfNecessary(curves3[auxIndex]);
					((TrimCurve)curvesT2[auxIndex]).owner = t.owner;
					((TrimCurve)curvesT2[auxIndex]).surfaceIndex = t.surfaceIndex;
					((TrimCurve)curvesT2[auxIndex]).endPoint = endPointT;
					((TrimCurve)curvesT2[auxIndex]).startPoint = endPointO;
					CopyEdgeInfo(t, curvesT2[auxIndex]);

					curvesS2[auxIndex] = ((Curve)curvesS2[auxIndex]).ReversedIfNecessary(curves3[auxIndex]);
					((TrimCurve)curvesS2[auxIndex]).owner = s.owner;
					((TrimCurve)curvesS2[auxIndex]).surfaceIndex = s.surfaceIndex;
					((TrimCurve)curvesS2[auxIndex]).endPoint = endPointT;
					((TrimCurve)curvesS2[auxIndex]).startPoint = endPointO;
					CopyEdgeInfo(s, curvesS2[auxIndex]);

					list2.Add(curvesT2[auxIndex]);
					list3.Add(curvesS2[auxIndex]);
				}
			}
			else
			{
				// With no split points, the original curve and trims are appended unchanged.
				list1.Add(curveC);
				list2.Add(curveT);
				list3.Add(curveS);
			}

			if (sames3D.Count > 0)
			{
				ICurve[] curves2 = null;
				ICurve[] curves33 = null;
				curveK.SplitBy(sames3D, out ICurve[] curves);
				o.SplitBy(pointO2D, out curves2);
				q.SplitBy(pointQ2D, out curves33);

				// A split of o that yields nothing is rejected as well as any count mismatch.
				if (curves2.Length == 0 || curves2.Length != curves.Length || curves33.Length != curves.Length)
				{
					return false;
				}

				if (connectedT)
				{
					CopyEdgeInfo(curveK, curves[0]);
					list1.Add(curves[0]);

					// The first piece of k runs from o's start record to the record at c's start.
					curves2[0] = ((Curve)curves2[0]).ReversedIfNecessary(curves[0]);
					((TrimCurve)curves2[0]).owner = o.owner;
					((TrimCurve)curves2[0]).surfaceIndex = o.surfaceIndex;
					((TrimCurve)curves2[0]).endPoint = startPointT;
					((TrimCurve)curves2[0]).startPoint = startPointO;
					CopyEdgeInfo(o, curves2[0]);

					curves33[0] = ((Curve)curves33[0]).ReversedIfNecessary(curves[0]);
					((TrimCurve)curves33[0]).owner = q.owner;
					((TrimCurve)curves33[0]).surfaceIndex = q.surfaceIndex;
					((TrimCurve)curves33[0]).endPoint = startPointT;
					((TrimCurve)curves33[0]).startPoint = startPointO;
					CopyEdgeInfo(q, curves33[0]);

					list2.Add(curves2[0]);
					list3.Add(curves33[0]);
				}

				if (connectedTEnd)
				{
					int auxIndex = curves.Length - 1;
					curves[auxIndex].EdgeIndex = k.EdgeIndex;
					CopyEdgeInfo(curveK, curves[auxIndex]);
					list1.Add(curves[auxIndex]);

					// The last piece of k runs from t's end record, where c meets k, to o's end
					// record.
					curves2[auxIndex] = ((Curve)curves2[auxIndex]).ReversedIfNecessary(curves[auxIndex]);
					((TrimCurve)curves2[auxIndex]).owner = o.owner;
					((TrimCurve)curves2[auxIndex]).surfaceIndex = o.surfaceIndex;
					((TrimCurve)curves2[auxIndex]).endPoint = endPointO;
					((TrimCurve)curves2[auxIndex]).startPoint = endPointT;
					CopyEdgeInfo(o, curves2[auxIndex]);

					curves33[auxIndex] = ((Curve)curves33[auxIndex]).ReversedIfNecessary(curves[auxIndex]);
					((TrimCurve)curves33[auxIndex]).owner = q.owner;
					((TrimCurve)curves33[auxIndex]).surfaceIndex = q.surfaceIndex;
					((TrimCurve)curves33[auxIndex]).endPoint = endPointO;
					((TrimCurve)curves33[auxIndex]).startPoint = endPointT;
					CopyEdgeInfo(q, curves33[auxIndex]);

					list2.Add(curves2[auxIndex]);
					list3.Add(curves33[auxIndex]);
				}
			}
			else
			{
				// No point of c lies inside k, so k and its trims are appended whole.
				list1.Add(curveK);
				list2.Add(curveO);
				list3.Add(curveQ);
			}

			return true;
		}

		/// <summary>
		/// EdgeIndex is copied for any curve. The other fields are copied only when the target is a
		/// Curve, and then original is cast to Curve as well.
		/// </summary>
		private static void CopyEdgeInfo(ICurve original, ICurve toCopy)
		{
			toCopy.EdgeIndex = original.EdgeIndex;
			if (toCopy is Curve miCurvaAux)
			{
				miCurvaAux.FromBooleanIntersection = original.FromBooleanIntersection;
				miCurvaAux.realStart = ((Curve)original).realStart;
				miCurvaAux.realEnd = ((Curve)original).realEnd;
				miCurvaAux.needsUpdate = ((Curve)original).needsUpdate;
			}
		}

		/// <summary>
		/// Calculates the intersection section curves between solid and a plane.
		/// </summary>
		/// <param name="pln">Plane of the section.</param>
		/// <param name="tol">Minimum gap allowed between the components of a geometry (points, curves, surfaces, etc.).</param>
		public ICurve[] Section(Plane pln, double tol)
		{
			ICurve[] trims;
			// The plane is cloned because IntersectSurface translates sectionPlane in place. One
			// variable receives both trim outputs, so neither is returned.
			return IntersectSurface(null, (Plane)pln.Clone(), false, out trims, out trims);
		}

		/// <summary>
		/// Calculates the intersection section curves between solid and a surface.
		/// </summary>
		/// <param name="G">Surface.</param>
		public ICurve[] Intersection(Surface G)
		{
			ICurve[] trims;
			// A null plane makes IntersectSurface use G itself as the reference surface.
			return IntersectSurface(G, null, false, out trims, out trims);
		}

		/// <summary>
		/// Returns the joined 3D intersection curves. The out arrays get matching trims on the
		/// solid's faces and on the reference surface, or stay empty.
		/// </summary>
		ICurve[] IntersectSurface(Surface surfG, Plane sectionPlane, bool section, out ICurve[] curvesOnSolidTrims, out ICurve[] curvesOnGTrims)
		{
			// The context holds everything the parallel stage reads and writes. Its arrays are
			// sized and filled here before Parallel.For runs.
			SurfaceIntersectionContext par = new SurfaceIntersectionContext();
			par.Solid = this;
			// The outputs start empty so every early return leaves them non-null.
			TrimCurve[] emptyTrim = new TrimCurve[0];
			curvesOnGTrims = emptyTrim;
			curvesOnSolidTrims = emptyTrim;

			// The solid is rebuilt first so the bounding box and face data used below are current.
			Rebuild(0, true);

			Point3D basePoint, surfLimitBasePoint;
			// The cached box is reused when both corners exist; otherwise the box is computed.
			if (cachedBoxMin != null && cachedBoxMax != null)
			{
				basePoint = cachedBoxMin;
				surfLimitBasePoint = cachedBoxMax;
			}
			else
				GetBoundingBox(out basePoint, out surfLimitBasePoint);

			// For a section, a planar surface sized to the solid's box stands in for the plane.
			if (surfG == null)
				par.SurfaceRef = Surface.CreatePlanarSurface(sectionPlane, basePoint, surfLimitBasePoint);
			else
				par.SurfaceRef = surfG;

			AssignFacePlanes(par.SurfaceRef, ref sectionPlane);

			// The clone keeps an owner link to the untranslated surface. Curves found later are
			// attached to that owner (see miCurvaG.owner) rather than to the shifted copy.
			Surface serb = (Surface)par.SurfaceRef.Clone();
			serb.SetOwner(par.SurfaceRef);
			Surface.ParametricSurfaceData surfaceData = default(Surface.ParametricSurfaceData);
			Surface.Reparametrize(serb, out surfaceData.DomainU, out surfaceData.DomainV, out surfaceData.TransformedSurface);
			serb = surfaceData.TransformedSurface;
			serb.ControlBoundingBox(out par.MinPoint, out par.MaxPoint);
			// Direction is the box minimum as a vector. The reference surface, the section plane
			// and the face copies are all moved by -Direction, so with a minimum of (100,50,0)
			// everything shifts by (-100,-50,0). The result curves are moved back by +Direction.
			par.Direction = new Vector3D(basePoint.X, basePoint.Y, basePoint.Z);
			if (sectionPlane != null)
				sectionPlane.TransformBy(new Translation(-1d * par.Direction));
			Surface.Translate(serb, -1d * par.Direction);

			par.SurfaceRef = serb;
			// The grid is indexed as [surface group][face][loop]; group 0 maps to faceArray and
			// group g to Inners[g-1].
			par.SurfaceGrid = BuildSurfaceCopies(par.Direction, true);
			PrepareForIntersection();
			par.SurfaceRef.PrepareForIntersection();
			// y no importa si no toca la bounding box o el convexHull
			if (!UtilityEx.DoOverlapOrTouch(basePoint, surfLimitBasePoint, par.MinPoint, par.MaxPoint) && !UtilityEx.DoOverlapOrTouch(this.ConvexHull, par.SurfaceRef.ConvexHull))
				return (new ICurve[0]);
			par.SurfaceRef.ControlBoundingBox(out par.MinPoint, out par.MaxPoint);
			// Each key identifies a face loop that may meet the reference surface, with its list
			// of seed points.
			FindFaceIntersections(par.SurfaceRef, null, -1, par.SurfaceGrid, par.Direction, out Dictionary<EdgeSegmentKey, List<Point3D>> mm, true);
			par.PairPointsList = mm.ToArray();
			int listaptsaux_length = par.PairPointsList.Length;
			if (listaptsaux_length == 0)
				return new ICurve[0];

			// The four arrays run in parallel with PairPointsList. A true flag means the pair
			// still needs the general point-based intersection.
			par.CurvesSecond = new List<ICurve>[listaptsaux_length];
			par.CurvesByPair = new List<ICurve>[listaptsaux_length];
			par.CurvesFirst = new List<ICurve>[listaptsaux_length];
			par.Flags = new bool[listaptsaux_length];

			for (int i = 0; i < par.PairPointsList.Length; i++)
			{
				KeyValuePair<EdgeSegmentKey, List<Point3D>> par2 = par.PairPointsList[i];
				var listaptsaux = par2.Value;
				var valorActual = par2.Key;

				Surface innLoopServ = par.SurfaceGrid[valorActual.SurfaceGroup][valorActual.FaceIndex][valorActual.LoopIndex];
				innLoopServ.ControlBoundingBox(out Point3D innLoopLimitBasePoint, out Point3D innLoopMaxSearchScanSize);

				par.CurvesSecond[i] = new List<ICurve>();
				par.CurvesByPair[i] = new List<ICurve>();
				par.CurvesFirst[i] = new List<ICurve>();
				par.Flags[i] = true;
				// Both public callers pass section as false, so this planar shortcut is tried for
				// every pair.
				if (!section)
				{
					ICurve[] try5curves = new ICurve[0];
					ICurve[] try5curvesG = new ICurve[0];
					Surface baseServWithReversedNormal;
					// For a plane section, the planar surface is rebuilt to cover only this loop's
					// box.
					if (surfG == null && sectionPlane != null)
						baseServWithReversedNormal = Surface.CreatePlanarSurface(sectionPlane, innLoopLimitBasePoint, innLoopMaxSearchScanSize);
					else
						baseServWithReversedNormal = par.SurfaceRef;

					baseServWithReversedNormal.ControlBoundingBox(out Point3D resultMinLimitPoint, out Point3D resultMax);
					Utility.IntersectionBox(innLoopLimitBasePoint, innLoopMaxSearchScanSize, resultMinLimitPoint, resultMax, out Point3D minInterBox, out Point3D maxInterBox);
					// The tolerance is 1e-6 of the overlap box diagonal; for example, a diagonal
					// of 200 gives 2e-4.
					double diagInterVolume = new Size3D(minInterBox, maxInterBox).Diagonal * 1e-06;

					// If neither surface is planar, the flag stays true and no curves are produced
					// here.
					if (baseServWithReversedNormal is PlanarSurface)
						par.Flags[i] = Surface.IntersectWithPlanar(innLoopServ, baseServWithReversedNormal, sectionPlane, false, diagInterVolume, out try5curves, out try5curvesG);

					else if (innLoopServ is PlanarSurface)
						par.Flags[i] = Surface.IntersectWithPlanar(baseServWithReversedNormal, innLoopServ, ((PlanarSurface)innLoopServ).Plane, true, diagInterVolume, out try5curvesG, out try5curves);

					PlanarSurface plane1 = null, plane2 = null;
					bool planePerp = false;
					bool planePerp2 = false;
					Transformation transformP = null;
					Transformation transformP2 = null;
					// Tabulated surfaces that have a base plane get a further planar attempt,
					// whose output replaces the earlier curves. The transforms map those curves
					// back from the base-plane frame.
					if (par.Flags[i])
					{
						planePerp = innLoopServ is TabulatedSurface && innLoopServ.TryGetBasePlane(out plane1, out transformP);
						planePerp2 = par.SurfaceRef is TabulatedSurface && par.SurfaceRef.TryGetBasePlane(out plane2, out transformP2);

						if (planePerp && planePerp2)
							par.Flags[i] = Surface.IntersectWithPlanar(plane2, plane1, plane1.Plane, true, diagInterVolume, out try5curvesG, out try5curves);
						else if (planePerp)
							par.Flags[i] = Surface.IntersectWithPlanar(par.SurfaceRef, plane1, plane1.Plane, true, diagInterVolume, out try5curvesG, out try5curves);
						else if (planePerp2)
							par.Flags[i] = Surface.IntersectWithPlanar(innLoopServ, plane2, plane2.Plane, false, diagInterVolume, out try5curves, out try5curvesG);
					}

					// When the shortcut produced curves, they are finished here and the pair skips
					// the general path.
					if (try5curves.Length != 0)
					{
						if (transformP != null)
							transformP.Invert();

						if (transformP2 != null)
							transformP2.Invert();

						for (int loopII = 0; loopII < try5curves.Length; loopII++)
						{
							TrimCurve miCurvaS = (TrimCurve)try5curves[loopII];
							TrimCurve miCurvaG = (TrimCurve)try5curvesG[loopII];

							// The 3D edge is cloned before the trims are transformed, so curvaSol
							// stays in shifted model space.
							ICurve curvaSol = miCurvaS != null ? (ICurve)((Entity)miCurvaS.Edge).Clone() : null;

							if (miCurvaS != null && miCurvaG != null)
							{
								if (transformP != null)
									miCurvaS.TransformBy(transformP);

								// Trims are attached to the untranslated owner when one exists,
								// otherwise to the grid copy.
								if (innLoopServ.GetOwner() is Surface)
									miCurvaS.owner = (Surface)innLoopServ.GetOwner();
								else
									miCurvaS.owner = innLoopServ;

								if (transformP2 != null)
									miCurvaG.TransformBy(transformP2);

								if (par.SurfaceRef.GetOwner() is Surface)
									miCurvaG.owner = (Surface)par.SurfaceRef.GetOwner();
								else
									miCurvaG.owner = par.SurfaceRef;


								// The key records which group, face and loop the solid-side trim
								// belongs to.
								miCurvaS.surfaceIndex = valorActual;

								// Both trims get identical records: the 3D point, the solid-side
								// 2D point and the reference-side 2D point. SplitBoundaryCurves
								// reads these back as u,v and s,t.
								miCurvaS.startPoint = new InitialPoint(curvaSol.StartPoint.X, curvaSol.StartPoint.Y, curvaSol.StartPoint.Z, miCurvaS.StartPoint.X, miCurvaS.StartPoint.Y, miCurvaG.StartPoint.X, miCurvaG.StartPoint.Y);
								miCurvaS.endPoint = new InitialPoint(curvaSol.EndPoint.X, curvaSol.EndPoint.Y, curvaSol.EndPoint.Z, miCurvaS.EndPoint.X, miCurvaS.EndPoint.Y, miCurvaG.EndPoint.X, miCurvaG.EndPoint.Y);

								miCurvaG.startPoint = new InitialPoint(curvaSol.StartPoint.X, curvaSol.StartPoint.Y, curvaSol.StartPoint.Z, miCurvaS.StartPoint.X, miCurvaS.StartPoint.Y, miCurvaG.StartPoint.X, miCurvaG.StartPoint.Y);
								miCurvaG.endPoint = new InitialPoint(curvaSol.EndPoint.X, curvaSol.EndPoint.Y, curvaSol.EndPoint.Z, miCurvaS.EndPoint.X, miCurvaS.EndPoint.Y, miCurvaG.EndPoint.X, miCurvaG.EndPoint.Y);

								// TryMarkCoplanarEdge receives the loop surface, the face index
								// and both trims.
								TryMarkCoplanarEdge(innLoopServ, valorActual.FaceIndex, -1, miCurvaS, miCurvaG);
								par.CurvesSecond[i].Add(curvaSol);
								par.CurvesByPair[i].Add(miCurvaS);
								par.CurvesFirst[i].Add(miCurvaG);
							}

						}
						// Pairs handled by the shortcut skip the point-based path; when no curves
						// were produced, the code falls through to it.
						continue;
					}
				}
				// A false flag means a planar routine returned false, and the pair is dropped.
				if (!par.Flags[i])
					continue;
				Utility.IntersectionBox(innLoopLimitBasePoint, innLoopMaxSearchScanSize, par.MinPoint, par.MaxPoint, out Point3D minBox, out Point3D maxBox);
				double interVolume = new Size3D(minBox, maxBox).Diagonal;
				Face xIn = (valorActual.SurfaceGroup == 0) ? faceArray[valorActual.FaceIndex] : Inners[valorActual.SurfaceGroup - 1][valorActual.FaceIndex];

				// calculate plane and set planeAlreadySet to avoid multiple requests. Plane == null if not a planar surface and planeAlreadySet == true.
				Plane plane = null;
				// A face's plane test runs at most once. The tolerance is interVolume times 1e-9,
				// and a null plane with planeAlreadySet means the face is not planar.
				if (xIn.planeAlreadySet)
				{
					plane = xIn.plane;
				}
				else
				{
					if (innLoopServ.IsPlanar(interVolume * 1e-9, out plane))
						xIn.plane = plane;

					xIn.planeAlreadySet = true;
				}

				// This call fills listaptsaux with intersection points between the loop surface
				// and the reference surface.
				Surface.FindIntersectionPoints(innLoopServ, par.SurfaceRef, plane, Tolerance, listaptsaux, interVolume);

				if (listaptsaux.Count <= 0)
					continue;


				List<Point3D> puntsEx = new List<Point3D>();
				// The processed points replace the pair's point list and form the input to the
				// parallel stage.
				ProcessIntersectionPoints(listaptsaux, innLoopServ, par.SurfaceRef, interVolume, par.Direction, mm, false, ref puntsEx, valorActual.FaceIndex);
				par.PairPointsList[i] = new KeyValuePair<EdgeSegmentKey, List<Point3D>>(par2.Key, puntsEx);
			}

			// ParallelActive is forced on for the parallel run and restored afterwards.
			bool multeatorEnable = EntityList.ParallelActive;
			EntityList.ParallelActive = true;
			// The pairs are divided into index ranges, one for each task given to par.Execute.
			int tasksLength = UtilityEx.GetCpuCount(listaptsaux_length, out par.EndIndices, out par.Counts);
			par.StartIndices = new int[tasksLength];
			Parallel.For(0, tasksLength, par.Execute);
			EntityList.ParallelActive = multeatorEnable;
			List<ICurve> customcurvesOnSolid = new List<ICurve>(), customcurvesOnSolidTrims = new List<ICurve>(), customcurvesOnGTrims = new List<ICurve>();
			for (int i = 0; i < par.CurvesSecond.Length; i++)
			{
				if (par.CurvesSecond[i] != null)
					for (int j = 0; j < par.CurvesSecond[i].Count; j++)
					{
						// Translating by +Direction undoes the earlier shift. The trims' 3D edges
						// move too, while their 2D data stays as it is.
						Translation translation = new Translation(par.Direction);

						((Entity)par.CurvesSecond[i][j]).TransformBy(translation);
						customcurvesOnSolid.Add(par.CurvesSecond[i][j]);


						// Trims are collected only for pairs that produced them, and index j
						// assumes the three lists line up.
						if (par.CurvesByPair[i] != null && par.CurvesByPair[i].Count > 0)
						{
							var ic2 = (TrimCurve)par.CurvesByPair[i][j];
							((Entity)ic2.Edge).TransformBy(translation);
							customcurvesOnSolidTrims.Add(ic2);

							var ic = (TrimCurve)par.CurvesFirst[i][j];
							((Entity)ic.Edge).TransformBy(translation);
							customcurvesOnGTrims.Add(ic);
						}
					}
			}

			if (customcurvesOnSolid.Count > 0)
			{
				// The trim outputs are published only if both lists still have equal length after
				// cleanup.
				CleanupIntersectionCurves(ref customcurvesOnSolid, ref customcurvesOnSolidTrims, ref customcurvesOnGTrims, Tolerance);
				if (customcurvesOnSolidTrims.Count == customcurvesOnGTrims.Count)
				{
					curvesOnSolidTrims = customcurvesOnSolidTrims.ToArray();
					curvesOnGTrims = customcurvesOnGTrims.ToArray();
				}
				// Pieces are joined into connected curves at a tenth of the solid's Tolerance.
				return UtilityEx.GetConnectedCurves(customcurvesOnSolid, Tolerance / 10d);
			}
			else
				return new ICurve[0];
		}

		/// <summary>
		/// Compares the start tangent of curvaC with the cross product of the normals of the two surfaces at the curve start point.
		/// </summary>
		private static bool IsSurfaceTangent(ICurve curvaC, Surface nservInner, Surface nservBaseWithReversedNormal, double tolAbs)
		{
			// Returns false for a null curve. Otherwise it returns true when the start tangent's
			// dot product with the normalized cross product of both normals is below 1e-9, which
			// covers perpendicular and opposing tangents. For example, with cross (0,0,1), a
			// tangent of (0,0,-1) gives -1 and returns true, while (0,0,1) returns false.
			bool ret = false;
			if (curvaC != null)
			{

				// Each surface's normal is taken at the parameters found by inverting the curve's
				// start point on that surface.
				nservInner.PointInversion(curvaC.StartPoint, tolAbs, out double innerU, out double innerV);
				nservBaseWithReversedNormal.PointInversion(curvaC.StartPoint, tolAbs, out double baseU, out double baseV);

				var innerN = nservInner.Normal(innerU, innerV);


				var baseN = nservBaseWithReversedNormal.Normal(baseU, baseV);

				var cross = Vector3D.Cross(innerN, baseN);
				cross.Normalize();
				curvaC.StartTangent.Normalize();

				ret = Vector3D.Dot(cross, curvaC.StartTangent) < 1e-09;
			}
			return ret;
		}

		#endregion
	}
}
