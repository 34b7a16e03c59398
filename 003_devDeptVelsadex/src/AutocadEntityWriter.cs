/*
 * Translates in-memory entities into drawing-database entities that Teigha writes out to DWG/DXF.
 * DispatchEntity is the only entry point that checks the entity's layer; it picks one writer by
 * runtime type. Most writers build a Teigha entity at the origin or in the entity's flattened
 * plane, append it to the current space, move it into place with the plane matrix and copy the
 * shared properties. Composite curves, FEM meshes, solids and solid portions are broken into
 * simpler entities that go back through the dispatcher or the mesh and surface writers. Hatch
 * regions use the 2D curve converters at the end, and external-reference block definitions are
 * written to their own file by a temporary translator, with names renamed before the write and
 * renamed back afterwards.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using devDept.Geometry;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using Attribute = devDept.Velsadex.Entities.Attribute;
using Bitmap = System.Drawing.Bitmap;
using WriteContext = devDept.Velsadex.Translators.WriteAutodesk.WriteContext;
using blockExportType = devDept.Velsadex.Translators.WriteAutodesk.blockExportType;
using versionType = devDept.Velsadex.Translators.WriteAutodesk.versionType;
using Point3d = Teigha.Geometry.Point3d;
using Vector3d = Teigha.Geometry.Vector3d;
using Matrix3d = Teigha.Geometry.Matrix3d;
using Scale3d = Teigha.Geometry.Scale3d;
using CoordinateSystem3d = Teigha.Geometry.CoordinateSystem3d;
using DBPoint = Teigha.DatabaseServices.DBPoint;
using ObjectId = Teigha.DatabaseServices.ObjectId;
using OpenMode = Teigha.DatabaseServices.OpenMode;
using Poly3dType = Teigha.DatabaseServices.Poly3dType;
using DBDictionary = Teigha.DatabaseServices.DBDictionary;
using RasterImageDef = Teigha.DatabaseServices.RasterImageDef;
using RasterImage = Teigha.DatabaseServices.RasterImage;
using ImageDisplayOptions = Teigha.DatabaseServices.ImageDisplayOptions;
using BlockTable = Teigha.DatabaseServices.BlockTable;
using BlockTableRecord = Teigha.DatabaseServices.BlockTableRecord;
using HatchPatternType = Teigha.DatabaseServices.HatchPatternType;
using HatchStyle = Teigha.DatabaseServices.HatchStyle;
using HatchLoop = Teigha.DatabaseServices.HatchLoop;
using HatchLoopTypes = Teigha.DatabaseServices.HatchLoopTypes;
using BulgeVertex = Teigha.DatabaseServices.BulgeVertex;
using GIRasterImageDesc = Teigha.GraphicsInterface.GIRasterImageDesc;
using Units = Teigha.GraphicsInterface.Units;

	/// <summary>
	/// Stateless collection of static writers; all per-export state is reached through the
	/// WriteContext passed to each method.
	/// </summary>
	internal sealed class AutocadEntityWriter {
		/// <summary>Save entities to autodesk dwg and dxf</summary>
        internal static void DispatchEntity( Entity e, WriteContext translator, BackgroundWorker backgroundWorker, DoWorkEventArgs doWorkEventArgs )
		{
			// Entities whose layer maps to a negative index are dropped here, before any writer
			// runs; recursive calls through this method repeat the check for each generated piece.
			if( translator.LayerIndexMap()[ e.LayerIndex ] < 0 ) return;

			// The first matching type test wins, so any type that is also an instance of a type
			// tested further down must stay above it. HatchRegion is above Region, FemMesh above
			// Mesh and EllipticalArc above Ellipse; an unmatched type writes nothing.
			if (e is Xline) WriteXline((Xline)e, translator);
			else if (e is Point) WritePoint((Point)e, translator);
			else if (e is Line) WriteLine((Line)e, translator);
			else if (e is Arc) WriteArc((Arc)e, translator);
			else if (e is Circle) WriteCircle((Circle)e, translator);
			else if (e is EllipticalArc) WriteEllipticalArc((EllipticalArc)e, translator);
			else if (e is Ellipse) WriteEllipse((Ellipse)e, translator);
			else if (e is AngularDim) WriteAngularDim((AngularDim)e, translator);
			else if (e is Attribute) WriteAttribute((Attribute)e, translator);
			else if (e is Bar) WriteBar((Bar)e, translator);
			else if (e is BlockReference) WriteBlockReference((BlockReference)e, translator);
			else if (e is CompositeCurve) WriteCompositeCurve((CompositeCurve)e, translator, backgroundWorker, doWorkEventArgs);
			else if (e is DiametricDim) WriteDiametricDim((DiametricDim)e, translator);
			else if (e is Joint) WriteJoint((Joint)e, translator);
			else if (e is LinearDim) WriteLinearDim((LinearDim)e, translator);
			else if (e is OrdinateDim) WriteOrdinateDim((OrdinateDim)e, translator);
			else if (e is Leader) WriteLeader((Leader)e, translator);
			else if (e is LinearPath) WriteLinearPath((LinearPath)e, translator);
			else if (e is MultilineText) WriteMultilineText((MultilineText)e, translator);
			else if (e is Picture) WritePicture((Picture)e, translator);
			else if (e is PointCloud) WritePointCloud((PointCloud)e, translator);
			else if (e is Quad) WriteQuad((Quad)e, translator);
			else if (e is RadialDim) WriteRadialDim((RadialDim)e, translator);
			else if (e is HatchRegion) WriteHatchRegion((HatchRegion)e, translator);
			else if (e is Region) WriteRegion((Region)e, translator);
			else if (e is Text) WriteText((Text)e, translator);
			else if (e is Triangle) WriteTriangle((Triangle)e, translator);
			else if (e is FemMesh) WriteFemMesh((FemMesh)e, translator, backgroundWorker, doWorkEventArgs);
			else if (e is Mesh) WriteMesh((Mesh)e, translator);
			else if (e is Curve) WriteSpline((Curve)e, translator);
			else if (e is Solid) WriteSolid((Solid)e, translator);
			else if (e is Solid3D) WriteSolid3D((Solid3D)e, translator, backgroundWorker, doWorkEventArgs);
			else if (e is Surface) WriteSurface((Surface)e, translator, backgroundWorker, doWorkEventArgs);
		}

        /// <summary>
        /// Writes each portion of the solid as a separate triangle mesh.
        /// </summary>
        public static void WriteSolid(Solid e, WriteContext translator)
		{
			for (int i=0; i<e.Portions.Count; i++)
			{
				Solid.Portion trg=e.Portions[i];
				// The portion takes the solid's attributes (layer, color and so on), so every
				// written mesh looks like its parent.
				trg.CopyAttributes(e);
				// The array returned by PackVertices is kept in tmp and assigned back to Vertices
				// after the mesh is written, so the portion ends up holding tmp again.
				Point3D[] tmp=trg.PackVertices();
				WriteMesh((Mesh)trg, translator);
                trg.Vertices = tmp;
			}
		}

        public static void WritePoint(Point e, WriteContext translator)
        {
            // Vertices[0] is the only coordinate used; a point with no vertices would throw here.
            using( var tmp = new DBPoint(new Point3d(e.Vertices[0].ToArray())) ) {
                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        public static void WriteLine( Line e, WriteContext translator )
        {
            // Only the first two vertices are read; any further ones are ignored.
            using( var tmp = new Teigha.DatabaseServices.Line(new Point3d(e.Vertices[ 0].ToArray()), new Point3d(e.Vertices[ 1].ToArray())) ) {
                translator.CurrentSpace().AppendEntity(tmp);
                DimensionStyler.CopyProperties(e, tmp, translator);
            }
        }

        public static void WriteXline( Xline e, WriteContext translator )
        {
            using( var tmp = new Teigha.DatabaseServices.Xline() ) {

                // The first vertex is the infinite line's base point, and Direction becomes its
                // unit direction vector.
                tmp.BasePoint = new Point3d( e.Vertices[ 0].ToArray() );
                tmp.UnitDir = new Vector3d( e.Direction.ToArray() );

                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties(e, tmp, translator);
            }
        }

        public static void WriteArc(Arc e, WriteContext translator)
        {
            // An arc whose span is above 359.999999 degrees is written as a full circle, with the
            // arc's attributes, through WriteCircle.
            if (e.AngleInDegrees > 359.999999) {
                Circle cir = new Circle(e.Plane, e.Center, e.Radius);
                cir.CopyAttributes(e);
                WriteCircle(cir, translator);
                return;
            }

            // The arc is built around the origin using the domain's start and end parameters as
            // angles, then moved onto the arc's plane by the plane matrix.
            using( var tmp = new Teigha.DatabaseServices.Arc( Teigha.Geometry.Point3d.Origin, e.Radius, e.Domain.t0, e.Domain.t1 ) ) {
                tmp.TransformBy( new Matrix3d( DimensionStyler.PlaneMatrix( e ) ) );

                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        public static void WriteCircle(Circle e, WriteContext translator)
        {
            // The circle is built at the origin with a +Z normal; the plane matrix then supplies
            // the real center and orientation.
            using( var tmp = new Teigha.DatabaseServices.Circle( Teigha.Geometry.Point3d.Origin, new Vector3d(0, 0, 1), e.Radius ) ) {

                tmp.TransformBy( new Matrix3d( DimensionStyler.PlaneMatrix( e ) ) );

                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        /// <summary>
        /// Writes an elliptical arc as an ellipse entity limited by start and end parameters that
        /// have been normalized to the range the output expects.
        /// </summary>
        public static void WriteEllipticalArc(EllipticalArc e, WriteContext translator)
		{
            double sv0, ev0;
            Vector3d major;
            double ratio;
            double rot;

            // When RadiusY is the larger radius, the major axis becomes +Y and rot is -π/2, so the
            // angles below are shifted to measure from that axis.
            ComputeEllipseFrame( e, out major, out ratio, out rot );

			// Converts the shifted start and end angles into ellipse parameters sv0 and ev0.
			EllipticalArc.GetIntervalOfAngles( e.RadiusX, e.RadiusY, e.Domain.t0 + rot, e.Domain.t1 + rot, out sv0, out ev0 );

			# region Handling reverse acad direction
			// Brings the start into [0, 2π] while keeping the span. Example: sv0 = -π/2, ev0 = π/2
			// becomes sv0 = 3π/2, ev0 = 5π/2.
			if (sv0 < 0)	{ sv0 += 2 * System.Math.PI; ev0 += 2 * System.Math.PI; }
			if (sv0 > 2*System.Math.PI)	{ sv0 -= 2 * System.Math.PI; ev0 -= 2 * System.Math.PI; }
			# endregion

			// A span over 2π, or a negative or near-zero one (under 0.001), is turned into a full
			// turn from sv0.
			if (ev0 - sv0 > 2*System.Math.PI || ev0 - sv0 < 0.001) ev0 = sv0 + 2*Math.PI;			

			// The ellipse is appended first and only then transformed by the plane matrix; the
			// major vector and ratio come from ComputeEllipseFrame.
			using ( var tmp = new Teigha.DatabaseServices.Ellipse( Teigha.Geometry.Point3d.Origin, new Vector3d(0, 0, 1), major, ratio, sv0, ev0 ) ) {
                translator.CurrentSpace().AppendEntity( tmp );
                tmp.TransformBy( new Matrix3d( DimensionStyler.PlaneMatrix( e ) ) );
                DimensionStyler.CopyProperties( e, tmp, translator );
			}
        }

        public static void WriteEllipse(Ellipse e, WriteContext translator)
        {
            Vector3d major;
            double ratio;
            double rot;

            // Only major and ratio are needed here; rot matters only for the elliptical arc's
            // angles.
            ComputeEllipseFrame( e, out major, out ratio, out rot );

            // Parameters 0 to 2π give a closed ellipse.
            using( var tmp = new Teigha.DatabaseServices.Ellipse( Teigha.Geometry.Point3d.Origin, new Vector3d( 0, 0, 1 ), major, ratio, 0, Math.PI * 2 ) ) {
                translator.CurrentSpace().AppendEntity( tmp );
                tmp.TransformBy( new Matrix3d( DimensionStyler.PlaneMatrix( e ) ) );
                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        /// <summary>
        /// Converts the X/Y radii into the major-axis-vector and ratio form, where the given vector
        /// must be the longer axis.
        /// </summary>
        public static void ComputeEllipseFrame( Ellipse e, out Vector3d major, out double ratio, out double rot )
        {
            // ACAD Ellipse: The first vector is the major axis

            rot = 0;
            // Equal radii take this branch: major lies along +X and the ratio is 1.
            if( e.RadiusX >= e.RadiusY ) {
                major = new Vector3d( e.RadiusX, 0, 0 );
                ratio = e.RadiusY / e.RadiusX;
            }
            else {
                // Example: RadiusX = 2 and RadiusY = 5 give major (0,5,0), ratio 0.4 and rot -π/2,
                // the quarter turn between the entity's X axis and the major axis.
                major = new Vector3d( 0, e.RadiusY, 0 );
                ratio = e.RadiusX / e.RadiusY;
                rot = -Math.PI / 2;
            }
        }

        /// <summary>
        /// Writes a three-point angular dimension whose points are expressed in the dimension's own
        /// plane, with the vertex at the origin.
        /// </summary>
        public static void WriteAngularDim(AngularDim e, WriteContext translator)
		{
            using ( var tmp = new Teigha.DatabaseServices.Point3AngularDimension() ) {
                // Database defaults are set before appending so that the dimension starts with the
                // database's current style and settings.
                tmp.SetDatabaseDefaults( translator.Database() );
                translator.CurrentSpace().AppendEntity( tmp );
                // The IEntity cast makes overload resolution pick the IEntity-typed overload, so
                // general properties are copied before the geometry; the call with the typed
                // dimension at the end runs after it.
                DimensionStyler.CopyProperties( (IEntity)e, tmp, translator );

                Point3D ext1, ext2, arcMid, textMid;
                ComputeAngularDimPoints( e, out ext1, out ext2, out arcMid, out textMid );

                // The center is at the origin because every point from ComputeAngularDimPoints is
                // already rotated into the dimension's XY frame; Z is dropped for the same reason.
                tmp.CenterPoint = new Point3d();
                tmp.XLine1Point = new Teigha.Geometry.Point3d( ext1.X, ext1.Y, 0 );
                tmp.XLine2Point = new Teigha.Geometry.Point3d( ext2.X, ext2.Y, 0 );
                tmp.ArcPoint = new Teigha.Geometry.Point3d( arcMid.X, arcMid.Y, 0 ); 
                tmp.TextPosition = new Teigha.Geometry.Point3d( textMid.X, textMid.Y, 0 );
                tmp.DimensionText = e.TextOverride;

                tmp.Dimexo = e.ExtLineOffset;
                tmp.Dimexe = e.ExtLineExt;

                // Arrowheads are set before the final property copy.
                DimensionStyler.SetArrowheads( tmp, e.LeftArrowhead, e.RightArrowhead );

                DimensionStyler.CopyProperties( e, tmp, translator ); 
            }
        }

        /// <summary>
        /// Computes the angular dimension's defining points in the dimension plane's local XY
        /// coordinates.
        /// </summary>
        private static void ComputeAngularDimPoints( AngularDim e, out Point3D ext1, out Point3D ext2, out Point3D arcMid, out Point3D textMid )
		{
			// Regen fills Vertices, which the text position below reads; without it an entity that
			// was never regenerated would throw.
			if (e.Vertices == null) e.Regen(new RegenParams(0,null));            

            Transformation flat = new Transformation();
            // flat maps the dimension plane onto world XY, so its points become 2D coordinates
            // around the origin.
            flat.Rotation( e.Plane, Plane.XY );

            ext1 = flat * e.ExtLine1;
            ext2 = flat * e.ExtLine2;
            // A temporary arc on XY with the same radius and angles gives a point in the middle of
            // the dimension arc.
            var arc = new Arc( Plane.XY, Point3D.Origin, e.Radius, e.StartAngle, e.EndAngle );
            arcMid = arc.MidPoint;
            textMid = flat * e.Vertices[ 4 ];
        }

        /// <summary>
        /// Writes an attribute as an attribute definition placed at the origin and then moved by
        /// the entity's plane matrix.
        /// </summary>
        public static void WriteAttribute(Attribute e, WriteContext translator)
        {
            using ( Teigha.DatabaseServices.AttributeDefinition tmp = new Teigha.DatabaseServices.AttributeDefinition() ) {

                translator.CurrentSpace().AppendEntity( tmp );
                // Position is set to the origin before TransformBy, so the plane matrix alone
                // places the text.
                tmp.Position = Teigha.Geometry.Point3d.Origin;
                tmp.Tag = e.Tag;
                tmp.TextString = e.Value;
                tmp.Prompt = e.Prompt;
                tmp.Height = e.Height;
                tmp.Invisible = e.Invisible;
                tmp.Constant = e.Constant;
                tmp.Verifiable = e.Verify;
                tmp.Preset = e.Preset;
                tmp.IsMirroredInX = e.Backward;
                tmp.IsMirroredInY = e.UpsideDown;
                // A width factor of -1 falls back to the text style's width factor; see
                // GetWidthFactor.
                tmp.WidthFactor = GetWidthFactor( e.WidthFactor, e.Style, translator.TextStyles() );
                tmp.Justify = WriteAutodesk.ToAttachmentPoint( e.Alignment );

                // The transform is applied after justification and mirroring are set.
                tmp.TransformBy( new Matrix3d( DimensionStyler.PlaneMatrix( e ) ) );
                DimensionStyler.CopyProperties( e, tmp, translator );

                // A null or empty Style uses the default style key from the resource table;
                // TextStyleIds must contain the chosen key or the indexer throws.
                tmp.TextStyleId = translator.TextStyleIds[ string.IsNullOrEmpty( e.Style ) ? ResourceStrings.GetString( 417744411 ) : e.Style ];
            }    
        }

        /// <summary>
        /// Bars, joints, regions and meshes all go through the shared triangle writer with their
        /// own vertices and triangle list.
        /// </summary>
        public static void WriteBar(Bar e, WriteContext translator)
        {
            WriteAutodesk.WriteTriangles( e, e.Vertices, e.Triangles, translator );
        }

        /// <summary>
        /// Writes a block reference, passing scale through ScaleFactors and position and rotation
        /// through a scale-free transform.
        /// </summary>
        public static void WriteBlockReference(BlockReference e, WriteContext translator)
        {
            // The transformation is cloned because its columns are divided below and the entity's
            // own matrix must stay unchanged.
            var basicTrans = (Transformation)e.Transformation.Clone();

            // The full transformation from the block hierarchy is used only to place the attribute
            // references.
            var full = e.GetFullTransformation<Block>( translator.Blocks() );
            double scx = e.ScaleFactorX, scy = e.ScaleFactorY, scz = e.ScaleFactorZ;


            // The block is looked up by its trimmed name, while the export-mode lookup below uses
            // the untrimmed name.
            var blockId = WriteAutodesk.GetBlockId( translator.Database(), e.BlockName.Trim() );

            using( var tmp = new Teigha.DatabaseServices.BlockReference( Teigha.Geometry.Point3d.Origin, blockId ) ) {
                // The reference is appended before its scale, transform and attributes are set;
                // the attribute references below are added to this appended object.
                translator.CurrentSpace().AppendEntity( tmp );

                tmp.ScaleFactors = new Scale3d( scx, scy, scz );

                // invert scale
                basicTrans[0, 0] /= scx; basicTrans[1, 0] /= scx; basicTrans[2, 0] /= scx;
                // Dividing column j by its scale factor leaves unit-length axes. Example: with scx
                // = 2, a first column of (2,0,0) becomes (1,0,0); the factor 2 is carried by
                // ScaleFactors instead. A zero scale factor would divide by zero here.
                basicTrans[0, 1] /= scy; basicTrans[1, 1] /= scy; basicTrans[2, 1] /= scy;
                basicTrans[0, 2] /= scz; basicTrans[1, 2] /= scz; basicTrans[2, 2] /= scz;

                var mat = new Matrix3d( basicTrans.MatrixAsVectorByRow );
                // Once scale is removed, the matrix must be orthogonal with uniform scale; a shear
                // or other non-orthogonal part raises an exception instead of being written.
                if( !mat.IsScaledOrtho() ) {
                    throw new VelsadexException(ResourceStrings.GetString( 417742941 ));
                }

                tmp.TransformBy( mat );

                // Attribute references need the full transform and the raw scales, since their
                // height and width factor are rescaled individually.
                AttributeReferencesExport( e, translator, tmp, full, scx, scy, scz );

                DimensionStyler.CopyProperties( e, tmp, translator );

                // if it is an xref, we have to set the blocktablerecord after the
                // initial saving.
                var blk = translator.Blocks()[ e.BlockName ];
                // For blocks exported in a non-normal mode, the reference is pointed at the block
                // table record kept by the translator for that name.
                if( blk is BlockEx && ( (BlockEx)blk ).ExportMode != blockExportType.Normal )
                    tmp.BlockTableRecord = translator.BlockRecords()[ e.BlockName ].ObjectId;
            }
        }

        /// <summary>
        /// Adds one attribute reference per attribute on the reference; the loop does nothing when
        /// there are none.
        /// </summary>
        private static void AttributeReferencesExport( BlockReference e, WriteContext translator, Teigha.DatabaseServices.BlockReference bl, Transformation full, double scx, double scy, double scz )
        {
            if( e.Attributes.Count > 0 ) {
                foreach( KeyValuePair<string, devDept.Velsadex.AttributeReference> kp in e.Attributes ) {
                    devDept.Velsadex.AttributeReference attEnt = kp.Value;
                    using( var tmp = new Teigha.DatabaseServices.AttributeReference() ) {
                        tmp.SetDatabaseDefaults( translator.Database() );
                        bl.AttributeCollection.AppendAttribute( tmp );
                        var tag = kp.Key;
                        // When the dictionary key contains the marker string, only the part before
                        // its first occurrence is used as the tag.
                        if( tag.Contains( ResourceStrings.GetString( 417744689 ) ) )
                            tag = tag.Substring( 0, tag.IndexOf( ResourceStrings.GetString( 417744689 ) ) );

                        tmp.Tag = tag;
                        tmp.TextString = attEnt.Value;
                        // Height follows the Y scale of the reference, because the Y scale is
                        // stripped from the transform below.
                        tmp.Height = attEnt.Height * scy;
                        tmp.Invisible = attEnt.Invisible;
                        tmp.IsMirroredInX = attEnt.Backward;
                        tmp.IsMirroredInY = attEnt.UpsideDown;
                        var wf = GetWidthFactor( attEnt.WidthFactor, attEnt.Style, translator.TextStyles() );

                        // The X/Y scale ratio goes into the width factor. Example: width factor 1,
                        // scx = 2 and scy = 1 give 2, so text keeps the horizontal stretch that
                        // the scale-free matrix no longer carries.
                        tmp.WidthFactor = wf * scx / scy;
                        tmp.Justify = WriteAutodesk.ToAttachmentPoint( attEnt.Alignment );


                        Plane plane = attEnt.Plane;
                        // Frame built from the attribute's own plane: origin plus its three axes.
                        Transformation attadj = new Transformation( plane.Origin, plane.AxisX, plane.AxisY, plane.AxisZ );

                        // Composing with the full block transform places the attribute frame in
                        // world coordinates.
                        attadj = full * attadj;

                        // Same column division as in WriteBlockReference, so the matrix holds no
                        // scale; scale is already in Height and WidthFactor.
                        attadj[ 0, 0 ] /= scx; attadj[ 1, 0 ] /= scx; attadj[ 2, 0 ] /= scx;
                        attadj[ 0, 1 ] /= scy; attadj[ 1, 1 ] /= scy; attadj[ 2, 1 ] /= scy;
                        attadj[ 0, 2 ] /= scz; attadj[ 1, 2 ] /= scz; attadj[ 2, 2 ] /= scz;

                        tmp.TransformBy( new Matrix3d( attadj.MatrixAsVectorByRow ) );
                        DimensionStyler.CopyProperties( attEnt, tmp, translator );
                        // The text style is set last, with the default key used for a null or
                        // empty style.
                        tmp.TextStyleId = translator.TextStyleIds[ string.IsNullOrEmpty( attEnt.Style ) ?
                                                             ResourceStrings.GetString( 417744411 ) : attEnt.Style ];
                    }
                }
            }
        }

		/// <summary>
		/// Resolves the -1 sentinel: -1 takes the width factor of the named style, or of the
		/// default style when the name is null; any other value is returned unchanged. The style
		/// key must exist in the dictionary.
		/// </summary>
		private static double GetWidthFactor(double widthFactor, string style, IDictionary<string, TextStyle> styleDictionary)
		{
			if (widthFactor == -1) return (style == null ? styleDictionary[ResourceStrings.GetString( 417744411 )].WidthFactor : styleDictionary[style].WidthFactor);
			else return widthFactor;
		}

        /// <summary>
        /// Writes a composite curve as one lightweight polyline when it is planar and built only
        /// from lines and arcs; otherwise each sub-curve is written on its own.
        /// </summary>
        public static void WriteCompositeCurve( CompositeCurve e, WriteContext translator, BackgroundWorker backgroundWorker, DoWorkEventArgs doWorkEventArgs )
        {
            // check if the composite curve is a planar polygon
			double tol = 1e-9;
			// The planarity tolerance scales with the bounding box. Example: a box diagonal of
			// 1000 gives 1e-6; with no box it stays at 1e-9.
			if (e.BoxMin!=null)tol*=e.BoxSize.Diagonal;
			Plane plane;
            bool isPlanar = e.IsPlanar( tol, out plane );
            // A composite holding exactly one curve never takes the polyline path; otherwise
            // noNurbs stays true only while every sub-curve is a Line or an Arc.
            bool noNurbs = e.CurveList.Count != 1;
            if( noNurbs ) {
                foreach( var item in e.CurveList ) {
                    if( !( item is Line ) && !( item is Arc ) ) {
                        noNurbs = false;
                        break;
                    }
                }
            }
            // Both conditions are needed: a lightweight polyline is 2D in one plane and only
            // stores straight segments or circular bulges.
            if (isPlanar && noNurbs)
            {
                Transformation trans = new Transformation();
                trans.Rotation( plane, Plane.XY );
                // Capacity is the number of curves plus one, one vertex per segment end.
                using( var polyline = new Teigha.DatabaseServices.Polyline( e.CurveList.Count + 1 ) ) {
                    translator.CurrentSpace().AppendEntity( polyline );
                    // Vertex 0 is the first curve's start point, rotated into XY; Z is dropped.
                    var pt = trans * e.CurveList[ 0 ].StartPoint;
                    polyline.AddVertexAt( 0, new Teigha.Geometry.Point2d( pt[ 0 ], pt[ 1 ] ), 0, 0, 0 );

                    // Vertex j is the end point of curve j-1, so consecutive curves are assumed to
                    // join end to start.
                    for( int j = 1; j < e.CurveList.Count + 1; j++ ) {
                        ICurve item = e.CurveList[ j - 1 ];
                        var pt2 = trans * item.EndPoint;
                        polyline.AddVertexAt( j, new Teigha.Geometry.Point2d( pt2[ 0 ], pt2[ 1 ] ), 0, 0, 0 );
                    }

                    // Segment i runs from vertex i to vertex i+1, so each arc's bulge goes on the
                    // vertex where it starts.
                    for( int i = 0; i < e.CurveList.Count; i++ ) {
                        var entity = (Entity)e.CurveList[ i ];
                        if( entity is Arc ) {
                            var arc = (Arc)entity;
                            // Bulge is the tangent of a quarter of the included angle. Example: a
                            // semicircle (π) gives tan(π/4) = 1, and a quarter circle gives about
                            // 0.414.
                            var bulge = Math.Tan( arc.AngleInRadians / 4 );
                            // An arc whose normal does not match the polygon plane's normal runs
                            // the opposite way in that plane, so its bulge is negated.
                            if( Vector3D.AreCoincident( arc.Plane.AxisZ, plane.AxisZ ) ) polyline.SetBulgeAt( i, bulge );
                            else polyline.SetBulgeAt( i, -bulge );
                        }
                    }

                    // The polyline was built in XY; this frame, built from the plane's origin and
                    // axes, moves it back onto the curve's plane.
                    Transformation planeFlat = new Transformation( plane.Origin, plane.AxisX, plane.AxisY, plane.AxisZ );
                    planeFlat.Transpose();
                    polyline.TransformBy( new Matrix3d( planeFlat.MatrixAsVectorByColumn ) );
                    DimensionStyler.CopyProperties( e, polyline, translator );
                }
            }
            else
            {
                // Fallback: each sub-curve goes through DispatchEntity, so nested composites
                // recurse and each piece gets its own layer check.
                foreach (ICurve item in e.CurveList)
                {
                    Entity curw = (Entity)item;

                    // Sub-curves take the composite's attributes before dispatch, so they are
                    // written with its layer and color.
                    curw.CopyAttributes(e);

                    DispatchEntity(curw, translator, backgroundWorker, doWorkEventArgs);
                }
            }
        }

        /// <summary>
        /// Writes a diametric dimension from two opposite chord points around the origin of the
        /// dimension's plane.
        /// </summary>
        public static void WriteDiametricDim(DiametricDim e, WriteContext translator)
		{
            using ( var tmp = new Teigha.DatabaseServices.DiametricDimension() ) {
                tmp.SetDatabaseDefaults( translator.Database() );
                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties( (IEntity)e, tmp, translator );

                Point3D textmid, chordPoint;
                // true makes ComputeRadialDimPoints halve Distance, so the chord point lies on the
                // circle rather than at diameter length.
                ComputeRadialDimPoints( e, true, out chordPoint, out textmid );

                tmp.ChordPoint = new Teigha.Geometry.Point3d( chordPoint.X, chordPoint.Y, 0 );
                // The far chord point is the chord point mirrored through the center, which sits
                // at the origin.
                tmp.FarChordPoint = new Teigha.Geometry.Point3d( -chordPoint.X, -chordPoint.Y, 0 );
                tmp.LeaderLength = 0;
                tmp.TextPosition = new Teigha.Geometry.Point3d( textmid.X, textmid.Y, 0 );
                tmp.Dimcen = e.CenterMarkSize;
                tmp.DimensionText = e.TextOverride;
                DimensionStyler.SetArrowheads( tmp, e.LeftArrowhead, e.RightArrowhead );
                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        public static void WriteJoint(Joint e, WriteContext translator)
        {
            WriteAutodesk.WriteTriangles( e, e.Vertices, e.Triangles, translator );
        }

        /// <summary>
        /// Writes a linear dimension as a rotated dimension with rotation 0, with all points in the
        /// dimension plane's local XY.
        /// </summary>
        public static void WriteLinearDim(LinearDim e, WriteContext translator)
		{
            using ( var tmp = new Teigha.DatabaseServices.RotatedDimension() ) {
                tmp.SetDatabaseDefaults( translator.Database() );
                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties( (IEntity)e, tmp, translator );

                // Zero rotation measures along the local X axis of the flattened plane.
                tmp.Rotation = 0;

                Point3D ext1, ext2, arcMid, textMid;
                ComputeLinearDimPoints( e, out ext1, out ext2, out arcMid, out textMid );


                tmp.XLine1Point = new Teigha.Geometry.Point3d( ext1.X, ext1.Y, 0 );
                tmp.XLine2Point = new Teigha.Geometry.Point3d( ext2.X, ext2.Y, 0 );
                tmp.DimLinePoint = new Teigha.Geometry.Point3d( arcMid.X, arcMid.Y, 0 );
                tmp.TextPosition = new Teigha.Geometry.Point3d( textMid.X, textMid.Y, 0 );
                tmp.DimensionText = e.TextOverride;

                tmp.Dimexo = e.ExtLineOffset;
                tmp.Dimexe = e.ExtLineExt;

                // The output stores suppression flags, the reverse of the entity's show flags.
                tmp.Dimse1 = !e.ShowExtLine1;
                tmp.Dimse2 = !e.ShowExtLine2;

                DimensionStyler.SetArrowheads( tmp, e.LeftArrowhead, e.RightArrowhead );
                DimensionStyler.CopyProperties( e, tmp, translator );

                // Tolerance and limit settings and their upper and lower values are set after the
                // final property copy.
                tmp.Dimtol = DimensionStyler.GetDimtol( e );
                tmp.Dimlim = DimensionStyler.GetDimlim( e );
                tmp.Dimtp = e.UpperValue;
                tmp.Dimtm = e.LowerValue;
            }
        }

        /// <summary>
        /// Computes the linear dimension's points in the dimension plane's local XY coordinates.
        /// </summary>
        private static void ComputeLinearDimPoints(LinearDim e, out Point3D ext1, out Point3D ext2, out Point3D arcMid, out Point3D textMid)
		{
			if (e.Vertices == null) e.Regen(new RegenParams(0, null));

            // The first extension point is taken as the local origin, not transformed from
            // ExtLine1.
            ext1 = Point3D.Origin;

            Transformation flat = new Transformation();
            flat.Rotation( e.Plane, Plane.XY );

            ext2 = flat * e.ExtLine2;
            // Vertices[1] supplies the dimension-line point, which is why Vertices must be filled
            // by Regen first.
            arcMid = flat * e.Vertices[1];
            textMid = flat * e.DimLinePosition;
        }

        /// <summary>
        /// Writes an ordinate dimension from points rotated into its plane, plus a horizontal
        /// rotation that lines the plane's X axis up with the frame derived from its normal.
        /// </summary>
        public static void WriteOrdinateDim(OrdinateDim e, WriteContext translator)
        {
            using ( var tmp = new Teigha.DatabaseServices.OrdinateDimension() ) {
                tmp.SetDatabaseDefaults( translator.Database() );
                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties( (IEntity)e, tmp, translator );

                // The X-axis flag comes from IsVertical.
                tmp.UsingXAxis = e.IsVertical;

                Point3D origin, definingPoint, leaderEnd, textMid;
                ComputeOrdinateDimPoints( e, out origin, out definingPoint, out leaderEnd, out textMid );

                tmp.Origin = new Teigha.Geometry.Point3d( origin.X, origin.Y, 0 );
                tmp.DefiningPoint = new Teigha.Geometry.Point3d( definingPoint.X, definingPoint.Y, 0 );
                tmp.LeaderEndPoint = new Teigha.Geometry.Point3d( leaderEnd.X, leaderEnd.Y, 0 );
                tmp.TextPosition = new Teigha.Geometry.Point3d( textMid.X, textMid.Y, 0 );
                tmp.DimensionText = e.TextOverride;
                tmp.Dimexo = e.ExtLineOffset;

                Vector3D zAxis, xAxis;
                // Computes the X axis that the plane's normal implies under the object coordinate
                // system rule.
                Transformation.AutocadOCS( e.Plane.AxisZ, out zAxis, out xAxis );

                // HorizontalRotation is the unsigned angle between that derived X axis and the
                // plane's real X axis.
                double rotationZ = Vector3D.AngleBetween( new Plane( Point3D.Origin, zAxis, xAxis ).AxisX, e.Plane.AxisX );
                tmp.HorizontalRotation = rotationZ;

                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        private static void ComputeOrdinateDimPoints(OrdinateDim e, out Point3D origin, out Point3D definingPoint, out Point3D leaderEnd, out Point3D textMid)
        {
            // Regen with a plain 0 fills Vertices when they are missing, as for the other
            // dimensions.
            if (e.Vertices == null) e.Regen(0);

            Transformation flat = new Transformation();
            flat.Rotation( e.Plane, Plane.XY );

            origin = flat * e.Origin;
            leaderEnd = flat * e.LeaderEndPoint;
            definingPoint = flat * e.DefiningPoint;
            textMid = flat * e.DimLinePosition;
        }

        /// <summary>
        /// Writes a leader whose vertices are rotated into the plane's local XY and then moved back
        /// by the plane matrix.
        /// </summary>
        public static void WriteLeader(Leader e, WriteContext translator)
		{
            using ( var tmp = new Teigha.DatabaseServices.Leader() ) {
                tmp.SetDatabaseDefaults( translator.Database() );
                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties( e, tmp, translator );

                // The leader's vertices are read right after this, so they must exist.
                if( e.Vertices == null ) e.Regen( 0 );

                Transformation flat = new Transformation();
                flat.Rotation( e.Plane, Plane.XY );

                // Every vertex keeps its Z after the rotation; on a planar leader this is about
                // the same for all of them.
                foreach( var item in e.Vertices ) {
                    var mypoint = flat * item;
                    tmp.AppendVertex( new Teigha.Geometry.Point3d( mypoint.X, mypoint.Y, mypoint.Z ) );
                }

                ObjectId leaderArrowhead;
                // Setting Dimblk1s by name on the dimension style gives the ObjectId of that
                // arrowhead block; the previous Dimblk1 is saved first.
                using( var style = (Teigha.DatabaseServices.DimStyleTableRecord)tmp.DimensionStyle.GetObject( OpenMode.ForWrite ) ) {
                    var previousArrowhead = style.Dimblk1;
                    style.Dimblk1s = ReadAutodesk.ArrowheadTypeToName( e.Arrowhead );
                    leaderArrowhead = style.Dimblk1;
                    // Restoring Dimblk1 leaves the shared style as it was; only the ObjectId that
                    // was looked up is kept.
                    style.Dimblk1 = previousArrowhead;
                }

                // The arrowhead goes on the leader itself, not on the style.
                tmp.Dimldrblk = leaderArrowhead;
                // Scale and arrow size are set after the transform.
                tmp.TransformBy( new Matrix3d( DimensionStyler.PlaneMatrix( e ) ) );
                tmp.Dimscale = e.Scale;
                tmp.Dimasz = e.ArrowheadSize;
            }
        }

        /// <summary>
        /// Writes a planar linear path as a 2D polyline with normal and elevation; a non-planar one
        /// becomes a simple 3D polyline.
        /// </summary>
        public static void WriteLinearPath(LinearPath e, WriteContext translator)
        {
            Plane plane;
            // Absolute planarity tolerance of 1e-6, not scaled by size as in WriteCompositeCurve.
            if( e.IsPlanar( 1e-6, out plane ) ) {
                using( var polyline = new Teigha.DatabaseServices.Polyline( e.Vertices.Length ) ) {
                    translator.CurrentSpace().AppendEntity( polyline );
                    polyline.Normal = new Vector3d( plane.AxisZ.X, plane.AxisZ.Y, plane.AxisZ.Z );
                    // With the plane equation ax+by+cz+D = 0 and a unit normal, -D is the plane's
                    // signed distance from the origin along the normal, which is what elevation
                    // holds.
                    polyline.Elevation = -plane.Equation.D;
                    polyline.ConstantWidth = e.GlobalWidth;

                    // Each vertex is projected into a plane frame derived only from the normal, so
                    // the 2D coordinates match the polyline's normal.
                    var matPlane = ReadAutodesk.PlaneFromNormal( plane.AxisZ.ToArray() );
                    for( int i = 0; i < e.Vertices.Length; i++ ) {
                        var pt = new Teigha.Geometry.Point2d( matPlane.Project( e.Vertices[ i ] ).ToArray() );
                        polyline.AddVertexAt( i, pt, 0, 0, 0 );
                    }
                    DimensionStyler.CopyProperties( e, polyline, translator );
                }
            }
            else {
                // The 3D branch has no width; vertices are added one by one as 3D polyline
                // vertices.
                using( var polyline = new Teigha.DatabaseServices.Polyline3d() ) {
                    translator.CurrentSpace().AppendEntity( polyline );
                    polyline.PolyType = Poly3dType.SimplePoly;

                    for( int i = 0; i < e.Vertices.Length; i++ ) {
                        using( var node = new Teigha.DatabaseServices.PolylineVertex3d() ) {
                            node.Position = new Teigha.Geometry.Point3d( e.Vertices[ i ].ToArray() );
                            polyline.AppendVertex( node );
                        }
                    }
                    DimensionStyler.CopyProperties( e, polyline, translator );
                }
            }
        }

        /// <summary>
        /// Instance method that raises a library exception with a resource message whenever it is
        /// called.
        /// </summary>
        public Teigha.Geometry.Curve2d UnsupportedCurve2d(Transformation trans)
		{
			throw new VelsadexException(ResourceStrings.GetString( 417743286 ));
		}

        /// <summary>
        /// Writes multiline text with width-factor codes placed in its contents and a checked line
        /// spacing.
        /// </summary>
        public static void WriteMultilineText(MultilineText e, WriteContext translator)
		{
            using ( var tmp = new Teigha.DatabaseServices.MText() ) {
                translator.CurrentSpace().AppendEntity( tmp );

                // The style's width factor is the default, so codes are inserted only where a line
                // differs from it.
                tmp.Contents = WorkContents( e.TextString, e.WidthFactors, translator.GetTextStyle( e.Style ).WidthFactor );

                // Line spacing relative to height, times 3/5. Example: height 10 and spacing 16.67
                // give about 1.0; spacing 5 gives 0.3.
                double distOnThirties = e.LineSpaceDistance / e.Height * 3.0 / 5.0;

                // Ratios outside 0.25 to 4.00 raise an exception instead of being clamped.
                if( distOnThirties < 0.25 || distOnThirties > 4.00 )
                    throw new VelsadexException( ResourceStrings.GetString( 417743275 ) );

                tmp.TextHeight = e.Height;
                tmp.LineSpaceDistance = e.LineSpaceDistance;
                tmp.Width = e.Width;
                tmp.Location = Teigha.Geometry.Point3d.Origin;

                tmp.TransformBy( new Matrix3d( DimensionStyler.PlaneMatrix( e ) ) );

                DimensionStyler.CopyProperties( e, tmp, translator );

                // Style key falls back to the default name for a null or empty Style; attachment
                // is set after the transform.
                tmp.TextStyleId = translator.TextStyleIds[ string.IsNullOrEmpty( e.Style ) ? ResourceStrings.GetString( 417744411 ) : e.Style ];
                tmp.Attachment = WriteAutodesk.ToAttachmentPoint( e.Alignment );
            }
        }

        /// <summary>
        /// Rewrites the text so each line can carry its own width factor: a code is inserted at the
        /// start or after a newline wherever the factor changes, and each platform newline is
        /// replaced by a resource string.
        /// </summary>
        private static string WorkContents( string text, double[] widthFactors, double defaultWidthFactor )
		{            
            // newline
            string newline = System.Environment.NewLine;            

			// that is the default width factor,that is set to the multiline text
			double currentWidthFactor = defaultWidthFactor;

			// first check if the multiline text begins with a predefined width factor
            if (widthFactors!=null && widthFactors[0] != -1 && widthFactors[0] != defaultWidthFactor)
			{
				// widthFactors[0] applies to the first line; -1 or a value equal to the default
				// inserts no code.
				currentWidthFactor = widthFactors[0];
                text = ResourceStrings.GetString( 417743126 ) + widthFactors[ 0 ] + ResourceStrings.GetString( 417743135 ) + text;
			}

			// index points at the factor for the line after the newline being processed: the line
			// after the first newline uses widthFactors[1].
			int index = 1;
            while (true)
			{
				// get index, at which the first new line begins
				int checklNewLineIndex = text.IndexOf(newline);

				//check, if there is no newline left
                if (checklNewLineIndex < 0) break;

				// get the string that is before the \n and the string thats after \n
                string beforePart = text.Substring( 0, checklNewLineIndex );
                string afterPart = text.Substring( checklNewLineIndex + newline.Length, text.Length - checklNewLineIndex - newline.Length );

				// Lines past the end of widthFactors, or all lines when it is null, keep the
				// current factor and get no code.
				if (widthFactors != null && widthFactors.Length > index)
				{
					// now check, if the width factor after the \n is equal to the previous width factor 
					double currentWFactor;
                    // -1 for a line means the default factor.
                    if( widthFactors[ index ] != -1 )
                        currentWFactor = widthFactors[ index ];
                    else
                        currentWFactor = defaultWidthFactor;

					if (currentWFactor != currentWidthFactor)
					{
						currentWidthFactor = currentWFactor;

                        afterPart = ResourceStrings.GetString( 417743126 ) + currentWFactor + ResourceStrings.GetString( 417743135 ) + afterPart;
					}

				}

                index += 1;

                // The newline is replaced, which also ends the loop once none remain.
                text = beforePart + ResourceStrings.GetString( 417744657 ) + afterPart;

			}

			return text;
		}

        /// <summary>
        /// Writes a picture as a raster image that refers to a temporary image file plus an image
        /// definition registered in the image dictionary.
        /// </summary>
        public static void WritePicture(Picture e, WriteContext translator)
		{
			// save the image as a temp file
			string tempPicturePath = string.Concat( translator.TempFolder(), translator.pictureCounter++, ResourceStrings.GetString( 417743111 ) );
			// The temp file name holds the translator's picture counter, which increases on each
			// call, so each picture in an export gets its own file.
			try
			{
				// A Bitmap is saved directly; any other image is first copied into a new Bitmap
				// and that copy is disposed after saving.
				if (e.Image is Bitmap)
					( (Bitmap) e.Image ).Save( tempPicturePath );
				else
				{
					Bitmap myBitmap = new Bitmap(e.Image);
					myBitmap.Save( tempPicturePath );
					myBitmap.Dispose();
				}
			
			}
			catch (Exception)
			{
			}
           
			// The image definition is stored in the database's image dictionary under the temp
			// file name, and the image entity refers to it by the returned ObjectId.
			using ( var dict = (DBDictionary)translator.ImageDictionaryId().GetObject( OpenMode.ForWrite ) ) {
                using ( var imgDef = new RasterImageDef() ) {
                    var fileName = Path.GetFileName( tempPicturePath );
                    ObjectId imgDefId = dict.SetAt( fileName, imgDef );
                    imgDef.SourceFileName = tempPicturePath;

                    // The description carries the image's pixel width and height in inches.
                    using ( var gpr = new GIRasterImageDesc( (uint)e.Image.Width, (uint)e.Image.Height, Units.Inch ) ) {
                        imgDef.SetImage( gpr.UnmanagedObject, IntPtr.Zero, true );

                        using ( var tmp = new RasterImage() ) {
                            tmp.SetDatabaseDefaults( translator.Database() );
                            translator.CurrentSpace().AppendEntity( tmp );

                            tmp.ImageDefId = imgDefId;
                            // Orientation gives origin, U and V vectors: the plane axes scaled by
                            // the picture's Width and Height, so the image spans that size in
                            // drawing units.
                            tmp.Orientation = 
                                new CoordinateSystem3d( 
                                    new Point3d( e.Plane.Origin.ToArray() ),
                                    new Vector3d( ( e.Plane.AxisX * e.Width ).ToArray() ),
                                    new Vector3d( ( e.Plane.AxisY * e.Height ).ToArray() )
                                    );
                            // The image is shown even when not aligned with the view, and
                            // transparency is enabled.
                            tmp.DisplayOptions =
                                ImageDisplayOptions.Show |
                                ImageDisplayOptions.ShowWhenNotAligned |
                                ImageDisplayOptions.Transparency;

                            DimensionStyler.CopyProperties( e, tmp, translator );
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Writes a point cloud as a new block holding one point entity per vertex, plus a single
        /// reference to that block in the current space.
        /// </summary>
        public static void WritePointCloud(PointCloud e, WriteContext translator)
		{
			#region Creating BlockTableRecord
            int q=0;
            bool found=false;
            
            // Candidate names are a resource prefix followed by a counter, starting at 0.
            string newName= ResourceStrings.GetString( 417743114 )+q;

            //check if the name is used
            using (BlockTable bt=(BlockTable)translator.Database().BlockTableId.GetObject(OpenMode.ForWrite))
            {
                // Scans every block table record for the candidate name and moves to the next
                // counter on a clash. Example: if prefix0 and prefix1 exist, prefix2 is used.
                while (true)
                {
                    foreach (ObjectId currentBTR in bt)
                    {
                        using (BlockTableRecord btrecord = (BlockTableRecord)currentBTR.GetObject(OpenMode.ForRead))
                            if (btrecord.Name == newName) { found = true; break; }
                    }
                    // found is reset after each clash so the next candidate is checked fresh.
                    if (!found) break;
                    q++; newName = ResourceStrings.GetString( 417743114 ) + q;
                    found = false;
                }

                using ( var block = new BlockTableRecord() ) {
                    block.Name = newName;
                    // The block origin and the reference's insertion point are both the first
                    // vertex, so the points appear at their own coordinates.
                    block.Origin = new Teigha.Geometry.Point3d( e.Vertices[ 0 ].ToArray() );
                    bt.Add( block );

                    foreach( Point3D p in e.Vertices ) {
                        using( var tmp = new Teigha.DatabaseServices.DBPoint( new Teigha.Geometry.Point3d( p.ToArray() ) ) ) {
                            block.AppendEntity( tmp );

                            // With no nature, points take their color from the block reference;
                            // with Colored, each vertex must be a PointRGB, since the cast would
                            // fail otherwise.
                            switch( e.Nature ) {
                            case PointCloud.natureType.None:
                                tmp.Color = Teigha.Colors.Color.FromColorIndex( Teigha.Colors.ColorMethod.ByBlock, 0 );
                                break;
                            case PointCloud.natureType.Colored:
                                tmp.Color = DimensionStyler.ColorFromRgb( ( (PointRGB)p ).R, ( (PointRGB)p ).G, ( (PointRGB)p ).B, translator.it() );
                                break;
                            }
                        }
                    }

                    // The reference, not the individual points, receives the cloud's layer and
                    // other properties.
                    using ( var block_ref = new Teigha.DatabaseServices.BlockReference( new Teigha.Geometry.Point3d( e.Vertices[ 0 ].ToArray() ), block.ObjectId ) ) {
                        translator.CurrentSpace().AppendEntity( block_ref );
                        DimensionStyler.CopyProperties( e, block_ref, translator );
                    }
                }
            }
			#endregion
		}

        public static void WriteQuad(Quad e, WriteContext translator)
        {
            // The four VisibleEdgeFlag bits 1, 2, 4 and 8 map in order to the four edge-visibility
            // arguments of the face.
            using( var tmp = new Teigha.DatabaseServices.Face( new Teigha.Geometry.Point3d( e.Vertices[ 0 ].ToArray() ), new Teigha.Geometry.Point3d( e.Vertices[ 1 ].ToArray() ), new Teigha.Geometry.Point3d( e.Vertices[ 2 ].ToArray() ), new Teigha.Geometry.Point3d( e.Vertices[ 3 ].ToArray() ), ( e.VisibleEdgeFlag & 1 ) != 0, ( e.VisibleEdgeFlag & 2 ) != 0, ( e.VisibleEdgeFlag & 4 ) != 0, ( e.VisibleEdgeFlag & 8 ) != 0 ) ) {
                translator.CurrentSpace().AppendEntity( tmp );

                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        /// <summary>
        /// Writes a radial dimension with its center at the origin of the dimension's flattened
        /// plane.
        /// </summary>
        public static void WriteRadialDim(RadialDim e, WriteContext translator)
        {
            using( var tmp = new Teigha.DatabaseServices.RadialDimension() ) {
                tmp.SetDatabaseDefaults( translator.Database() );
                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties( (IEntity)e, tmp, translator );

                Point3D chordPoint, textmid;
                // false keeps Distance at full length, since it is already the radius.
                ComputeRadialDimPoints( e, false, out chordPoint, out textmid );

                tmp.Center = Teigha.Geometry.Point3d.Origin;
                tmp.ChordPoint = new Teigha.Geometry.Point3d( chordPoint.X, chordPoint.Y, 0 );
                tmp.LeaderLength = 0;
                tmp.TextPosition = new Teigha.Geometry.Point3d( textmid.X, textmid.Y, 0 );
                tmp.Dimcen = e.CenterMarkSize;
                tmp.DimensionText = e.TextOverride;
                // One arrowhead type is used for both ends.
                DimensionStyler.SetArrowheads( tmp, e.Arrowhead, e.Arrowhead );

                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        /// <summary>
        /// Places the chord point on the circle in the direction of the text position, in local XY.
        /// </summary>
        private static void ComputeRadialDimPoints(RadialDim e, bool diameter, out Point3D chordPoint, out Point3D textMid)
		{
			if(e.Vertices==null) e.Regen(new RegenParams(0,null));

            Transformation flat = new Transformation();
            flat.Rotation( e.Plane, Plane.XY );

            textMid = flat * e.DimLinePosition;
			Point2D checkp=flat*e.DimLinePosition;
            double x = checkp.X;

			
			// Angle of the text position around the center.
			double ang = Math.Atan2( checkp.Y, x);

			// Moves the angle into [0, 2π); the cosine and sine below are the same either way.
			if (ang<0) ang=ang+2*Math.PI;

            double dist = e.Distance;

			// For a diameter, half the distance is the radius.
			if (diameter) dist/=2;

			// Example: text at (0,5) and Distance 10 with diameter true give ang π/2, dist 5 and a
			// chord point of about (0,5,0).
			chordPoint= new Point3D(	dist*Math.Cos(ang),
								dist*Math.Sin(ang),0);
        }    

        public static void WriteRegion(Region e, WriteContext translator)
        {
            WriteAutodesk.WriteTriangles( e, e.Vertices, e.Triangles, translator );
        }

        /// <summary>
        /// Writes single-line text at the origin, then moves it with the plane matrix; mirroring is
        /// set after the transform.
        /// </summary>
        public static void WriteText(Text e, WriteContext translator)
        {
            using( var tmp = new Teigha.DatabaseServices.DBText() ) {
                translator.CurrentSpace().AppendEntity( tmp );

                tmp.TextString = e.TextString;
                tmp.Position = Teigha.Geometry.Point3d.Origin;
                // -1 width factor takes the style's value.
                tmp.WidthFactor = GetWidthFactor( e.WidthFactor, e.Style, translator.TextStyles() );
                tmp.Height = e.Height;
                
                tmp.Justify = WriteAutodesk.ToAttachmentPoint( e.Alignment );
                tmp.TransformBy( new Matrix3d( DimensionStyler.PlaneMatrix( e ) ) );
                tmp.IsMirroredInX = e.Backward;
                tmp.IsMirroredInY = e.UpsideDown;

                DimensionStyler.CopyProperties( e, tmp, translator );

                // Style id is set last, with the default name used for a null or empty Style.
                tmp.TextStyleId = translator.TextStyleIds[ string.IsNullOrEmpty( e.Style ) ? ResourceStrings.GetString( 417744411 ) : e.Style ];
            }
		}

        public static void WriteTriangle(Triangle e, WriteContext translator)
        {
            // The face repeats the third vertex as its fourth, which makes a triangular face.
            using( var tmp = new Teigha.DatabaseServices.Face( new Teigha.Geometry.Point3d( e.Vertices[ 0 ].ToArray() ), new Teigha.Geometry.Point3d( e.Vertices[ 1 ].ToArray() ), new Teigha.Geometry.Point3d( e.Vertices[ 2 ].ToArray() ), new Teigha.Geometry.Point3d( e.Vertices[ 2 ].ToArray() ), ( e.VisibleEdgeFlag & 1 ) != 0, ( e.VisibleEdgeFlag & 2 ) != 0, ( e.VisibleEdgeFlag & 4 ) != 0, ( e.VisibleEdgeFlag & 4 ) != 0 ) ) {
                translator.CurrentSpace().AppendEntity( tmp );
                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        /// <summary>
        /// Converts the FEM mesh to an ordinary mesh and sends it back through the dispatcher,
        /// where it passes the layer check again and reaches WriteMesh.
        /// </summary>
        public static void WriteFemMesh(FemMesh e, WriteContext translator, BackgroundWorker backgroundWorker, DoWorkEventArgs doWorkEventArgs)
        {
			Mesh m=e.ConvertToMesh(false);
            DispatchEntity(m, translator, backgroundWorker, doWorkEventArgs);
        }

        public static void WriteMesh(Mesh e, WriteContext translator)
        {
            WriteAutodesk.WriteTriangles( e, e.Vertices, e.Triangles, translator );
        }

        /// <summary>
        /// Writes a NURBS curve as a spline; homogeneous control points are divided by their
        /// weight.
        /// </summary>
        public static void WriteSpline(Curve e, WriteContext translator)
        {
            var controlPoints = new Teigha.Geometry.Point3dCollection();
            var controlWeights = new Teigha.Geometry.DoubleCollection( e.ControlPoints.Length );

            for( int i = 0; i < e.ControlPoints.Length; i++ ) {
                Point4D cp = e.ControlPoints[ i ];
                double ww = cp.W;
                // Example: control point (2,4,0) with W = 2 becomes (1,2,0) with weight 2. A zero
                // weight would divide by zero.
                controlPoints.Add( new Teigha.Geometry.Point3d( cp.X / ww, cp.Y / ww, cp.Z / ww ) );

                controlWeights.Add( ww );
            }

            var knots = new Teigha.Geometry.DoubleCollection( e.KnotVector );

            // Properties are copied before the spline is appended here; fit tolerances are 1e-9.
            using( var spline = new Teigha.DatabaseServices.Spline( e.Degree, e.IsRational, e.IsClosed, false, controlPoints, knots, controlWeights, 1e-9, 1e-9 ) ) {
                DimensionStyler.CopyProperties( e, spline, translator );
                translator.CurrentSpace().AppendEntity( spline );
            }
        }

        /// <summary>
        /// Splits the solid into surfaces with ConvertToSurfaces(0) and writes each one through
        /// WriteSurface.
        /// </summary>
        public static void WriteSolid3D(Solid3D e, WriteContext translator, BackgroundWorker backgroundWorker, DoWorkEventArgs doWorkEventArgs)
        {            
            foreach (var item in e.ConvertToSurfaces(0))
                WriteSurface(item, translator, backgroundWorker, doWorkEventArgs);
        }

        /// <summary>
        /// Writes a trimmed NURBS surface: the control grid, weights and knots, plus for each trim
        /// loop a 3D edge curve and a matching 2D curve in the surface's parameter space.
        /// </summary>
        public static void WriteSurface(Surface e, WriteContext translator, BackgroundWorker backgroundWorker, DoWorkEventArgs doWorkEventArgs)
        {
            TrimCurve currentTrimCurve;

            var controlPoints = new Teigha.Geometry.Point3dCollection();
            var weights = new Teigha.Geometry.DoubleCollection();

            // The control point grid is [u, v]; the loops below add it u-major (v innermost), in
            // the order the point collection is handed to NurbSurface.
            var uClount = e.ControlPoints.GetLength( 0 );
            var vClount = e.ControlPoints.GetLength( 1 );

            // Each point is divided by its weight; the weights go into a separate collection.
            for( int uc = 0; uc < uClount; uc++ ) {
                for( int vc = 0; vc < vClount; vc++ ) {
                    var tmp = e.ControlPoints[ uc, vc ];
                    controlPoints.Add( new Teigha.Geometry.Point3d( tmp.X / tmp.W, tmp.Y / tmp.W, tmp.Z / tmp.W ) );

                    weights.Add( tmp.W );
                }
            }

            var knotsU = new Teigha.Geometry.KnotCollection();
            for( int i = 0; i < e.KnotVectorU.Length; i++ )
                knotsU.Add( e.KnotVectorU[ i ] );

            var knotsV = new Teigha.Geometry.KnotCollection();
            for( int i = 0; i < e.KnotVectorV.Length; i++ )
                knotsV.Add( e.KnotVectorV[ i ] );


            // 17, 17 are passed as-is next to the degrees and control point counts.
            var nurbSurf = new Teigha.Geometry.NurbSurface( e.DegreeU, e.DegreeV, 17, 17, uClount, vClount, controlPoints, weights, knotsU, knotsV );

            const bool is3d = false;
            // One trim contour in ContourList makes one loop of edge and trim curves.
            var contourCount = e.Trimming.ContourList.Count;

            // nurbs with trim
            var edgeCurves = new Teigha.Geometry.NurbCurve3d[ contourCount ][];
            // Jagged arrays: [contour][curve], with each row as long as that contour's individual
            // curves.
            var trimCurves = new Teigha.Geometry.NurbCurve2d[ contourCount ][];
            for( int a = 0; a < contourCount; a++ ) {
                // Each individual curve must be a TrimCurve, because of the cast below.
                var indCurves = e.Trimming.ContourList[ a ].GetIndividualCurves();

                edgeCurves[ a ] = new Teigha.Geometry.NurbCurve3d[ indCurves.Length ];
                trimCurves[ a ] = new Teigha.Geometry.NurbCurve2d[ indCurves.Length ];

                for( int b = 0; b < indCurves.Length; b++ ) {
                    currentTrimCurve = (TrimCurve)indCurves[ b ];
                    // Raw Nurb Curve Data
                    var ccurve = currentTrimCurve.Edge.GetNurbsForm();

                    // 3d Curve
                    var edgeControlPoints = new Teigha.Geometry.Point3dCollection();
                    // The edge is first converted to NURBS form, then dehomogenized like the
                    // surface control points.
                    var edgeWeights = new Teigha.Geometry.DoubleCollection();
                    for( int i = 0; i < ccurve.ControlPoints.Length; i++ ) {
                        var cp = ccurve.ControlPoints[ i ];
                        edgeControlPoints.Add( new Teigha.Geometry.Point3d( cp.X / cp.W, cp.Y / cp.W, cp.Z / cp.W ) );
                        edgeWeights.Add( cp.W );
                    }

                    var edgeKnots = new Teigha.Geometry.KnotCollection();
                    for( int i = 0; i < ccurve.KnotVector.Length; i++ )
                        edgeKnots.Add( ccurve.KnotVector[ i ] );

                    edgeCurves[ a ][ b ] = new Teigha.Geometry.NurbCurve3d( ccurve.Degree, edgeKnots, edgeControlPoints, edgeWeights, is3d );

                    // 2d curve in nurb parameter UV domain
                    var trimControlPoints = new Teigha.Geometry.Point2dCollection();
                    var trimWeights = new Teigha.Geometry.DoubleCollection();
                    // The 2D trim control points keep only X and Y, each divided by W.
                    for( int i = 0; i < currentTrimCurve.ControlPoints.Length; i++ ) {
                        var cp = currentTrimCurve.ControlPoints[ i ];
                        trimControlPoints.Add( new Teigha.Geometry.Point2d( cp.X / cp.W, cp.Y / cp.W ) );
                        trimWeights.Add( cp.W );
                    }

                    var trimKnots = new Teigha.Geometry.KnotCollection();
                    double[] trimKnotValues = new double[ currentTrimCurve.KnotVector.Length ];
                    System.Array.Copy( currentTrimCurve.KnotVector, trimKnotValues, currentTrimCurve.KnotVector.Length );

                    // Maps the trim knots from the trim curve's domain onto the edge's domain.
                    // Example: trim domain [2,4] and edge domain [0,10]: knot 3 becomes 1, then 5,
                    // then 5.
                    KnotVectorExtender.Offset( trimKnotValues, -currentTrimCurve.Domain.Low );
                    KnotVectorExtender.Scale( trimKnotValues, currentTrimCurve.Edge.Domain.Length / currentTrimCurve.Domain.Length );
                    KnotVectorExtender.Offset( trimKnotValues, currentTrimCurve.Edge.Domain.Low );
                    for( int i = 0; i < trimKnotValues.Length; i++ )
                        trimKnots.Add( trimKnotValues[ i ] );

                    // Same degree, with the remapped knots, so trim and edge curves share a
                    // parameter range.
                    trimCurves[ a ][ b ] = new Teigha.Geometry.NurbCurve2d( currentTrimCurve.Degree, trimKnots, trimControlPoints, trimWeights, is3d );
                }
            }

            var pointOnSurface = new Teigha.Geometry.Point3dCollection();
            // createNurbSurface receives an empty point collection.
            using( var newSurface = Teigha.DatabaseServices.NurbSurface.createNurbSurface( nurbSurf, edgeCurves, pointOnSurface, trimCurves, false ) )
            {
                // When creation returns null the surface is skipped without writing anything.
                if( newSurface != null )
                {
                    newSurface.SetDatabaseDefaults( translator.Database() );
                    translator.CurrentSpace().AppendEntity( newSurface );
                    DimensionStyler.CopyProperties( e, newSurface, translator );
                }
            }
		}

        /// <summary>
        /// Depth-first flattening of nested composite curves into one list of leaf curves, keeping
        /// their order.
        /// </summary>
        private static IList<Entity> FlattenCurves( CompositeCurve ec )
        {
            var ret = new List<Entity>();
            foreach( ICurve item in ec.CurveList ) {
                if( item is CompositeCurve )
                    ret.AddRange( FlattenCurves( (CompositeCurve)item ) );
                else
                    ret.Add( (Entity)item );
            }
            return ret;
        }

		/// <summary>
		/// Adds a straight segment from a contour's end point back to its start when the contour is
		/// not closed.
		/// </summary>
		private static void CloseHatchLoop(Transformation transformation, HatchLoop hl, ICurve nci )
		{
			bool isClosed = true;
			if (nci is Arc)
			{
				Arc arc = nci as Arc;
				// An arc counts as closed when its parameter span is within 1e-6 of 2π.
				isClosed = Math.Abs(arc.Domain.High - arc.Domain.Low - 2 * Math.PI) < 1e-6;
			}
			else if (nci is Circle)
			{
				Circle circle = nci as Circle;
				isClosed = circle.Domain.High - circle.Domain.Low - 2 * Math.PI < 1e-6;
			}
            else
                isClosed = nci.StartPoint == nci.EndPoint;
					

			// The closing segment runs from EndPoint to StartPoint and is mapped by the same
			// transformation as the rest of the loop.
			if (!isClosed)
			{
                hl.Curves.Add( CreateLineSegment2d( transformation, nci.EndPoint, nci.StartPoint ) );
			}
		}

        /// <summary>
        /// A non-empty XRefPath is returned as is; otherwise the path is directory, then block
        /// name, then the suffix passed in ret.
        /// </summary>
        public static string ResolveBlockPath( BlockEx e, string directory, string blockName, string ret )
        {
            return string.IsNullOrEmpty( e.XRefPath ) ? directory + blockName + ret : e.XRefPath;
        }

		/// <summary>
		/// Writes a block exported as an overwritten external reference into its own file, using a
		/// temporary translator. Other blocks do nothing here.
		/// </summary>
		public static void WriteBlockDefinition(Block e, Dictionary<string, string> handles, 
            string blockName, string fileName, versionType loadedVersion, string fileCodePage, double velsadexVersion, 
            IList<Layer> layers, Dictionary<int, int> layerIndexConv, IDictionary<string, Block> blocks, 
            IDictionary<string, TextStyle> styles, IDictionary<string, LinePattern> linetypes,
            attributeReferenceVisibilityType attrRefVisType, bool createLayerOnXref, bool createTextStyleOnXref ) {
            if( e is BlockEx && ( (BlockEx)e ).ExportMode == blockExportType.ExternalReferenceOverwrite ) {
                string file_name;
                int lenBlockName = blockName.Length;
                // The file name is the block name without its last character.
                file_name = blockName.Substring( 0, lenBlockName - 1 );

                Dictionary<string, string> layersNewOld = new Dictionary<string, string>();
                Dictionary<string, string> layersOldNew = new Dictionary<string, string>();
                Dictionary<string, string> linetypesNewOld = new Dictionary<string, string>();
                Dictionary<string, string> linetypesOldNew = new Dictionary<string, string>();
                Dictionary<string, string> styleNewOld = new Dictionary<string, string>();
                Dictionary<string, string> styleOldNew = new Dictionary<string, string>();

                Dictionary<int, int> _layerConverter_old2new;
                Dictionary<int, int> _layerConverter_new2old;

                // Gives the layers used by the block's entities their new names and returns the
                // old-to-new and new-to-old layer index maps.
                IList<Layer> newLayers = WriteAutodesk.hr( file_name, blockName, layers, layerIndexConv, blocks, e.Entities, out _layerConverter_old2new, out _layerConverter_new2old );

                List<Entity> newEnts = new List<Entity>();
                for( int counter = 0; counter < e.Entities.Count; counter++ ) {
                    // Entities are cloned and moved by minus the base point, so the external file
                    // has the block's base point at the origin and the source block is left
                    // unchanged.
                    Entity trans = (Entity)e.Entities[ counter ].Clone();
                    trans.Translate( -e.BasePoint.X, -e.BasePoint.Y, -e.BasePoint.Z );

                    newEnts.Add( trans );
                }

                var newBlocks = WriteAutodesk.hr( e, file_name, blocks, e.Entities );

                // The tables built from the block dictionary here are the ones ReplaceNames passes
                // to ReplaceBlockNames.
                BuildNameTables( newBlocks, lenBlockName, layersNewOld, layersOldNew );

                var newStyles = WriteAutodesk.hr( file_name, blockName, styles );
                BuildNameTables( newStyles, lenBlockName, styleNewOld, styleOldNew );

                var newLinetypes = WriteAutodesk.hr( file_name, blockName, linetypes );
                BuildNameTables( newLinetypes, lenBlockName, linetypesNewOld, linetypesOldNew );

                // Renames to the short names before the write; layer line type names must all be
                // keys of linetypesNewOld or the lookup throws.
                ReplaceNames( newEnts, ref newBlocks, newLayers, ref newStyles, ref newLinetypes,
                    layersNewOld, styleNewOld, linetypesNewOld );

                // The temporary translator gets the block dictionary before the write call below.
                var tempTranslator = new WriteAutodesk( null, fileName, loadedVersion, fileCodePage, velsadexVersion, createLayerOnXref, false, lineWeightUnitsType.MilliMeter, false );
                tempTranslator.hr( blocks );
                // The finally block applies the reverse tables, so names are put back even if the
                // write throws.
                try {
                    tempTranslator.hr( handles, file_name, newEnts, newLayers, _layerConverter_new2old, _layerConverter_old2new, newBlocks, newStyles, newLinetypes, e.Units, attrRefVisType, null, null );
                }
                finally {
                    ReplaceNames( newEnts, ref newBlocks, newLayers, ref newStyles, ref newLinetypes,
                        layersOldNew, styleOldNew, linetypesOldNew );
                }
            }
        }

        /// <summary>
        /// Renames block names, text style names and line type names in the entities, the
        /// dictionaries and the layers, using one name table per kind.
        /// </summary>
        private static void ReplaceNames(List<Entity> entities, ref Dictionary<string, Block> blocks, IList<Layer> layers, ref Dictionary<string, TextStyle> styles,
            ref Dictionary<string, LinePattern> linetypes,
            Dictionary<string, string> layersLabelNameTable,
            Dictionary<string, string> styleLabelNameTable,
            Dictionary<string, string> linetypesLabelNameTable )
        {
            // Block names are renamed using the first table, which the caller fills from the block
            // dictionary.
            EntityList.ReplaceBlockNames( layersLabelNameTable, entities, ref blocks );

            ReplaceTypeNames( styleLabelNameTable, entities, blocks, ref styles, new NameMapDelegate( ReadAutodesk.ReplaceTextStyleNames ) );
            ReplaceTypeNames( linetypesLabelNameTable, entities, blocks, ref linetypes, new NameMapDelegate( ReadAutodesk.ReplaceLineTypeNames ) );

            // Every non-empty LineTypeName must be a key in the line type table, or the indexer
            // throws.
            foreach( var item in layers ) {
                if( !string.IsNullOrEmpty( item.LineTypeName ) ) item.LineTypeName = linetypesLabelNameTable[ item.LineTypeName ];
            }
        }

        /// <summary>
        /// Builds paired rename tables by removing the first lenBlockName characters from each key.
        /// Example: with length 5, key "ABCDEwall" maps to "wall" and back.
        /// </summary>
        private static void BuildNameTables<T>( Dictionary<string, T> items, int lenBlockName, Dictionary<string, string> newOldNameTable, Dictionary<string, string> oldNewNameTable ) where T : class
        {
            foreach( var kvp in items ) {
                // Keys no longer than the prefix get no entry; two keys that shorten to the same
                // name make Add throw.
                if( kvp.Key.Length > lenBlockName ) {
                    var newKey = kvp.Key.Substring( lenBlockName );
                    newOldNameTable.Add( kvp.Key, newKey );
                    oldNewNameTable.Add( newKey, kvp.Key );
                }
            }
        }

        /// <summary>
        /// Applies a rename delegate to the given entities and to the entities of normal-mode
        /// blocks, then rebuilds the type dictionary under the new keys.
        /// </summary>
        private static void ReplaceTypeNames<T>( Dictionary<string, string> items, IList<Entity> entities, Dictionary<string, Block> blocks, ref Dictionary<string, T> types, NameMapDelegate replaceNames )
            where T : class
        {
            // The top-level entities are always processed.
            replaceNames( items, entities );
            if( blocks != null ) {
                foreach( var kvp in blocks ) {
                    // Only BlockEx blocks in Normal export mode have their entities renamed; other
                    // blocks are left unchanged.
                    if( kvp.Value is BlockEx && ( (BlockEx)kvp.Value ).ExportMode == blockExportType.Normal ) {
                        replaceNames( items, kvp.Value.Entities );
                    }
                }
            }

            // Keys without a table entry keep their name; the dictionary is replaced, so the
            // caller's reference changes through ref.
            if( types != null ) {
                var newType = new Dictionary<string, T>();
                foreach( var kvp in types ) {
                    if( items.ContainsKey( kvp.Key ) ) {
                        newType.Add( items[ kvp.Key ], kvp.Value );
                    }
                    else {
                        newType.Add( kvp.Key, kvp.Value );
                    }
                }
                types = newType;
            }
        }

        /// <summary>
        /// Writes a hatch region as a non-associative hatch with one loop per contour, built in the
        /// region plane's XY and then moved back by the plane matrix.
        /// </summary>
        public static void WriteHatchRegion(HatchRegion e, WriteContext translator) {
            using ( var tmp = new Teigha.DatabaseServices.Hatch() ) {
                tmp.SetDatabaseDefaults( translator.Database() );
                tmp.Associative = false;

                // An empty name, or one that is not among the predefined hatch names, uses the
                // fallback pattern from the resource table.
                if( string.IsNullOrEmpty( e.HatchName ) )
                    tmp.SetHatchPattern( HatchPatternType.PreDefined, ResourceStrings.GetString( 417746605 ) );
                else {
                    // Scale and angle apply only when the chosen pattern is not the fallback, so a
                    // name equal to the fallback also ignores them.
                    var hatchNameIsContained = HatchRegion.PredefinedHatchNames.Contains( e.HatchName );
                    var hatchName = hatchNameIsContained ? e.HatchName : ResourceStrings.GetString( 417746605 );
                    tmp.SetHatchPattern( HatchPatternType.PreDefined, hatchName );
                    // set scale and angle only if hatch type is valid
                    if( hatchName != ResourceStrings.GetString( 417746605 ) ) {
                        tmp.PatternScale = e.HatchScale;
                        tmp.PatternAngle = devDept.Geometry.Utility.DegToRad( e.HatchAngle );
                    }
                }

                // Color comes from the region's RGB color before the final property copy runs.
                tmp.HatchStyle = HatchStyle.Normal;

                var backColor = e.Color;
                tmp.Color = Teigha.Colors.Color.FromRgb( backColor.R, backColor.G, backColor.B );

                var trans = new Transformation();
                // All loop geometry goes through this rotation into XY, which makes the loops 2D.
                trans.Rotation( e.Plane, Plane.XY );

                for( int i = 0; i < e.ContourList.Count; i++ ) {
                    HatchLoop hl = null;
                    // Composite contours are flattened and their pieces converted to 2D curves,
                    // with a closing segment added when needed.
                    if( e.ContourList[ i ] is CompositeCurve ) {
                        hl = new HatchLoop( HatchLoopTypes.Default );
                        var listOfCurves = FlattenCurves( (CompositeCurve)e.ContourList[ i ] );

                        foreach( Entity item in listOfCurves ) {
                            if( item is LinearPath ) {
                                var j = (LinearPath)item;
                                // A linear path inside a composite becomes one line segment for
                                // each pair of neighbouring vertices.
                                for( int t = 0; t < j.Vertices.Length - 1; t++ ) {
                                    hl.Curves.Add( CreateLineSegment2d( trans, j.Vertices[ t ], j.Vertices[ t + 1 ] ) );
                                }
                            }
                            else {
                                // Any other piece goes through CurveToCurve2d, which throws for
                                // types it cannot convert.
                                Teigha.Geometry.Curve2d curve2d = CurveToCurve2d( (ICurve)item, trans );
                                hl.Curves.Add( curve2d );
                            }
                        }

                        // Closure is judged on the whole composite, comparing its start and end
                        // points.
                        CloseHatchLoop( trans, hl, (ICurve)e.ContourList[ i ] );
                    }
                    else if( e.ContourList[ i ] is LinearPath ) {
                        var linearPath = (LinearPath)e.ContourList[ i ];
                        // Linear path contours become polyline loops with zero bulges, which makes
                        // every edge straight.
                        hl = new HatchLoop( HatchLoopTypes.External | HatchLoopTypes.Polyline );
                        for( int k = 0; k < linearPath.Vertices.Length; k++ )
                            hl.Polyline.Add( new BulgeVertex( new Teigha.Geometry.Point2d( ( trans * linearPath.Vertices[ k ] ).ToArray() ), 0 ) );

                        // if the last point is not equal to the first point, then make a closed shape
                        if( linearPath.Vertices[ linearPath.Vertices.Length - 1 ] != linearPath.Vertices[ 0 ] )
                            hl.Polyline.Add( new BulgeVertex( new Teigha.Geometry.Point2d( ( trans * linearPath.Vertices[ 0 ] ).ToArray() ), 0 ) );
                    }
                    else {
                        hl = new HatchLoop( HatchLoopTypes.Default );
                        // The 2D curve is added to the loop, which keeps using it.
                        var match2d = CurveToCurve2d( e.ContourList[ i ], trans );
                        hl.Curves.Add( match2d );
                        CloseHatchLoop( trans, hl, (ICurve)e.ContourList[ i ] );
                    }

                    // Append Loop
                    tmp.AppendLoop( hl );
                }
                // The hatch is appended only after all loops are added, and then moved onto the
                // region's plane.
                translator.CurrentSpace().AppendEntity( tmp );
                tmp.TransformBy( new Matrix3d( DimensionStyler.PlaneMatrix( e ) ) );

                DimensionStyler.CopyProperties( e, tmp, translator );
            }
        }

        /// <summary>
        /// Converts one planar curve into a Teigha 2D curve by type; the checks run in order and
        /// any other type raises an exception.
        /// </summary>
        private static Teigha.Geometry.Curve2d CurveToCurve2d( ICurve nc, Transformation transformation )
        {
            if( nc is Arc ) {
                return ArcToCurve2d( (Arc)nc, transformation );
            } else if( nc is Circle ) {
                return CircleToCurve2d( (Circle)nc, transformation );
            } else if( nc is Line ) {
                   return LineToCurve2d( (Line)nc, transformation );
            } else if(nc is Ellipse ) {
                return EllipseToCurve2d( (Ellipse)nc, transformation );
            } else if( nc is Curve ) {
                return SplineToCurve2d( (Curve)nc, transformation );
            }
            throw( new VelsadexException(ResourceStrings.GetString( 417743141 )) );
        }

        /// <summary>
        /// Builds a 2D NURBS curve: each control point is divided by W, mapped by the
        /// transformation, and only its X and Y are kept.
        /// </summary>
        private static Teigha.Geometry.Curve2d SplineToCurve2d(Curve nc, Transformation mat)
        {
            var nurbsCurve = nc;
            var kc = new Teigha.Geometry.KnotCollection();
            foreach( var tmp in nurbsCurve.KnotVector ) {
                kc.Add( tmp );
            }

            var cp2 = new Teigha.Geometry.Point2dCollection();

            var rat = new Teigha.Geometry.DoubleCollection( nurbsCurve.ControlPoints.Length );

            // Weights are collected in every case but passed on only for rational curves.
            foreach( Point4D cp in nurbsCurve.ControlPoints ) {
                rat.Add( cp.W );
                cp2.Add( new Teigha.Geometry.Point2d( ( mat * new Point3D( cp.X / cp.W, cp.Y / cp.W, cp.Z / cp.W ) ).ToArray() ) );
            }
            // The weights are passed only for rational curves. The 2D control points are divided
            // by W before they are mapped.
            if( nurbsCurve.IsRational )
                return new Teigha.Geometry.NurbCurve2d( nurbsCurve.Degree, kc, cp2, rat, false );
            else
                return new Teigha.Geometry.NurbCurve2d( nurbsCurve.Degree, kc, cp2, false );
        }

        public static Teigha.Geometry.Curve2d LineToCurve2d( Line e, Transformation mat )
        {
            return CreateLineSegment2d( mat, e.StartPoint, e.EndPoint );
        }

        /// <summary>
        /// Both end points are mapped by the transformation and reduced to X and Y.
        /// </summary>
        internal static Teigha.Geometry.Curve2d CreateLineSegment2d( Transformation mat, Point3D stp, Point3D enp )
        {
            var segment = new Teigha.Geometry.LineSegment2d();
            segment.Set( new Teigha.Geometry.Point2d( ( mat * stp ).ToArray() ), new Teigha.Geometry.Point2d( ( mat * enp ).ToArray() ) );
            return segment;
        }

        public static Teigha.Geometry.Curve2d ArcToCurve2d(Arc e, Transformation mat)
        {
            // An arc spanning more than 2π - 0.000001 becomes a full circle.
            if( e.Domain.Length > 2 * Math.PI - 0.000001 ) {
                return CircleToCurve2d( new Circle( e.Plane, e.Center, e.Radius ), mat );
            }

            var sp = mat * e.StartPoint;
            var ep = mat * e.EndPoint;
            var mp = mat * e.PointAt( e.Domain.Mid );

            // The three-point form through start, middle and end fixes both the arc's extent and
            // its direction in 2D.
            return new Teigha.Geometry.CircularArc2d( new Teigha.Geometry.Point2d( sp.ToArray() ), new Teigha.Geometry.Point2d( mp.ToArray() ), new Teigha.Geometry.Point2d( ep.ToArray() ) );
        }

        public static Teigha.Geometry.Curve2d CircleToCurve2d(Circle e, Transformation mat)
        {
            var tmp = new Teigha.Geometry.CircularArc2d();

            tmp.Center = new Teigha.Geometry.Point2d( ( mat * e.Center ).ToArray() );
            // The radius is copied unscaled; only the center goes through the transformation.
            tmp.Radius = e.Radius;
            tmp.SetAngles( 0, 2 * Math.PI );

            return tmp;
        }

        /// <summary>
        /// Builds a 2D elliptical arc from the mapped center and plane axes, the two radii and the
        /// domain's start and end parameters.
        /// </summary>
        public static Teigha.Geometry.Curve2d EllipseToCurve2d( Ellipse e, Transformation mat )
        {
            var newEllipticalArc = new Teigha.Geometry.EllipticalArc2d();
            newEllipticalArc.Set( new Teigha.Geometry.Point2d( ( mat * e.Center ).ToArray() ),
                    new Teigha.Geometry.Vector2d( ( mat * e.Plane.AxisX ).ToArray() ),
                    new Teigha.Geometry.Vector2d( ( mat * e.Plane.AxisY ).ToArray() ),
                    e.RadiusX,
                    e.RadiusY,
                    e.Domain.t0,
                    e.Domain.t1 );

            return newEllipticalArc;
        }

        /// <summary>
        /// Signature of the name-rename routines passed to ReplaceTypeNames: one name table applied
        /// to a list of entities.
        /// </summary>
        private delegate void NameMapDelegate( Dictionary<string, string> nameTable, IList<Entity> entities );
	}
