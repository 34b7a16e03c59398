using devDept.Geometry;
using System;
using System.Collections.Generic;
using System.Runtime.Serialization;
using System.Security.Permissions;
using syas=System.Threading.Tasks;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// Entity representing a Body, a Volume, an object in the 3D world.
	/// </summary>
	public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
	{
		#region Private Methods

		/// <summary>
		/// Evaluates if a starting point for an edge is inside or outside a solid.
		/// </summary>
		/// <param name="edge">Edge to check.</param>
		/// <param name="refPoint">Point to check.</param>
		/// <returns>0 if the point is outside, -1 if the intersection is on a border, 1 if the point is inside.</returns>
		private int CountSurfaceCrossings(Line edge,Point3D refPoint)
		{
			int npInt=0;
			int npotInt=0;
			int npctInt=0;
			int i,j,k;
			Surface[] auxUsrfs;
			Surface[] auxVsrfs;
			int r=0;
			bool error=false;
			List<Point3D> uvintersect=new List<Point3D>();


			// Outer faces are scanned first, then every inner shell; a single ambiguous hit on
			// either aborts with -1 so the caller can retry with another direction.
			for (i=0;i<Faces.Length;i++)
			{
				auxUsrfs=Faces[i].Parametric;
				for (j=0;j<auxUsrfs.Length;j++)
				{
					// The cheap rejection test runs before the costly line-surface intersection;
					// it only skips surfaces the line cannot reach.
					if (MayIntersectLine(auxUsrfs[j],edge.StartTangent,refPoint))
					{
						// The bounding box diagonal scales both the intersection tolerance and the
						// duplicate-point test, so results stay consistent for solids of any size.
						CollectIntersectionPoints(edge,BoxSize.Diagonal,auxUsrfs[j],ref uvintersect,ref error);
					}
				}
				// The error flag is checked only after all parametric surfaces of a face are
				// processed, so one face may collect several points before the abort.
				if (error)
					return -1;
			}
			for (npInt=0;npInt<Inners.GetLength(0);npInt++)
			{
				for (npotInt=0;npotInt<Inners[npInt].Length;npotInt++)
				{
					auxVsrfs=Inners[npInt][npotInt].Parametric;
					for (npctInt=0;npctInt<auxVsrfs.Length;npctInt++)
					{
						if (MayIntersectLine(auxVsrfs[npctInt],edge.StartTangent,refPoint))
						{
							CollectIntersectionPoints(edge,BoxSize.Diagonal,auxVsrfs[npctInt],ref uvintersect,ref error);
							if (error)
								return -1;
						}
					}
				}
			}

			k=0;
			k+=uvintersect.Count;
			// An odd crossing count means the ray from the reference point entered the solid
			// without leaving it, so the point is inside; an even count, including zero, gives 0.
			if (k%2!=0)
				r=1;

			return r;
		}

		/// <summary>
		/// Collects the intersections between a line and a surface.
		/// </summary>
		/// <param name="edge">Edge to check.</param>
		/// <param name="diagonal">Diagonal of the bounding box of the Solid.</param>
		/// <param name="surf">Surface.</param>
		/// <param name="uvintersect">List of intersection points.</param>
		/// <param name="error">Set when the line is tangent to the surface or crosses its trimming contour.</param>
		private static void CollectIntersectionPoints(Line edge,double diagonal,Surface surf,ref List<Point3D> uvintersect,ref bool error)
		{
			// The intersection tolerance is a thousandth of the solid diagonal; with a diagonal of
			// 200 the tolerance is 0.2.
			foreach (InitialPoint uvRefPoint in surf.IntersectWith((ICurve)edge,diagonal*0.001))
			{
				// Only points not already collected are examined, so a hit shared by two adjacent
				// surfaces is counted once rather than flipping the parity.
				if (UtilityEx.mhc((Point3D)uvRefPoint,uvintersect,diagonal))
				{
					Vector3D v=surf.Normal(uvRefPoint.s,uvRefPoint.t);
					edge.StartTangent.Normalize();
					// A line nearly tangent to the surface (cosine with the normal below 0.001)
					// cannot be classified as a clean entry or exit, so the whole test is flagged
					// as ambiguous.
					if ((Math.Abs(edge.StartTangent*v))<0.001)
					{
						error=true;
						return;
					}
					else if (((Surface)surf).Trimming.IsPointOnContour(new Point3D(uvRefPoint.s,uvRefPoint.t,0),surf.GetBoxSize().Diagonal*0.001))
					{
						error=true;
						return;
					}

				}
			}
		}

		/// <summary>
		/// Checks whether a line starting at the point along the tangent may hit the surface.
		/// </summary>
		/// <param name="surf">Surface.</param>
		/// <param name="tg">Tangent.</param>
		/// <param name="refPoint">Point to check.</param>
		private static bool MayIntersectLine(Surface surf,Vector3D tg,Point3D refPoint)
		{
			// The tangent is normalized here so the orthogonality and parallelism tests compare
			// directions only.
			tg.Normalize();
			// A line parallel to a plane never crosses it, so the plane is skipped.
			if (surf is PlanarSurface)
			{
				Plane plane=((PlanarSurface)surf).Plane;
				if (Vector3D.AreOrthogonal(tg,plane.AxisZ))
					return false;
			}
			// Cones derive from cylinders and are excluded because a line parallel to a cone axis
			// can still cross the cone.
			if (surf is CylindricalSurface && !(surf is ConicalSurface)) 
			{
				CylindricalSurface cyl=(CylindricalSurface)surf;
				if (Vector3D.AreParallel(tg,cyl.Axis))
					return false;
			}
			
			Point3D minUV;
			Point3D maxUV;
			surf.ControlBoundingBox(out minUV,out maxUV);
			// The box test narrows the work only for axis-aligned directions; any other direction
			// always passes.
			if(!IsInsideBoundingBox(refPoint,minUV,maxUV,tg))
				return false;

			return true;
		}

		/// <summary>
		/// Evaluates if a point lies within the box projected along an axis direction.
		/// </summary>
		/// <param name="point">Point to check.</param>
		/// <param name="min">Minimum corner of the box.</param>
		/// <param name="max">Maximum corner of the box.</param>
		/// <param name="direction">Projection direction.</param>
		private static bool IsInsideBoundingBox(Point3D point,Point3D min,Point3D max,Vector3D direction)
		{
			if  (Vector3D.AreParallel(direction,Vector3D.AxisX))
			{
				// The box is widened by one unit on each side so points lying exactly on its faces
				// are not rejected by rounding.
				if (point.Y>=(min.Y-1) && point.Y<=(max.Y+1) && point.Z>=(min.Z-1 )&& point.Z<=(max.Z+1))
					return true;
			}
			else if (Vector3D.AreParallel(direction,Vector3D.AxisY))
			{
				if (point.X>=(min.X-1)&& point.X<=(max.X+1) && point.Z>=(min.Z-1) && point.Z<=(max.Z+1))
					return true;
			}
			else if (Vector3D.AreParallel(direction,Vector3D.AxisZ))
			{
				if (point.X>=(min.X-1) && point.X<=(max.X+1) && point.Y>=(min.Y-1) && point.Y<=(max.Y+1))
					return true;
			}
			else
				return true;

			return false;
		}

		#endregion

		#region Surface-Surface Intersection

		/// <summary>
		/// Holds shared state for a parallel loop; each loop index owns the range StartIndex to
		/// EndIndex of PairPoints and writes only its own slots of the result arrays, so no locking
		/// is needed.
		/// </summary>
		private sealed class IntersectionContext
		{
			internal int[] CurrentIndex;
			internal int[] StartIndex;
			internal KeyValuePair<SegmentPairKey,List<Point3D>>[] PairPoints;
			internal List<ICurve>[] EdgeCurves;
			internal List<ICurve>[] CurvesA;
			internal List<ICurve>[] CurvesB;
			internal Surface[][][] SurfacesA;
			internal Surface[][][] SurfacesB;

			internal Solid3D SolidA;
			internal Solid3D SolidB;

			internal bool[] IntersectionFound;
			internal Vector3D ProjectionDirection;
			internal double Tolerance;
			internal int[] EndIndex;

			internal void ProcessCurvePair(int index,syas::ParallelLoopState state)
			{
				// CurrentIndex is kept per worker so each index walks only its own slice of pairs.
				CurrentIndex[index]=StartIndex[index];
				while (CurrentIndex[index]<EndIndex[index])
				{
					int pairIndex=CurrentIndex[index];
					KeyValuePair<SegmentPairKey,List<Point3D>> pair=PairPoints[pairIndex];
					SegmentPairKey key=pair.Key;
					List<Point3D> points=pair.Value;

					// The result lists are created even when a pair has no points, so callers can
					// read every slot without null checks.
					EdgeCurves[pairIndex]=new List<ICurve>();
					CurvesA[pairIndex]=new List<ICurve>();
					CurvesB[pairIndex]=new List<ICurve>();

					// only if there are intersection points
					if (points.Count>0)
					{
						Surface surfaceA=SurfacesA[key.FirstKey.SurfaceGroup][key.FirstKey.FaceIndex][key.FirstKey.LoopIndex];
						Surface surfaceB=SurfacesB[key.SecondKey.SurfaceGroup][key.SecondKey.FaceIndex][key.SecondKey.LoopIndex];

						// Surface group 0 refers to the outer faces; group n refers to inner shell
						// n-1.
						Face faceA=(key.FirstKey.SurfaceGroup==0)?SolidA.faceArray[key.FirstKey.FaceIndex]:SolidA.innerArray[key.FirstKey.SurfaceGroup-1][key.FirstKey.FaceIndex];
						Face faceB=(key.SecondKey.SurfaceGroup==0)?SolidB.faceArray[key.SecondKey.FaceIndex]:SolidB.innerArray[key.SecondKey.SurfaceGroup-1][key.SecondKey.FaceIndex];

						bool failed=true;

						Point3D minA,maxA;
						surfaceA.ControlBoundingBox(out minA,out maxA);
						Point3D minB,maxB;
						surfaceB.ControlBoundingBox(out minB,out maxB);
						Point3D minCommon,maxCommon;
						Utility.IntersectionBox(minA,maxA,minB,maxB,out minCommon,out maxCommon);
						// The diagonal of the overlap of both control boxes scales the tolerance
						// to the region where the surfaces can meet.
						double diagonal=new Size3D(minCommon,maxCommon).Diagonal;

						ICurve[] planarCurvesA=new ICurve[0];
						ICurve[] planarCurvesB=new ICurve[0];

						// When either surface is planar the specialised plane routine is tried
						// first; failed stays true when neither is planar, which forces the
						// general method.
						if (surfaceB is PlanarSurface)
							failed=Surface.jcj(surfaceA,surfaceB,((PlanarSurface)surfaceB).Plane,false,diagonal*1e-6,out planarCurvesA,out planarCurvesB);
						else if (surfaceA is PlanarSurface)
							failed=Surface.jcj(surfaceB,surfaceA,((PlanarSurface)surfaceA).Plane,true,diagonal*1e-6,out planarCurvesB,out planarCurvesA);

						if (!failed && planarCurvesA.Length!=0 && planarCurvesB.Length!=0)
						{
							// The planar routine returns the two curve arrays with matching
							// indices, so element i of each describes the same intersection.
							for (int i=0;i<planarCurvesA.Length;i++)
							{
								TrimCurve trimA=(TrimCurve)planarCurvesA[i];
								TrimCurve trimB=(TrimCurve)planarCurvesB[i];
								ICurve edge=trimA!=null?(ICurve)((Entity)trimA.Edge).Clone():null;

								if (trimA!=null && trimB!=null)
								{
									trimA.jgc=key.FirstKey;
									trimB.jgc=key.SecondKey;

									// Both trim curves receive the same start and end records
									// holding the 3D point plus the parameters on each surface, so
									// both sides of the edge agree on their ends.
									trimA.ihz=new InitialPoint(edge.StartPoint.X,edge.StartPoint.Y,edge.StartPoint.Z,trimA.StartPoint.X,trimA.StartPoint.Y,trimB.StartPoint.X,trimB.StartPoint.Y);
									trimA.iia=new InitialPoint(edge.EndPoint.X,edge.EndPoint.Y,edge.EndPoint.Z,trimA.EndPoint.X,trimA.EndPoint.Y,trimB.EndPoint.X,trimB.EndPoint.Y);
									trimB.ihz=new InitialPoint(edge.StartPoint.X,edge.StartPoint.Y,edge.StartPoint.Z,trimA.StartPoint.X,trimA.StartPoint.Y,trimB.StartPoint.X,trimB.StartPoint.Y);
									trimB.iia=new InitialPoint(edge.EndPoint.X,edge.EndPoint.Y,edge.EndPoint.Z,trimA.EndPoint.X,trimA.EndPoint.Y,trimB.EndPoint.X,trimB.EndPoint.Y);

									bool coplanarEdge=false;
									// Coplanar marking is tried from the second solid's face
									// first; the first solid is tried only if that did not
									// succeed.
									if (faceB.coplanarFacesIndices!=null)
										coplanarEdge=SolidA.TryMarkCoplanarEdge(surfaceA,key.FirstKey.FaceIndex,key.SecondKey.FaceIndex,trimA,trimB);

									if (!coplanarEdge && faceA.coplanarFacesIndices!=null && SolidB.TryMarkCoplanarEdge(surfaceB,key.SecondKey.FaceIndex,key.FirstKey.FaceIndex,trimB,trimA))
									{
										// face indices were stored in the opposite order
										Array.Reverse(trimA.iid);
										Array.Reverse(trimB.iid);
									}

									EdgeCurves[pairIndex].Add(edge);
									CurvesA[pairIndex].Add(trimA);
									CurvesB[pairIndex].Add(trimB);
								}
							}
						}

						// general surface-surface intersection
						if (failed)
						{
							List<ICurve> trimsA=new List<ICurve>();
							List<ICurve> trimsB=new List<ICurve>();

							Point3D linePoint;
							Vector3D lineDirection;
							List<PointTangent[]> tangents;
							double distance;

							if (surfaceA is PlanarSurface && surfaceB is PlanarSurface)
							{
								// Parallel planes have no intersection line, so IntersectionFound
								// stays false for that pair.
								if (Plane.Intersection(((PlanarSurface)surfaceA).Plane,((PlanarSurface)surfaceB).Plane,1e-12,out linePoint,out lineDirection)!=planeIntersectionType.Parallel)
									IntersectionFound[pairIndex]=Surface.jcj(points,surfaceA,surfaceB,ProjectionDirection,diagonal,Tolerance,trimsA,trimsB,false,0,0,(Curve)null,Surface.aiq.None,out tangents,out distance);
							}
							else
								IntersectionFound[pairIndex]=Surface.jcj(points,surfaceA,surfaceB,ProjectionDirection,diagonal,Tolerance,trimsA,trimsB,false,0,0,(Curve)null,Surface.aiq.None,out tangents,out distance);

							for (int j=0;j<trimsA.Count;j++)
							{
								TrimCurve first=(TrimCurve)trimsA[j];
								TrimCurve second=(TrimCurve)trimsB[j];

								EdgeCurves[pairIndex].Add((ICurve)((Entity)first.Edge).Clone());

								InitialPoint startPoint=first.ihz;
								InitialPoint endPoint=first.iia;

								// only if both end points match
								if (startPoint.mgm && endPoint.mgm)
								{
									bool found=false;
									bool opposite=false;

									// coplanar faces of the first solid
									if (faceA.coplanarFacesIndices!=null)
									{
										for (int k=0;k<faceA.coplanarFacesIndices.Count;k++)
										{
											int coplanarIndex=faceA.coplanarFacesIndices[k];
											// Only the outer surface group and first parametric
											// surface of the coplanar face are compared against
											// the new edge.
											foreach (ICurve curve in SurfacesB[0][coplanarIndex][0].ExtractEdges())
											{
												bool overlap=false;

												if (UtilityEx.CompareCurves(first.Edge,curve,Tolerance,ref overlap)>=0)
												{
													first.iib=true;
													first.iic=faceA.coplanarFacesOpposite[k];
													opposite=faceA.coplanarFacesOpposite[k];
													found=true;
													// The face index pair is stored as first solid then
													// second solid, matching the order used for the
													// second solid below.
													first.iid=new int[]{key.FirstKey.FaceIndex,coplanarIndex};
													break;
												}
											}

											if (found)
												break;
										}
									}

									// coplanar faces of the second solid
									if (!found && faceB.coplanarFacesIndices!=null)
									{
										for (int k=0;k<faceB.coplanarFacesIndices.Count;k++)
										{
											int coplanarIndex=faceB.coplanarFacesIndices[k];
											foreach (ICurve curve in SurfacesA[0][coplanarIndex][0].ExtractEdges())
											{
												bool overlap=false;

												if (UtilityEx.CompareCurves(second.Edge,curve,Tolerance,ref overlap)>=0)
												{
													second.iib=true;
													second.iic=faceB.coplanarFacesOpposite[k];
													second.iid=new int[]{coplanarIndex,key.SecondKey.FaceIndex};
													// Orientation flags are combined so the edge is
													// opposite when either side reports opposite faces.
													opposite|=faceB.coplanarFacesOpposite[k];
													found=true;
													break;
												}
											}

											if (found)
												break;
										}
									}

									if (found)
									{
										// The cloned edge just added receives the same coplanar
										// data as its trim curve.
										Curve last=(Curve)EdgeCurves[pairIndex][EdgeCurves[pairIndex].Count-1];
										last.iib=true;
										last.iic=opposite;
										// The second solid's indices take precedence when both
										// were set.
										last.iid=second.iid??first.iid;
									}
								}

								first.jgc=key.FirstKey;
								second.jgc=key.SecondKey;

								CurvesA[pairIndex].Add(trimsA[j]);
								CurvesB[pairIndex].Add(trimsB[j]);
							}
						}
					}

					CurrentIndex[index]++;
				}
			}
		}

		private sealed class FaceGroup
		{
			internal Solid3D.Face[] GroupFaces;
			internal double MinBound;
			internal double MaxBound;
			internal Solid3D Owner;

			// Body of the parallel loop that tessellates face i with the group's tolerances. It is
			// lost and not rebuilt here (trimmed-surface tessellation is a CAD kernel's work).
			internal void RegenFace(int i)
			{
			}
		}

		/// <summary>
		/// Equality uses all three indices; GetHashCode is not overridden here, so hashing relies
		/// on the default struct hash.
		/// </summary>
		internal struct EdgeSegmentKey
		{
			internal int SurfaceGroup;
			internal int FaceIndex;
			internal int LoopIndex;

			public override bool Equals(object obj)
			{
				if (!(obj is EdgeSegmentKey))
					return false;

				EdgeSegmentKey other=(EdgeSegmentKey)obj;

				if (other.SurfaceGroup==SurfaceGroup && other.FaceIndex==FaceIndex && other.LoopIndex==LoopIndex)
					return true;

				return false;
			}
		}

		private sealed class FaceBatch
		{
			internal List<Face> FaceList;
			internal double Size;
			internal Solid3D Owner;

			// Body of the parallel loop that rebuilds face i. It is lost and not rebuilt here (the
			// face rebuild is a CAD kernel's work).
			internal void RebuildFace(int i)
			{
			}
		}

		internal struct SegmentPairKey
		{
			internal EdgeSegmentKey FirstKey;
			internal EdgeSegmentKey SecondKey;

			public SegmentPairKey(EdgeSegmentKey first, EdgeSegmentKey second)
			{
				FirstKey=first;
				SecondKey=second;
			}

			public bool Matches(SegmentPairKey other)
			{
				return FirstKey.Equals(other.FirstKey) && SecondKey.Equals(other.SecondKey);
			}

			public override int GetHashCode()
			{
				// Multiplying by the prime 397 before combining keeps swapped first and second
				// keys from always producing the same hash.
				return (FirstKey.GetHashCode()*397)^SecondKey.GetHashCode();
			}

			public override bool Equals(object obj)
			{
				if (obj==null)
					return false;

				return obj is SegmentPairKey && Matches((SegmentPairKey)obj);
			}
		}

		private sealed class VertexRecord
		{
			internal Solid3D.Vertex Vertex;
			internal double Distance;

			// Predicate of the vertex search (lost; written from the caller): a point within
			// Distance of the vertex.
			internal bool Matches(Point3D p)
			{
				return Point3D.Distance(p, Vertex) <= Distance;
			}
		}

		private sealed class EdgeMatch
		{
			internal Solid3D.Edge Edge2;

			// Predicate of the edge search (lost; written from the caller): an edge joining the
			// same two vertices, in either direction.
			internal bool IsMatch(Solid3D.Edge e)
			{
				return e.StartPointIndex == Edge2.StartPointIndex && e.EndPointIndex == Edge2.EndPointIndex
					|| e.StartPointIndex == Edge2.EndPointIndex && e.EndPointIndex == Edge2.StartPointIndex;
			}
		}

		private sealed class OwnerRecord
		{
			internal int Index;
			internal double Value;
			internal Solid3D Owner;

			// Predicate of the new-vertex search (lost; written from the caller): a point within
			// Value of the owner's vertex Index.
			internal bool Matches(Point3D p)
			{
				return Point3D.Distance(p, Owner.Vertices[Index]) <= Value;
			}
		}

		private sealed class SurfaceIntersectionContext
		{
			internal int[] StartIndices;
			internal int[] EndIndices;
			internal bool[] Flags;
			internal KeyValuePair<EdgeSegmentKey,List<Point3D>>[] PairPointsList;
			internal Surface[][][] SurfaceGrid;
			internal Point3D MinPoint;
			internal Point3D MaxPoint;
			internal Surface SurfaceRef;
			internal Vector3D Direction;
			internal List<ICurve>[] CurvesByPair;
			internal List<ICurve>[] CurvesFirst;
			internal List<ICurve>[] CurvesSecond;
			internal int[] Counts;
			internal Solid3D Solid;

			// Body of the parallel loop over the intersection pairs. It is lost and is not rebuilt
			// here (it is a CAD kernel's surface intersection); the curve lists stay empty.
			internal void Execute(int task)
			{
			}
		}

		#endregion

		#region Nested type: Edge

		/// <summary>
		/// Class used to represent an edge of a <see cref="Solid3D">Solid</see>.
		/// </summary>
		/// <remarks>An edge can be shared by one or two faces or be a naked edge.</remarks>
		[Serializable]
		public class Edge : ISerializable, ICloneable
		{
			internal bool Visited;
			internal SplitEdgeStatus SplitStatus;

			/// <summary>
			/// Index of the vertex at the start of the edge. This index identifies a position in the <see cref="Solid3D.Vertices">Vertices</see> array.
			/// </summary>
			public int StartPointIndex;

			/// <summary>
			/// Index of the vertex at the end of the edge. This index identifies a position in the <see cref="Solid3D.Vertices">Vertices</see> array.
			/// </summary>
			public int EndPointIndex;

			/// <summary>
			/// The underlying geometry of the Edge.
			/// </summary>
			public ICurve Curve;

			/// <summary>
			/// Index of the shell to which this edge belongs. This information is useful while creating a body imported from a <see cref="StepTranslator">STP or STEP file</see>.
			/// </summary>
			public int ShellIndex;
			
			/// <summary>
			/// Indexes of the faces sharing this edge. The index identifies a position in the <see cref="Faces">Faces</see> array.
			/// </summary>
			/// <remarks>If this edge belongs only to one face, the Parents array has one element. If it is shared by two faces, the array has two elements.</remarks>
			public int[] Parents;

			#region Constructors

			/// <summary>
			/// Constructor.
			/// </summary>
			/// <param name="curve">Underlying <see cref="ICurve">curve</see>.</param>
			/// <param name="startPointIndex">Index of the <see cref="Point3D">vertex</see> at the start of the edge.</param>
			/// <param name="endPointIndex">Index of the <see cref="Point3D">vertex</see> at the end of the edge.</param>
			public Edge(ICurve curve, int startPointIndex, int endPointIndex)
			{
				this.Curve = curve;
				StartPointIndex=startPointIndex;
				EndPointIndex=endPointIndex;
				Visited=false;
			}

			/// <summary>
			/// Copy constructor.
			/// </summary>
			protected Edge(Edge another)
			{
				// deep cloning
				this.Curve = (ICurve)((Entity)another.Curve).Clone();
				StartPointIndex=another.StartPointIndex;
				EndPointIndex=another.EndPointIndex;
				ShellIndex=another.ShellIndex;
				Visited=false;
			
				// A null Parents array stays null in the copy.
				if (another.Parents!=null)
				{
					// shallow copy
					int length=another.Parents.Length;
					Parents=new int[length];
					Array.Copy(another.Parents,Parents,length);
				}
			}

			public Edge(SerializationInfo info, StreamingContext ctxt)
			{
				StartPointIndex=info.GetInt32("StartPointIndex");
				EndPointIndex=info.GetInt32("EndPointIndex");
				this.Curve=(ICurve)info.GetValue("Curve",typeof(ICurve));
				ShellIndex=info.GetInt32("ShellIndex");
				Parents=(int[])info.GetValue("Parents",typeof(int[]));
			}

			#endregion
	
			#region ICloneable Members

			public virtual object Clone()
			{
				return new Edge(this);
			}

			#endregion

			#region PublicMethods

			/// <summary>
			/// Returns a string that represents the current Edge.
			/// </summary>
			/// <returns>The curve name.</returns>
			public override string ToString()
			{
				// Only the part after the last dot of the curve's type string is shown.
				string str0 = this.Curve.ToString();
				string[] words = str0.Split('.');
				string curveName = words[words.Length - 1];
				return String.Format("{0}[{1}][{2}] shell({3}) with {4} parent(s)",curveName,StartPointIndex,EndPointIndex,ShellIndex,Parents.Length);
			}


			/// <summary>
			/// Returns a string where all the Solid3D.Edge information is reported.
			/// </summary>
			public string Dump()
			{
				System.Text.StringBuilder sb=new System.Text.StringBuilder();
				sb.Append(((Entity)this.Curve).Dump());
				sb.AppendLine();
				sb.AppendLine(String.Format("Start {0}, end {1}",StartPointIndex,EndPointIndex));
				sb.AppendLine("ShellIndex "+ShellIndex);
				// Parents must hold at least one element, otherwise indexing fails.
				if (Parents.Length>1)
				{
					sb.Append("Parent 1 "+Parents[0]);
					sb.AppendLine("Parent 2 "+Parents[1]);
				}
				else
					sb.AppendLine("Parent 1 "+Parents[0]);
				return sb.ToString();
			}

			#endregion

			# region XML Serialization/DeSerialization

			public void GetObjectData(SerializationInfo info, StreamingContext ctxt)
			{
				info.AddValue("StartPointIndex",StartPointIndex);
				info.AddValue("EndPointIndex",EndPointIndex);
				info.AddValue("Curve",this.Curve);
				info.AddValue("ShellIndex",ShellIndex);
				info.AddValue("Parents",Parents);
			}

			public System.Xml.Linq.XElement GetXElement()
			{
				System.Xml.Linq.XElement xEle = new System.Xml.Linq.XElement("Edge",
				                                             new System.Xml.Linq.XAttribute("StartPointIndex", StartPointIndex),
				                                             new System.Xml.Linq.XAttribute("EndPointIndex", EndPointIndex),
				                                             new System.Xml.Linq.XAttribute("ShellIndex", ShellIndex),
				                                             new System.Xml.Linq.XAttribute("Parents", devDept.Geometry.Utility.IntArrayToString(Parents))
				                                             );

				xEle.Add(((Entity)Curve).GetXElement(false));

				return xEle;
			}

			#endregion

			#region Internal Methods

			/// <summary>
			/// Checks whether the edge is shared by two faces that are tangent.
			/// </summary>
			/// <param name="faces">Array of <see cref="Solid3D.Face">faces</see> of the <see cref="Solid3D">solid</see>.</param>
			internal bool IsBoundaryEdge(Face[] faces)
			{
				// A naked edge with one parent never counts as a boundary between faces.
				if (Parents.Length<=1)
					return false;

				int parent0=Parents[0];
				int parent1=Parents[1];

				// A missing parent face is treated as a boundary.
				if (faces[parent0]==null || faces[parent1]==null)
					return true;

				bool coplanar;

				if (!faces[parent0].IsOppositePlanar(faces[parent1],out coplanar))
					return false;

				// Tangent coplanar faces do not form a boundary; only tangent faces that are not
				// coplanar do.
				if (coplanar)
					return false;

				return true;
			}

			internal bool ConnectsFaces(int parent0,int parent1)
			{
				if (Parents.Length<=1)
					return false;

				// The parent order is ignored: faces 3 and 7 match both {3,7} and {7,3}.
				return parent0==Parents[0] && parent1==Parents[1] || parent0==Parents[1] && parent1==Parents[0];
			}

			internal void ReplaceVertex(int indexToFind,int replacingValue)
			{
				// Both ends are tested so a closed edge starting and ending at the same vertex
				// gets both ends replaced.
				if (StartPointIndex==indexToFind)
					StartPointIndex=replacingValue;

				if (EndPointIndex==indexToFind)
					EndPointIndex=replacingValue;
			}


			/// <summary>
			/// Replace old parent with new value
			/// </summary>
			/// <param name="oldParent">Index of the face to replace</param>
			/// <param name="newParent">Index of the new face</param>
			internal void ReplaceParent(int oldParent,int newParent)
			{
				if (Parents==null)
					return;

				for (int i=0;i<Parents.Length;i++)
				{
					if (Parents[i]==oldParent)
						Parents[i]=newParent;
				}
			}
			#endregion
		}

		#endregion

		#region Nested type: Face
		
		/// <summary>
		/// Class used to represent faces of a <see cref="Solid3D">BRep</see>.
		/// </summary>
		[Serializable]
		public partial class Face : ISerializable, ICloneable
		{
			/// <summary>
			/// <see cref="Loop">Loops</see> that belong to the surface to represent boundaries and holes.
			/// </summary>
			public Loop[] Loops;
			
			/// <summary>
			/// <see cref="AnalyticSurf">Surface</see> that trims the <see cref="Face">face</see>. The trimming is performed using the <see cref="Loop.Segments">segments</see> associated with each <see cref="Solid3D.Face.Loops">loop</see>.
			/// </summary>
			public devDept.Geometry.AnalyticSurf Surface;

			/// <summary>
			/// <see cref="Entities.Surface">Parametric Surfaces</see> of the <see cref="Face">face</see>.
			/// </summary>
			public Surface[] Parametric;

			/// <summary>
			/// <see cref="Entities.Mesh">Tessellation</see> of the <see cref="Solid3D.Face">face</see>.
			/// </summary>
			public Mesh[] Tessellation;

			/// <summary>
			/// If the Face is trimmed, the Loop is used to cut only a part of the geometry.
			/// </summary>
			/// <remarks>The Sense is used in conjunction with the Sense of the Trace to define what is the material and what is a hole. If the sense of Trace and Loop are equal, the Loop defines a hole, if they are opposite, the Loop defines material.</remarks>
			public bool Sense;

			internal bool Visited;

			internal bool hasEdgesToSplit;

			internal Plane plane;

			internal bool planeAlreadySet;

			internal List<int> coplanarFacesIndices;

			internal List<bool> coplanarFacesOpposite;

			#region Constructors

			internal Face()
			{
				this.Loops = null;
				this.Surface = null;
				Sense = true;
				Visited=false;
			}

			/// <summary>
			/// Constructor.
			/// </summary>
			/// <param name="surface">Underlying <see cref="Surface">surface</see>.</param>
			/// <param name="loops">Array of <see cref="Loop">loops</see>.</param>
			/// <param name="sense">Flag telling the <see cref="Loop">loops</see> orientation.</param>
			/// <param name="color"><see cref="Color"/> to assign to the face independently from <see cref="Entity.Color"/> value.</param>
			public Face(devDept.Geometry.AnalyticSurf surface,Loop[] loops,bool sense=true,System.Drawing.Color? color=null)
			{
				this.Loops = loops;
				this.Surface = surface;
				Sense=sense;
				Visited=false;
				this.Color=color;
			}

			/// <summary>
			/// Constructor.
			/// </summary>
			/// <param name="surface">Underlying <see cref="Surface">surface</see>.</param>
			/// <param name="loop">The <see cref="Loop">loop</see> that defines a bounded <see cref="Surface">surface</see>.</param>
			/// <param name="sense">Flag telling the <see cref="Loop">loops</see> orientation.</param>
			/// <param name="color"><see cref="Color"/> to assign to the face independently from <see cref="Entity.Color"/> value.</param>
			public Face(devDept.Geometry.AnalyticSurf surface,Loop loop,bool sense=true,System.Drawing.Color? color=null)
			{
				this.Loops = new Loop[] { loop };
				this.Surface = surface;
				Sense=sense;
				Visited=false;
				this.Color=color;
			}

			/// <summary>
			/// Copy constructor.
			/// </summary>
			protected Face(Face another)
			{
				// Loops are deep cloned; Parametric, Tessellation and coplanar data are not
				// copied, so the clone must be regenerated before meshing or drawing.
				this.Loops = new Loop[another.Loops.Length];
				for (int i=0;i<Loops.Length;i++)
				{
					Loops[i]=(Loop)another.Loops[i].Clone();
				}

				if (another.Surface!=null)
					this.Surface=(devDept.Geometry.AnalyticSurf)another.Surface.Clone();
				
				Sense=another.Sense;
				Visited=false;
				this.Color=another.Color;
			}

			public Face(SerializationInfo info, StreamingContext ctxt)
			{
				this.Loops=(Loop[])info.GetValue("Loops", typeof(Loop[]));
				this.Surface=(devDept.Geometry.AnalyticSurf)info.GetValue("Surface", typeof(devDept.Geometry.AnalyticSurf));
				Sense=(bool)info.GetBoolean("Sense");
			}

			#endregion
	
			#region ICloneable Members

			public virtual object Clone()
			{
				return new Face(this);
			}

			#endregion

			#region Public Methods

			/// <summary>
			/// Returns a string that represents the Face.
			/// </summary>
			/// <returns>The string describing the Face loops.</returns>
			public override string ToString()
			{
				System.Text.StringBuilder sb=new System.Text.StringBuilder();
				
				for (int i=0;i<Loops.Length;i++)
				{
					Loop loop=Loops[i];
					if (i==0)
						sb.Append("Exterior");
					else
						sb.Append("Hole #"+i+" with ");
					sb.Append(loop.ToString());
				}
				
				sb.Append(" and "+Sense.ToString().ToLower()+" sense");

				// shows color if valid
				if (Color.HasValue)
					sb.Append(" colored "+Color);

				return sb.ToString();
			}


			/// <summary>
			/// Returns a string where all the Solid3D.Face information is reported.
			/// </summary>
			public string Dump()
			{
				System.Text.StringBuilder sb=new System.Text.StringBuilder();
				sb.Append(this.Surface.Dump());

				for (int i=0;i<Loops.Length;i++)
				{
					Loop loop=Loops[i];
					if (i==0)
						sb.Append("Exterior");
					else
						sb.Append("Hole #"+i);
					sb.Append(" with ");
					sb.AppendLine(loop.ToString());
				}
				
				sb.AppendLine("and sense "+Sense.ToString());

				if (Tessellation!=null)
				{
					for (int i=0;i<Tessellation.Length;i++)
					{
						Mesh mesh=Tessellation[i];
						sb.AppendLine(String.Format("Mesh {0} with {1} vertices and {2} triangles",i,mesh.Vertices.Length,mesh.Triangles.Length));
					}
				}

				// shows color if valid
				if (Color.HasValue)
					sb.Append(" colored "+Color);

				return sb.ToString();
			}

			/// <summary>
			/// Disposes the resources of the tessellation
			/// </summary>
			public void Dispose()
			{
				if (Tessellation!=null)
				{
					foreach (Mesh mesh in Tessellation)
					{
						mesh.Dispose();
					}
				}
			}

			/// <summary>
			/// Gets the largest gap between consecutive edges of the face loops.
			/// </summary>
			/// <param name="vertices">Array of <see cref="Solid3D.Vertex">vertices</see>.</param>
			/// <param name="edges">Array of <see cref="Solid3D.Edge">edges</see>.</param>
			/// <returns>The approximation error.</returns>
			public double GetError(Point3D[] vertices,Edge[] edges)
			{
				// Squared distances are compared and only the largest is rooted at the end; gaps
				// of 3 and 4 give sqrt(16)=4.
				double error=Double.MinValue;

				int i;

				// error between consecutive Oriented Edges
				foreach (Loop l in Loops)
				{
					for (i=0;i<l.Segments.Length-1;i++)
					{
						OrientedEdge	segment=l.Segments[i];
						OrientedEdge	segmentSucc=l.Segments[i+1];
						double distanceSquared=Point3D.DistanceSquared(segment.GetEndPoint(edges),segmentSucc.GetStartPoint(edges));
						if (distanceSquared>error)
						{
							error=distanceSquared;
						}
					}
					// Adds last error. e.g Cylinder Top Face
					OrientedEdge	lastSegment=l.Segments[l.Segments.Length-1];
					OrientedEdge	firstSegment=l.Segments[0];
					double distanceSqr=Point3D.DistanceSquared(lastSegment.GetEndPoint(edges),firstSegment.GetStartPoint(edges));
					if (distanceSqr>error)
					{
						error=distanceSqr;
					}
				}

				return Math.Sqrt(error);
			}


			/// <summary>
			/// Returns the parametric surfaces that represent the face.
			/// </summary>
			/// <param name="parent">Entity whose attributes are copied to the surfaces.</param>
			public Surface[] ConvertToSurface(Entity parent=null)
			{
				if (Parametric==null)
					throw new VelsadexException("Null tessellation");

				int length=Parametric.Length;
				Surface[] surfaces=new Surface[length];

				for (int i=0;i<length;i++)
				{
					Surface surface=((Surface)this.Parametric[i].Clone());
					if (parent!=null)
						surface.CopyAttributes(parent);
					surfaces[i]=surface;
				}
				return surfaces;
			}

			/// <summary>
			/// Creates a Mesh from the analytic face.
			/// </summary>
			public Mesh ConvertToMesh(Mesh.natureType meshNature=Mesh.natureType.Smooth,Entity parent=null,bool skipEdges=false)
			{
				if (Tessellation == null)
					throw new VelsadexException("Mesh tessellation not defined.");

				Mesh mesh=null;
				foreach (Mesh partialMesh in Tessellation)
				{
					var tessellationMesh=(TessellationMesh)partialMesh;

					var tempMesh=devDept.Geometry.UtilityEx.CreateMesh(tessellationMesh.Vertices,tessellationMesh.Triangles,meshNature,tessellationMesh.TextureOffsetU,tessellationMesh.TextureScaleU,tessellationMesh.TextureOffsetV,tessellationMesh.TextureScaleV,parent,Color,skipEdges);

					if (parent!=null)
						tempMesh.CopyAttributes(parent);

					if (mesh==null)
						mesh=tempMesh;
					else
						mesh.MergeWith(tempMesh,false,false);
				}

				// Cleanup of no longer valid elements
				if (mesh!=null)
				{
					// A single tessellation keeps its edges; merged pieces get edges rebuilt and
					// shared vertices welded.
					if (Tessellation.Length>1)
					{
						// Reset edges and edgestype
						mesh.Edges=null;
						mesh.EdgeStyle=Mesh.edgeStyleType.Sharp;

						//condition for forcing the mesh to recalculate entity extents when changed
						mesh.RegenMode=regenType.RegenAndCompile;

						// welds the vertices shared by the merged meshes
						Mesh.WeldVertices(ref mesh.vertices, ref mesh.TriangleIndices);

						if (parent!=null)
							mesh.CopyAttributes(parent);
					}
				}

				return mesh;
			}


			/// <summary>
			/// Reverses the face orientation.
			/// </summary>
			/// <remarks>The surface normals and the internal loop orientation are inverted.</remarks>
			public void Flip()
			{
				// Sense and the loop senses, surface parameters and mesh normals are all inverted
				// together so they stay consistent.
				Sense=!Sense;
				ReverseAll();
			}

			/// <summary>
			/// Actually reverses the surface normals
			/// </summary>
			internal void ReverseAll()
			{
				foreach (Loop loop in Loops)
				{
					loop.Sense=!loop.Sense;
				}

				if (Parametric!=null)
				{
					foreach (Surface surface in Parametric)
					{
						surface.ReverseU();
					}
				}

				if (Tessellation!=null)
				{
					foreach (Mesh mesh in Tessellation)
					{
						mesh.FlipNormal();
					}
				}
			}
			#endregion

			#region ISerializable Members

			public void GetObjectData(SerializationInfo info, StreamingContext ctxt)
			{
				info.AddValue("Loops",this.Loops);
				info.AddValue("Surface",this.Surface);
				info.AddValue("Sense",Sense);
			}

			/// <summary>
			/// Converts from <see cref="devDept.Geometry.AnalyticSurf"/> to a ISO-10303 <see cref="FaceSurface">face surface</see>.
			/// </summary>
			/// <returns>The ISO-10303 surface.</returns>
			internal StepTranslator.StepSurface ToStepSurface(ICurve[] edges)
			{
				return Surface.__ndd19785413f950a82d23392b(edges,Sense);
			}

			#endregion

			public void Draw(DrawParams data)
			{
				foreach (Mesh mesh in Tessellation)
				{
					mesh.DrawMesh(data);
				}
			}

			internal void DrawWithColor(DrawParams data)
			{
				// Set context to be overwritten by entity color set on Solid3D
				System.Drawing.Color previousWireColor=data.RenderContext.CurrentWireColor;
				System.Drawing.Color previousColor=data.RenderContext.CurrentMaterial.Diffuse;
				System.Drawing.Color previousBackColor=data.RenderContext.CurrentBackMaterial.Diffuse;
				System.Drawing.Color previousAmbient=data.RenderContext.CurrentMaterial.Ambient;
				
				// Color must have a value here; a null color throws.
				Entity.SetEntityColorForFace(data,Color.Value);
				foreach (Mesh m in Tessellation)
				{
					m.DrawMesh(data);
				}

				// revert to the saved state
				data.RenderContext.SetColorWireframe(previousWireColor,false);
				data.RenderContext.SetMaterialFrontDiffuse(previousColor,false);
				data.RenderContext.SetMaterialBackDiffuse(previousBackColor,false);
				data.RenderContext.SetMaterialFrontAmbient(previousAmbient,false);
			}

			public void Compile(CompileParams data)
			{
				for (int i=0;i<Tessellation.Length;i++)
				{
					TessellationMesh mesh=(TessellationMesh)Tessellation[i];
					mesh.CompileColored(data,mesh.TextureScaleU,mesh.TextureScaleV,mesh.TextureOffsetU,mesh.TextureOffsetV);
				}
			}
		}

		#endregion
	}
}
