/*
 * Welds vertices, turns raw triangle lists into indexed meshes, exports a mesh to several formats,
 * and handles face-level picking and selection. CollectUniqueVertices builds an old-to-new vertex
 * index map, which MergeCoincidentVerticesMap applies to triangles (dropping collapsed ones) and
 * MergeVerticesWithEdges also applies to edges. Face picking goes through CollectAdjacentFaces,
 * which builds an edge table, and FloodFaceRegion, which grows a region from one triangle across
 * shared edges while neighbouring normals stay within an angle tolerance. OBJ export threads
 * vertex, texture and normal counters by reference, so several entities can write into one file
 * with global 1-based indices. The cached graph, edge and normal data read by IsClosed, the
 * exporters and the silhouette code is discarded when LightWeight is switched on.
 */
using devDept.Geometry;
using devDept.Graphics;
using System;
using System.Text;
using System.Collections.Generic;
using System.Collections;
using System.Drawing;
using System.Runtime.Serialization;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Velsadex.Properties;
using StepTranslator;
using System.Xml.Linq;
using System.IO;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// Base entity for all entities containing faces (triangles).
	/// </summary>
	public partial class Mesh : Entity, IFace, IFaceSelectable, ISelectableEntity
	{
		#region Methods

        /// <summary>
        /// Same welding as MergeCoincidentVerticesMap, for callers that need only the compacted
        /// vertex and triangle arrays and not the index map.
        /// </summary>
        internal static void MergeCoincidentVertices(ref Point3D[] v, ref IndexTriangle[] f, double b)
        {
            int[] dic;
            MergeCoincidentVerticesMap(ref v, ref f, b, out dic);
        }

        private static void MergeCoincidentVerticesMap(ref Point3D[] v, ref IndexTriangle[] f, double b, out int[] dic)
        {
            // Starts at the full length so every vertex is a candidate; CollectUniqueVertices
            // lowers it to the number of distinct vertices kept.
            int newCount = v.Length;
            Point3D[] vNew = CollectUniqueVertices(v, ref newCount, b, out dic);

            // Welding can only remove triangles, so the input count is an upper bound for the
            // capacity.
            List<IndexTriangle> trianglesNew = new List<IndexTriangle>(f.Length);

            for (int i = 0; i < f.Length; i++)
            {
                IndexTriangle f2 = f[i];

                // Each corner is redirected through the map into the compacted vertex array.
                f2.V1 = dic[f2.V1];
                f2.V2 = dic[f2.V2];
                f2.V3 = dic[f2.V3];

                // Welding can map two corners of one triangle to the same vertex. For example,
                // with dic = [0,1,1], triangle (0,1,2) becomes (0,1,1) and is discarded.
                if (f2.V1 != f2.V2 && f2.V2 != f2.V3 && f2.V1 != f2.V3) // checks for zero area triangles
                    trianglesNew.Add(f2);
            }

            f = trianglesNew.ToArray();

            // vNew keeps the input length with only the first newCount slots meaningful, so only
            // that prefix is copied into the new array.
            v = new Point3D[newCount];
            Array.Copy(vNew, v, newCount);
        }

        /// <summary>
        /// Welds like MergeCoincidentVerticesMap, then looks up the edge endpoints in the same
        /// old-to-new map used for the triangles.
        /// </summary>
        internal static void MergeVerticesWithEdges(ref Point3D[] v, ref IndexTriangle[] f, IndexLine[] e, double b)
        {
            int[] dic;
            Mesh.MergeCoincidentVerticesMap(ref v, ref f, b, out dic);

            // Edges are optional; when null, only vertices and triangles are processed.
            if (e != null)
            {
                for (int i = 0; i < e.Length; i++)
                {
                    IndexLine e2 = e[i];
                    e2.V1 = dic[e2.V1];
                    e2.V2 = dic[e2.V2];
                }
            }
        }

        /// <summary>
        /// Merges vertices within the tolerance b.
        /// </summary>
        private static Point3D[] CollectUniqueVertices(Point3D[] vertices, ref int len, double b, out int[] dic)
        {
			// Quadratic scan. Each input vertex is compared against the representatives kept so
			// far and maps to the first one within b on every axis, or becomes a new
			// representative. For example, with b = 0.01 and input (0,0,0), (0.005,0,0), (1,0,0),
			// the kept list is [(0,0,0), (1,0,0)], dic = [0,0,1] and len = 2.
			int i, j;
			Point3D[] resVertices = new Point3D[len];
			dic = new int[vertices.Length];

			// Slots from the final newLen onward keep these clones; callers copy only the first
			// len entries.
			for (i = 0; i < len; i++)
				resVertices[i] = (Point3D)vertices[i].Clone();

			int newLen = 0;
			for (i = 0; i < len; i++)
			{
				for (j = 0; j < newLen; j++)
				{
					// This is a per-axis box test, not a Euclidean distance, and it is strict.
					// With b equal to zero no pair ever matches, so every vertex is kept.
					if (Math.Abs(vertices[i].X - resVertices[j].X) < b && Math.Abs(vertices[i].Y - resVertices[j].Y) < b && Math.Abs(vertices[i].Z - resVertices[j].Z) < b)
					{
						// Leaves j at the first matching representative, so earlier vertices win
						// over later ones.
						break;
					}
				}

				// The inner loop ran to the end without a match, so this vertex is stored as a new
				// representative.
				if (j == newLen)
				{
					resVertices[newLen] = (Point3D)vertices[i].Clone();
					j = newLen;

					++newLen;
				}
				
                // j is either the matched representative or the slot just filled.
                dic[i] = j;
			}

			// Reports the distinct-vertex count back through ref; the returned array itself is not
			// trimmed.
			len = newLen;

			return resVertices;
        }

        /// <summary>
        /// Finds closest triangle from the ray formed by Segment.
        /// </summary>
        /// <returns>A list of HitTriangle sorted by ascending distance.</returns>
        public System.Collections.Generic.IList<HitTriangle> FindClosestTriangle(Transformation transf, Segment3D seg)
        {
            // A SortedList keyed by hit distance makes Values come out in ascending distance
            // order.
            SortedList<double, HitTriangle> closest = new SortedList<double, HitTriangle>();

            FindClosestTriangle(transf, seg, v_, this.TriangleIndices, 0, -1, -1, closest);

            return closest.Values;
        }

		/// <summary>
		/// Creates an indexed list of triangles from a non-indexed Point3D array.
		/// </summary>
		public void FromTriangles(Point3D[] v)
		{
			// Every three consecutive input points form one triangle; identical points are given
			// one shared vertex index.
			int i;
			//  associate to each vertex the number of the vertex with same coordinates
			int[] equalVert = new int[v.Length];
			// -1 marks a point that has not yet been assigned an index.
			for (i = 0; i < v.Length; i++)
				equalVert[i] = -1;

			int h = 0;
			int j, k;
			// Groups only exactly equal coordinates (no tolerance), numbering groups in order of
			// first appearance. For example, A,B,C,A,C,D gives equalVert = 0,1,2,0,2,3 and h = 4.
			for (j = 0; j < v.Length; j++)
			{
				if (equalVert[j] == -1)
				{
					equalVert[j] = h;

					// Starting at j includes the point itself, and earlier points are already
					// assigned, so only later duplicates are searched.
					for (k = j; k < v.Length; k++)
					{
						if (equalVert[k] == -1 && v[j].X == v[k].X && v[j].Y == v[k].Y && v[j].Z == v[k].Z)
						{
							equalVert[k] = h;
						}
					}
					h++;
				}
			}

			//  Calculates faces.
			int faceCounter = v.Length / 3;
            
			IndexTriangle smoothFace;
            TriangleIndices = new SmoothTriangle[faceCounter];
			for (i = 0; i < faceCounter; i++)
			{
				// The normal indices are all set to 0 here.
				smoothFace = new SmoothTriangle(equalVert[i * 3], equalVert[i * 3 + 1], equalVert[i * 3 + 2], 0, 0, 0);
				TriangleIndices[i] = smoothFace;
			}

			//  Calculates vertices.
            v_ = new Point3D[h];
			// Duplicate points write the same coordinates into the same slot, so the order of
			// writes does not change the result.
			for (i = 0; i < v.Length; i++)
				v_[equalVert[i]] = v[i];
		}

     	/// <summary>
     	/// Each triangle becomes its own entity. validFaces is passed by ref through numbering and
     	/// sequencing, so numbers keep increasing across triangles and across calls.
     	/// </summary>
     	internal override void WriteSubEntities(IList<IgesEntity> serFaces, IDictionary<string, Block> blocks, ref int validFaces)
		{
			foreach (IgesEntity item in ExplodeToTriangles())
			{
				item.NumberSubEntities(ref validFaces);
				item.AssignSequenceNumber(ref validFaces);
				item.Serialize(serFaces);
			}
		}

		/// <summary>
		/// Produces one entity per indexed triangle. Each is built as a standalone Triangle
		/// carrying this mesh's attributes, and the first entity of that triangle's own explosion
		/// is kept.
		/// </summary>
		internal override IgesEntity[] ExplodeToTriangles()
		{
			int triangleCount = TriangleIndices.Length;

			IgesEntity[] res = new IgesEntity[triangleCount];

			for (int i = 0; i < triangleCount; i++)
			{
				IndexTriangle t = TriangleIndices[i];
				Triangle stlFace = new Triangle(v_[t.V1], v_[t.V2], v_[t.V3]);

				stlFace.CopyAttributes(this);

				res[i] = stlFace.ExplodeToTriangles()[0];
			}

			return res;
		}

		/// <summary>
		/// Returns one row per triangle with nine columns, x y z of V1, then V2, then V3, copied
		/// straight from the vertex array.
		/// </summary>
		internal override double[,] GetTriangleCoordinates(double minCoordBeforeTranslation, double additionalOffset, IDictionary<string, Block> blocks)
		{
			double[,] faceVertices = new double[TriangleIndices.Length, 3 * 3];

			for (int i = 0; i < TriangleIndices.Length; i++)
			{
				IndexTriangle t = TriangleIndices[i];

				faceVertices[i, 0] = v_[t.V1].X;
				faceVertices[i, 1] = v_[t.V1].Y;
				faceVertices[i, 2] = v_[t.V1].Z;
				faceVertices[i, 3] = v_[t.V2].X;
				faceVertices[i, 4] = v_[t.V2].Y;
				faceVertices[i, 5] = v_[t.V2].Z;
				faceVertices[i, 6] = v_[t.V3].X;
				faceVertices[i, 7] = v_[t.V3].Y;
				faceVertices[i, 8] = v_[t.V3].Z;
			}

			return faceVertices;
		}

		#endregion

		#region GetObjectData

		/// <summary>
		/// Used to serialize this entity.
		/// </summary>
		public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info, StreamingContext ctxt)
		{
			// Base data is written first, then mesh data. Each key must stay in step with the code
			// that reads this SerializationInfo back.
			base.GetObjectData(info, ctxt);

            info.AddValue("mshType", this.Nature);
			info.AddValue(ResourceStrings.GetString(1484009885), v_);
			info.AddValue(ResourceStrings.GetString(1484009622), boxMin);
			info.AddValue(ResourceStrings.GetString(1484009607), boxMax);
            info.AddValue("triangles", this.TriangleIndices);
            info.AddValue("nAvgMode", this.normalAveraging);
			info.AddValue("fltCreaseAngle", this.creaseAngle);
            info.AddValue(ResourceStrings.GetString(1484010358), this.CachedNormals);
            info.AddValue("edgesStyle", this.edgeStyle);
			info.AddValue("edgesVert", this.CachedEdges);
			info.AddValue("fltTextCoords", this.textureCoords);
			info.AddValue("lightWeight", LightWeight);
		}

		#endregion

		/// <summary>
		/// Estimates bounding box using vertices as sample points
		/// </summary>
		public override Point3D[] EstimateBoundingBox(Dictionary<string, Block> blocks)
		{
            // Only the vertices are sampled; triangle connectivity does not affect the estimate.
            return Utility.GetSampling(v_);
		}

		/// <summary>
		/// Returns itself.
		/// Polygon Mesh is the base entity for all the other entities dealing with faces.
		/// </summary>
		/// <returns>Itself.</returns>
		public Mesh[] GetPolygonMeshes()
		{
			return new Mesh[]{ this };
		}

        /// <summary>
        /// Returns false if the entity has been created, but it is still not completely initialized.
        /// </summary>
        public override bool IsValid()
        {
            // Checks run from cheapest to most detailed and stop at the first missing piece.
            if (entityNature == 0)
                return false;

            if (this.Nature == natureType.Undefined)
                return false;

            if (v_ == null)
                return false;

            foreach (Point3D p in v_)
            {
                if (p == null)
                    return false;
            }

            if (this.TriangleIndices == null)
                return false;

            foreach (IndexTriangle t in this.TriangleIndices)
            {
                if (t == null)
                    return false;
            }

            // Cached normals, and each entry in them, are required only when the regen mode is not
            // RegenAndCompile.
            if (RegenMode != regenType.RegenAndCompile)
            {
                if (CachedNormals == null)
                    return false;

                foreach (Vector3D n in CachedNormals)
                {
                    if (n == null)
                        return false;
                }
            }

            return true;
        }

		/// <summary>
		/// If true it's possible to determine interior and exterior of the surface.
		/// </summary>
		public bool IsClosed
		{
			get
			{
				// Column 3 of this table is treated as the second neighbour of an edge, and -1
				// there means the edge has only one triangle, which makes the mesh open. An empty
				// table counts as closed.
				int[,] shrEdg = graphData;
				if (shrEdg == null)
				{
					// The table is built on demand. In LightWeight mode it is dropped again right
					// after use, so every read of IsClosed rebuilds it.
					UpdateSharedEdges(true);
					shrEdg = graphData;

					if (LightWeight)
						graphData = null;
				}

				for (int i = 0; i < shrEdg.GetLength(0); i++)
				{
					if (shrEdg[i, 3] == -1)
						return false;
				}

				return true;
			}
		}

        internal override void ExportToBuffer(ExportBuffer buffer)
        {
            // Exports the public vertex, normal, triangle and texture-coordinate arrays.
            BufferWriter.Write(buffer, Vertices, Normals, Triangles, TextureCoords);
        }

        internal override void WriteObjFaces(ref int usemtlCount, TextWriter outFile, ref int vertCount, ref int texCount, ref int normCount, TextWriter mtlFile, LayerListWithMapping faceLayer, string matName, IDictionary<string, Material> materials, double minCoordBeforeTranslation, double additionalOffset, IDictionary<string, Block> blocks)
		{
            // The && binds before ||, so the general material line is skipped only for Rich
            // natures that have texture coordinates. Those meshes write their own usemtl with
            // MaterialName in the switch below.
            if (this.Nature != natureType.RichPlain && this.Nature != natureType.RichSmooth || TextureCoords == null) // when a texture is applied materials must be written separately (cannot share with faces with no textures coords)
                WriteUsemtl(usemtlCount, outFile, mtlFile, faceLayer);

            // vertices
            foreach (Point3D item in v_)
            {
				// The round-trip "R" format with invariant culture keeps '.' as the decimal
				// separator and lets values parse back exactly.
				string line = "v "+((Point2D)item).X.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat) + " " + ((Point2D)item).Y.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat) + " " + item.Z.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat);

				// WRITING COLOR
				if (v_[0] is PointRGB)
				{
					// Whether colours are written depends on the first vertex's type, and every
					// vertex is then cast to PointRGB. Byte channels are scaled to 0..1 (255 gives
					// 1, 128 gives about 0.502) and appended after x y z.
					PointRGB p = (PointRGB)item;
					double r = p.R / (float)255;
					double g = p.G / (float)255;
					double b = p.B / (float)255;

					line += " " + r.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat) + " " + g.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat) + " " + b.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat);
				}

                outFile.WriteLine(line);
            }

            // normals
            if (CachedNormals != null)
                foreach (Vector3D item in CachedNormals)
                    outFile.WriteLine("vn " + ((Point2D)item).X.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat) + " " + ((Point2D)item).Y.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat) + " " + ((Point3D)item).Z.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat));

            // textures
            if (this.textureCoords != null)
                foreach (PointF item in this.textureCoords)
                    outFile.WriteLine("vt " + item.X.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat) + " " + item.Y.ToString("R", System.Globalization.CultureInfo.InvariantCulture.NumberFormat));

			// faces
			switch (this.Nature)
			{
				// Flat natures use one normal per triangle, so the normal index is the triangle
				// index. For example, with vertCount = 10, normCount = 4 and i = 0, face (0,1,2)
				// is written as "f 11//5 12//5 13//5".
				case natureType.Plain:
				case natureType.ColorPlain:
				case natureType.MulticolorPlain:

                    for (int i = 0; i < this.TriangleIndices.Length; i++)
					{
                        IndexTriangle face = this.TriangleIndices[i];
						outFile.WriteLine("f " + (face.V1 + vertCount + 1) + "//" + (i + normCount + 1) + " " + (face.V2 + vertCount + 1) + "//" + (i + normCount + 1) + " " + (face.V3 + vertCount + 1) + "//" + (i + normCount + 1));
					}
					break;
				// Smooth natures carry a normal index per corner, offset by normCount and made
				// 1-based.
				case natureType.Smooth:
				case natureType.ColorSmooth:
				case natureType.MulticolorSmooth:

					foreach (IndexTriangle t in this.TriangleIndices)
					{
						SmoothTriangle face = (SmoothTriangle)t;
						outFile.WriteLine("f " + (face.V1 + vertCount + 1) + "//" + (face.N1 + normCount + 1) + " " + (face.V2 + vertCount + 1) + "//" + (face.N2 + normCount + 1) + " " + (face.V3 + vertCount + 1) + "//" + (face.N3 + normCount + 1));
					}
					break;
				// With texture coordinates the v/t/n form is used; without them it falls back to
				// the flat v//n form used for Plain.
				case natureType.RichPlain:

					if (this.textureCoords != null)
					{
						WriteUsemtl(MaterialName, outFile);

						for (int i = 0; i < this.TriangleIndices.Length; i++)
						{
							RichTriangle face = (RichTriangle)this.TriangleIndices[i];
							outFile.WriteLine("f " + (face.V1 + vertCount + 1) + "/" + (face.T1 + texCount + 1) + "/" + (i + normCount + 1) + " " + (face.V2 + vertCount + 1) + "/" + (face.T2 + texCount + 1) + "/" + (i + normCount + 1) + " " + (face.V3 + vertCount + 1) + "/" + (face.T3 + texCount + 1) + "/" + (i + normCount + 1));
						}
					}
					else
					{
						for (int i = 0; i < this.TriangleIndices.Length; i++)
						{
							IndexTriangle face = this.TriangleIndices[i];
							outFile.WriteLine("f " + (face.V1 + vertCount + 1) + "//" + (i + normCount + 1) + " " + (face.V2 + vertCount + 1) + "//" + (i + normCount + 1) + " " + (face.V3 + vertCount + 1) + "//" + (i + normCount + 1));
						}
					}

					break;
				// Same two forms as RichPlain, but normals are per corner, taken from N1..N3.
				case natureType.RichSmooth:
					if (this.textureCoords != null)
					{
						WriteUsemtl(MaterialName, outFile);

						foreach (IndexTriangle t in this.TriangleIndices)
						{
							RichSmoothTriangle face = (RichSmoothTriangle)t;
							outFile.WriteLine("f " + (face.V1 + vertCount + 1) + "/" + (face.T1 + texCount + 1) + "/" + (face.N1 + normCount + 1) + " " + (face.V2 + vertCount + 1) + "/" + (face.T2 + texCount + 1) + "/" + (face.N2 + normCount + 1) + " " + (face.V3 + vertCount + 1) + "/" + (face.T3 + texCount + 1) + "/" + (face.N3 + normCount + 1));
						}
					}
					else
					{
						foreach (IndexTriangle t in this.TriangleIndices)
						{
							SmoothTriangle face = (SmoothTriangle)t;
							outFile.WriteLine("f " + (face.V1 + vertCount + 1) + "//" + (face.N1 + normCount + 1) + " " + (face.V2 + vertCount + 1) + "//" + (face.N2 + normCount + 1) + " " + (face.V3 + vertCount + 1) + "//" + (face.N3 + normCount + 1));
						}
					}

					break;
			}

            // Counters advance only after this entity is written, so the next entity's indices are
            // offset past this one's entries.
            vertCount += v_.Length;

            if (this.textureCoords != null)
                texCount += this.textureCoords.Length;

            if (CachedNormals != null)
                normCount += CachedNormals.Length;
        }
        
        /// <summary>
        /// Triangle records are written between PreProcessVertices and PostProcessVertices, in
        /// triangle order.
        /// </summary>
        internal override void WriteTriangleRecords(TextWriter outFile, int startingLayer, double minCoordBeforeTranslation, double additionalOffset, IDictionary<string, Block> blocks)
        {
            PreProcessVertices(outFile, startingLayer);


            //write geometry
            for (int i = 0; i < this.TriangleIndices.Length; i++)
            {
                IndexTriangle t = this.TriangleIndices[i];

                Mesh.natureType t2 = this.Nature;

                Vector3D n;
                switch (t2)
                {
                    case natureType.Plain:
                    case natureType.ColorPlain:
                    case natureType.MulticolorPlain:
                    case natureType.RichPlain: 

                        // Flat natures read the per-triangle cached normal. Every other nature
                        // computes a normal from the three vertices.
                        n = this.CachedNormals[i];
                        break;
                    default:
                        n = new Vector3D(v_[t.V1], v_[t.V2], v_[t.V3]);
                        break;
                }

                WriteOFFface(v_[t.V1], v_[t.V2], v_[t.V3], n, outFile);
            }

            PostProcessVertices(outFile);
        }

		internal override SilhoWireData GetSilhouetteWireData(PreProcessSilhouettesParams param)
		{
			// In LightWeight mode no silhouette data is produced and null is returned.
			if (!LightWeight)
				return HiddenLinesView.PreProcessSilhouettes(this, param.Parents, Vertices, Triangles, Edges, IsClosed);
			
			return null;
		}

		public override string Dump()
		{
			// Reading IsClosed can trigger a rebuild of the shared-edge table as a side effect.
			StringBuilder v = new StringBuilder(base.Dump());

            v.AppendLine(Resources.mshTypeColon + this.Nature);
			v.AppendLine(Resources.closed + IsClosed.ToString());
			v.AppendLine(Resources.edgesStyleColon + this.edgeStyle);
			v.AppendLine(Resources.NAvgModeColon + NormalAveragingMode);
			v.AppendLine(Resources.nTrianglesColon + this.TriangleIndices.Length);
			// Zero is printed when edges are not cached, for example after LightWeight was turned
			// on.
			v.AppendLine(Resources.nEdgesColon + (this.CachedEdges != null ? this.CachedEdges.Length : 0));
			v.AppendLine( Resources.EdgeAngleThresholdColon + this.creaseAngle.ToString() );

			return v.ToString();
		}


        /// <summary>
        /// Suppresses all triangles and renders node as a point cloud using vertices.
        /// </summary>
        public bool LightWeight
        {
            // Backed by the isDirty field.
            get { return this.isDirty; }
            set 
            { 
                // Switching from true to false sets RegenMode to RegenAndCompile.
                if (value != this.isDirty && !value)
                    RegenMode = regenType.RegenAndCompile;
                
                this.isDirty = value;
                
                // Turning on disposes edge drawing data and clears the cached edges and both graph
                // tables; IsClosed and similar members rebuild or bypass them.
                if (value)
                {
                    drawEdgesData.Dispose();
                    this.CachedEdges = null;
                    graphData = null;
                    edgeGraphData = null;
                }
            }
        }

        /// <summary>
        /// Writes the step entities associated to this Faceted Brep.
        /// </summary>
        /// <param name="color">The color of the entity coming from its layer.</param>
        /// <param name="stepEntities">The dictionary of all the entities organized by step type.</param>
        internal override StepEntity[] ToStepEntities(Color color, Dictionary<int, List<StepEntity>> stepEntities, LayerListWithMapping layers, linearUnitsType unitsFlag)
		{
			// Builds one FaceBrep holding one planar StepSurface per triangle, each bounded by a
			// three-point loop.
			int facesCount = this.TriangleIndices.Length;
			StepSurface sbs; //represent Bounded_Surface in Step format

			FaceBrep brep = new FaceBrep();

			for (int i = 0; i < facesCount; i++)
			{
				IndexTriangle t = this.TriangleIndices[i];

				Point3D v1 = v_[t.V1];
				Point3D v2 = v_[t.V2];
				Point3D v3 = v_[t.V3];
				// The vertex-order normal is zero for degenerate triangles, which are skipped, so
				// the brep can have fewer surfaces than the mesh has triangles.
				Vector3D n = new Vector3D(v1, v2, v3);
				if (n.IsZero)
					continue;
				// The plane's Z axis is set opposite to the vertex-order normal.
				n.Negate();
				Plane pl = new Plane(v1, n);

				// Free form Surface inititalization
				List<List<CartesianPoint>> listOfCartesianPoints = new List<List<CartesianPoint>>();

                listOfCartesianPoints.Add(new List<StepTranslator.CartesianPoint> { new StepTranslator.CartesianPoint(v1.ToArray()), new StepTranslator.CartesianPoint(v2.ToArray()), new StepTranslator.CartesianPoint(v3.ToArray()) });

				sbs = new StepSurface();
				sbs.SetPlaneData(pl.Origin.ToArray(), pl.AxisZ.ToArray());
				sbs.SetPolyLoops(listOfCartesianPoints);

				// Each surface and the enclosing brep get the same layer and colour.
				SetStepLayerAndColor(sbs, color, stepEntities, layers);

                brep.listOfSurface.Add(sbs);
			}

			SetStepLayerAndColor(brep, color, stepEntities, layers);

			return new StepEntity[]{brep};
        }
        #region IFace
        
        /// <summary>
        /// Find all the triangles that make up the face where triangleIndex belongs.
        /// </summary>
        /// <param name="triangleIndex">Index of the starting triangle.</param>
        /// <param name="adjacentNormalAngle">Angle between adjacent triangle normals that defines the face boundary.</param>
        /// <returns>List of indexes identifying all the triangles that make up the face.</returns>
        public List<int> GetFaceTriangles(int triangleIndex, double adjacentNormalAngle)
        {
            // Two triangles join the face when they share an edge and their normals differ by less
            // than adjacentNormalAngle.
            return CollectAdjacentFaces(triangleIndex, adjacentNormalAngle);
        }

        #endregion

        #region IFaceSelectable

        public selectionFilterType SelectionMode
        {
            get { return this.selectionFilter; }
            set { this.selectionFilter = value; }
        }

        protected internal override bool SelectedInternal()
        {
            // True whenever the filter is anything other than Entity.
            return (SelectionMode != selectionFilterType.Entity);
        }

        internal List<int> CollectAdjacentFaces(int triangleIndex, double adjacentNormalAngle)
        {
            // One visited flag per triangle, shared by the whole flood.
            bool[] fl = new bool[Triangles.Length]; // Creates bool array as long as array of triangles in Mesh
            List<int> facc = new List<int>();
            LinkedList<devDept.Geometry.SharedEdge>[] edges;
            // Builds the edge table indexed by an edge's lower vertex index, each SharedEdge
            // listing its higher vertex (V2) and its two triangles (Mum and Dad).
            Utility.GetEdgesWithoutDuplicates(Triangles, Vertices.Length, out edges);

            // The result lists triangles in visit order, starting with triangleIndex.
            FloodFaceRegion(triangleIndex, fl, edges, adjacentNormalAngle, facc);

            return facc;
        }

        /// <summary>
        /// Iterative depth-first flood, using a LinkedList as a stack instead of recursion. The
        /// angle test compares each neighbour with the triangle it is reached from, not with the
        /// seed, so a gently curving surface can join in full. For example, with a 10° tolerance,
        /// normals at 0°, 6° and 12° along a chain all join.
        /// </summary>
        private void FloodFaceRegion(int i, bool[] flags, LinkedList<SharedEdge>[] edges, double angleTol, List<int> currentFace)
        {
            LinkedList<int> stack = new LinkedList<int>();
            stack.AddFirst(i);

            while (stack.First != null)
            {
                i = stack.First.Value;
                stack.RemoveFirst();

                IndexTriangle t = Triangles[i];

                Vector3D actualNorm = ComputeFaceNormal(i);

                // firstVertexIndex is the lowest index in triangle i
                List<int> vertexNumbers = new List<int> { t.V1, t.V2, t.V3 };
                // Sorting gives the edge keys (low,mid), (low,high) and (mid,high), matching how
                // the edge table is indexed by lower vertex.
                vertexNumbers.Sort();

                int firstVertexIndex = vertexNumbers[0];
                int secondVertexIndex = vertexNumbers[1];
                int thirdVertexIndex = vertexNumbers[2];

                //if triangle i has not been checked yet
                if (!flags[i])
                {
                    // A triangle can be pushed more than once before it is visited; the flag turns
                    // later pops into no-ops.
                    flags[i] = true;
                    currentFace.Add(i);

                    // SECOND and THIRD VERTEX are iterated to check what other triangle share a same second and third vertex

                    foreach (SharedEdge edge in edges[firstVertexIndex])
                    {

                        // before we checked the existence of a triangle sharing a same segment starting from the second vertex (meaning sharing a same second vertex)
                        if (edge.V2 == secondVertexIndex)
                        {
                            // Edge low-mid of the current triangle.
                            QueueAdjacentFace(i, flags, actualNorm, angleTol, edge, stack);

                            // now we do the same considering the third vertex
                        }
                        else if (edge.V2 == thirdVertexIndex)
                        {
                            // Edge low-high of the current triangle.
                            QueueAdjacentFace(i, flags, actualNorm, angleTol, edge, stack);
                        }
                    }

                    // and now we do the same checking the secondVertex and third vertex
                    // before we checked the existence of a triangle sharing a same segment starting from the first vertex (meaning sharing a same first vertex)
                    foreach (SharedEdge edge in edges[secondVertexIndex])
                    {
                        if (edge.V2 == thirdVertexIndex)
                        {
                            // Edge mid-high; at most one matching entry is used, then the search
                            // stops.
                            QueueAdjacentFace(i, flags, actualNorm, angleTol, edge, stack);
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The candidate neighbour is the edge's triangle that is not i. It is pushed only if not
        /// yet visited and if its normal differs from actualNorm by strictly less than angleTol, in
        /// the unit used by Vector3D.AngleBetween.
        /// </summary>
        private void QueueAdjacentFace(int i, bool[] flags, Vector3D actualNorm, double angleTol, SharedEdge edge, LinkedList<int> stack)
        {
            if (edge.Mum == i)
            {
                int idxDad = edge.Dad;

                // check against boundary of the mesh (border edge)
                // in which case edge.Dad = -1 and there's no need to check for it
                if (edge.Dad < 0)
                    return;

                // add to the list
                if (!flags[idxDad])
                {
                    Vector3D n = ComputeFaceNormal(idxDad);
                    if (Vector3D.AngleBetween(actualNorm, n) < angleTol)
                        stack.AddFirst(idxDad);
                }
            }
            else
            {
                // When i is not Mum, Mum is taken as the neighbour.
                if (!flags[edge.Mum])
                {
                    int idxMum = edge.Mum;
                    Vector3D n = ComputeFaceNormal(idxMum);
                    if (Vector3D.AngleBetween(actualNorm, n) < angleTol)
                        stack.AddFirst(idxMum);
                }
            }
        }

        /// <summary>
        /// For triangles with per-corner normal indices, the three corner normals are summed and
        /// normalized. For example, (0,0,1) + (0,0,1) + (1,0,0) gives (1,0,2), which normalizes to
        /// about (0.447,0,0.894). Other triangles use the normal stored at the triangle's own
        /// index.
        /// </summary>
        private Vector3D ComputeFaceNormal(int triIndex)
        {
            IndexTriangle t = Triangles[triIndex];
            Vector3D n;
            if (t is ITriangleSupportsNormals)
            {
                ITriangleSupportsNormals t2 = (ITriangleSupportsNormals)t;
                n = Normals[t2.N1] + Normals[t2.N2] + Normals[t2.N3];
                n.Normalize();
            }
            else
                n = Normals[triIndex];

            return n;
        }
        #endregion

        #region ISelectable

        internal override void ApplySelectionStatus(selectionStatusType selectionStatus)
        {
            // Records the status for this entity's sub-items. A Permanent status also returns the
            // selection filter to whole-entity mode.
            ViewportLayout.SelectionInfoSubItems.Set(selectionStatus, this, this.GetSelectionItems());

            if (selectionStatus == selectionStatusType.Permanent)
                this.SelectionMode = selectionFilterType.Entity;
        }

        [Obsolete("Use SetFaceSelection()")]
        public void SelectFace(int faceIndex, bool selectionState, Stack<BlockReference> parents = null)
        {
            // Sets or clears the face sub-item at faceIndex, under the given block-reference path.
            ViewportLayout.SelectionInfoSubItems.Set<Mesh.FaceElement>(selectionFilterType.Face, faceIndex, selectionState, this, Faces, this.GetSelectionItems(), parents);
        }

		internal override List<ViewportLayout.SelectedSubItem> GetSelectedSubItems(Stack<BlockReference> parents, selectionStatusType selectionStatus)
		{
            // A null Faces list is passed as zero faces.
            return BuildFaceSelection(parents, this, this.GetSelectionItems(), selectionStatus, Faces != null ? Faces.Count : 0);
        }

        internal static List<ViewportLayout.SelectedSubItem> BuildFaceSelection(Stack<BlockReference> parents, devDept.Geometry.ISelectableItem entity, List<ViewportLayout.SelectionInfoSubItems> selectionInfo, selectionStatusType selectionStatus, int facesCount)
        {
            List<ViewportLayout.SelectedSubItem> ss = new List<ViewportLayout.SelectedSubItem>();
            

            // Looks up this entity's sub-item row under the parents path. A missing or empty row
            // gives an empty result.
            var row = ViewportLayout.SelectionInfoItemBase.GetItem<ViewportLayout.SelectionInfoSubItems>(parents, entity, null, selectionInfo, facesCount, null);
            if (row == null || row.Items == null || row.Items.Length == 0)
                return ss;
            
            for (int i = 0; i < row.Items.Length; i++)
            {
                if (row.Items[i].Get(selectionStatus))
                    ss.Add(new ViewportLayout.SelectedFace(parents, entity, i));

                // Clears the status on every item after reading it, so a second call with the same
                // status returns nothing until faces are selected again.
                row.Items[i].Clear(selectionStatus);
            }

            return ss;
        }

        #endregion

        #region XXML

        public override XElement GetXElement(bool includeAttributes = true)
        {
            // Vertices are written under a resource-provided element name and triangles under
            // "triangles"; each triangle writes its own element.
            XElement el = new XElement("MSH", GetXAttributes(includeAttributes));

            XElement eVertices = new XElement(ResourceStrings.GetString(1484009885));
            AddVerticesToXElement(eVertices);
            el.Add(eVertices);

            XElement eTriangles = new XElement("triangles");
            foreach (IndexTriangle t in this.TriangleIndices) eTriangles.Add(t.GetXElement());
            el.Add(eTriangles);

            return el;
        }
        #endregion

        #region Internal

        internal static void ProjectToPlane(IList<Point3D> p, IList<IList<Point3D>> ip, Plane pl, out IList<Point2D> op, out IList<IList<Point2D>> oip)
        {
            // The rotation maps the given plane onto the XY plane; each rotated point is then cast
            // to Point2D.
            Transformation toXY = new Transformation();
            toXY.Rotation(pl, Plane.XY);

            op = new Point2D[p.Count];

            for (int i = 0; i < p.Count; i++)
                op[i] = (Point2D)(toXY * p[i]);

            // Stays null when no inner loops are given; otherwise every inner loop gets its own
            // projected array, with its order kept.
            oip = null;

            if (ip != null)
            {
                oip = new Point2D[ip.Count][];

                for (int i = 0; i < ip.Count; i++)
                {
                    oip[i] = new Point2D[ip[i].Count];

                    for (int j = 0; j < ip[i].Count; j++)
                        oip[i][j] = (Point2D)(toXY * ip[i][j]);
                }
            }
		}

		#endregion
	}
}
