/*
 * Holds one face surface of a STEP model: a SurfaceGeomType tag, the underlying geometry entity,
 * and the face's boundary loops, stored as trim curves, point loops, flat outer curves or edge-id
 * loops, plus sense flags for the surface and for each bound. Constructors classify a geometry,
 * reference entity, face bound or outer-bound face by its runtime type, and the face forms copy
 * loops and senses through the private GetSurfaceData overloads. The Get...Data methods read the
 * geometry back only when the tag matches, and each Set...Data method replaces the tag and the
 * geometry together, so the two stay paired. The Write... methods emit records through
 * ReportWriter: edges and loops, the geometry through WriteGeometry, then the face record listing
 * the bound ids, and optionally colour style records. Each writer needs the loop collections
 * filled by the matching constructor, and only WriteColorStyle checks for a missing writer.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Text;
using System.IO;

namespace StepTranslator
{
    #region StepSurface<AssemblyDoc>
    /// <summary>
    /// <b>StepSurface</b>  provides geometric definitions for step file surfaces
    /// </summary> 
    /// <remarks> <para> use <b>SurfaceType</b> to determine the surface representation type.</para>
    /// <para>several methods are available to retrieve surface data from the step file.</para>
    /// </remarks>
    public class StepSurface : StepEntity
    {
        /// <summary>Face colour (RGB 0..1) set by the solid exporter.</summary>
        internal double[] color;

        #region Data Members
        /// <summary>
        /// Backing field for SurfaceType; it decides which Get...Data method can read geometry and
        /// which branch WriteGeometry takes.
        /// </summary>
        private SurfaceGeomType m_eSurfType;
        /// <summary>
        /// Underlying surface entity. Its runtime type is expected to match SurfaceType, because
        /// each getter casts it with as before reading. Index returns its Id whenever it is set.
        /// </summary>
        internal StepEntity geometry;
        #region   "Trimmed  Face Representation Data Members"

        //Each trimLoops is a collection of StepCurves that make up the loop.

        /// <summary>
        /// trim_Loops representation, primarily for PSurface and Trimmed Surface representation
        /// Each trimLoop comprise of list of StepCurves, which are coincident edges
        /// </summary>
        public List<List<StepCurve>> trimLoops;
        /// <summary>
        /// item is a list of curves that comprise an outer boundary
        /// </summary>
        public List<BoundedCurve> outerCurveLoops;

        /// <summary>
        /// item in ptLoops is a list of 3D points
        /// describing the boundary of a polygonal boundary
        /// </summary>
        public List<List<CartesianPoint>> ptLoops;

        /// <summary>
        /// curve orientation. contains orientation (true or false)
        /// of each curve on loops defining the boundary
        /// </summary>
        public List<List<bool>> curveOrientation;

        /// <summary>
        /// flags of the bounding loops defining the face
        /// </summary>
        public List<bool> faceBoundSense;
        /// <summary>
        /// list of curve representation of trim loop
        /// </summary>
        public List<StepCurve> listOfCurves;
        /// <summary>
        /// all the edge_curve's for a command
        /// </summary>
        public List<int> oedgeIDs;

        /// <summary>
        /// point ids of the surface
        /// </summary>
        public List<int> PointIDs;
        #endregion

        /// <summary>
        /// Read and written through Sense and SetSurfaceSence; every face record uses it to choose
        /// between the two sense strings.
        /// </summary>
        private bool m_bSurfaceSense;// whether face is with that surface

        /// <summary>
        /// Edge-id loops used only by WriteFaceWithEdgeMap. Each loop's edgeIDs are keys into the
        /// edge table passed there, and faceBoundSense must hold one flag per loop at the same
        /// index.
        /// </summary>
        public List<StepLoop> Looplist;

        /// <summary>
        /// Index of the trim loop treated as outermost, returned by GetTrimCurves. It stays -1 when
        /// no face bound reported the same sense, and a later matching bound overwrites an earlier
        /// one, so the last one wins.
        /// </summary>
        private int m_iTrimOutderLoop = -1;
        /// <summary>
        /// Id of the face entity this surface was read from; Index falls back to it only when
        /// geometry is null.
        /// </summary>
        private int stepIndex2 = -1;
        /// <summary>
        /// Set from the reference entity's Id in GetSurfaceData(StepReferenceEntity), kept apart
        /// from stepIndex2.
        /// </summary>
        private int stepIndex3 = -1;
        #endregion

        #region Constructor

        /// <summary>
        /// Overloaded constructor
        /// </summary>
        public StepSurface()
        {
            // Starts with no geometry and null loop collections, so GetTrimCurves, GetPolyloops
            // and GetOrientation report nothing until loops are set. The list fields start empty
            // rather than null.
            this.SurfaceType = SurfaceGeomType.Unknown;
            geometry = null;
            this.trimLoops = null;
            outerCurveLoops = null;
            this.ptLoops = null;
            this.curveOrientation = null;
            this.faceBoundSense = null;
            this.m_bSurfaceSense = false;
            listOfCurves = new List<StepCurve>();
            Looplist = new List<StepLoop>();
            oedgeIDs = new List<int>();
            PointIDs = new List<int>();
            // A -1 in the first channel is the sentinel WriteFaceRecord checks before writing a
            // colour style.
            ColorValues = new double[] { -1, -1, -1 };

        }//end StepSurface()

        /// <summary>
        /// Constructor
        /// </summary>
        /// <remarks>
        /// Some Cad Applications does not define the specific boundaries trim loops that make up the surface although it is a trimmed surface representation.
        /// in such case, the edge curve loops that make up the surface is defined and the direction in which it is oriented must be saved for downstream
        /// construction of topology
        /// </remarks>
        /// <param name="geom"></param>
        /// <param name="surfsense"></param>
        /// <param name="edgeCurveIds"></param>
        /// <param name="loopSenses"></param>
        public StepSurface(StepEntity geom, bool surfsense, StepLoop[]
            edgeCurveIds, bool[] loopSenses)
        {
            // Classifies geom by runtime type: CylinderEntity is tagged Plane, AxisEntity Sphere
            // and StepRadiusPlacement Cylinder, the same entity types the Set...Data methods
            // create for those tags. Anything unmatched falls through to Unknown.
            if (geom is CylinderEntity)
            {
                SurfaceType = SurfaceGeomType.Plane;

            }
            else if (geom is AxisEntity)
            {
                SurfaceType = SurfaceGeomType.Sphere;

            }
            else if (geom is StepRadiusPlacement)
            {
                SurfaceType = SurfaceGeomType.Cylinder;

            }
            else if (geom is BSplineSurface)
            {
                SurfaceType = SurfaceGeomType.Nurbs;

            }
            else if (geom is Cone2)
            {
                SurfaceType = SurfaceGeomType.Cone;

            }
            else if (geom is StepTorus)
            {
                SurfaceType = SurfaceGeomType.Torus;
            }
            else if (geom is BoundedSurface)
            {
                SurfaceType = SurfaceGeomType.Bounded;
            }
            else if (geom is SurfaceOfLinearExtrusion)
            {
                SurfaceType = SurfaceGeomType.SurfaceOfLinearExtrusion;
            }
            else if (geom is SurfaceOfRevolution)
            {
                SurfaceType = SurfaceGeomType.SurfaceOfRevolution;
            }
            else if (geom is ControlPointGridEntity)
            {
                SurfaceType = SurfaceGeomType.QuasiUniformSurface;
            }
            else if (geom is StepDegenerateTorus)
            {
                SurfaceType = SurfaceGeomType.Degenerate_Toridal_Surface;
            }
            else if (geom is Offset_Surface)
            {
                SurfaceType = SurfaceGeomType.Offset_Surface;
            }

            else
            {
                SurfaceType = SurfaceGeomType.Unknown;
            }

            // Geometry, sense and loops are stored only when the resolved tag differs from the
            // enum's default value. Otherwise the surface keeps just its tag, and Looplist,
            // faceBoundSense and the other collections stay null.
            if (SurfaceType != default(SurfaceGeomType))
            {
                geometry = geom;
                Sense = surfsense;
                this.Looplist = new List<StepLoop>();

                // Copies the loop senses into a new list so faceBoundSense is indexed like
                // Looplist, since WriteFaceWithEdgeMap reads both at the same index. A null array
                // makes the List constructor throw ArgumentNullException.
                this.faceBoundSense = new List<bool>(loopSenses);
                this.oedgeIDs = new List<int>();
                // Loops keep their given order; the first one becomes the outer bound when
                // WriteFaceWithEdgeMap writes them. ColorValues, listOfCurves and PointIDs are not
                // assigned in this constructor.
                foreach (StepLoop cEdge in edgeCurveIds)
                {
                    this.Looplist.Add(cEdge);
                }


            }

        }//end Constructor

        /// <summary>
        /// Wraps a bare geometry with no loops. Only Offset_Surface sets a tag here, so any other
        /// entity keeps the default tag until a caller sets one, as GetOffsetSurfaceData does. The
        /// list fields and the colour are left unassigned.
        /// </summary>
        internal StepSurface(StepEntity a)
        {
            if (a is Offset_Surface)
                SurfaceType = SurfaceGeomType.Offset_Surface;
            geometry = a;

        }//end Constructor

        /// <summary>
        /// Builds a surface from a reference entity. The tag comes from the target's type, the
        /// colour is read from the face, and GetSurfaceData then copies the point and edge loops.
        /// </summary>
        internal StepSurface(StepReferenceEntity a)
        {
            StepEntity entity = a.target;

            // The sentinel colour is set before GetColorFromFace, which receives it by reference
            // and may replace it; WriteFaceRecord skips the colour style while the first channel
            // is -1.
            ColorValues = new double[] { -1, -1, -1 };
            listOfCurves = new List<StepCurve>();
            this.oedgeIDs = new List<int>();
            this.PointIDs = new List<int>();
            // Same type-to-tag mapping as the public constructor, tested here on the reference's
            // target.
            if (entity is CylinderEntity)
            {
                SurfaceType = SurfaceGeomType.Plane;
            }
            else if (entity is StepRadiusPlacement)
            {
                SurfaceType = SurfaceGeomType.Cylinder;
            }
            else if (entity is BSplineSurface)
            {
                SurfaceType = SurfaceGeomType.Nurbs;
            }
            else if (entity is Cone2)
            {
                SurfaceType = SurfaceGeomType.Cone;
            }
            else if (entity is AxisEntity)
            {
                SurfaceType = SurfaceGeomType.Sphere;
            }
            else if (entity is StepTorus)
            {
                SurfaceType = SurfaceGeomType.Torus;
            }
            else if (entity is BoundedSurface)
            {
                SurfaceType = SurfaceGeomType.Bounded;
            }
            else if (entity is SurfaceOfLinearExtrusion)
            {
                SurfaceType = SurfaceGeomType.SurfaceOfLinearExtrusion;
            }
            else if (entity is SurfaceOfRevolution)
            {
                SurfaceType = SurfaceGeomType.SurfaceOfRevolution;
            }
            else if (entity is ControlPointGridEntity)
            {
                SurfaceType = SurfaceGeomType.QuasiUniformSurface;
            }
            else if (entity is StepDegenerateTorus)
            {
                SurfaceType = SurfaceGeomType.Degenerate_Toridal_Surface;
            }
            else if (entity is Offset_Surface)
            {
                SurfaceType = SurfaceGeomType.Offset_Surface;
            }
            else
            {
                SurfaceType = SurfaceGeomType.Unknown;
            }
            // GetColorFromFace fills ColorValues and ColorName through ref parameters, so both
            // must be initialised before this call.
            a.GetColorFromFace(ref ColorValues, ref ColorName);
            // Copies geometry, sense and loops; geometry is reassigned there from a.target, the
            // same entity classified above.
            this.GetSurfaceData(a);
        }//end Constructor

        /// <summary>
        /// Face-bound form. A null argument leaves every field at its default, with the tag at the
        /// enum default and no lists.
        /// </summary>
        internal StepSurface(FaceBound a)
        {
            if (a != null)
            {
                StepEntity entity = a.faceGeometry;

                ColorValues = new double[] { -1, -1, -1 };
                listOfCurves = new List<StepCurve>();
                this.oedgeIDs = new List<int>();
                this.PointIDs = new List<int>();
                // The tag is taken from faceGeometry, the same entity GetSurfaceData(FaceBound)
                // then stores as geometry.
                if (entity is CylinderEntity)
                {
                    SurfaceType = SurfaceGeomType.Plane;
                }
                else if (entity is StepRadiusPlacement)
                {
                    SurfaceType = SurfaceGeomType.Cylinder;
                }
                else if (entity is BSplineSurface)
                {
                    SurfaceType = SurfaceGeomType.Nurbs;
                }
                else if (entity is Cone2)
                {
                    SurfaceType = SurfaceGeomType.Cone;
                }
                else if (entity is AxisEntity)
                {
                    SurfaceType = SurfaceGeomType.Sphere;
                }
                else if (entity is StepTorus)
                {
                    SurfaceType = SurfaceGeomType.Torus;
                }
                else if (entity is BoundedSurface)
                {
                    SurfaceType = SurfaceGeomType.Bounded;
                }
                else if (entity is SurfaceOfLinearExtrusion)
                {
                    SurfaceType = SurfaceGeomType.SurfaceOfLinearExtrusion;
                }
                else if (entity is SurfaceOfRevolution)
                {
                    SurfaceType = SurfaceGeomType.SurfaceOfRevolution;
                }
                else if (entity is ControlPointGridEntity)
                {
                    SurfaceType = SurfaceGeomType.QuasiUniformSurface;
                }
                else if (entity is StepDegenerateTorus)
                {
                    SurfaceType = SurfaceGeomType.Degenerate_Toridal_Surface;
                }
                else if (entity is Offset_Surface)
                {
                    SurfaceType = SurfaceGeomType.Offset_Surface;
                }
                else
                {
                    SurfaceType = SurfaceGeomType.Unknown;
                }
                a.GetColorFromFace(ref ColorValues, ref ColorName);
                // Fills trimLoops, curveOrientation and faceBoundSense with one entry per bound
                // and sets the outer loop index.
                this.GetSurfaceData(a);
            }
        }//end Constructor

        /// <summary>
        /// Outer-bound form. It works like the face-bound constructor, but the loops go into the
        /// flat outerCurveLoops list that WriteSingleLoopFace reads.
        /// </summary>
        internal StepSurface(StepOuterBoundFace a)
        {
            if (a != null)
            {
                StepEntity entity = a.faceGeometry;

                ColorValues = new double[] { -1, -1, -1 };
                listOfCurves = new List<StepCurve>();
                this.oedgeIDs = new List<int>();
                this.PointIDs = new List<int>();
                // Same tag mapping as the other constructors, taken from the outer-bound face's
                // faceGeometry.
                if (entity is CylinderEntity)
                {
                    SurfaceType = SurfaceGeomType.Plane;
                }
                else if (entity is StepRadiusPlacement)
                {
                    SurfaceType = SurfaceGeomType.Cylinder;
                }
                else if (entity is BSplineSurface)
                {
                    SurfaceType = SurfaceGeomType.Nurbs;
                }
                else if (entity is Cone2)
                {
                    SurfaceType = SurfaceGeomType.Cone;
                }
                else if (entity is AxisEntity)
                {
                    SurfaceType = SurfaceGeomType.Sphere;
                }
                else if (entity is StepTorus)
                {
                    SurfaceType = SurfaceGeomType.Torus;
                }
                else if (entity is BoundedSurface)
                {
                    SurfaceType = SurfaceGeomType.Bounded;
                }
                else if (entity is SurfaceOfLinearExtrusion)
                {
                    SurfaceType = SurfaceGeomType.SurfaceOfLinearExtrusion;
                }
                else if (entity is SurfaceOfRevolution)
                {
                    SurfaceType = SurfaceGeomType.SurfaceOfRevolution;
                }
                else if (entity is ControlPointGridEntity)
                {
                    SurfaceType = SurfaceGeomType.QuasiUniformSurface;
                }
                else if (entity is StepDegenerateTorus)
                {
                    SurfaceType = SurfaceGeomType.Degenerate_Toridal_Surface;
                }
                else if (entity is Offset_Surface)
                {
                    SurfaceType = SurfaceGeomType.Offset_Surface;
                }
                else
                {
                    SurfaceType = SurfaceGeomType.Unknown;
                }
                a.GetColorFromFace(ref ColorValues, ref ColorName);
                // Fills outerCurveLoops and an empty curveOrientation; faceBoundSense, trimLoops
                // and ptLoops stay null.
                this.GetSurfaceData(a);
            }
        }//end Constructor

        #endregion

        #region To determine the type of surface From Step translated file

        /// <summary>
        /// returns the surface type
        /// </summary>
        /// <remarks>
        /// This allows the translator to retrieve surface data based on the surface type
        /// </remarks>
        public SurfaceGeomType SurfaceType
        {
            get
            {
                return m_eSurfType;
            }
            // There is no check against geometry here: setting the tag alone changes which getter
            // succeeds and which WriteGeometry branch runs.
            set
            {
                m_eSurfType = value;
            }
        }//end SurfaceType


        /// <summary>
        /// get the sense of the surface
        /// </summary>
        public bool Sense
        {
            get
            {
                return m_bSurfaceSense;
            }
            // Writes the same field as SetSurfaceSence; the face writers read it to pick the sense
            // string.
            set
            {
                m_bSurfaceSense = value;
            }
        }//end Sense

        /// <summary>
        /// Returns the geometry's Id when geometry is set. Otherwise it returns stepIndex2, which
        /// stays -1 unless a face-bound or outer-bound constructor ran.
        /// </summary>
        public int Index
        {
            get
            {
                if (this.geometry == null)
                    return this.stepIndex2;
                else
                    return this.geometry.Id;
            }
        }

        #endregion

        #region to retrieve various Primitive Surface Data from file

        /// <summary>
        /// Get's the plane surface's basepoint, reference direction and normal
        /// </summary>
        /// <param name="basePt">
        /// 3 doubles representing base point x , y, z coordinates.
        /// </param>
        /// <param name="vec">
        /// 3 doubles representing the reference direction
        /// </param>
        /// <param name="normal">
        /// 3 doubles representing x, y, z coordinates of the surface normal
        /// </param>
        /// <returns>
        /// a boolean value indicating success or failure
        /// </returns>
        public bool GetPlaneData(ref double[] basePt, ref double[] vec, ref double[] normal)
        {
            // Every getter starts with this tag check and returns false without touching its
            // outputs when the tag differs.
            if (this.SurfaceType != SurfaceGeomType.Plane)
            {
                return false;
            }
            // The plane geometry is a CylinderEntity whose Placement carries the location, axis
            // and reference direction.
            StepAxis2Placement3D placement = (geometry as CylinderEntity).Placement;
            // With no placement the method still returns true, but all three outputs keep the
            // values passed in.
            if (placement != null)
            {
                // The outputs are replaced by the arrays the placement returns, not filled element
                // by element, so callers need not preallocate them.
                basePt = placement.location.Coordinates;
                normal = placement.axis.Components;
                vec = placement.refDirection.Components;
            }
            return true;

        }//end GetPlaneData

        /// <summary>
        /// set the surface sense
        /// </summary>
        /// <param name="sense"></param>
        public void SetSurfaceSence(bool sense)
        {
            // Has the same effect as setting Sense.
            this.m_bSurfaceSense = sense;
        }//end SetSurfaceSence


        /// <summary>
        /// Get the SurfaceOfLinearExtrusion data from the surface primitive in Step File
        /// </summary>
        /// <param name="stepCurve"></param>
        /// <param name="vecMagnitude"></param>
        /// <param name="vecDirValues"></param>
        /// <returns></returns>
        public bool GetExtrusionSurfaceData(ref StepCurve stepCurve, ref double vecMagnitude, ref double[] vecDirValues)
        {
            if (this.SurfaceType != SurfaceGeomType.SurfaceOfLinearExtrusion)
            {
                return false;
            }

            SurfaceOfLinearExtrusion extSurface = geometry as SurfaceOfLinearExtrusion;
            // The swept curve is wrapped in a new StepCurve; the magnitude and direction both come
            // from the extrusion vector.
            stepCurve = new StepCurve(extSurface.SweptCurve);
            vecMagnitude = extSurface.ExtrusionDirection.Magnitude;
            vecDirValues = extSurface.ExtrusionDirection.orientation.Components;

            return true;

        }//end GetExtrusionSurfaceData

        /// <summary>
        /// Set the SurfaceOfLinearExtrusion entity data into the surface primitive in Step File
        /// </summary>
        /// <param name="stepCurve"></param>
        /// <param name="vecMagnitude"></param>
        /// <param name="vecDirValues"></param>
        public void SetExtrusionSurfaceData(ref StepCurve stepCurve, ref double vecMagnitude, ref double[] vecDirValues)
        {
            SurfaceType = SurfaceGeomType.SurfaceOfLinearExtrusion;

            // Magnitude and direction are combined into one StepVector before the extrusion entity
            // is built; the geometry and the tag are replaced together.
            StepVector helperVector = new StepVector(ref vecMagnitude, ref vecDirValues);

            SurfaceOfLinearExtrusion extSurface = new SurfaceOfLinearExtrusion(stepCurve, helperVector);
            geometry = extSurface;

        }//end SetExtrusionSurfaceData


        /// <summary>
        /// Get the SurfaceOfRevolution data from the surface primitive in Step File
        /// </summary>
        /// <param name="stepCurve"></param>
        /// <param name="basePt"></param>
        /// <param name="normal"></param>
        /// <returns></returns>
        public bool GetSurfaceOfRevolutionData(ref StepCurve stepCurve, ref double[] basePt, ref double[] normal)
        {
            if (this.SurfaceType != SurfaceGeomType.SurfaceOfRevolution)
            {
                return false;
            }

            SurfaceOfRevolution revSurface = geometry as SurfaceOfRevolution;
            // The curve is always returned. The base point and axis are written only when the axis
            // placement exists, and the method returns true either way.
            stepCurve = new StepCurve(revSurface.SweptCurve);

            if (revSurface.AxisPlacement != null)
            {
                basePt = revSurface.AxisPlacement.location.Coordinates;
                // The normal comes from the placement's direction, the value
                // SetSurfaceOfRevolutionData passes in as normal.
                normal = revSurface.AxisPlacement.direction.Components;
            }
            return true;

        }//end GetSurfaceOfRevolutionData

        /// <summary>
        /// provide plane surface data
        /// </summary>
        /// <param name="basePt">
        /// 3 doubles representing x, y, z base point of the the surface
        /// </param>
        /// <param name="normal">
        /// 3 doubles representing normal to the surface
        /// </param>
        public void SetPlaneData(double[] basePt, double[] normal)
        {
            // This two-argument form builds the plane from a base point and a normal only; the
            // overload below also passes a reference direction.
            this.SurfaceType = SurfaceGeomType.Plane;
            CylinderEntity plane = new CylinderEntity(basePt, normal);

            geometry = plane;
        }//end SetPlaneData

        /// <summary>
        /// Same as the two-argument form, but with an explicit reference direction, which
        /// GetPlaneData later returns as vec.
        /// </summary>
        public void SetPlaneData(double[] basePt, double[] normal, double[] refDir)
        {
            this.SurfaceType = SurfaceGeomType.Plane;
            CylinderEntity plane = new CylinderEntity(basePt, normal, refDir);

            geometry = plane;
        }

        /// <summary>
        /// get nurbs and bounded surface data
        /// </summary>
        /// <param name="uDegree">
        /// represents the degre of the U-parametric direction
        /// of the B-Spline surface
        /// </param>
        /// <param name="vDegree">
        /// represents the degree of the V-parametric direction
        /// of the B-Spline surface
        /// </param>
        /// <param name="uKnots">
        /// knots in the U-direction.
        /// </param>
        /// <param name="vKnots">
        /// knots in the V-direction.
        /// </param>
        /// <param name="controlPoints">
        /// rows of control points which define the B-Spline surface.
        /// </param>
        public bool GetNurbsData(ref int uDegree, ref int vDegree
            , ref List<double> uKnots, ref List<double> vKnots, ref List<List<StepPoint>> controlPoints)
        {
            // Accepts both the Nurbs and the Bounded tag; which branch runs depends on the
            // geometry's runtime type, not on the tag.
            if (SurfaceType != SurfaceGeomType.Bounded && SurfaceType != SurfaceGeomType.Nurbs)
            {
                return false;
            }

            BoundedSurface blend;
            BSplineSurface surface = geometry as BSplineSurface;

            int count1, count2;
            int count3, index, rcount, w;

            List<StepPoint> coordinate2;
            List<CartesianPoint> coordinates2;

            List<StepPoint> nct2;
            List<CartesianPoint> ncoordinate2;

            // For a BSplineSurface the knots come back expanded through GetExpandedKnotsU and
            // GetExpandedKnotsV, and the control points carry no weight.
            if (surface != null)
            {
                uDegree = surface.GetUDegree();
                vDegree = surface.GetVDegree();
                uKnots = surface.GetExpandedKnotsU();
                vKnots = surface.GetExpandedKnotsV();

                // Rows are appended to controlPoints, which must be a non-null list; rows already
                // in it are kept. GetControlPoints is called again on every pass.
                for (count3 = 0; count3 < surface.GetControlPoints().Count; count3++)
                {
                    coordinate2 = new List<StepPoint>();
                    coordinates2 = surface.GetControlPoints()[count3];

                    for (index = 0; index < coordinates2.Count; index++)
                    {
                        StepPoint points = new StepPoint(coordinates2[index]);
                        coordinate2.Add(points);
                    }
                    controlPoints.Add(coordinate2);
                }

            }
            else if (geometry is BoundedSurface)
            {
                blend = geometry as BoundedSurface;
                // Standard bounded format: the knots come from GetUKnots and GetVKnots, and every
                // point gets a weight.
                if (!blend.IsAlternateFormat())
                {
                    uDegree = blend.GetUDegree();
                    vDegree = blend.GetVDegree();
                    uKnots = blend.GetUKnots();
                    vKnots = blend.GetVKnots();

                    for (count1 = 0; count1 < blend.GetControlPoints().Count; count1++)
                    {
                        nct2 = new List<StepPoint>();
                        ncoordinate2 = blend.GetControlPoints()[count1];
                        List<double> weights = blend.GetWeights()[count1];
                        for (count2 = 0; count2 < ncoordinate2.Count; count2++)
                        {
                            StepPoint points2 = new StepPoint(ncoordinate2[count2]);
                            // The fourth coordinate of each StepPoint receives the matching
                            // weight, so a point with weight 0.5 ends with Coordinates[3] = 0.5.
                            // Weights need one row per control-point row and one entry per point.
                            points2.Coordinates[3] = weights[count2];
                            nct2.Add(points2);
                        }
                        controlPoints.Add(nct2);
                    }
                }
                else
                {
                    // Alternate format: degrees and weighted points are returned, but uKnots and
                    // vKnots keep the values passed in.
                    uDegree = blend.GetUDegree();
                    vDegree = blend.GetVDegree();

                    for (rcount = 0; rcount < blend.GetControlPoints().Count; rcount++)
                    {
                        List<StepPoint> r2 = new List<StepPoint>();
                        List<CartesianPoint> acp2 = blend.GetControlPoints()[rcount];
                        List<double> weights = blend.GetWeights()[rcount];
                        for (w = 0; w < acp2.Count; w++)
                        {
                            StepPoint p2 = new StepPoint(acp2[w]);
                            p2.Coordinates[3] = weights[w];
                            r2.Add(p2);
                        }
                        controlPoints.Add(r2);

                    }
                }

            }
            // Returns true even when geometry is neither type; in that case no output changes.
            return true;
        }//end GetNurbsData

        /// <summary>
        /// get quasi uniform surface data from step file
        /// </summary>
        /// <param name="uDegree">
        /// U degree of the Quasi uniform Surface
        /// </param>
        /// <param name="vDegree">
        /// V degree of the Quasi uniform Surface
        /// </param>
        /// <param name="controlPoints">
        /// 2 dimensional List of List of StepPoints having the 
        /// control points of the Surface data.
        /// </param>
        public bool GetQuasiUniformData(ref int uDegree, ref int vDegree,
          ref List<List<StepPoint>> controlPoints)
        {
            if (this.SurfaceType != SurfaceGeomType.QuasiUniformSurface)
            {
                return false;
            }

            // Quasi-uniform data has degrees and control rows only; no knots or weights are
            // returned.
            ControlPointGridEntity quasSurface = geometry as ControlPointGridEntity;
            if (quasSurface != null)
            {
                uDegree = quasSurface.GetUDegree();
                vDegree = quasSurface.GetVDegree();


                for (int count3 = 0; count3 < quasSurface.GetControlPointRows().Count; count3++)
                {

                    int index;
                    List<StepPoint> coordinate3 = new List<StepPoint>();
                    List<CartesianPoint> coordinates3 = quasSurface.GetControlPointRows()[count3];

                    for (index = 0; index < coordinates3.Count; index++)
                    {
                        StepPoint points = new StepPoint(coordinates3[index]);
                        coordinate3.Add(points);
                    }
                    controlPoints.Add(coordinate3);
                }

            }
            // Returns true even when geometry is not a ControlPointGridEntity, with the outputs
            // unchanged.
            return true;
        }//end GetQuasiUniformData

        /// <summary>
        /// set B-Spline surface data
        /// </summary>
        public void SetBSplineSurfaceData(int uDegree, int vDegree,
            List<double> uKnots, List<double> vKnots, List<List<StepPoint>> controlPoints)
        {
            // Converts each StepPoint row into a CartesianPoint row and builds a BSplineSurface;
            // the knot lists are passed through as given.
            this.SurfaceType = SurfaceGeomType.Nurbs;

            int count1, count2;
            List<List<CartesianPoint>> coordinates = new List<List<CartesianPoint>>();

            List<CartesianPoint> coordinate2;
            List<StepPoint> controlPoints2;

            CartesianPoint points2;

            for (count1 = 0; count1 < controlPoints.Count; count1++)
            {
                coordinate2 = new List<CartesianPoint>();
                controlPoints2 = controlPoints[count1];

                for (count2 = 0; count2 < controlPoints2.Count; count2++)
                {
                    // Each point is rebuilt from its Coordinates array, so the row and column
                    // layout of controlPoints is kept.
                    points2 = new CartesianPoint(controlPoints2[count2].Coordinates);
                    coordinate2.Add(points2);
                }
                coordinates.Add(coordinate2);
            }
            BSplineSurface nurbs = new BSplineSurface(uDegree, vDegree,
                  uKnots, vKnots, coordinates);

            geometry = nurbs;
        }//end SetBSplineSurfaceData

        public void SetQuasiUniformSurfaceData(int uDegree, int vDegree, List<List<StepPoint>> controlPoints)
        {
            // Same row conversion as SetBSplineSurfaceData, but no knots are stored;
            // GetQuasiUniformData returns only degrees and rows.
            this.SurfaceType = SurfaceGeomType.QuasiUniformSurface;

            int count1, count2;
            List<List<CartesianPoint>> coordinates = new List<List<CartesianPoint>>();

            List<CartesianPoint> coordinate2;
            List<StepPoint> controlPoints2;
            CartesianPoint points2;

            for (count1 = 0; count1 < controlPoints.Count; count1++)
            {
                coordinate2 = new List<CartesianPoint>();
                controlPoints2 = controlPoints[count1];
                for (count2 = 0; count2 < controlPoints2.Count; count2++)
                {
                    points2 = new CartesianPoint(controlPoints2[count2].Coordinates);
                    coordinate2.Add(points2);
                }
                coordinates.Add(coordinate2);
            }
            ControlPointGridEntity quasii = new ControlPointGridEntity(uDegree, vDegree,
                coordinates);

            geometry = quasii;
        }//end SetQuasiUniformSurfaceData



        public void SetBoundedSurfaceData(int uDegree, int vDegree,
           List<double> uKnots, List<double> vKnots, List<List<StepPoint>> controlPoints)
        {
            // Same conversion again, building a BoundedSurface that GetNurbsData reads back under
            // the Bounded tag.
            this.SurfaceType = SurfaceGeomType.Bounded;

            int count1, count2;
            List<List<CartesianPoint>> coordinates = new List<List<CartesianPoint>>();

            List<CartesianPoint> coordinate2;
            List<StepPoint> controlPoints2;

            CartesianPoint points2;

            for (count1 = 0; count1 < controlPoints.Count; count1++)
            {
                coordinate2 = new List<CartesianPoint>();
                controlPoints2 = controlPoints[count1];
                for (count2 = 0; count2 < controlPoints2.Count; count2++)
                {
                    points2 = new CartesianPoint(controlPoints2[count2].Coordinates);
                    coordinate2.Add(points2);
                }
                coordinates.Add(coordinate2);
            }
            BoundedSurface bs = new BoundedSurface(uDegree, vDegree,
              uKnots, vKnots, coordinates);

            geometry = bs;
        }//end SetBoundedSurfaceData


        /// <summary>
        /// set surface of revolution data
        /// </summary>
        /// <param name="stepCurve"></param>
        /// <param name="basePt"></param>
        /// <param name="normal"></param>
        public void SetSurfaceOfRevolutionData(StepCurve stepCurve, double[] basePt, double[] normal)
        {
            // The base point and normal become an axis placement, which GetSurfaceOfRevolutionData
            // reads back from its location and direction.
            this.SurfaceType = SurfaceGeomType.SurfaceOfRevolution;
            StepAxis1Placement axisLoc = new StepAxis1Placement(basePt, normal);
            SurfaceOfRevolution extSurface = new SurfaceOfRevolution(stepCurve, axisLoc);
            geometry = extSurface;

        }//end SetSurfaceOfRevolutionData

        /// <summary>
        /// provides sphere surface data
        /// </summary>
        /// <param name="basePt">
        /// 3 doubles representing the base coordinates of the surface
        /// </param>
        /// <param name="radius">
        /// A double value representing the radius of the sphere
        /// </param>
        /// <param name="normal">
        /// 3 doubles representing the surface normal x , y, z coordinates
        /// </param>
        /// <param name="refDir">
        /// 3 doubles representing the ref X direction of surface
        /// </param>
        /// <returns>
        /// boolean value for success or failure of the method
        /// </returns>
        public bool SetSphereData(double[] basePt, double radius, double[] normal, double[] refDir)
        {
            // The sphere is stored as an AxisEntity with a full placement and a radius; the method
            // always returns true.
            this.SurfaceType = SurfaceGeomType.Sphere;
            AxisEntity sphere = new AxisEntity(new StepAxis2Placement3D(basePt, normal, refDir), radius);
            this.geometry = sphere;
            return true;
        }//end of SetSphereData

        /// <summary>
        /// provides torus surface data
        /// </summary>
        /// <param name="basePt">
        /// 3 doubles representing base point coordinates
        /// </param>
        /// <param name="majorRadius">
        /// A double value for the major radius of the torus
        /// </param>
        /// <param name="minorRadius">
        /// A double value for the minor radius of the torus
        /// </param>
        /// <param name="normal">
        /// 3 doubles representing the surface normal
        /// </param>
        /// <param name="refDir">
        /// 3 doubles representing the ref X direction of surface
        /// </param>
        public bool SetTorusData(double[] basePt, double majorRadius, double minorRadius, double[] normal, double[] refDir)
        {
            // The torus stores a placement and both radii; GetTorusData returns them through
            // MajorRadius and MinorRadius.
            this.SurfaceType = SurfaceGeomType.Torus;
            StepTorus stepTorus = new StepTorus(new StepAxis2Placement3D(basePt, normal, refDir), majorRadius, minorRadius);
            this.geometry = stepTorus;
            return true;
        }//end of SetTorusData

        public bool SetDegeneratedTorusData(double[] basePt, double majorRadius, double minorRadius, double[] normal, double[] refDir, bool degenerate)
        {
            // The degenerate torus also stores the degenerate flag. GetDegeneratedTorusData reads
            // the radii back from the entity's radius and height fields and the flag from
            // isNegativeSense.
            this.SurfaceType = SurfaceGeomType.Degenerate_Toridal_Surface;
            StepDegenerateTorus dToridalSurface = new StepDegenerateTorus(new StepAxis2Placement3D(basePt, normal, refDir), majorRadius, minorRadius, degenerate);
            this.geometry = dToridalSurface;
            return true;
        }//end of SetDegeneratedTorusData

        /// <summary>
        /// provides cone surface data
        /// </summary>
        /// <param name="basePt">
        /// 3 doubles representing x, y, z base point of cone surface
        /// </param> 
        /// <param name="normal">
        /// 3 doubles representing the x, y, z axis direction of the surface
        /// </param>
        /// <param name="refDir">
        /// 3 doubles representing x, y, z reference direction of the surface.
        /// </param>
        /// <param name="radius">
        /// A double value representing the radius of the surface
        /// </param>
        /// <param name="semiAngle">
        /// A double value representing the semiangle of the cone surface
        /// </param>
        public bool SetConeData(double[] basePt, double[] normal, double[] refDir, double radius, double semiAngle)
        {
            // The cone is a Cone2 with a placement, a radius and a semi-angle, read back by
            // GetConeData.
            this.SurfaceType = SurfaceGeomType.Cone;
            Cone2 cone = new Cone2(new StepAxis2Placement3D(basePt, normal, refDir), radius, semiAngle);

            this.geometry = cone;
            return true;

        }//end of SetConeData

        /// <summary>
        /// provides cylinder surface data
        /// </summary>
        /// <param name="basePt">
        /// 3 doubles representing base point coordinates
        /// </param>
        /// <param name="normal">
        /// 3 doubles representing normal to cylinder in xyz
        /// </param>
        /// <param name="refDir">
        /// 3 doubles representing the x axis of cylinder in xyz
        /// </param>
        /// <param name="radius">
        /// A double value representing the radius
        /// </param>
        public bool SetCylinderData(double[] basePt, double[] normal, double[] refDir, double radius)
        {
            // The cylinder is stored as a StepRadiusPlacement, the type the constructors tag as
            // Cylinder.
            this.SurfaceType = SurfaceGeomType.Cylinder;
            StepRadiusPlacement cyln = new StepRadiusPlacement(new StepAxis2Placement3D(basePt, normal, refDir), radius);
            this.geometry = cyln;
            return true;
        }//end SetCylinderData 

        /// <summary>
        /// get cylinder data
        /// </summary>
        /// <param name="center">
        /// 3 doubles representing x, y, z base point of the cylinder
        /// </param>
        /// <param name="radius">
        /// A double value representing the cylinder radius.
        /// </param>
        /// <param name="xAxis">
        /// 3 doubles representing the reference direction of the cylinder
        /// </param>
        /// <param name="yAxis">
        /// 3 doubles receiving the cross product of axis and reference direction
        /// </param>
        public bool GetCylinderData(ref double[] center, ref double radius, ref double[] xAxis, ref double[] yAxis)
        {
            if (this.SurfaceType != SurfaceGeomType.Cylinder)
            {
                return false;
            }

            StepRadiusPlacement Scylinder = geometry as StepRadiusPlacement;
            CartesianPoint loc = Scylinder.Placement.location;
            // center is replaced only when the placement has a location; the radius and both axes
            // are always written.
            if (loc != null)
            {
                center = loc.Coordinates;
            }

            radius = Scylinder.Radius;
            StepDirection D2 = Scylinder.Placement.axis;
            double[] X = Scylinder.Placement.refDirection.Components;
            double[] D = D2.Components;

            // xAxis gets the reference direction, and yAxis is computed below as axis ×
            // refDirection.
            xAxis = X;

            // An existing array of length 3 or more is reused and overwritten in place; otherwise
            // a new one is allocated.
            if (yAxis == null || yAxis.Length < 3)
            {
                yAxis = new double[3];
            }
            // Cross product D × X. Example: axis (0,0,1) and refDirection (1,0,0) give yAxis
            // (0·0−1·0, 1·1−0·0, 0·0−0·1) = (0,1,0).
            yAxis[0] = ((D[1] * X[2]) - (D[2] * X[1]));
            yAxis[1] = ((D[2] * X[0]) - (D[0] * X[2]));
            yAxis[2] = ((D[0] * X[1]) - (D[1] * X[0]));
            return true;
        }//end GetCylinderData

        /// <summary>
        /// get cone data
        /// </summary>
        /// <param name="center">
        /// A 3 dimensional array of doubles that will hold the x, 
        /// y, z coordinates of the cone's base point.
        /// </param>
        /// <param name="radius">
        /// A double value that holds the radius of the cone surface
        /// </param>
        /// <param name="xAxis">
        /// 3 doubles representing the reference direction of the cone surface.
        /// </param>
        /// <param name="yAxis">
        /// 3 doubles receiving the cross product of axis and reference direction
        /// </param>
        /// <param name="angle">
        /// A double value that holds the semiangle of the cone surface
        /// </param>
        public bool GetConeData(ref double[] center, ref double radius
              , ref double[] xAxis, ref double[] yAxis, ref double angle)
        {
            if (this.SurfaceType != SurfaceGeomType.Cone)
            {
                return false;
            }

            // Same layout as GetCylinderData with the semi-angle added; angle is written before
            // the axes.
            Cone2 SCone = geometry as Cone2;
            CartesianPoint loc = SCone.Placement.location;

            if (loc != null)
            {
                center = loc.Coordinates;
            }
            radius = SCone.Radius;

            StepDirection D3 = SCone.Placement.axis;
            StepDirection X3 = SCone.Placement.refDirection;
            angle = SCone.SemiAngle;
            double[] X = X3.Components;
            double[] D = D3.Components;

            xAxis = X;
            if (yAxis == null || yAxis.Length < 3)
            {
                yAxis = new double[3];
            }
            // Same cross product D × X as for the cylinder; axis (1,0,0) with refDirection (0,1,0)
            // gives (0,0,1).
            yAxis[0] = ((D[1] * X[2]) - (D[2] * X[1]));
            yAxis[1] = ((D[2] * X[0]) - (D[0] * X[2]));
            yAxis[2] = ((D[0] * X[1]) - (D[1] * X[0]));
            return true;
        }//end GetConeData

        /// <summary>
        /// get sphere data
        /// </summary>
        /// <param name="center">
        /// A 3 dimensional array of doubles that will hold the x, 
        /// y, z coordinates of the sphere's base point.
        /// </param>
        /// <param name="radius">
        /// A double value that holds the radius of the sphere
        /// </param>
        /// <param name="axisNormToSphr">
        /// 3 doubles representing the axis direction of the sphere
        /// </param>
        /// <param name="axisAlongSphr">
        /// 3 doubles representing the reference direction of the sphere
        /// </param>
        public bool GetSphereData(ref double[] center, ref double radius, ref double[] axisNormToSphr, ref double[] axisAlongSphr)
        {
            if (this.SurfaceType != SurfaceGeomType.Sphere)
            {
                return false;
            }


            // Unlike the cylinder and cone getters, this one derives no y axis; the caller gets
            // the axis and reference direction as stored.
            AxisEntity sphere = geometry as AxisEntity;
            CartesianPoint loc = sphere.Placement.location;
            if (loc != null)
            {
                center = loc.Coordinates;
            }

            radius = sphere.Radius;

            StepDirection X = sphere.Placement.axis;
            double[] tgXSphr = sphere.Placement.refDirection.Components;
            double[] normSphr = X.Components;

            // axisAlongSphr receives the reference direction and axisNormToSphr the axis, in the
            // opposite order to the parameter list.
            axisAlongSphr = tgXSphr;

            axisNormToSphr = normSphr;

            return true;

        }//end GetSphereData

        /// <summary>
        /// get torus data from stepfile
        /// </summary>
        /// <param name="center">
        /// A double array of size 3 that will contain the values 
        /// for the x, y, z coordinates of the torus's base point.
        /// </param>          
        /// <param name="majorRadius">
        /// A double value representing the major radius of the torus
        /// </param>  
        /// <param name="minorRadius">
        /// A double value representing the minor radius of the torus
        /// </param>  
        /// <param name="axisNormToTors">
        /// A double array of size 3 that will contain the axis direction of the torus
        /// </param>
        /// <param name="axisAlongTors">
        /// A double array of size 3 that will contain the reference direction of the torus
        /// </param>
        public bool GetTorusData(ref double[] center, ref double majorRadius,
            ref double minorRadius, ref double[] axisNormToTors,
            ref double[] axisAlongTors)
        {
            if (this.SurfaceType != SurfaceGeomType.Torus)
            {
                return false;
            }


            // Reads from AxisPlacement, the placement SetTorusData builds the StepTorus with.
            StepTorus Storus = geometry as StepTorus;
            CartesianPoint loc = Storus.AxisPlacement.location;
            if (loc != null)
            {
                center = loc.Coordinates;
            }
            majorRadius = Storus.MajorRadius;
            minorRadius = Storus.MinorRadius;
            StepDirection Y2 = Storus.AxisPlacement.axis;
            double[] tgXTors = Storus.AxisPlacement.refDirection.Components;
            double[] normTors = Y2.Components;
            axisAlongTors = tgXTors;
            axisNormToTors = normTors;
            return true;
        }//end GetTorusData

        /// <summary>
        /// get degenerate torus data from stepfile
        /// </summary>
        /// <param name="center">
        /// A double array of size 3 that will contain the values 
        /// for the x, y, z coordinates of the torus's base point.
        /// </param>          
        /// <param name="majorRadius">
        /// A double value representing the major radius of the torus
        /// </param>  
        /// <param name="minorRadius">
        /// A double value representing the minor radius of the torus
        /// </param>  
        /// <param name="axisNormToTors">
        /// A double array of size 3 that will contain the axis direction of the torus
        /// </param>
        /// <param name="axisAlongTors">
        /// A double array of size 3 that will contain the reference direction of the torus
        /// </param>
        public bool GetDegeneratedTorusData(ref double[] center, ref double majorRadius,
            ref double minorRadius, ref double[] axisNormToTors,
            ref double[] axisAlongTors, ref bool degenerate)
        {
            if (this.SurfaceType != SurfaceGeomType.Degenerate_Toridal_Surface)
            {
                return false;
            }


            StepDegenerateTorus dtorus = geometry as StepDegenerateTorus;
            CartesianPoint loc = dtorus.axisPlacement.location;
            if (loc != null)
            {
                center = loc.Coordinates;
            }
            // The major and minor radius come from the entity's radius and height fields, and
            // degenerate comes from isNegativeSense.
            majorRadius = dtorus.radius;
            minorRadius = dtorus.height;
            degenerate = dtorus.isNegativeSense;
            StepDirection Y2 = dtorus.axisPlacement.axis;
            double[] tgXTors = dtorus.axisPlacement.refDirection.Components;
            double[] normTors = Y2.Components;
            axisAlongTors = tgXTors;
            axisNormToTors = normTors;
            return true;
        }//end GetDegeneratedTorusData

        #endregion


        /// <summary>
        /// Hands back the stored trimLoops list itself and returns the outer loop index. With no
        /// trim loops the argument is left alone and 0 is returned, which is also a valid loop
        /// index.
        /// </summary>
        public int GetTrimCurves(ref List<List<StepCurve>> trimCurves)
        {
            if (this.trimLoops != null)
            {
                trimCurves = this.trimLoops;
                return m_iTrimOutderLoop;
            }
            return 0;
        }

        //to get data for Offset surface
        public bool GetOffsetSurfaceData(ref StepSurface stepsurface, ref double dist)
        {
            // Rebuilds the basis as a standalone StepSurface with no loops and returns it together
            // with the offset distance.
            if (this.SurfaceType != SurfaceGeomType.Offset_Surface)
            {
                return false;
            }
            Offset_Surface offsurface = geometry as Offset_Surface;
            // The single-entity constructor tags only Offset_Surface, so the chain below sets the
            // tag for the other basis types; an unmatched basis keeps the constructor's tag.
            stepsurface = new StepSurface(offsurface.basisSurface);
            if (offsurface.basisSurface is BSplineSurface)
            {
                stepsurface.SurfaceType = SurfaceGeomType.Nurbs;
            }
            else if (offsurface.basisSurface is BoundedSurface)
            {
                stepsurface.SurfaceType = SurfaceGeomType.Bounded;
            }
            else if (offsurface.basisSurface is Cone2)
            {
                stepsurface.SurfaceType = SurfaceGeomType.Cone;
            }
            else if (offsurface.basisSurface is StepRadiusPlacement)
            {
                stepsurface.SurfaceType = SurfaceGeomType.Cylinder;
            }
            else if (offsurface.basisSurface is StepDegenerateTorus)
            {
                stepsurface.SurfaceType = SurfaceGeomType.Degenerate_Toridal_Surface;
            }
            else if (offsurface.basisSurface is CylinderEntity)
            {
                stepsurface.SurfaceType = SurfaceGeomType.Plane;
            }
            else if (offsurface.basisSurface is ControlPointGridEntity)
            {
                stepsurface.SurfaceType = SurfaceGeomType.QuasiUniformSurface;
            }
            else if (offsurface.basisSurface is AxisEntity)
            {
                stepsurface.SurfaceType = SurfaceGeomType.Sphere;
            }
            else if (offsurface.basisSurface is SurfaceOfLinearExtrusion)
            {
                stepsurface.SurfaceType = SurfaceGeomType.SurfaceOfLinearExtrusion;
            }
            else if (offsurface.basisSurface is SurfaceOfRevolution)
            {
                stepsurface.SurfaceType = SurfaceGeomType.SurfaceOfRevolution;
            }
            else if (offsurface.basisSurface is StepTorus)
            {
                stepsurface.SurfaceType = SurfaceGeomType.Torus;
            }
            // The distance is returned as stored, whatever the basis type.
            dist = offsurface.distance;
            return true;
        }//end GetOffsetSurfaceData

        //to set data for Offset surface
        public bool SetOffsetSurfaceData(StepSurface surf, double distance)
        {

            // The basis is passed as a StepSurface to the Offset_Surface constructor;
            // WriteGeometry later writes it through WriteDefinition.
            this.SurfaceType = SurfaceGeomType.Offset_Surface;
            Offset_Surface offset = new Offset_Surface(surf, distance);
            geometry = offset;

            return true;
        }

        public int GetPolyloops(ref List<List<CartesianPoint>> polyloops)
        {
            // polyloops is overwritten even when ptLoops is null, so the caller gets null back
            // together with a count of 0.
            polyloops = this.ptLoops;
            if (this.ptLoops != null)
            {
                return this.ptLoops.Count;
            }
            return 0;
        }

        /// <summary>
        /// Returns a new empty surface; nothing from this instance is carried over.
        /// </summary>
        public StepSurface getSurfacedata()
        {
            return new StepSurface();
        }

        /// <summary>
        /// orient keeps the value passed in when no orientations are stored. WriteFaceRecord relies
        /// on this by passing an empty list and testing its Count.
        /// </summary>
        public void GetOrientation(ref List<List<bool>> orient)
        {
            if (this.curveOrientation != null)
            {
                orient = this.curveOrientation;
            }
        }

        /// <summary>
        /// Stores the list by reference and leaves curveOrientation and faceBoundSense alone;
        /// WriteFaceRecord's orientation branch indexes all three by the same loop number.
        /// </summary>
        public void SetTrimCurves(List<List<StepCurve>> trimCurves)
        {
            this.trimLoops = trimCurves;
        }

        /// <summary>
        /// Stores the loops by reference; WriteFaceRecord writes them only when no curve
        /// orientations are stored.
        /// </summary>
        public void SetPolyLoops(List<List<CartesianPoint>> loops)
        {
            this.ptLoops = loops;
        }

        //To Get the face bound attributes relevant to StepSurface object
        private void GetSurfaceData(FaceBound a)
        {
            // Records the face id for Index and replaces geometry with faceGeometry. All three
            // loop lists start empty, so each bound adds exactly one entry to each of them.
            this.stepIndex2 = a.Id;
            this.geometry = a.faceGeometry;
            this.trimLoops = new List<List<StepCurve>>();
            this.curveOrientation = new List<List<bool>>();
            this.faceBoundSense = new List<bool>();
            // The surface sense comes from the face bound's IsSameSense.
            this.m_bSurfaceSense = a.IsSameSense();
            for (int jloop = 0; jloop < a.bounds.Count; jloop++)
            {
                OrientedEdgeEntity cfbound;
                List<StepCurve> outerCrvs = new List<StepCurve>();
                StepLoop loop;
                List<bool> atlist = new List<bool>();
                // Each bound is treated as an OrientedEdgeEntity: its isReversed flag goes to
                // faceBoundSense and its target is the edge loop.
                cfbound = a.bounds[jloop] as OrientedEdgeEntity;
                this.faceBoundSense.Add(cfbound.isReversed);
                loop = cfbound.targetEntity as StepLoop;
                if (loop != null)
                {
                    StepEdge[] edge;
                    // GetOrientedEdges returns the loop's edges and fills atlist, the per-edge
                    // orientation list stored below.
                    loop.GetOrientedEdges(out edge, ref atlist);
                    foreach (StepEdge step in edge)
                    {

                        StepCurve crv = new StepCurve(step);
                        // Every curve of the loop is marked with the bound's same-sense flag.
                        crv.m_bisVertexLoop = cfbound.GetSameSense();
                        outerCrvs.Add(crv);
                    }
                }

                // A bound whose target is not a StepLoop still adds an empty curve list and an
                // empty orientation list, which keeps all the lists aligned by bound index.
                this.trimLoops.Add(outerCrvs);

                // The last bound reporting the same sense becomes the outer loop index; bounds
                // with flags false, true, true give index 2.
                if (cfbound.GetSameSense()) // collecting index of the trim outermost loop
                {
                    this.m_iTrimOutderLoop = jloop;
                }

                this.curveOrientation.Add(atlist);

            }//end for int jloop

        }//end  GetSurfaceData(FaceBound a)

        //To Get the outer bound face attributes relevant to StepSurface object
        private void GetSurfaceData(StepOuterBoundFace a)
        {
            // Reads the outer-bound face: its id, geometry and sense, then the curves of every
            // curve loop flattened in order into outerCurveLoops.
            this.stepIndex2 = a.Id;
            this.geometry = a.faceGeometry;
            this.outerCurveLoops = new List<BoundedCurve>();
            this.curveOrientation = new List<List<bool>>();

            this.m_bSurfaceSense = a.GetSense();
            for (int iloop = 0; iloop < a.curveLoops.Count; iloop++)
            {
                StepCurveLoopGroup loop = a.curveLoops[iloop];
                List<StepCurveItem> oedge = loop.curveItems;
                // Empty groups add nothing, and loop boundaries are not kept, so
                // WriteOuterCurveLoop writes all the curves as one loop.
                if (oedge.Count > 0)
                {
                    foreach (StepCurveItem edge in oedge)
                    {
                        // Each curve item contributes its curve as a BoundedCurve, which
                        // WriteOuterCurveLoop writes through WriteToStream.
                        BoundedCurve crv = edge.curve as BoundedCurve;
                        this.outerCurveLoops.Add(crv);
                    }
                }

            }//end for int iloop

        }//end  GetSurfaceData(StepOuterBoundFace a)

        //To Get the face item attributes relevant to StepSurface object
        private void GetSurfaceData(StepReferenceEntity a)
        {
            // Reads a reference entity: its id goes to stepIndex3, geometry is the target, and the
            // sense comes from IsSolved.
            this.stepIndex3 = a.Id;
            this.geometry = a.target;
            this.trimLoops = new List<List<StepCurve>>();
            this.ptLoops = new List<List<CartesianPoint>>();
            this.curveOrientation = new List<List<bool>>();
            this.faceBoundSense = new List<bool>();
            this.m_bSurfaceSense = a.IsSolved();
            // Each reference is either a Poly_Loop, added to ptLoops, or an edge loop, added to
            // trimLoops and curveOrientation. faceBoundSense gets an entry for both kinds, so it
            // is indexed by reference, while ptLoops and trimLoops count only their own kind.
            for (int jloop = 0; jloop < a.references.Count; jloop++)
            {
                List<CartesianPoint> outerPointsLoops = new List<CartesianPoint>();
                List<StepCurve> outerCrvs = new List<StepCurve>();
                OrientedEdgeEntity cfbound;
                Poly_Loop ploop;
                StepLoop loop;
                List<bool> atlist = new List<bool>();
                // This is a hard cast, so a reference that is not an OrientedEdgeEntity throws
                // InvalidCastException.
                cfbound = (OrientedEdgeEntity)a.references[jloop];
                this.faceBoundSense.Add(cfbound.isReversed);
                ploop = cfbound.targetEntity as Poly_Loop;

                if (ploop != null)
                {
                    CartesianPoint[] points;
                    ploop.GetPoints(out points);

                    foreach (CartesianPoint cart in points)
                    {
                        // Each point is copied into a new CartesianPoint built from its
                        // coordinates.
                        CartesianPoint atras = new CartesianPoint(cart.Coordinates);
                        outerPointsLoops.Add(atras);
                    }
                    this.ptLoops.Add(outerPointsLoops);
                }
                else
                {
                    // Everything that is not a Poly_Loop comes here; a target that is not a
                    // StepLoop still adds an empty curve list and an empty orientation list.
                    loop = cfbound.targetEntity as StepLoop;
                    if (loop != null)
                    {
                        StepEdge[] edge;
                        loop.GetOrientedEdges(out edge, ref atlist);

                        foreach (StepEdge step in edge)
                        {
                            // Unlike the face-bound reader, this one does not mark curves with a
                            // vertex-loop flag.
                            StepCurve crv = new StepCurve(step);

                            outerCrvs.Add(crv);
                        }
                    }
                    this.trimLoops.Add(outerCrvs);
                    this.curveOrientation.Add(atlist);
                }
            }//end for int jloop
        }//end GetSurfaceData(StepReferenceEntity a)

        #region write overloads for surfaces

        /// <summary>
        /// Writes a style record tying a colour entity id to a face id and returns the new style
        /// id. It returns 0 without writing anything when ReportWriter has no writer.
        /// </summary>
        private int WriteColorStyle(ref int colorId, ref int faceId)
        {
            StreamWriter writeLine = ReportWriter.GetWriter();
            if (writeLine == null)
            {
                return 0;
            }
            string body = string.Empty;
            string record = string.Empty;
            // NewEntity returns the new id and sets record; the formatted body and RecordEnd are
            // then appended before the line is written.
            int styleId = ReportWriter.NewEntity(StringLookup.GetString(1484106331), ref record);
            body = string.Format(StringLookup.GetString(1484106353), colorId, faceId);
            record += body;
            record += StepTextParser.RecordEnd;
            writeLine.WriteLine(record);
            return styleId;
        }

        /// <summary>
        /// Writes the face from whichever loop data is present, in priority order: trim loops with
        /// per-edge orientation, then point loops, then trim loops without orientation. Sent_id
        /// receives the id of the face record.
        /// </summary>
        internal void WriteFaceRecord(ref int Sent_id)
        {
            bool soamin;
            int lint;
            List<int> loop = new List<int>();
            string plhs;
            int jloop, nloops;
            int index;
            // trimcurve and pointsList start empty, so when the getters leave them untouched the
            // loops below run zero times.
            List<List<StepCurve>> trimcurve = new List<List<StepCurve>>();
            List<List<bool>> crvorientations;
            int amdIndex;

            List<List<CartesianPoint>> pointsList = new List<List<CartesianPoint>>();
            crvorientations = new List<List<bool>>();
            soamin = false;

            // crvorientations starts empty, and GetOrientation leaves it empty when nothing is
            // stored, which sends the call to the later branches.
            this.GetOrientation(ref crvorientations);

            // Orientation branch: trim loop lint is paired with crvorientations[lint] and
            // faceBoundSense[lint], so those lists need at least as many entries as trimLoops.
            if (crvorientations.Count > 0)
            {
                this.GetTrimCurves(ref trimcurve);
                for (lint = 0; lint < trimcurve.Count; lint++)
                {
                    // Only the first trim loop is written as the outer bound; the others use the
                    // other bound entity name.
                    if (lint == 0)
                    {
                        soamin = true;
                    }
                    else
                    {
                        soamin = false;
                    }
                    List<StepCurve> list = trimcurve[lint];
                    List<bool> boolsense = crvorientations[lint];
                    int loopwr = 0;
                    // Edge, loop and bound records are written here, before the geometry, and the
                    // bound id comes back in loopwr.
                    this.WriteEdgeLoop(list, soamin, ref loopwr, boolsense, this.faceBoundSense[lint]);
                    loop.Add(loopwr);
                }

                // The geometry is written after all the loops, and its id goes into the face
                // record; WriteGeometry returns 0 for an unmatched tag.
                amdIndex = this.WriteGeometry();

                string OneStr = string.Empty;
                // The face record's trailing sense string comes from Sense and is one of two
                // lookup strings.
                if (this.Sense)
                {
                    OneStr = StringLookup.GetString(1484106403);
                }
                else
                {
                    OneStr = StringLookup.GetString(1484106151);
                }
                plhs = string.Empty;
                // The face record lists the bound ids collected in loop, followed by the geometry
                // id and the sense.
                Sent_id = ReportWriter.NewEntity(StringLookup.GetString(1484115673), ref plhs);
                string billStr = string.Empty;
                StepTextParser.FormatIdList(loop, ref billStr);
                plhs += billStr;
                string padvdUK = string.Format(StringLookup.GetString(1484115697), amdIndex, OneStr);
                plhs += padvdUK;
                StreamWriter writeLine = ReportWriter.GetWriter();

                writeLine.WriteLine(plhs);

                int leftide = -1;
                // The colour is written first so the style record can reference its id, and the
                // face id is passed so the style points back at this face.
                if (ColorValues[0] != -1)
                {
                    int contdataBase = StepStyleWriter.WriteVectorReport(ColorValues);
                    leftide = this.WriteColorStyle(ref contdataBase, ref Sent_id);
                }

                string AnotherStr = string.Empty;
                // This record is written only when a colour style was written.
                if (leftide != -1)
                {
                    // The entity id returned here is not kept; the record references only the
                    // style id.
                    ReportWriter.NewEntity(StringLookup.GetString(1484118012), ref AnotherStr);
                    string strg = string.Format(StringLookup.GetString(1484115683), leftide);
                    AnotherStr += strg;
                    AnotherStr += StepTextParser.RecordEnd;
                    writeLine.WriteLine(AnotherStr);
                }

                // The orientation branch returns here, so the other branches never also run.
                return;
            }
            // Point-loop branch: it runs only when there are no orientations and ptLoops is
            // non-empty.
            nloops = this.GetPolyloops(ref pointsList);
            if (crvorientations.Count == 0 && nloops > 0)
            {
                for (jloop = 0; jloop < nloops; jloop++)
                {
                    List<CartesianPoint> crtPts = pointsList[jloop];
                    int pointwr = 0;
                    // Without faceBoundSense, every point loop's sense defaults to true; otherwise
                    // the flag at the same index is used.
                    bool boundSense = this.faceBoundSense != null ? this.faceBoundSense[jloop] : true;
                    // soamin is still false here, because it is only set in the trim-loop loops,
                    // so every point loop is passed as not outer.
                    this.WritePolyLoop(crtPts, soamin, ref pointwr, boundSense);
                    loop.Add(pointwr);
                }
                // Here too the geometry follows the loops.
                int fie = this.WriteGeometry();
                string rhs = string.Empty;
                if (this.Sense)
                {
                    rhs = StringLookup.GetString(1484106403);
                }
                else
                {
                    rhs = StringLookup.GetString(1484106151);
                }

                string stringList = string.Empty;
                // Uses a different face entity name from the trim-loop branches, with the same
                // id-list and geometry-and-sense format.
                Sent_id = ReportWriter.NewEntity(StringLookup.GetString(1484115614), ref stringList);

                string idList = string.Empty;
                StepTextParser.FormatIdList(loop, ref idList);
                stringList += idList;
                string postbLoopVertexStr = string.Format(StringLookup.GetString(1484115697), fie, rhs);
                stringList += postbLoopVertexStr;
                ReportWriter.GetWriter().WriteLine(stringList);
                return;
            }
            // Fallback branch for trim loops without orientation data: every edge and bound uses
            // the true sense string. With no trimLoops the face is written with an empty loop
            // list.
            this.GetTrimCurves(ref trimcurve);
            for (index = 0; index < trimcurve.Count; index++)
            {
                if (index == 0)
                {
                    soamin = true;
                }
                else
                {
                    soamin = false;
                }
                List<StepCurve> list = trimcurve[index];
                int loopwr = 0;
                this.WriteEdgeLoop(list, soamin, ref loopwr);
                loop.Add(loopwr);
            }

            amdIndex = this.WriteGeometry();
            string few = string.Empty;
            if (this.Sense)
            {
                few = StringLookup.GetString(1484106403);
            }
            else
            {
                few = StringLookup.GetString(1484106151);
            }

            string writerstr = string.Empty;
            Sent_id = ReportWriter.NewEntity(StringLookup.GetString(1484115673), ref writerstr);
            string loopList = string.Empty;
            StepTextParser.FormatIdList(loop, ref loopList);
            writerstr += loopList;
            string wifg = string.Format(StringLookup.GetString(1484115697), amdIndex, few);
            writerstr += wifg;
            ReportWriter.GetWriter().WriteLine(writerstr);

        }//end WriteFaceRecord()

        /// <summary>
        /// Writes a face with one bound built from outerCurveLoops; nloops is fixed at 1, so the
        /// loop body runs once.
        /// </summary>
        internal void WriteSingleLoopFace(ref int Sent_id)
        {
            int jloop;
            string few, writerstr;
            List<int> loop = new List<int>();
            int nloops = 1;
            for (jloop = 0; jloop < nloops; jloop++)
            {
                int loopwr = 0;
                this.WriteOuterCurveLoop(ref loopwr);
                loop.Add(loopwr);
            }
            // The geometry is written after the loop, then a face record whose format takes the
            // geometry id, the loop id list and the sense, in that order.
            int amdIndex = this.WriteGeometry();
            few = string.Empty;
            if (this.Sense)
            {
                few = StringLookup.GetString(1484106403);
            }
            else
            {
                few = StringLookup.GetString(1484106151);
            }
            writerstr = string.Empty;
            Sent_id = ReportWriter.NewEntity(StringLookup.GetString(1484115639), ref writerstr);
            string idList = string.Empty;
            StepTextParser.FormatIdList(loop, ref idList);
            string wifg = string.Format(StringLookup.GetString(1484112064), amdIndex, idList, few);
            writerstr += wifg;
            ReportWriter.GetWriter().WriteLine(writerstr);
        }//end WriteSingleLoopFace()

        /// <summary>
        /// Writes each outer curve and wraps it in its own record, then writes a loop record
        /// listing those ids and closed by a lookup string. The loop id is both stored in loopId
        /// and returned.
        /// </summary>
        private int WriteOuterCurveLoop(ref int loopId)
        {
            StreamWriter writeLine = ReportWriter.GetWriter();
            List<int> edgeIds = new List<int>();
            foreach (BoundedCurve crv in this.outerCurveLoops)
            {
                // WriteToStream writes the curve and returns its entity id, which the wrapping
                // record refers to.
                int curveId = crv.WriteToStream();
                string edgeStr = string.Empty;
                int edgeId = ReportWriter.NewEntity(StringLookup.GetString(1484114263), ref edgeStr);
                string strg = string.Format(StringLookup.GetString(1484112044), curveId);
                edgeStr += strg;
                writeLine.WriteLine(edgeStr);
                edgeIds.Add(edgeId);
            }
            string idList = string.Empty;
            StepTextParser.FormatIdList(edgeIds, ref idList);
            string loopStr = string.Empty;
            loopId = ReportWriter.NewEntity(StringLookup.GetString(1484114289), ref loopStr);
            loopStr = loopStr + idList + StringLookup.GetString(1484114198);
            writeLine.WriteLine(loopStr);
            return loopId;
        }//end WriteOuterCurveLoop()

        /// <summary>
        /// Writes a face whose edges were written earlier: edgtable maps the edge ids stored in
        /// each StepLoop to the ids of the records already written.
        /// </summary>
        internal void WriteFaceWithEdgeMap(ref int Sent_id, Hashtable edgtable)
        {
            int index;
            string writerstr, few;
            List<int> loop, wirelist;
            // Unlike WriteFaceRecord, this method writes the geometry before the loops.
            int amdIndex = this.WriteGeometry();
            loop = new List<int>();
            int loopwr = 0;
            for (index = 0; index < this.Looplist.Count; index++)
            {
                StepLoop loop2 = this.Looplist[index];
                wirelist = new List<int>();
                foreach (int i in loop2.edgeIDs)
                {
                    // A key missing from the table yields null, and unboxing null to int throws
                    // NullReferenceException.
                    int w = (int)edgtable[i];
                    wirelist.Add(w);
                }
                // faceBoundSense[index] supplies the bound sense, and only the first loop is the
                // outer bound.
                this.WriteEdgeLoop(wirelist, this.faceBoundSense[index], index == 0, ref loopwr);
                loop.Add(loopwr);
            }
            few = string.Empty;
            if (this.Sense)
            {
                few = StringLookup.GetString(1484106403);
            }
            else
            {
                few = StringLookup.GetString(1484106151);
            }
            writerstr = string.Empty;
            Sent_id = ReportWriter.NewEntity(StringLookup.GetString(1484115673), ref writerstr);
            string idList = string.Empty;
            StepTextParser.FormatIdList(loop, ref idList);
            writerstr += idList;
            string wifg = string.Format(StringLookup.GetString(1484115697), amdIndex, few);
            writerstr += wifg;
            ReportWriter.GetWriter().WriteLine(writerstr);
        }//end WriteFaceWithEdgeMap(ref int Sent_id, Hashtable edgtable)

        /// <summary>
        /// Writes the geometry entity for the current tag and returns its id. It returns 0 when the
        /// tag is Unknown or has no branch, or when Bounded geometry is not a BoundedSurface. Each
        /// entity type has its own write method.
        /// </summary>
        private int WriteGeometry()
        {
            int geomId = 0;
            SurfaceGeomType surfType = this.SurfaceType;
            if (surfType == SurfaceGeomType.Nurbs)
            {
                // The cast result is used directly, so the tag and the geometry's runtime type
                // must agree.
                geomId = (geometry as BSplineSurface).Serialize();
            }
            else if (surfType == SurfaceGeomType.Bounded)
            {
                BoundedSurface bs = geometry as BoundedSurface;
                if (bs != null)
                {
                    geomId = bs.WriteDefinition();
                }
            }
            else if (surfType == SurfaceGeomType.Plane)
            {
                geomId = (geometry as CylinderEntity).ReportCount();
            }
            else if (surfType == SurfaceGeomType.Cylinder)
            {
                geomId = (geometry as StepRadiusPlacement).WriteReport();
            }
            else if (surfType == SurfaceGeomType.SurfaceOfRevolution)
            {
                geomId = (geometry as SurfaceOfRevolution).Write();
            }
            else if (surfType == SurfaceGeomType.QuasiUniformSurface)
            {
                geomId = (geometry as ControlPointGridEntity).SaveEntity();
            }
            else if (surfType == SurfaceGeomType.SurfaceOfLinearExtrusion)
            {
                geomId = (geometry as SurfaceOfLinearExtrusion).Write();
            }
            else if (surfType == SurfaceGeomType.Torus)
            {
                geomId = (geometry as StepTorus).Write();
            }
            else if (surfType == SurfaceGeomType.Degenerate_Toridal_Surface)
            {
                geomId = (geometry as StepDegenerateTorus).Write();
            }
            else if (surfType == SurfaceGeomType.Sphere)
            {
                geomId = (geometry as AxisEntity).Write();
            }
            else if (surfType == SurfaceGeomType.Cone)
            {
                geomId = (geometry as Cone2).Write();
            }
            else if (surfType == SurfaceGeomType.Offset_Surface)
            {
                geomId = (geometry as Offset_Surface).WriteDefinition();
            }
            return geomId;
        }//end WriteGeometry()

        /// <summary>
        /// Writes a loop from curves with one orientation flag per curve, then the loop record and
        /// its bound record; boundId receives the bound's id.
        /// </summary>
        private void WriteEdgeLoop(List<StepCurve> list, bool outer, ref int boundId, List<bool> boolsense, bool boundSense)
        {
            int index = 0;
            List<int> edgeIds = new List<int>();
            // Flags are used only when their count matches the curve count exactly; 4 curves with
            // 3 flags writes all 4 edges with the true sense.
            if (list.Count == boolsense.Count)
            {
                foreach (StepCurve crv in list)
                {
                    int edgeId = 0;
                    this.WriteOrientedEdge(crv, ref edgeId, boolsense[index]);
                    index++;
                    edgeIds.Add(edgeId);
                }
            }
            else
            {
                foreach (StepCurve crv in list)
                {
                    int edgeId = 0;
                    this.WriteOrientedEdge(crv, ref edgeId, true);
                    edgeIds.Add(edgeId);
                }
            }
            string loopStr = string.Empty;
            // The loop record lists the oriented-edge ids in curve order and is closed with
            // RecordEnd.
            int loopId = ReportWriter.NewEntity(StringLookup.GetString(1484114181), ref loopStr);
            string idList = string.Empty;
            StepTextParser.FormatIdList(edgeIds, ref idList);
            loopStr += idList;
            loopStr += StepTextParser.RecordEnd;
            StreamWriter writeLine = ReportWriter.GetWriter();
            writeLine.WriteLine(loopStr);
            string boundStr = string.Empty;
            string senseStr = string.Empty;
            if (boundSense)
            {
                senseStr = StringLookup.GetString(1484106403);
            }
            else
            {
                senseStr = StringLookup.GetString(1484106151);
            }
            // The outer flag only chooses the bound entity name; the record body is the same
            // either way, the loop id and the sense string.
            if (outer)
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114225), ref boundStr);
            }
            else
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114218), ref boundStr);
            }
            string strg = string.Format(StringLookup.GetString(1484111935), loopId, senseStr);
            boundStr += strg;
            writeLine.WriteLine(boundStr);
        }

        /// <summary>
        /// Writes each point as a 3D coordinate record, then a poly-loop record and its bound with
        /// the given sense.
        /// </summary>
        private void WritePolyLoop(List<CartesianPoint> points, bool outer, ref int boundId, bool boundSense)
        {
            List<int> pointIds = new List<int>();
            foreach (CartesianPoint p in points)
            {
                // Each point gets its own coordinate record, and its id goes into the loop's list
                // in point order.
                int pointId = CartesianPoint.WriteCoordinates3D(p.Coordinates);
                pointIds.Add(pointId);
            }
            string loopStr = string.Empty;
            int loopId = ReportWriter.NewEntity(StringLookup.GetString(1484114369), ref loopStr);
            string idList = string.Empty;
            StepTextParser.FormatIdList(pointIds, ref idList);
            loopStr += idList;
            loopStr += StepTextParser.RecordEnd;
            StreamWriter writeLine = ReportWriter.GetWriter();
            writeLine.WriteLine(loopStr);
            string boundStr = string.Empty;
            string senseStr = string.Empty;
            if (boundSense)
            {
                senseStr = StringLookup.GetString(1484106403);
            }
            else
            {
                senseStr = StringLookup.GetString(1484106151);
            }
            if (outer)
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114225), ref boundStr);
            }
            else
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114218), ref boundStr);
            }
            string strg = string.Format(StringLookup.GetString(1484111935), loopId, senseStr);
            boundStr += strg;
            writeLine.WriteLine(boundStr);
        }

        /// <summary>
        /// Same as the four-argument overload, except that the sense is fixed to the string used
        /// for true.
        /// </summary>
        private void WritePolyLoop(List<CartesianPoint> points, bool outer, ref int boundId)
        {
            List<int> pointIds = new List<int>();
            foreach (CartesianPoint p in points)
            {
                int pointId = CartesianPoint.WriteCoordinates3D(p.Coordinates);
                pointIds.Add(pointId);
            }
            string loopStr = string.Empty;
            int loopId = ReportWriter.NewEntity(StringLookup.GetString(1484114369), ref loopStr);
            string idList = string.Empty;
            StepTextParser.FormatIdList(pointIds, ref idList);
            loopStr += idList;
            loopStr += StepTextParser.RecordEnd;
            StreamWriter writeLine = ReportWriter.GetWriter();
            writeLine.WriteLine(loopStr);
            string boundStr = string.Empty;
            string senseStr = StringLookup.GetString(1484106403);
            if (outer)
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114225), ref boundStr);
            }
            else
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114218), ref boundStr);
            }
            string strg = string.Format(StringLookup.GetString(1484111935), loopId, senseStr);
            boundStr += strg;
            writeLine.WriteLine(boundStr);
        }

        /// <summary>
        /// Builds a loop straight from the ids of edges already written; this overload produces no
        /// edge records.
        /// </summary>
        private void WriteEdgeLoop(List<int> wirelist, bool boundSense, bool outer, ref int boundId)
        {
            string loopStr = string.Empty;
            string boundStr, senseStr;
            int loopId = ReportWriter.NewEntity(StringLookup.GetString(1484114181), ref loopStr);
            string idList = string.Empty;
            // The order of wirelist becomes the loop's edge order.
            StepTextParser.FormatIdList(wirelist, ref idList);
            loopStr += idList;
            loopStr += StepTextParser.RecordEnd;
            StreamWriter writeLine = ReportWriter.GetWriter();
            writeLine.WriteLine(loopStr);
            boundStr = string.Empty;
            if (outer)
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114225), ref boundStr);
            }
            else
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114218), ref boundStr);
            }
            senseStr = string.Empty;
            if (boundSense)
            {
                senseStr = StringLookup.GetString(1484106403);
            }
            else
            {
                senseStr = StringLookup.GetString(1484106151);
            }
            string strg = string.Format(StringLookup.GetString(1484111935), loopId, senseStr);
            boundStr += strg;
            writeLine.WriteLine(boundStr);
        }

        /// <summary>
        /// Writes the curves through the two-argument WriteOrientedEdge, so each edge and the bound
        /// carry the true sense string.
        /// </summary>
        private void WriteEdgeLoop(List<StepCurve> list, bool outer, ref int boundId)
        {
            List<int> edgeIds = new List<int>();
            foreach (StepCurve crv in list)
            {
                int edgeId = 0;
                this.WriteOrientedEdge(crv, ref edgeId);
                edgeIds.Add(edgeId);
            }
            string loopStr = string.Empty;
            int loopId = ReportWriter.NewEntity(StringLookup.GetString(1484114181), ref loopStr);
            string idList = string.Empty;
            StepTextParser.FormatIdList(edgeIds, ref idList);
            loopStr += idList;
            loopStr += StepTextParser.RecordEnd;
            StreamWriter writeLine = ReportWriter.GetWriter();
            writeLine.WriteLine(loopStr);
            string boundStr = string.Empty;
            if (outer)
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114225), ref boundStr);
            }
            else
            {
                boundId = ReportWriter.NewEntity(StringLookup.GetString(1484114218), ref boundStr);
            }
            string strg = string.Format(StringLookup.GetString(1484111935), loopId, StringLookup.GetString(1484106403));
            boundStr += strg;
            writeLine.WriteLine(boundStr);
        }

        /// <summary>
        /// Writes the curve's edge with its own edgeSense, then an oriented-edge record that refers
        /// to it with the given sense.
        /// </summary>
        private void WriteOrientedEdge(StepCurve crv, ref int edgeId, bool sense)
        {
            int curveId = crv.WriteEdge(crv.edgeSense);
            string senseStr = string.Empty;
            if (sense)
            {
                senseStr = StringLookup.GetString(1484106403);
            }
            else
            {
                senseStr = StringLookup.GetString(1484106151);
            }
            string edgeStr = string.Empty;
            edgeId = ReportWriter.NewEntity(StringLookup.GetString(1484114429), ref edgeStr);
            string strg = string.Format(StringLookup.GetString(1484111935), curveId, senseStr);
            edgeStr += strg;
            ReportWriter.GetWriter().WriteLine(edgeStr);
        }

        /// <summary>
        /// Like the three-argument form, but WriteEdge is called without a sense argument and the
        /// oriented edge always uses the true sense string.
        /// </summary>
        private void WriteOrientedEdge(StepCurve crv, ref int edgeId)
        {
            int curveId = crv.WriteEdge();
            string senseStr = StringLookup.GetString(1484106403);
            string edgeStr = string.Empty;
            edgeId = ReportWriter.NewEntity(StringLookup.GetString(1484114429), ref edgeStr);
            string strg = string.Format(StringLookup.GetString(1484111935), curveId, senseStr);
            edgeStr += strg;
            ReportWriter.GetWriter().WriteLine(edgeStr);
        }
        #endregion
    }
    #endregion
}
