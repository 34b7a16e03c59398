/*
 * Splits mesh triangles where their edges cross a plane, tests whether all triangles lie in one
 * plane, and compiles and draws the mesh in the viewport's rendering passes. Plane splitting works
 * on caller-owned lists: a per-vertex adjacency graph of SharedEdge records, the vertices, the
 * index triangles and the normals. SplitEdgeAtPlane extends these through SplitTriangle and keeps
 * each edge's two adjacent triangles up to date. Rendering has two stages: Compile records
 * callbacks into drawData, drawEdgesData, drawSelectedData and each face's graph, and the Draw,
 * Render, hidden-line, flat, shadow and selection overrides later replay those buffers. The mesh
 * Nature decides which draw call fills drawData and whether a color-free copy is compiled into
 * drawSelectedData. It also decides whether color material or multicolor shader settings are
 * switched on around a draw and switched back off after it.
 */
using devDept.Geometry;
using devDept.Graphics;
using System;
using System.Collections.Generic;
namespace devDept.Velsadex.Entities{
	/// <summary>
	/// Implements mesh triangles that could be of different types and colors<seealso cref="Mesh.natureType"/>.
	/// Mesh can be a closed solid or an open mesh.
	/// </summary>
	public partial class Mesh : Entity, IFace, IFaceSelectable, ISelectableEntity
	{
        #region Methods for Solid

        #region Plane split

        /// <summary>
        /// Cuts the edge from v1Index to edge.V2 at the plane, appends the crossing point as a new
        /// vertex and splits each triangle on the edge in two. The count returned is the number of
        /// new SharedEdge records added to graph. It is 0 when the segment misses the plane and 2
        /// for an edge with one triangle: one record from the split plus the new half edge. It is 3
        /// when edge.Dad also names a triangle. Afterwards edge runs from v1Index to the new
        /// vertex, and the new record runs from the new vertex to the old edge.V2.
        /// </summary>
        private static int SplitEdgeAtPlane(natureType nature, Plane plane, int v1Index, SharedEdge edge, List<LinkedList<SharedEdge>> graph, List<Point3D> vertices, List<IndexTriangle> faces, List<Vector3D> normals)
        {
            int edgesCreatedNum = 0;
            
            Segment3D seg = new Segment3D(vertices[v1Index], vertices[edge.V2]);
            // No crossing means nothing is added to any list, so the caller sees zero new edges.
            Point3D ip; if(!seg.IntersectWith(plane, out ip)) return edgesCreatedNum;
            Point3D v = (Point3D)((Point2D)vertices[0]).Clone();
            v.X = ip.X;
            v.Y = ip.Y;
            v.Z = ip.Z;
            
            // The new vertex takes the next index, which is larger than every existing one. graph
            // gets an empty list at the same index, so graph keeps one entry per vertex.
            int newEdgeV1 = vertices.Count;	vertices.Add(ip);	graph.Add(new LinkedList<SharedEdge>());

            // Stays -1 for the plain natures. SplitTriangle reads -1 as "copy the face normal" and
            // any other value as the index of a shared vertex normal.
            int newN = -1;

            switch (nature)
            {
                case natureType.Plain:
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                case natureType.RichPlain:
                    break;
                // Smooth natures keep normals per vertex, so the new vertex needs its own normal.
                // It is interpolated from the two endpoint normals found in the Mum triangle and
                // appended at index newN, which both split triangles share.
                default:

                    int n11; int n12; 

                    GetNormalIndices(
                        v1Index, edge.V2, (SmoothTriangle)faces[edge.Mum],
                        out n11, out n12);

                    newN = normals.Count;	
                    normals.Add(Utility.NormalInterpolation(vertices[v1Index], normals[n11], vertices[edge.V2], normals[n12], vertices[newEdgeV1]));

                    break;
            }

            // The new record is the second half of the cut edge. Its Mum and Dad are the triangles
            // that SplitTriangle appends, because the original triangle indices stay on the first
            // half.
            SharedEdge m = new SharedEdge();
            m.V2 = newEdgeV1;
            m.Mum = SplitTriangle(v1Index, edge.V2, newEdgeV1, edge.Mum, graph, faces, normals, newN);
            edgesCreatedNum++;
            
            // Dad is -1 when the edge borders only one triangle, as on an open mesh boundary, so
            // there is no second triangle to split.
            if (edge.Dad != -1)
            {
                m.Dad = SplitTriangle(v1Index, edge.V2, newEdgeV1, edge.Dad, graph, faces, normals, newN);
                edgesCreatedNum++;
            }

            // Filed under edge.V2, the smaller of its two vertex indices, which matches the
            // min-then-max lookup SplitTriangle performs through Utility.GetEdge.
            graph[edge.V2].AddLast(m);
            // Shortening the existing edge in place keeps it filed under v1Index while it now ends
            // at the new vertex.
            edge.V2 = newEdgeV1;

            edgesCreatedNum++;
            
            return edgesCreatedNum;
        }

        /// <summary>
        /// Splits triangle faceIndex along the line from its third vertex to newEdgeV1, which lies
        /// on edge p-q. Example: triangle (0, 1, 2) with p 0, q 1 and new vertex 7 keeps index
        /// faceIndex as (0, 7, 2), and the appended copy becomes (7, 1, 2). Edge 1-2 now borders
        /// the copy, and a new edge 2-7 joins the two halves. Returns the index of the appended
        /// triangle.
        /// </summary>
        private static int SplitTriangle(
            int p, 
            int q, 
            int newEdgeV1, 
            int faceIndex, 
            List<LinkedList<SharedEdge>> graph, 
            List<IndexTriangle> faces, 
            List<Vector3D> normals,
            int newN
        )
		{
			IndexTriangle fi = faces[faceIndex];
			// The copy starts with the same vertices and, for smooth triangles, the same normal
			// indices, so only the entries for p or q need changing.
			IndexTriangle fg = (IndexTriangle)((IndexLine)fi).Clone();

            int th = fi.GetThirdVertex(p, q);
			fi.ReplaceVertexIndex(q, newEdgeV1);

            // Read before the Add, so it equals the index the copy is about to take.
            int faceGIndex=faces.Count;
			fg.ReplaceVertexIndex(p, newEdgeV1);
			faces.Add(fg);

            // For plain natures, normals holds one normal per triangle at the triangle's own
            // index. Appending a copy of the split triangle's normal puts the new triangle's
            // normal at faceGIndex, which needs normals and faces to have the same count.
            if (newN == -1)	
                normals.Add((Vector3D)((Point2D)normals[faceIndex]).Clone());
            else
            {
                // Both halves now contain the new vertex, and both point it at the one
                // interpolated normal.
                SetNormalIndex(newEdgeV1, newN, (SmoothTriangle)fi);
                SetNormalIndex(newEdgeV1, newN, (SmoothTriangle)fg);
            }

            // Edge q-th used to border faceIndex but now borders the copy. Its record is fetched
            // by its smaller and larger vertex index, and its reference to faceIndex is swapped
            // for faceGIndex.
            int min,max;
            Utility.GetMinMax(q, th, out min, out max);
            ReplaceAdjacentTriangle(Utility.GetEdge(min, max, graph), faceIndex, faceGIndex);

            // The new inner edge from th to the new vertex lies between the two halves, with the
            // original index as Mum and the copy as Dad. It is filed under th, which is smaller
            // than the new vertex index.
            SharedEdge m = new SharedEdge();
            m.V2 = newEdgeV1;
            m.Mum = faceIndex;
            m.Dad = faceGIndex;

            graph[th].AddLast(m);
			
			return faceGIndex;
		}

        /// <summary>
        /// Writes n into the normal slot that belongs to vertex edgeV. If edgeV matches neither V1
        /// nor V2, the third slot is written, so edgeV must be a vertex of f.
        /// </summary>
        private static void SetNormalIndex(int edgeV, int n, SmoothTriangle f)
        {
            if (f.V1 == edgeV) f.N1 = n; else if (f.V2 == edgeV) f.N2 = n; else f.N3 = n;
        }

        /// <summary>
        /// Returns in n11 the normal index stored for edgeV1 and in n12 the one stored for edgeV2,
        /// whatever their order in the triangle. Both must be vertices of m: when edgeV1 is neither
        /// V1 nor V2 it is taken as V3, and each branch does the same for edgeV2.
        /// </summary>
        private static void GetNormalIndices(int edgeV1, int edgeV2, SmoothTriangle m, out int n11, out int n12)
        {
            if (m.V1 == edgeV1)
            {
                n11 = m.N1;
                if (m.V2 == edgeV2) 
                    n12 = m.N2; 
                else 
                    n12 = m.N3;
            }
            else if (m.V2 == edgeV1)
            {
                n11 = m.N2;
                if (m.V1 == edgeV2) 
                    n12 = m.N1; 
                else 
                    n12 = m.N3;
            }
            else
            {
                n11 = m.N3;
                if (m.V1 == edgeV2) 
                    n12 = m.N1; 
                else 
                    n12 = m.N2;
            }
        }

        /// <summary>
        /// Only Mum is compared. When it differs, Dad is overwritten without a check, so
        /// oldTriIndex must be one of the two.
        /// </summary>
        private static void ReplaceAdjacentTriangle(SharedEdge edge, int oldTriIndex, int newTriIndex) 
        { 
            if (edge.Mum == oldTriIndex) 
                edge.Mum = newTriIndex; 
            else 
                edge.Dad = newTriIndex; 
        }	
        
        #endregion

        /// <summary>
        /// Reports whether every triangle is coplanar within tolerance. Each triangle's normal is
        /// regenerated and normalized, and the first one becomes the reference. Any later normal
        /// that is neither equal nor opposite to it ends the scan with false. Opposite normals are
        /// accepted, so triangles wound the other way still count as the same plane. On success the
        /// plane passes through Vertices[0] with the first triangle's normal.
        /// </summary>
        internal bool TryComputePlane(double tolerance, out Plane plane)
        {
            Vector3D planeNormal = null;
            plane = null;
            for (int i = 0; i < TriangleIndices.Length; i++)
            {
                Triangle tri = new Triangle(Vertices[TriangleIndices[i].V1], Vertices[TriangleIndices[i].V2], Vertices[TriangleIndices[i].V3]);
                tri.Regen(tolerance);
                tri.Normal.Normalize();
                if (planeNormal == null) planeNormal = tri.Normal;
                // dot equal -1, 0, 1				
                else if (!(Point3D.AreEqual(planeNormal, tri.Normal, tolerance) || Vector3D.AreOpposite(planeNormal, tri.Normal, tolerance))) return false;
            }
            plane = new Plane(Vertices[0], planeNormal);
            return true;
        }

        #endregion

        #region Methods (from Block Entity)

        #region InitGraphicsData

        /// <summary>
        /// Initializes the graphics data and sets the parent of the edges and selection graphics data to this mesh.
        /// </summary>
        protected override void InitGraphicsData()
        {
            // The base initialization runs first; then this mesh is set as parent of the edge
            // buffer and the selection buffer.
            base.InitGraphicsData();
            drawEdgesData.SetParent(this);
            drawSelectedData.SetParent(this);
        }

        #endregion
        
        #region Compile
        /// <summary>
        /// Compiles an entity.
        /// </summary>        
        public override void Compile(CompileParams data)
        {
            // shading
            data.RenderContext.Compile(drawData, DrawEntity, null);

            // edges
            CompileEdges(0, data);

            // Every nature except Plain and Smooth also gets a color-free copy in
            // drawSelectedData, which the selection and hidden-line paths draw instead of
            // drawData.
            switch (Nature)
            {
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                case natureType.RichPlain:
                case natureType.ColorSmooth:
                case natureType.MulticolorSmooth:
                case natureType.RichSmooth:
                    CompileSelected(data);
                    break;
                default:
                    break;
            }

            // Each face element gets its own compiled buffer, so DrawSelectableFaces can highlight
            // faces one at a time.
            if (Faces != null)
            {
                for (int i = 0; i < Faces.Count; i++)
                    CompileSelectedFace(data.RenderContext, Faces[i]);
            }
        }

        internal void DrawMesh(DrawParams data)
        {            
            // Replays the shading buffer compiled by Compile without changing color material or
            // selection state.
            data.RenderContext.Draw(drawData, primitiveType.Triangles);
        }

        /// <summary>
        /// Compiles drawData with DrawRichSmooth as the callback, packing the four material values
        /// into an array in the order DrawRichSmooth unpacks them.
        /// </summary>
        internal void CompileColored(CompileParams data, float shininess, float reflectivity, float refraction, float reflectionIndex)
        {
            data.RenderContext.Compile(drawData, DrawRichSmooth, new float[] { shininess, reflectivity, refraction, reflectionIndex });
        }
        
        /// <summary>
        /// The four floats come from the array built by CompileColored, at positions 0 to 3.
        /// </summary>
        internal void DrawRichSmooth(RenderContextBase context, object myParams)
        {
            float[] texParams = (float[])myParams;
            float shininess = texParams[0];
            float reflectivity = texParams[1];
            float refraction = texParams[2];
            float reflectionIndex = texParams[3];

            context.DrawRichSmoothTriangles(TriangleIndices, vertices, shininess, reflectivity, refraction, reflectionIndex);
        }

        internal void DrawSurfaceNormals(DrawParams drawParams, double length)
        {
            drawParams.RenderContext.DrawSurfaceNormals(vertices, length);
        }
        
        /// <summary>
        /// Fills drawData with the draw call for the current Nature. Plain and Smooth pass geometry
        /// and normals, Multicolor natures also pass 255, and Rich natures add the texture
        /// coordinates. A Nature outside these eight records nothing.
        /// </summary>
        protected virtual void DrawEntity(RenderContextBase context, object myParams)
        {
            switch (Nature)
            {
                case natureType.Plain:
                    context.DrawPlainTriangles(TriangleIndices, vertices, CachedNormals);
                    break;
                case natureType.Smooth:
                    context.DrawSmoothTriangles(TriangleIndices, vertices, CachedNormals);
                    break;
                case natureType.ColorPlain:
                    context.DrawColorPlainTriangles(TriangleIndices, vertices, CachedNormals);
                    break;
                case natureType.ColorSmooth:
                    context.DrawColorSmoothTriangles(TriangleIndices, vertices, CachedNormals);
                    break;
                case natureType.MulticolorPlain:
                    context.DrawMulticolorPlainTriangles(TriangleIndices, vertices, CachedNormals, 255);
                    break;
                case natureType.MulticolorSmooth:
                    context.DrawMulticolorSmoothTriangles(TriangleIndices, vertices, CachedNormals, 255);
                    break;
                case natureType.RichPlain:
                    context.DrawRichPlainTriangles(TriangleIndices, vertices, CachedNormals, textureCoords);
                    break;
                case natureType.RichSmooth:
                    context.DrawRichSmoothTriangles(TriangleIndices, vertices, CachedNormals, textureCoords);
                    break;
            }
        }

        #endregion

        #region ProcessEdges
        
        /// <summary>
        /// Compiles edges data for graphics optimization.
        /// </summary>
        protected internal void CompileEdges(double ampFactor, CompileParams data)
        {
            // With no edge style or no cached edges, the cache is dropped and the edge buffer
            // disposed rather than compiled.
            if (edgeStyle == edgeStyleType.None || CachedEdges == null)
            {
                CachedEdges = null;
                drawEdgesData.Dispose();
                return;
            }

            // An amplification factor of 0, which Compile passes, records plain index lines. Any
            // other value records lines offset by that factor.
            if (ampFactor == 0)
                data.RenderContext.Compile(drawEdgesData, DrawEdgeLines, new EdgeDrawData {
                    Displacement = ampFactor,
                    Edges2 = CachedEdges });
            else
                data.RenderContext.Compile(drawEdgesData, DrawEdgesWithDisplacement, new EdgeDrawData { Displacement = ampFactor, Edges2 = CachedEdges });
        }

        void DrawEdgesWithDisplacement(RenderContextBase context, object myParams)
        {
            EdgeDrawData parameters = (EdgeDrawData)myParams;
            // An empty edge array records nothing.
            if (parameters.Edges2.Length != 0)
                context.DrawIndexLinesWithDisplacement(parameters.Edges2, vertices, parameters.Displacement, false);
        }

        void DrawEdgeLines(RenderContextBase context, object myParams)
        {
            context.DrawIndexLines(((EdgeDrawData)myParams).Edges2, vertices);
        }

        /// <summary>
        /// Supports color-by-face graphics rendering.
        /// </summary>
        protected virtual void CompileSelected(CompileParams data)
        {
            // Direct3D contexts skip this buffer. DrawUnselectedGraphics and DrawSelectedGraphics
            // draw drawData instead when data.direct3D is set.
            if(data.RenderContext.IsDirect3D) return;
            data.RenderContext.Compile(drawSelectedData, DrawSelectedTriangles, null);
        }

        void DrawSelectedTriangles(RenderContextBase context, object myParams)
        {
            // Redraws the same triangles without per-vertex colors: natures with per-triangle
            // normals use the plain call, the rest use the smooth call.
            switch (Nature)
            {
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                case natureType.RichPlain:
                    context.DrawPlainTrianglesNoColors(TriangleIndices, vertices, CachedNormals);
                    break;
                default:
                    context.DrawSmoothTriangles(TriangleIndices, vertices, CachedNormals);
                    break;
            }
        }

        #endregion

        #region Draw

        /// <summary>Supports rendering when Viewport.Background.Style = backgroundStyleType.Color.</summary>
        protected internal override void Draw(DrawParams data)
        {
            // Color and Multicolor natures switch color material on here, and ClearColorMaterial
            // switches it off after the draw, so the two calls must stay paired around the draw.
            EnableColorMaterial(data);

            // When faces of a selected entity are selectable, DrawSelectableFaces draws the entity
            // and its selected faces instead of a plain buffer replay.
            if (IsFaceSelectionActive(data, SelectionMode))
                DrawSelectableFaces(data, this, Faces, GetSelectionItems(), DrawSelectedGraphics);
            else
                data.RenderContext.Draw(drawData, primitiveType.Triangles);

            ClearColorMaterial(data);
        }

        /// <summary>
        /// Only Color and Multicolor natures use their stored colors as diffuse material; Rich
        /// natures are left alone.
        /// </summary>
        private void EnableColorMaterial(DrawParams data)
        {
            switch (Nature)
            {
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                case natureType.ColorSmooth:
                case natureType.MulticolorSmooth:
                    data.RenderContext.ColorMaterialMode = colorMaterialType.ColorDiffuse;
                    break;
                default:
                    break;
            }
        }

        private void ClearColorMaterial(DrawParams data)
        {
            switch (Nature)
            {
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                case natureType.ColorSmooth:
                case natureType.MulticolorSmooth:
                    data.RenderContext.ColorMaterialMode = colorMaterialType.Disabled;
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Draws without per-vertex colors where possible. Plain and Smooth natures have none and
        /// use drawData, and other natures use the color-free drawSelectedData. Direct3D uses
        /// drawData, because drawSelectedData is not compiled there.
        /// </summary>
        private void DrawUnselectedGraphics(DrawParams data)
        {
            if (data.direct3D) data.RenderContext.Draw(drawData, primitiveType.Triangles);
            else
            {
                natureType nat = Nature;
                if (nat == natureType.Plain || nat == natureType.Smooth) data.RenderContext.Draw(drawData, primitiveType.Triangles);
                else data.RenderContext.Draw(drawSelectedData, primitiveType.Triangles);
            }
        }

        /// <summary>
        /// Sets the shader parameters, enabling per-vertex colors for the colored natures and the selection state when selected.
        /// </summary>
        protected internal override void SetShader(DrawParams data)
        {
            // Without shaders there are no parameters to change.
            if (data.RenderContext.Shaders == null) return;

            // Shader parameters are shared state, so each one changed before base.SetShader is
            // saved here and put back afterwards.
            bool restore = false;
            ShaderParameters shaderParams = data.ShaderParams;
            bool texture2D = false;
            bool withNormals = shaderParams.withNormals;

            // Colored natures drawn normally turn texturing off and multicolor and normals on, so
            // the per-vertex colors reach the shader.
            if (!data.ForceGray && !data.Selected)
            {
                switch (Nature)
                {
                    case natureType.ColorPlain:
                    case natureType.MulticolorPlain:
                    case natureType.ColorSmooth:
                    case natureType.MulticolorSmooth:
                        texture2D = shaderParams.Texture2D;
                        withNormals = shaderParams.withNormals;
                        shaderParams.Texture2D = false;
                        shaderParams.Multicolor = true;
                        shaderParams.withNormals = true;
                        restore = true;
                        break;
                    default:
                        break;
                }
            }

            bool selected = shaderParams.Selected;
            // A selected entity is drawn with the selection flag and without texture. The first
            // block runs only when the entity is not selected, so the two blocks never both save
            // texture2D.
            if (data.Selected)
            {
                texture2D = shaderParams.Texture2D;
                shaderParams.Texture2D = false;
                shaderParams.Selected = true;
                restore = true;
            }

            base.SetShader(data);

            // Multicolor is set back to false rather than to a saved value, and the block
            // reference transform is reapplied after the restore.
            if (restore)
            {
                shaderParams.Multicolor = false;
                shaderParams.Texture2D = texture2D;
                shaderParams.Selected = selected;
                shaderParams.withNormals = withNormals;
                data.RenderContext.SetBlockRefTransform(data.ShaderParams.BlockRefTansformMatrix);
            }
        }
        
        /// <summary>Supports rendering when Viewport.Background.Style = backgroundStyleType.Color.</summary>
        protected internal override void Render(RenderParams data)
        {
            EnableColorMaterial(data);

            if (IsFaceSelectionActive(data, SelectionMode))
                DrawSelectableFaces(data, this, Faces, GetSelectionItems(), DrawSelectedGraphics);
            else
                data.RenderContext.Draw(drawData, primitiveType.Triangles);
            
            // For colored natures the diffuse color is reset after drawing, unless the entity is
            // selected.
            if (HasColors() && !Selected)
                data.RenderContext.ResetColorDiffuse();

            ClearColorMaterial(data);
        }

        #endregion

        #region Draw for Shaded with Lines

        /// <summary>
        /// Draws an entity like boundaries of a solid.
        /// </summary>
        protected internal override void DrawHiddenLinesMaterial(RenderParams data)
        {
            // Colored natures reuse the hidden-line drawing, which handles their colors; others
            // use the base material drawing.
            if (HasColors())
                DrawHiddenLines(data);
            else
                base.DrawHiddenLinesMaterial(data);
        }

        #endregion

        #region Draw for Hidden Lines

        #region Draw

        /// <summary>
        /// Draws a mesh as hidden from the point of view (2D). Triangles are drawn black and edges gray.
        /// </summary>
        protected internal override void DrawHiddenLines(DrawParams data)
        {
            // Only colored natures need the extra handling. doReset applies the shader before
            // drawing and resets the diffuse color after it, except for selected entities or when
            // hidden lines take the entity color.
            bool smartSilhouetteLocal = HasColors();
            bool doReset = smartSilhouetteLocal && !data.Selected && (data.Viewport.Camera.HiddenLines.ColorMethod != hiddenLinesColorMethodType.Entity);

            if (doReset)
                SetShader(data);

            if (IsFaceSelectionActive(data, SelectionMode))
                DrawSelectableFaces(data, this, Faces, GetSelectionItems(), DrawSelectedGraphics);
            else
            {
                if (smartSilhouetteLocal)
                {
                    // When selected, or colored by entity, the mesh is drawn without its
                    // per-vertex colors.
                    if (data.Selected || (data.Viewport.Camera.HiddenLines.ColorMethod == hiddenLinesColorMethodType.Entity))
                        DrawUnselectedGraphics(data);
                    else if (data.Viewport.Camera.Backface.ColorMethod == backfaceColorMethodType.UseCustom)
                    {
                        // A custom back-face color draws the triangles in wireframe color material
                        // mode, then disables color material.
                        data.RenderContext.ColorMaterialMode = colorMaterialType.ColorWireframe;
                        data.RenderContext.Draw(drawData, primitiveType.Triangles);
                        data.RenderContext.ColorMaterialMode = colorMaterialType.Disabled;
                    }
                    else
                    {
                        // Otherwise the stored colors are shown as diffuse material.
                        EnableColorMaterial(data);
                        data.RenderContext.Draw(drawData, primitiveType.Triangles);
                        ClearColorMaterial(data);
                    }
                }
                else
                    data.RenderContext.Draw(drawData, primitiveType.Triangles);
            }

            if (doReset) data.RenderContext.ResetColorDiffuse();
        }

        #endregion

        #region DrawFlat

        /// <summary>
        /// Draws a mesh as hidden from the point of view (2D). Triangles are drawn black and edges gray.
        /// </summary>
        protected internal override void DrawFlat(DrawParams data)
        {
            bool smartSilhouetteLocal = HasColors();
            // Unlike DrawHiddenLines, the reset here depends on the entity's own Selected
            // property, not on data.Selected.
            bool doReset = smartSilhouetteLocal && !Selected;

            if (doReset)
                SetShader(data);

            if (IsFaceSelectionActive(data, SelectionMode))
            {
                DrawSelectableFaces(data, this, Faces, GetSelectionItems(), DrawSelectedGraphics);
                return;
            }

            // Same three-way choice as DrawHiddenLines, without the branch for selected or
            // entity-colored drawing.
            if (smartSilhouetteLocal)
            {
                if (data.Viewport.Camera.Backface.ColorMethod == backfaceColorMethodType.UseCustom)
                {
                    data.RenderContext.ColorMaterialMode = colorMaterialType.ColorWireframe;
                    data.RenderContext.Draw(drawData, primitiveType.Triangles);
                    data.RenderContext.ColorMaterialMode = colorMaterialType.Disabled;
                }
                else
                {
                    EnableColorMaterial(data);
                    data.RenderContext.Draw(drawData, primitiveType.Triangles);
                    ClearColorMaterial(data);
                }
            }
            else
                data.RenderContext.Draw(drawData, primitiveType.Triangles);

            if (doReset) data.RenderContext.ResetColorDiffuse();
        }
        #endregion

        #endregion

        #region Draw for Selection

        /// <summary>
        /// True only when all four hold: colors are not forced gray, no parent is selected, this
        /// entity is selected and the selection mode includes the Face flag.
        /// </summary>
        internal static bool IsFaceSelectionActive(DrawParams data,selectionFilterType selectionMode)
        {
            return !data.ForceGray &&
                !data.ParentSelected &&
                data.Selected &&
                FlagsHelper.IsSet(selectionMode, selectionFilterType.Face);
        }

        /// <summary>Supports rendering when Viewport.Background.Style = backgroundStyleType.Color.</summary>
        protected internal override void DrawSelected(DrawParams data)
        {
            if (IsFaceSelectionActive(data, SelectionMode))
                DrawSelectableFaces(data, this, Faces, GetSelectionItems(), DrawSelectedGraphics);
            else
                DrawSelectedGraphics(data);            
        }

        #region DrawSelectableFaces

        internal static void DrawSelectableFaces(DrawParams data, ISelectableItem mesh, VelsadexDisposableCollection<FaceElement> faces, List<ViewportLayout.SelectionInfoSubItems> selectionInfo, FaceSelectionCallback entityDrawAction)
        {
            // A temporary selection status draws the entity with the default blend state and
            // restores the previous state afterwards. Otherwise the entity is drawn under a pushed
            // shader that carries the entity color for selection.
            if (data.SelectionStatus == selectionStatusType.Temporary)
            {
                data.RenderContext.PushBlendState();
                
                data.RenderContext.SetState(blendStateType.Default);
                
                entityDrawAction(data);
                
                data.RenderContext.PopBlendState();
            }
            else
            {
                // Entity selected
                // Setting selection color shader
                data.RenderContext.PushShader();
                SetEntityColorForSelection(data);

                // Draw the entity with non selection color applied
                entityDrawAction(data);

                // Removing from stack the selection color shader
                data.RenderContext.PopShader();
            }

            // Finds the selection record for this item under data.Parents; a null result skips the
            // face pass.
            ViewportLayout.SelectionInfoSubItems selectionInfoItem = ViewportLayout.SelectionInfoItemBase.GetSelectionInfoItem<ViewportLayout.SelectionInfoSubItems>(data.Parents, mesh, null, selectionInfo);

            // If at least one face should be drawn
            if (selectionInfoItem != null)
            {
                data.RenderContext.PushDepthStencilState();
                // Depth-stencil state is pushed and popped around the face pass, and only a
                // non-default state is replaced with LessNoStencil.
                if(data.RenderContext.CurrentDepthStencilState != depthStencilStateType.Default) 
                    data.RenderContext.SetState(depthStencilStateType.LessNoStencil);

                // Save the lighting status
                bool isLighting = data.RenderContext.LightingEnabled();

                // Setting selection color shader
                data.RenderContext.PushShader();
                // Lighting is read before the selection shader is pushed and set back after it is
                // popped.
                SetSelectionColorForSelection(data);

                // Draw only faces that are supposed to be drawn
                for (int i = 0; i < selectionInfoItem.subItemsAreVisible.Length; i++)
                {
                    // Index i selects both the visibility entry and the face element, so the two
                    // lists must be in the same order.
                    if (selectionInfoItem.subItemsAreVisible[i].IsVisible(data.SelectionStatus))
                        data.RenderContext.Draw(faces[i].graph, primitiveType.Triangles);
                }

                // Removing from stack the selection color shader
                data.RenderContext.PopShader();

                // Restoring lighting status
                data.RenderContext.SetLighting(isLighting);

                data.RenderContext.PopDepthStencilState();
            }
        }

        #endregion

        #region CompileSelectedFace

        /// <summary>
        /// Compiles data for a specific face
        /// </summary>
        public void CompileSelectedFace(RenderContextBase renderContext, FaceElement faceData)
        {
            // The face's triangle index list is passed to DrawFace as its parameter.
            renderContext.Compile(faceData.graph, DrawFace, faceData.Triangles);            
        }

        /// <summary>
        /// Draw only if triangles number is grater than 0
        /// </summary>
        public void DrawFace(RenderContextBase renderContext, object data)
        {
            // Expands the listed triangles into flat arrays with three points and three normals
            // each; indexes {4, 9} give six points. Only Triangles[0] is checked, so all triangles
            // must share its type.
            List<int> triangleIndexes = (List<int>)data;

            if(triangleIndexes.Count == 0) return;

            Point3D[] pts = new Point3D[triangleIndexes.Count * 3];
            Vector3D[] norms = new Vector3D[pts.Length];

            // Triangles that carry normal indices read one normal per corner from Normals.
            // Otherwise Normals holds one normal per triangle, at the triangle's index, repeated
            // for its three corners.
            if (Triangles[0] is ITriangleSupportsNormals)
            {
                int j = 0;
                for (int i = 0; i < triangleIndexes.Count; i++)
                {
                    IndexTriangle tr = TriangleIndices[triangleIndexes[i]];
                    pts[j] = this.Vertices[tr.V1];
                    pts[j + 1] = this.Vertices[tr.V2];
                    pts[j + 2] = this.Vertices[tr.V3];
                    ITriangleSupportsNormals ise = (ITriangleSupportsNormals)tr;
                    // pts is filled at j, j+1 and j+2 before the three increments here move j to
                    // the next triangle.
                    norms[j++] = Normals[ise.N1];
                    norms[j++] = Normals[ise.N2];
                    norms[j++] = Normals[ise.N3];
                }
            }
            else
            {
                int j = 0;
                for (int i = 0; i < triangleIndexes.Count; i++)
                {
                    IndexTriangle tr = TriangleIndices[triangleIndexes[i]];
                    int index = triangleIndexes[i];
                    pts[j] = this.Vertices[tr.V1];
                    pts[j + 1] = this.Vertices[tr.V2];
                    pts[j + 2] = this.Vertices[tr.V3];
                    norms[j++] = Normals[index];
                    norms[j++] = Normals[index];
                    norms[j++] = Normals[index];
                }
            }

            renderContext.DrawTriangles(pts, norms, null, false);
        }

        #endregion

        /// <summary>
        /// Direct3D has no color-free buffer, so it takes the unselected path; otherwise only
        /// colored natures switch to drawSelectedData.
        /// </summary>
        private void DrawSelectedGraphics(DrawParams data)
        {
            if (data.direct3D)
                DrawUnselectedGraphics(data);
            else
            {
                if (HasColors())
                    data.RenderContext.Draw(drawSelectedData, primitiveType.Triangles);
                else
                    data.RenderContext.Draw(drawData, primitiveType.Triangles);
            }
        }

        /// <summary>
        /// True for every nature except Plain, Smooth, RichPlain and RichSmooth.
        /// </summary>
        bool HasColors()
        {
            return Nature != natureType.Plain && Nature != natureType.Smooth && Nature != natureType.RichPlain && Nature != natureType.RichSmooth;
        }

        #endregion // Draw for Selection

        #region Draw for Wireframe

        /// <summary>
        /// Left empty, so meshes add nothing to the wireframe pass through this method.
        /// </summary>
        protected internal override void DrawWireframe(DrawParams data)
        {
            
        }

        #endregion

        #region Draw for Isocurves

        /// <summary>
        /// Supports rendering when Viewport.Background.Style = backgroundStyleType.Color
        /// </summary>
        protected internal override void DrawIsocurves(DrawParams data)
        {
            // The selection wireframe color may be set here, and drawing then continues with the
            // color-free graphics.
            if (ApplyWireframeSelectionColor(data, SelectionMode))
                return;

            DrawUnselectedGraphics(data);
        }

        #endregion

        #region DrawForShadow

        /// <summary>
        /// Supports rendering when Viewport.Background.Style = backgroundStyleType.Color. 
        /// </summary>
        protected internal override void DrawForShadow(RenderParams data)
        {
            // Shadows need no colors, so the color-free drawing is used.
            DrawUnselectedGraphics(data);
        }

        #endregion

        #region DrawForNormals

        /// <summary>
        /// Supports rendering when Viewport.Background.Style = backgroundStyleType.Color. 
        /// </summary>
        protected internal override void DrawNormals(DrawParams data)
        {
            // The length comes from GetNormalLength; DrawNormalsScaled takes it from the caller
            // instead.
            double nLength = GetNormalLength();
            DrawNormalsByType(data, nLength);
        }

        internal void DrawNormalsScaled(DrawParams data, double length)
        {
            DrawNormalsByType(data, length);
        }

        private void DrawNormalsByType(DrawParams data, double length)
        {
            // Plain natures keep one normal per triangle and the others one per vertex, which
            // picks the render call. The per-vertex call is skipped when TriangleIndices is null.
            switch (Nature)
            {
                case natureType.Plain:
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                case natureType.RichPlain:
                    // Normals defined per triangle
                    data.RenderContext.DrawNormals(vertices, TriangleIndices, CachedNormals, length);
                    break;
                default:
                    // Normals defined per Vertex
                    if (TriangleIndices != null)
                        data.RenderContext.DrawNormalsPerVertex(vertices, TriangleIndices, CachedNormals, length);
                    break;
            }
        }

        #endregion

        #region DrawForSelectionFaces

        /// <summary>
        /// Supports rendering when Viewport.Background.Style = backgroundStyleType.Color. 
        /// </summary>
        protected internal override void DrawForSelectionFaces(GfxDrawForSelectionParams data)
        {
            // Each triangle is drawn under its own false-color index and registered in the id map
            // as a SelectedFace with index f, so a picked color maps back to one triangle.
            // FalseColorIndex moves on after each triangle.
            for (int f = 0; f < this.Triangles.Length; f++)
            {
                IndexTriangle tri = this.Triangles[f];

                data.Viewport.Camera.SetColorDrawForSelectionAndUpdateIdItemsMap<ViewportLayout.SelectedFace>(data, this, f, -1);

                // Draw the triangle
                data.RenderContext.DrawTriangles(new Point3D[] { Vertices[tri.V1], Vertices[tri.V2], Vertices[tri.V3] }, Vector3D.AxisZ);
                data.FalseColorIndex++;
            }
        }

        #endregion

        #region DrawForSelection

        /// <summary>
        /// Supports rendering when Viewport.Background.Style = backgroundStyleType.Color. 
        /// </summary>
        protected internal override void DrawForSelection(GfxDrawForSelectionParams data)
        {
            DrawUnselectedGraphics(data);
        }

        #endregion

        #region DrawForSelectionWireframe

        /// <summary>
        /// Supports rendering when Viewport.Background.Style = backgroundStyleType.Color.
        /// </summary>
        protected internal override void DrawForSelectionWireframe(GfxDrawForSelectionParams data)
        {
            // Isocurve picking uses the base drawing; otherwise the compiled edges are drawn for
            // wireframe picking.
            if(data.Isocurves)
            {
                base.DrawForSelectionWireframe(data);
                return;
            }

            DrawEdges(data);
        }

        #endregion
                
        #region ApplyWireframeSelectionColor

        /// <summary>
        /// Sets the wireframe color to data.InsideColor for a selected, not gray entity whose
        /// selection mode lacks the Entity flag. Returns false in every case, so callers go on to
        /// draw.
        /// </summary>
        internal static bool ApplyWireframeSelectionColor(DrawParams data, selectionFilterType selectionMode)
        {
            if (!data.ForceGray && data.Selected && !FlagsHelper.IsSet(selectionMode, selectionFilterType.Entity))
            {
                data.RenderContext.SetColorWireframe(data.InsideColor, false);
            }

            return false;
        }
        
        #endregion
        
        #region SetLineWeight

        /// <summary>
        /// Configures the render context with the silhouette line width and smooth vs non-smooth silhouette mode for drawing edges.
        /// </summary>
        protected internal override void SetLineWeightForSilhouettes(DrawSilhouettesParams data)
        {
            // Selected meshes get thicker lines unless face selection is on; thickness 2 with a
            // scale factor of 1.5 becomes 3.
            float thickness = data.SilhoThickness;
            if (data.Selected && !FlagsHelper.IsSet(SelectionMode, selectionFilterType.Face))
                thickness *= data.SelectionLineWeightScaleFactor;

            SetLineWeight(data, thickness);
        }

        /// <summary>
        /// Configures the render context with the edge line width and smooth vs non-smooth edge mode for drawing edges.
        /// </summary>
        protected internal override void SetLineWeightForEdges(DrawEdgesParams data)
        {
            // Same scaling rule as for silhouettes, applied to the edge thickness.
            float thickness = data.Thickness;
            if (data.Selected && !FlagsHelper.IsSet(SelectionMode, selectionFilterType.Face))
                thickness *= data.SelectionLineWeightScaleFactor;

            SetLineWeight(data, thickness);
        }

        #endregion
        
        #region DrawForEdges

        /// <summary>
        /// Supports rendering when Viewport.Background.Style = backgroundStyleType.Color.
        /// Checking edgeStyle != edgeStyleType.None before drawing.
        /// </summary>
        protected internal override void DrawEdges(DrawParams data)
        {
            // Draws only with an edge style, outside lightweight mode and with a valid compiled
            // edge buffer.
            if (edgeStyle != edgeStyleType.None && !LightWeight && drawEdgesData.IsValid())
            {
                if (ApplyWireframeSelectionColor(data, SelectionMode)) 
                    return;
                    
                data.RenderContext.Draw(drawEdgesData, primitiveType.Triangles);
            }
        }

        #endregion

        #region DrawSilhouettes

        /// <summary>
        /// Supports rendering when Viewport.Background.Style = backgroundStyleType.Color.
        /// 
        /// If edges have not been found, so far, it computes them, before drawing.
        /// </summary>
        protected internal override void DrawSilhouettes(DrawSilhouettesParams data)
        {
            // Lightweight meshes skip silhouettes. Otherwise the shared edges are built on first
            // use, before the silhouettes are drawn.
            if (LightWeight) return;
            if (triNormAdjacence == null) UpdateSharedEdges(false);

            if (ApplyWireframeSelectionColor(data, SelectionMode))
                return;

            HiddenLinesView.DrawSilhouettes(this, data);
        }
        #endregion
        
        #endregion

        #region ApplyMaterial

        /// <summary>
        /// Applies the given material to the entity.
        /// Also, the entity is compiled. No recompile is required.
        /// </summary>
        /// <param name="matName"> Material name to be applied.</param>
        /// <param name="mappingMode">Texture mapping mode, Changes texture coordinates.</param>
        /// <param name="scaleX">Texture coordinates scale.</param>
        /// <param name="scaleY">Texture coordinates scale.</param>
        public void ApplyMaterial(string matName, textureMappingType mappingMode, double scaleX, double scaleY)
        {
            // Updates the bounding box so boxMin and boxMax are current before they are passed to
            // the full overload.
            UpdateBoundingBox(null);
            ApplyMaterial(matName, mappingMode, scaleX, scaleY, boxMin, boxMax);

        }

        /// <summary>
        /// Applies the given material to the entity.
        /// Also, the entity is compiled. No recompile is required.
        /// </summary>
        /// <param name="matName"> Material name to be applied.</param>
        /// <param name="mappingMode">Texture mapping mode, Changes texture coordinates.</param>
        /// <param name="scaleX">Texture coordinates scale.</param>
        /// <param name="scaleY">Texture coordinates scale.</param>
        /// <param name="boxMin">The min point of the bounding box to be used for the unit mapping mode.</param>
        /// <param name="boxMax">The max point of the bounding box to be used for the unit mapping mode.</param>
        public void ApplyMaterial(string matName, textureMappingType mappingMode, double scaleX, double scaleY, Point3D boxMin, Point3D boxMax)
        {
            // Sets the material and makes the entity take its color from itself, then recomputes
            // the texture coordinates.
            MaterialName = matName;
            ColorMethod = colorMethodType.byEntity;

            ApplyTextureMapping(mappingMode, scaleX, scaleY, boxMin, boxMax);
        }

		#endregion

		#region Texture Mapping

        /// <summary>
        /// Applies the given texture mapping to the entity.
        /// Also, the entity is compiled. No recompile is required.
        /// </summary>
        /// <param name="mappingMode">Texture mapping mode, Changes texture coordinates.</param>
        /// <param name="scaleX">Texture coordinates scale.</param>
        /// <param name="scaleY">Texture coordinates scale.</param>
        public void ApplyTextureMapping(textureMappingType mappingMode, double scaleX, double scaleY)
        {
            // Updates the bounding box so boxMin and boxMax are current before they are passed on.
            UpdateBoundingBox(null);
            ApplyTextureMapping(mappingMode, scaleX, scaleY, boxMin, boxMax);
        }

        /// <summary>
        /// Applies the given texture mapping to the entity.
        /// Also, the entity is compiled. No recompile is required.
        /// </summary>
        /// <param name="mappingMode">Texture mapping mode, Changes texture coordinates.</param>
        /// <param name="scaleX">Texture coordinates scale.</param>
        /// <param name="scaleY">Texture coordinates scale.</param>
        /// <param name="boxMin">The min point of the bounding box to be used for the unit mapping mode.</param>
        /// <param name="boxMax">The max point of the bounding box to be used for the unit mapping mode.</param>
        public void ApplyTextureMapping(textureMappingType mappingMode, double scaleX, double scaleY, Point3D boxMin, Point3D boxMax)
        {
            // No transformation is given, so an identity is used.
            ApplyTextureMapping(mappingMode, scaleX, scaleY, boxMin, boxMax, new Identity());
        }

        /// <summary>
        /// Applies the given texture mapping to the entity.
        /// Also, the entity is compiled. No recompile is required.
        /// </summary>
        /// <param name="mapping">TextureMappingData object</param>        
        public void ApplyTextureMapping(TextureMappingData mapping)
        {
            // A null Transformation in mapping is replaced by the identity.
            ApplyTextureMapping(mapping.MappingMode, mapping.ScaleX, mapping.ScaleY, mapping.Min, mapping.Max, mapping.Transformation == null ? new Identity() : mapping.Transformation);
        }

        #endregion
    }
}
