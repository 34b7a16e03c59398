/*
 * Applies and removes per-vertex texture coordinates on a mesh, exposes the geometry and display
 * properties, manages face-level selection, tests whether a point is inside the mesh, and cuts the
 * mesh with a plane. Texture mapping first converts the triangles to their Rich variants, which
 * carry texture indices. It then fills one texture coordinate per triangle corner through a Map*Uv
 * loop and a Compute*Uv helper chosen by the mapping mode. Most property setters raise RegenMode
 * so that the next regeneration or compile picks up the change. CutWithPlane reads the current
 * vertices, triangles and section polylines, keeps the triangles on one side of the plane, and can
 * close the cut with planar caps wired to the surviving vertices.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using devDept.Geometry;

namespace devDept.Velsadex.Entities
{
    /// <summary>
    /// A Mesh is a representation of a 3D model made up of 2D triangles, each bound by 3 points.
    /// </summary>
    public partial class Mesh : Entity, IFace, IFaceSelectable, ISelectableEntity
    {
        /// <summary>
        /// Creates a copy of this object.
        /// </summary>
        public override object Clone()
        {
            // Builds the copy with the Mesh copy constructor, passing this instance as the source.
            return new Mesh(this);
        }

        /// <summary>
        /// Internal accessor pair for the stored TextureMappingData; RemoveTextureMapping clears it
        /// through the setter below.
        /// </summary>
        internal TextureMappingData GetTextureMappingData ()
        {
            return textureMapping;
        }

        internal void SetTextureMappingData (TextureMappingData textureMappingData)
        {
            this.textureMapping = textureMappingData;
        }

        /// <summary>
        /// Apply a different texture mapping other than the default one.
        /// </summary>
        /// <param name="mappingMode">The new mapping mode: Plate, Cubic, Cylindrical or Spherical.</param>
        /// <param name="scaleX">The scale to apply to the texture U coordinate in order to adapt it to the geometry.</param>
        /// <param name="scaleY">The scale to apply to the texture V coordinate in order to adapt it to the geometry.</param>
        /// <param name="boxMin">The minimum vertex of the bounding box of the geometry being mapped.</param>
        /// <param name="boxMax">The maximum vertex of the bounding box of the geometry being mapped.</param>
        /// <param name="transformation">The transformation that needs to be applied for correct mapping.</param>
        public void ApplyTextureMapping(textureMappingType mappingMode, double scaleX, double scaleY, Point3D boxMin, Point3D boxMax, Transformation transformation)
        {
            // Works in four steps: convert the triangles to a Rich nature, make sure normals
            // exist, allocate one texture coordinate per triangle corner, then run the mapper for
            // the chosen mode. The coordinates are computed from transformed vertices and normals,
            // while the mesh itself is left untransformed.
            int numTriangles = TriangleIndices.Length;

            // Natures that are not listed here, including RichPlain and RichSmooth, keep their
            // triangles as they are, so applying a mapping twice only overwrites the texture
            // coordinates.
            switch (Nature)
            {
                case natureType.Plain:
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                    {
                        var tempTriangles = new RichTriangle[numTriangles];

                        IndexTriangle tri;
                        for (int i = 0; i < numTriangles; i++)
                        {
                            tri = TriangleIndices[i];
                            tempTriangles[i] = new RichTriangle(tri.V1, tri.V2, tri.V3);
                        }

                        // Assigns TriangleIndices directly rather than going through the Triangles
                        // property, whose setter would clear Normals and Edges and rerun
                        // DetectNature.
                        TriangleIndices = tempTriangles;
                        Nature = natureType.RichPlain;
                        break;
                    }
                case natureType.Smooth:
                case natureType.ColorSmooth:
                case natureType.MulticolorSmooth:
                    {
                        var tempTriangles = new RichSmoothTriangle[numTriangles];

                        SmoothTriangle sTri;
                        for (int i = 0; i < numTriangles; i++)
                        {
                            sTri = (SmoothTriangle)TriangleIndices[i];
                            // The three texture indices start at 0; the Map*Uv loop run below
                            // writes the real indices T1..T3.
                            tempTriangles[i] = new RichSmoothTriangle(sTri.V1, sTri.V2, sTri.V3, sTri.N1, sTri.N2, sTri.N3, 0, 0, 0);
                        }

                        TriangleIndices = tempTriangles;
                        Nature = natureType.RichSmooth;
                        break;
                    }
            }

            // The mappers read CachedNormals: per triangle for plain natures and through N1..N3
            // for smooth ones, so the normals must exist before mapping.
            if (CachedNormals == null)
                UpdateNormals();

            // Each corner of each triangle gets its own texture coordinate, so 10 triangles
            // produce 30 entries and shared vertices are not merged.
            textureCoords = new System.Drawing.PointF[TriangleIndices.Length * 3];

            var boundingBoxSize = new Size3D(boxMin, boxMax);
            // For boxMin (0,0,0) and boxMax (4,2,1), maxSize is 4 and boxCenter is (2,1,0.5);
            // offsets from the center are later divided by 4, so a vertex at x=4 gives 0.5.
            double maxSize = boundingBoxSize.Max;
            // Scale values are inverted once here so the helpers can multiply; scaleX 2 gives 0.5,
            // which halves every U offset from the center.
            float invScaleX = 1 / (float)scaleX;
            float invScaleY = 1 / (float)scaleY;
            var boxCenter = boxMin + (Point3D)boundingBoxSize / 2.0;

            switch (mappingMode)
            {
                case textureMappingType.Plate:
                    MapPlateUv((float)maxSize, invScaleX, invScaleY, boxCenter, transformation);
                    break;
                case textureMappingType.Cubic:
                    MapCubicUv((float)maxSize, invScaleX, invScaleY, boxCenter, transformation);
                    break;
                case textureMappingType.Cylindrical:
                    MapCylindricalUv((float)maxSize, invScaleX, invScaleY, boxCenter, transformation);
                    break;
                case textureMappingType.Spherical:
                    // Spherical mapping depends only on normal directions, so the box size and
                    // center are not passed.
                    MapSphericalUv(invScaleX, invScaleY, transformation);
                    break;
            }

            // Only raises RegenMode from None; a pending RegenAndCompile is left in place.
            if (RegenMode == regenType.None)
                RegenMode = regenType.CompileOnly;
        }

        /// <summary>
        /// Remove texture mapping and color. Default color will be used on the mesh.
        /// </summary>
        public void RemoveTextureMapping()
        {
            // Does nothing when no texture coordinates exist, so the nature and RegenMode are
            // untouched in that case.
            if (!(TextureCoords == null))
            {
                // The TextureCoords setter adjusts RegenMode, but the final assignment at the end
                // of this block overrides whatever it set.
                SetTextureMappingData(null);
                TextureCoords = null;

                int numTriangles = TriangleIndices.Length;

                // Rebuilds the triangles without texture indices: RichPlain becomes Plain and
                // RichSmooth becomes Smooth, keeping the vertex and normal indices. Any other
                // nature keeps its triangles.
                if (MeshNature == natureType.RichPlain)
                {
                    var tempTriangles = new IndexTriangle[numTriangles];

                    IndexTriangle tri;
                    for (int i = 0; i < numTriangles; i++)
                    {
                        tri = TriangleIndices[i];
                        tempTriangles[i] = new IndexTriangle(tri.V1, tri.V2, tri.V3);
                    }

                    TriangleIndices = tempTriangles;
                    Nature = natureType.Plain;
                }
                else if (MeshNature == natureType.RichSmooth)
                {
                    var tempTriangles = new SmoothTriangle[numTriangles];

                    SmoothTriangle sTri;
                    for (int i = 0; i < numTriangles; i++)
                    {
                        sTri = (SmoothTriangle)TriangleIndices[i];
                        tempTriangles[i] = new SmoothTriangle(sTri.V1, sTri.V2, sTri.V3, sTri.N1, sTri.N2, sTri.N3);
                    }

                    TriangleIndices = tempTriangles;
                    Nature = natureType.Smooth;
                }

                // Regenerates right away with the reduced triangles, then leaves CompileOnly so
                // that only a compile is pending afterwards.
                Regen(0);
                RegenMode = regenType.CompileOnly;
            }
        }

        /// <summary>
        /// Remove the material name and texture mapping if any.
        /// </summary>
        public void RemoveMaterial()
        {
            // Clears the name before delegating, so the name is removed even when there is no
            // texture mapping to remove.
            this.MaterialName = null;
            this.RemoveTextureMapping();
        }

        void MapPlateUv(float baseMappingSize, float invScaleX, float invScaleY, Point3D boxCenter, Transformation t)
        {
            // j runs over textureCoords in step with the triangles, so triangle i receives indices
            // 3i, 3i+1 and 3i+2; triangle 2, for example, gets 6, 7 and 8.
            int j = 0;

            for (int i = 0; i < TriangleIndices.Length; i++)
            {
                // The nature is fixed for the whole loop, so every triangle takes the same branch;
                // the casts rely on ApplyTextureMapping having already converted the triangles.
                if (Nature == natureType.RichSmooth)
                {
                    var currTri = (RichSmoothTriangle)TriangleIndices[i];

                    Vector3D n1 = t * CachedNormals[currTri.N1];
                    Vector3D n2 = t * CachedNormals[currTri.N2];
                    Vector3D n3 = t * CachedNormals[currTri.N3];

                    Point3D p1 = t * vertices[currTri.V1];
                    Point3D p2 = t * vertices[currTri.V2];
                    Point3D p3 = t * vertices[currTri.V3];

                    ComputePlateUv(n1, p1, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T1 = j++;

                    ComputePlateUv(n2, p2, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T2 = j++;

                    ComputePlateUv(n3, p3, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T3 = j++;
                }
                else
                {
                    var currTri = (RichTriangle)TriangleIndices[i];

                    // For plain natures CachedNormals holds one normal per triangle, indexed by
                    // the triangle index, and that normal is reused for all three corners.
                    Vector3D n = t * CachedNormals[i];
                    
                    Point3D p1 = t * vertices[currTri.V1];
                    Point3D p2 = t * vertices[currTri.V2];
                    Point3D p3 = t * vertices[currTri.V3];

                    ComputePlateUv(n, p1, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T1 = j++;

                    ComputePlateUv(n, p2, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T2 = j++;

                    ComputePlateUv(n, p3, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T3 = j++;
                }
            }
        }

        void MapCubicUv(float baseMappingSize, float invScaleX, float invScaleY, Point3D boxCenter, Transformation t)
        {
            // Same traversal and index layout as MapPlateUv; only the per-corner projection
            // differs, and it is chosen by ComputeCubicUv.
            int j = 0;

            for (int i = 0; i < TriangleIndices.Length; i++)
            {
                if (Nature == natureType.RichSmooth)
                {
                    var currTri = (RichSmoothTriangle)TriangleIndices[i];

                    Vector3D n1 = t * CachedNormals[currTri.N1];
                    Vector3D n2 = t * CachedNormals[currTri.N2];
                    Vector3D n3 = t * CachedNormals[currTri.N3];

                    Point3D p1 = t * vertices[currTri.V1];
                    Point3D p2 = t * vertices[currTri.V2];
                    Point3D p3 = t * vertices[currTri.V3];

                    ComputeCubicUv(n1, p1, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T1 = j++;

                    ComputeCubicUv(n2, p2, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T2 = j++;

                    ComputeCubicUv(n3, p3, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T3 = j++;
                }
                else
                {
                    var currTri = (RichTriangle)TriangleIndices[i];

                    Vector3D n = t * CachedNormals[i];

                    Point3D p1 = t * vertices[currTri.V1];
                    Point3D p2 = t * vertices[currTri.V2];
                    Point3D p3 = t * vertices[currTri.V3];

                    ComputeCubicUv(n, p1, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T1 = j++;

                    ComputeCubicUv(n, p2, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T2 = j++;

                    ComputeCubicUv(n, p3, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T3 = j++;
                }
            }
        }

        void MapCylindricalUv(float baseMappingSize, float invScaleX, float invScaleY, Point3D boxCenter, Transformation t)
        {
            // Refreshes the bounding box before mapping; the box values used by the projection
            // itself come from the parameters.
            UpdateBoundingBox(null);

            int j = 0;
            // Reads normal index 1, so at least two cached normals must exist. In the plain branch
            // n is never reassigned, so this same transformed normal is passed as cylAxis for
            // every triangle.
            Vector3D n = t * CachedNormals[1];

            for (int i = 0; i < TriangleIndices.Length; i++)
            {
                if (Nature == natureType.RichSmooth)
                {
                    var currTri = (RichSmoothTriangle)TriangleIndices[i];

                    Vector3D n1 = t * CachedNormals[currTri.N1];
                    Vector3D n2 = t * CachedNormals[currTri.N2];
                    Vector3D n3 = t * CachedNormals[currTri.N3];
                    // In the smooth branch the sum of the three corner normals becomes the cylAxis
                    // argument for that triangle's corners; it is not normalised.
                    n = n1 + n2 + n3;

                    Point3D p1 = t * vertices[currTri.V1];
                    Point3D p2 = t * vertices[currTri.V2];
                    Point3D p3 = t * vertices[currTri.V3];

                    ComputeCylindricalUv(n1, p1, n, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T1 = j++;

                    ComputeCylindricalUv(n2, p2, n, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T2 = j++;

                    ComputeCylindricalUv(n3, p3, n, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T3 = j++;
                }
                else
                {
                    var currTri = (RichTriangle)TriangleIndices[i];

                    Vector3D faceNormal = t * CachedNormals[i];

                    Point3D p1 = t * vertices[currTri.V1];
                    Point3D p2 = t * vertices[currTri.V2];
                    Point3D p3 = t * vertices[currTri.V3];

                    // Each corner gets the same face normal, so a flat triangle falls entirely
                    // into one projection case of ComputeCylindricalUv.
                    ComputeCylindricalUv(faceNormal, p1, n, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T1 = j++;

                    ComputeCylindricalUv(faceNormal, p2, n, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T2 = j++;

                    ComputeCylindricalUv(faceNormal, p3, n, baseMappingSize, invScaleX, invScaleY, boxCenter, out textureCoords[j]);
                    currTri.T3 = j++;
                }
            }
        }

        void MapSphericalUv(float invScaleX, float invScaleY, Transformation t)
        {
            // k plays the same role as j in the other mappers: a running index that advances by
            // three per triangle.
            int k = 0;

            for (int j = 0; j < TriangleIndices.Length; j++)
            {
                if (Nature == natureType.RichSmooth)
                {
                    var currTri = (RichSmoothTriangle)TriangleIndices[j];

                    Vector3D n1 = t * CachedNormals[currTri.N1];
                    Vector3D n2 = t * CachedNormals[currTri.N2];
                    Vector3D n3 = t * CachedNormals[currTri.N3];

                    // The unnormalised sum of the corner normals is passed as cylAxis, where only
                    // the sign of its Y component is used.
                    Vector3D n = n1 + n2 + n3;

                    ComputeSphericalUv(k, n1, n, invScaleX, invScaleY, out textureCoords[k]);
                    currTri.T1 = k++;

                    ComputeSphericalUv(k, n2, n, invScaleX, invScaleY, out textureCoords[k]);
                    currTri.T2 = k++;

                    ComputeSphericalUv(k, n3, n, invScaleX, invScaleY, out textureCoords[k]);
                    currTri.T3 = k++;
                }
                else
                {
                    var currTri = (RichTriangle)TriangleIndices[j];

                    Vector3D n = t * CachedNormals[j];

                    // A plain triangle passes its face normal as both the normal and cylAxis, so
                    // all three corners map to the same texture coordinate.
                    ComputeSphericalUv(k, n, n, invScaleX, invScaleY, out textureCoords[k]);
                    currTri.T1 = k++;

                    ComputeSphericalUv(k, n, n, invScaleX, invScaleY, out textureCoords[k]);
                    currTri.T2 = k++;

                    ComputeSphericalUv(k, n, n, invScaleX, invScaleY, out textureCoords[k]);
                    currTri.T3 = k++;
                }
            }
        }

        static void ComputePlateUv(Vector3D normal, Point3D vert, float baseMappingSize, float invScaleX, float invScaleY, Point3D boxCenter, out System.Drawing.PointF texCoord)
        {
            // Adding π/2 turns the thresholds π/4 and 3π/4 below into AngleFromXY values of -π/4
            // and +π/4.
            double vertIntensity = Utility.HalfPI + normal.AngleFromXY;

            var X = (float)(vert.X - boxCenter.X) / baseMappingSize;
            var Y = (float)(vert.Y - boxCenter.Y) / baseMappingSize;

            // Both outer branches project onto XY with the same formula; normals between the two
            // thresholds fall into the last branch instead.
            if (vertIntensity >= ((3.0 * System.Math.PI) / 4.0))
            {
                texCoord = new System.Drawing.PointF(X, Y);
            }
            else if (vertIntensity <= (System.Math.PI / 4.0))
            {
                texCoord = new System.Drawing.PointF(X, Y);
            }
            else
            {
                // A zero PointF here becomes (0.5, 0.5) after the offset, so those corners all
                // sample the texture center.
                texCoord = new System.Drawing.PointF();
            }

            // Worked example: an X offset of 2 with baseMappingSize 10 gives 0.2, invScaleX 0.5
            // gives 0.1, and the offset below gives 0.6.
            texCoord.X *= invScaleX;
            texCoord.Y *= invScaleY;

            // Adapt to final bitmap space.
            texCoord.X += 0.5f;
            texCoord.Y += 0.5f;
        }

        static void ComputeCubicUv(Vector3D normal, Point3D vert, float baseMappingSize, float invScaleX, float invScaleY, Point3D boxCenter, out System.Drawing.PointF texCoord)
        {
            // Uangle is AngleFromXY shifted by π/2, as in ComputePlateUv; Vangle is the angle in
            // XY and picks the side projection.
            double Vangle = normal.AngleInXY;
            double Uangle = Utility.HalfPI + normal.AngleFromXY;

            float x = (float)(vert.X - boxCenter.X) / baseMappingSize;
            float y = (float)(vert.Y - boxCenter.Y) / baseMappingSize;
            float z = (float)(vert.Z - boxCenter.Z) / baseMappingSize;

            // Adding 2π once brings a negative angle into the 0..2π range; for example -0.1
            // becomes about 6.18.
            if (Vangle < 0.0)
                Vangle += 2.0 * System.Math.PI;

            // When Uangle lies strictly between π/4 and 3π/4, Vangle chooses one of four π/2-wide
            // sectors centred on 0, π/2, π and 3π/2. 6.18 is at least 7π/4 (about 5.50), so it
            // takes the first sector, (y,z). Otherwise a Uangle of at least 3π/4 maps to (x,y) and
            // anything lower maps to (x,1-y).
            if ((Vangle >= ((7.0 * System.Math.PI) / 4.0) || Vangle < (System.Math.PI / 4.0)) &&
                (Uangle > (System.Math.PI / 4.0) && Uangle < ((3.0 * System.Math.PI) / 4.0)))
            {
                // Coord = (y,z)
                texCoord = new System.Drawing.PointF(y, z);
            }
            else if ((Vangle >= (System.Math.PI / 4.0) && Vangle < ((3.0 * System.Math.PI) / 4.0)) &&
                (Uangle > (System.Math.PI / 4.0) && Uangle < ((3.0 * System.Math.PI) / 4.0)))
            {
                // Coord = (1-x,z)
                texCoord = new System.Drawing.PointF(1 - x, z);
            }
            else if ((Vangle >= ((3.0 * System.Math.PI) / 4.0) && Vangle < ((5.0 * System.Math.PI) / 4.0)) &&
                (Uangle > (System.Math.PI / 4.0) && Uangle < ((3.0 * System.Math.PI) / 4.0)))
            {
                // Coord = (1-y,z)
                texCoord = new System.Drawing.PointF(1 - y, z);
            }
            else if ((Vangle >= ((5.0 * System.Math.PI) / 4.0) && Vangle < ((7.0 * System.Math.PI) / 4.0)) &&
                (Uangle > (System.Math.PI / 4.0) && Uangle < ((3.0 * System.Math.PI) / 4.0)))
            {
                // Coord = (x,z)
                texCoord = new System.Drawing.PointF(x, z);
            }
            else if (Uangle >= ((3.0 * System.Math.PI) / 4.0))
            {
                // Coord = (x,y)
                texCoord = new System.Drawing.PointF(x, y);
            }
            else
            {
                // Coord = (x,1-y)
                texCoord = new System.Drawing.PointF(x, 1 - y);
            }

            // The scale and the 0.5 shift are applied after the projection, so the "1 - x" style
            // flips are also scaled; with scale 1, x = 0.2 flipped gives 0.8 and ends at 1.3.
            texCoord.X *= invScaleX;
            texCoord.Y *= invScaleY;

            // Adapt to final bitmap space.
            texCoord.X += 0.5f;
            texCoord.Y += 0.5f;
        }

        static void ComputeCylindricalUv(Vector3D normal, Point3D vert, Vector3D cylAxis, float baseMappingSize, float invScaleX, float invScaleY, Point3D boxCenter, out System.Drawing.PointF texCoord)
        {
            // The thresholds are strict here, unlike the inclusive ones in ComputePlateUv, so
            // exactly π/4 or 3π/4 falls into the wrapped middle case.
            double vertIntensity = Utility.HalfPI + normal.AngleFromXY;
            double Uangle;

            var x = (float)(vert.X - boxCenter.X) / baseMappingSize;
            var y = (float)(vert.Y - boxCenter.Y) / baseMappingSize;
            var z = (float)(vert.Z - boxCenter.Z) / baseMappingSize;

            // Normals far from the XY plane take a planar projection; normals between the
            // thresholds are wrapped around by their XY angle.
            if (vertIntensity > ((3.0 * System.Math.PI) / 4.0))
            {
                texCoord = new System.Drawing.PointF(x, y);
            }
            else if (vertIntensity < (System.Math.PI / 4.0))
            {
                texCoord = new System.Drawing.PointF(x, 1 - y);
            }
            else
            {
                Uangle = normal.AngleInXY;

                if (Uangle < 0.0)
                    Uangle += 2.0 * System.Math.PI;

                // Uangle in 0..2π maps U to -0.5..0.5 before the final shift; for example π gives
                // 0, which ends at 0.5 with scale 1.
                texCoord = new System.Drawing.PointF((float)(Uangle / (2.0 * System.Math.PI) - 0.5), 0f);

                // A normal with Uangle near 0 and almost no Y component sits on the seam; when
                // cylAxis.Y is negative, U is moved from -0.5 to 0.5, so with scale 1 it lands at
                // 1.0 rather than 0.0.
                if (System.Math.Abs(Uangle) < 0.001 && System.Math.Abs(normal.Y) < 0.001 && cylAxis.Y < 0.0)
                    texCoord.X = 0.5f;

                // V in the wrapped case is the Z offset from the box center divided by
                // baseMappingSize, not an angle.
                texCoord.Y = z;
            }

            texCoord.X *= invScaleX;
            texCoord.Y *= invScaleY;

            // Adapt to final bitmap space.
            texCoord.X += 0.5f;
            texCoord.Y += 0.5f;
        }

        static void ComputeSphericalUv(int i, Vector3D normal, Vector3D cylAxis, float invScaleX, float invScaleY, out PointF texCoord)
        {
            // U is computed exactly as in the wrapped case of ComputeCylindricalUv, seam rule
            // included.
            var Uangle = normal.AngleInXY;

            if (Uangle < 0.0)
                Uangle += 2.0 * System.Math.PI;

            texCoord = new System.Drawing.PointF((float)(Uangle / (2.0 * System.Math.PI) - 0.5), 0f);

            if (System.Math.Abs(Uangle) < 0.001 && System.Math.Abs(normal.Y) < 0.001 && cylAxis.Y < 0.0)
                texCoord.X = 0.5f;

            // V comes from the shifted AngleFromXY divided by π; AngleFromXY 0 gives 0.5π/π - 0.5
            // = 0, which ends at 0.5 with scale 1.
            texCoord.Y = (float)((Utility.HalfPI + normal.AngleFromXY) / System.Math.PI - 0.5f);

            texCoord.X *= invScaleX;
            texCoord.Y *= invScaleY;

            // Adapt to final bitmap space.
            texCoord.X += 0.5f;
            texCoord.Y += 0.5f;
        }

        /// <summary>
        /// Gets or sets the 3D coordinates of each mesh node.
        /// </summary>
        public override Point3D[] Vertices
        {
            get { return vertices; }
            set
            {
                // Replacing the vertices reruns DetectNature, drops normals and edges so they are
                // rebuilt, and requests a full regeneration.
                vertices = value;
                DetectNature();

                Normals = null; // For consistency.
                Edges = null; // For consistency.

                RegenMode = regenType.RegenAndCompile;
            }
        }

        /// <summary>
        /// Gets or sets the triangles connectivity.
        /// Triangles connectivity, defined as an array of IndexTriangle or SmoothTriangle, specifies which vertices are connected to eachother in groups of three.
        /// </summary>
        public IndexTriangle[] Triangles
        {
            get { return TriangleIndices; }
            set
            {
                // Same follow-up as the Vertices setter: the nature is detected again from the new
                // triangle types, and cached normals and edges are cleared.
                TriangleIndices = value;
                DetectNature();

                Normals = null; // For consistency.
                Edges = null; // For consistency.

                RegenMode = regenType.RegenAndCompile;
            }
        }

        /// <summary>
        /// Gets or sets the visible edges expressed as a pair of index that refers to the vertices array.
        /// </summary>
        public IndexLine[] Edges
        {
            get { return CachedEdges; }
            set
            {
                // Only raises RegenMode from None; setting edges alone never requests more than a
                // compile.
                CachedEdges = value;

                if (RegenMode == regenType.None)
                    RegenMode = regenType.CompileOnly;
            }
        }

        /// <summary>
        /// Gets or sets the face normals averaging mode.
        /// </summary>
        public normalAveragingType NormalAveragingMode
        {
            get { return normalAveraging; }
            set
            {
                // The cached normals are cleared only when the mode actually changes, but a full
                // regeneration is requested on every assignment.
                if (value != normalAveraging)
                    CachedNormals = null;

                normalAveraging = value;

                RegenMode = regenType.RegenAndCompile;
            }
        }

        /// <summary>
        /// Default is Math.PI/6 (30°).
        /// </summary>
        public double SmoothingAngle
        {
            get { return creaseAngle; }
            set
            {
                // Zero or negative values are replaced by 30 degrees in radians, so the stored
                // angle is always positive.
                creaseAngle = value;
                if (creaseAngle <= 0)
                    creaseAngle = Utility.DegToRad(30.0);

                RegenMode = regenType.RegenAndCompile;
            }
        }

        /// <summary>
        /// Gets or sets the edge visualization mode.
        /// </summary>
        public edgeStyleType EdgeStyle
        {
            get { return edgeStyle; }
            set
            {
                // Every assignment requests a full regeneration, even when the value does not
                // change.
                edgeStyle = value;
                RegenMode = regenType.RegenAndCompile;
            }
        }

        /// <summary>
        /// Gets or sets averaged normal of each vertex.
        /// </summary>
        public Vector3D[] Normals { get { return CachedNormals; } set { CachedNormals = value; } }

        /// <summary>
        /// Gets the nature of the mesh.
        /// </summary>
        public natureType MeshNature { get { return Nature; } }

        /// <summary>
        /// Gets or sets the texture coordinates.
        /// </summary>
        public System.Drawing.PointF[] TextureCoords
        {
            get { return textureCoords; }
            set
            {
                // From None it moves to CompileOnly; any other pending mode, CompileOnly included,
                // becomes RegenAndCompile.
                textureCoords = value;

                if (RegenMode == regenType.None)
                    RegenMode = regenType.CompileOnly;
                else
                    RegenMode = regenType.RegenAndCompile;
            }
        }

        /// <summary>
        /// Returns the shared list itself, so the selection methods below change it in place.
        /// </summary>
        internal List<ViewportLayout.SelectionInfoSubItems> GetSelectionItems()
        {
            return selectionInfoSubItems;
        }

        internal override bool MatchesSelectionStatus(Stack<BlockReference> parents, selectionStatusType status)
        {
            // Entity filtering is left to the base class. Face filtering looks up the sub-items
            // recorded for this mesh under the given parent chain. Any other filter, or a missing
            // entry, yields false.
            switch (SelectionMode)
            {
                case selectionFilterType.Entity:

                    return base.MatchesSelectionStatus(parents, status);

                case selectionFilterType.Face:

                    // An empty list skips the lookup; TryFind fills ssii only on success.
                    if (GetSelectionItems().Count > 0)
                    {
                        ViewportLayout.SelectionInfoSubItems ssii = null;

                        if (ViewportLayout.SelectionInfoItem.TryFind(parents, this, GetSelectionItems(), ref ssii))
                        {
                            return ViewportLayout.SelectionInfoSubItems.MatchesStatus(ssii.SubItems, status);
                        }
                    }
                    break;
            }

            return false;
        }

        public bool GetFaceSelection(int faceIndex, Stack<BlockReference> parents = null)
        {
            // Face selection is tracked by index into Faces, per block-reference path given by
            // parents.
            return ViewportLayout.SelectionInfoItemBase.IsSubItemSelected<FaceElement>(this, Faces, GetSelectionItems(), faceIndex, parents);
        }

        public bool GetFaceSelection(int shellIndex, int faceIndex, Stack<BlockReference> parents = null)
        {
            // Both shell-indexed overloads throw on every call; a Mesh is addressed with a single
            // face index.
            throw new VelsadexException(ResourceStrings.GetString(1484010233));
        }

        public void SetFaceSelection(int shellIndex, int faceIndex, bool status, Stack<BlockReference> parents = null)
        {
            throw new VelsadexException(ResourceStrings.GetString(1484010233));
        }

        public void SetFaceSelection(int faceIndex, bool status, Stack<BlockReference> parents = null)
        {
            // Records the status in the shared selection list under this mesh and the given parent
            // chain.
            ViewportLayout.SelectionInfoSubItems.SetSubItemSelection<FaceElement>(selectionFilterType.Face, faceIndex, status, this, Faces, GetSelectionItems(), parents);
        }

        public void ClearFacesSelection(Stack<BlockReference> parents = null)
        {
            // Removes only the entry for this parent chain; selections of other block instances
            // stay in place.
            int index = ViewportLayout.SelectedItemBase.IndexOf(new ViewportLayout.SelectionInfoSubItems(parents, this), GetSelectionItems());

            if (index >= 0)
            {
                GetSelectionItems().RemoveAt(index);
            }
        }

        public void ClearFacesSelectionForAllInstances()
        {
            // Drops the selection entries of every instance at once.
            GetSelectionItems().Clear();
        }

        /// <summary>
        /// Mesh can be used as container for a collection of Faces, rather than being considered as a regular polyface mesh.
        /// The flag helps to being interpreted the Mesh object and its content the first or the second way depending on the Faces collection is not null and not empty.
        /// </summary>
        public FaceCollection Faces
        {
            get { return Faces2; }
            set
            {
                // The stored selection refers to indices in the previous collection, so it is
                // cleared when Faces is replaced.
                Faces2 = value;

                GetSelectionItems().Clear();
            }
        }

        public bool IsAnyFaceSelected()
        {
            // Checks every stored sub-item entry, across all parent chains.
            return ViewportLayout.SelectionInfoSubItems.AnySelected(GetSelectionItems());
        }

        internal override List<ViewportLayout.SelectionInfoSubItems> GetSelectionSubItems()
        {
            return GetSelectionItems();
        }

        public void ResetSelectionMode()
        {
            // Returns to entity selection only when no face is still selected, so an active face
            // selection keeps Face mode.
            if (!IsAnyFaceSelected()) { SelectionMode = selectionFilterType.Entity; }
        }

        void ApplyNatureAndEdgeStyle(natureType meshNature, edgeStyleType edgeStyle)
        {
            // Only Plain and Smooth count as Polygon; Color, Multicolor and Rich natures all
            // become RichPolygon.
            this.Nature = meshNature;
            if (this.Nature == natureType.Plain || this.Nature == natureType.Smooth)
                entityNature = entityNatureType.Polygon;
            else
                entityNature = entityNatureType.RichPolygon;

            this.edgeStyle = edgeStyle;
        }

        /// <summary>
        /// Releases all resources used by this Mesh.
        /// </summary>
        public override void Dispose()
        {
            // Releases the base resources first, then the edge and selection draw data, and
            // finally empties Faces without replacing it.
            base.Dispose();

            drawEdgesData.Dispose();
            drawSelectedData.Dispose();

            if (Faces != null)
                Faces.Clear();
        }

        /// <summary>
        /// Determines whether a given point is inside or outside a closed mesh.
        /// NB: result is inaccurate when the point lies close to mesh's faces boundaries.
        /// </summary>
        /// <param name="point">Point to be checked for mesh's containment.</param>
        /// <returns>True if point is inside the mesh, false otherwise.</returns>
        /// <remarks>The mesh is assumed to be closed. Results in unforeseen behaviour otherwise.</remarks>
        public bool IsPointInside(Point3D point)
        {
            // CountRayHits returns -1 when it cannot decide; the test falls back from the X axis
            // to Z and then Y. A final -1 on Y is treated as outside.
            int result = CountRayHits(point, UtilityEx.ame.X);
            if (result != -1)
                return result == 1;

            result = CountRayHits(point, UtilityEx.ame.Z);
            if (result != -1)
                return result == 1;

            return CountRayHits(point, UtilityEx.ame.Y) == 1;
        }

        int CountRayHits(Point3D point, UtilityEx.ame axis)
        {
            Segment3D[] lineParts;
            int result = 0;
            
            int k;

            // Four segments in total: the two halves of the line through the point along the axis,
            // then the same pair tilted by 10 degrees.
            const int Steps = 4;

            lineParts = new Segment3D[Steps];

            // First Step (orthogonal)
            Segment3D cutLine = UtilityEx.ExitPoints(point, axis, point, point, 0);

            // Segments 0 and 1 both touch the point, one running to P1 and one starting from P0 of
            // the exit segment.
            lineParts[0] = new Segment3D(point, cutLine.P1);
            lineParts[1] = new Segment3D(cutLine.P0, point);

            // Second Step (few degrees)
            Segment3D cutLine10deg = UtilityEx.ExitPoints(point, axis, point, point, Utility.DegToRad(10.0));

            // The tilted pair is tried only when both straight segments are inconclusive, as an
            // alternative direction.
            lineParts[2] = new Segment3D(point, cutLine10deg.P1);
            lineParts[3] = new Segment3D(cutLine10deg.P0, point);

            // Stops at the first segment that gives a decisive result; if all four return -1, that
            // -1 is returned.
            for (k = 0; k < lineParts.Length; ++k)
            {
                // A new tester is built from the current vertices, triangles and CachedEdges for
                // each segment.
                var triIntersector = new MeshRayTester(vertices, TriangleIndices, CachedEdges);

                result = triIntersector.MayIntersectRay(lineParts[k], point, axis);

                if (result != -1)
                {
                    break;
                }
            }

            return result;
        }

        /// <summary>
        /// This method cuts the mesh by the specified plane retaining the portion of the mesh on one side of the plane
        /// and tries to close the mesh if possible.
        /// </summary>
        /// <param name="plane">The cutting plane.</param>
        /// <returns>The failure type. Always Success for open mesh.</returns>
        public booleanFailureType CutBy(Plane plane)
        {
            // Uses CloseIfClosed, so caps are built only when the mesh reports IsClosed.
            return CutWithPlane(plane, CutMode.CloseIfClosed);
        }

        /// <summary>
        /// This method cuts the mesh by the specified plane retaining the portion of the mesh on one side of the plane
        /// and tries to close the mesh if possible.
        /// </summary>
        /// <param name="plane">The cutting plane.</param>
        /// <param name="close">Whether to close the solid.</param>
        /// <returns>The failure type. Always Success for open mesh.</returns>
        public booleanFailureType CutBy(Plane plane, bool close)
        {
            // false selects KeepOpen; true behaves like the single-argument overload.
            if (close)
                return CutWithPlane(plane, CutMode.CloseIfClosed);
            else
                return CutWithPlane(plane, CutMode.KeepOpen);
        }

        internal booleanFailureType CutWithPlane(Plane plane, CutMode mode)
        {
            // A pending full regeneration is carried out first, so that IsClosed, Section and
            // SubdivideBy work on up-to-date data.
            if (RegenMode == regenType.RegenAndCompile)
            {
                Regen(0);
            }

            bool close;

            // Close forces capping, KeepOpen disables it, and CloseIfClosed or any other value
            // follows IsClosed.
            switch (mode)
            {
                case CutMode.Close:
                    close = true;
                    break;
                case CutMode.KeepOpen:
                    close = false;
                    break;
                case CutMode.CloseIfClosed:
                default:
                    close = IsClosed;
                    break;
            }

            ICurve[] plineList = null;

            // Section polylines are taken before the mesh is changed. An empty result returns
            // NotIntersecting with the mesh untouched.
            if (close)
            {
                plineList = Section(plane, 0);

                if (plineList.Length == 0)
                    return booleanFailureType.NotIntersecting;
            }

            // An Undefined subdivision also returns NotIntersecting, before the vertex and
            // triangle arrays are replaced.
            if (SubdivideBy(plane) == Utility.SubdivisionResult.Undefined)
                return booleanFailureType.NotIntersecting;

            var newVertices = new List<Point3D>();
            var newTriangles = new List<IndexTriangle>();

            int tempIndex;
            
            // Copies the vertices and fixes the connectivity.
            var pendingConnectivity = new int[vertices.Length];
            // pendingConnectivity maps each old vertex index to its new index; -1 marks a vertex
            // not yet copied, and the array is filled through AppendTriangle.
            for (tempIndex = 0; tempIndex < pendingConnectivity.Length; tempIndex++)
            {
                pendingConnectivity[tempIndex] = -1;
            }

            // newCurrentVertex is the running guess for the new index of a vertex not yet copied;
            // addedVertices is the count kept by AppendTriangle.
            int newCurrentVertex = 0, k;
            int addedVertices = 0;
            Entity currHole;
            int[][] vertCorrespondence;
            // vertCorrespondence[k][v] will hold the new mesh index of vertex v of section
            // polyline k, or -1 if no kept triangle touches it.
            if (plineList != null)
            {
                vertCorrespondence = new int[plineList.Length][];

                for (k = 0; k < plineList.Length; k++)
                {
                    int nVerts = ((Entity)plineList[k]).Vertices.Length;

                    vertCorrespondence[k] = new int[nVerts];

                    for (tempIndex = 0; tempIndex < nVerts; tempIndex++)
                    {
                        vertCorrespondence[k][tempIndex] = -1;
                    }
                }
            }
            else
                vertCorrespondence = null;

            // Triangles reads the current TriangleIndices, which SubdivideBy has already split
            // along the plane.
            foreach (IndexTriangle tri in Triangles)
            {
                Point3D[] tri3d = new Point3D[3] { vertices[tri.V1], vertices[tri.V2], vertices[tri.V3] };
                int[] triIndices = new int[3] { tri.V1, tri.V2, tri.V3 };
                Point3D tmpPoint = GetCentroid(tri3d);

                // A triangle is kept when its centroid lies on the negative side of the plane; all
                // others are dropped.
                if (plane.DistanceTo(tmpPoint) < 0)
                {
                    // Fix vertices correspondence.
                    if (plineList != null)
                    {
                        // For each corner, the section polylines are searched for an exactly equal
                        // point, so that cap vertices can later reuse the mesh vertex at that
                        // position.
                        for (int i = 0; i < tri3d.Length; i++)
                        {
                            Point3D point = tri3d[i];

                            for (k = 0; k < plineList.Length; k++)
                            {
                                currHole = (Entity)plineList[k];
                                for (tempIndex = 0; tempIndex < currHole.Vertices.Length; tempIndex++)
                                {
                                    if (point == currHole.Vertices[tempIndex])
                                    {
                                        // A corner already copied reuses its known new index;
                                        // otherwise the predicted index newCurrentVertex is
                                        // recorded.
                                        if (pendingConnectivity[triIndices[i]] >= 0)
                                        {
                                            vertCorrespondence[k][tempIndex] = pendingConnectivity[triIndices[i]];
                                            break;
                                        }
                                        else
                                        {
                                            vertCorrespondence[k][tempIndex] = newCurrentVertex;
                                            break;
                                        }
                                    }
                                }

                                if (tempIndex < currHole.Vertices.Length)
                                    break;
                            }

                            // The prediction advances only for corners not yet copied, mirroring
                            // the growth of the new vertex list.
                            if (pendingConnectivity[triIndices[i]] < 0)
                                ++newCurrentVertex;
                        }
                    }

                    AppendTriangle(newVertices, newTriangles, ref addedVertices, pendingConnectivity, tri, tri3d);
                    // Resynchronises the prediction with the real count after each append.
                    newCurrentVertex = addedVertices;
                }
            }

            // From here on vertices holds only the kept vertices, in the order they were appended.
            vertices = newVertices.ToArray();

            // Closing the shape by Region.
            if (close && plineList != null)
            {
                // One planar cap per section polyline; holeFixed marks polylines already used as a
                // cap or as a hole.
                var newHolesList = new Mesh[plineList.Length];
                var holeFixed = new bool[plineList.Length];

                for (k = 0; k < plineList.Length; k++)
                {
                    currHole = (Entity)plineList[k];

                    // Polylines with three or fewer vertices get no cap.
                    if (currHole.Vertices.Length > 3)
                        newHolesList[k] = CreatePlanar(currHole.Vertices, Nature);
                    else
                        newHolesList[k] = null;
                }

                int i;
                var holes = new List<IList<Point3D>>();
                int[] currConnectivity;

                Entity nestedHole;

                // Caps are handled in plineList order, and a polyline claimed as a hole by an
                // earlier cap is skipped.
                for (k = 0; k < plineList.Length; k++)
                {
                    if (newHolesList[k] != null && !holeFixed[k])
                    {
                        holes.Clear();

                        for (tempIndex = 0; tempIndex < plineList.Length; tempIndex++)
                        {
                            // Find eventual holes inside the current found planar. If found remove from the checking list.
                            nestedHole = (Entity)plineList[tempIndex];

                            // Another polyline counts as a hole of cap k when its first vertex
                            // lies inside polyline k. It is marked as used, so it gets no cap of
                            // its own.
                            if (newHolesList[tempIndex] != null && !holeFixed[tempIndex] && newHolesList[k] != newHolesList[tempIndex] && !holeFixed[tempIndex] && k != tempIndex && Utility.PointInPolygon(nestedHole.Vertices[0], ((Entity)plineList[k]).Vertices))
                            {
                                holes.Add(nestedHole.Vertices);

                                holeFixed[tempIndex] = true;
                            }
                        }

                        // Without holes, the cap triangles index polyline k's vertices directly,
                        // so vertCorrespondence[k] converts them to mesh indices.
                        if (holes.Count == 0)
                        {
                            foreach (IndexTriangle tri in newHolesList[k].Triangles)
                            {
                                int V1 = vertCorrespondence[k][tri.V1];
                                int V2 = vertCorrespondence[k][tri.V2];
                                int V3 = vertCorrespondence[k][tri.V3];

                                // It avoids to close a whole with triangles if already exists some of them close by.
                                if (V1 != -1 && V2 != -1 && V3 != -1)
                                {
                                    // Cap triangles reuse existing mesh vertices; a triangle with
                                    // any corner that has no match (-1) is skipped.
                                    AddPlainTriangle(this, V1, V2, V3, newTriangles);
                                }
                            }
                        }
                        else
                        {
                            // With holes, the cap is rebuilt from its own vertices plus the hole
                            // loops, so its vertex list differs from polyline k.
                            newHolesList[k] = CreatePlanar(newHolesList[k].Vertices, holes, Nature);

                            // Assign vertCorrespondence[k] to the remaining triangles finding the corresponding vertices in plineList (holes)
                            currConnectivity = new int[newHolesList[k].Vertices.Length];
                            // Each vertex of the rebuilt cap is located by exact point equality in
                            // any polyline; the first match supplies its mesh index.
                            for (int j = 0; j < newHolesList[k].Vertices.Length; j++)
                            {
                                for (tempIndex = 0; tempIndex < plineList.Length; tempIndex++)
                                {
                                    nestedHole = (Entity)plineList[tempIndex];

                                    for (i = 0; i < nestedHole.Vertices.Length; i++)
                                    {
                                        if (newHolesList[k].Vertices[j] == nestedHole.Vertices[i])
                                        {
                                            currConnectivity[j] = vertCorrespondence[tempIndex][i];
                                            break;
                                        }
                                    }

                                    if (i < nestedHole.Vertices.Length)
                                        break;
                                }

                                // A cap vertex found in no polyline gets -1, so the triangles that
                                // use it are skipped below.
                                if (tempIndex == plineList.Length)
                                    currConnectivity[j] = -1;
                            }

                            // Add the corresponding indices.
                            foreach (IndexTriangle tri in newHolesList[k].Triangles)
                            {
                                // Same mapping and skip rule as the hole-free case, but through
                                // currConnectivity.
                                int V1 = currConnectivity[tri.V1];
                                int V2 = currConnectivity[tri.V2];
                                int V3 = currConnectivity[tri.V3];

                                // It avoids to close a whole with triangles if already exists some of them close by.
                                if (V1 != -1 && V2 != -1 && V3 != -1)
                                {
                                    AddPlainTriangle(this, V1, V2, V3, newTriangles);
                                }
                            }
                        }

                        // The cap is marked as used whether or not any of its triangles were
                        // added.
                        holeFixed[k] = true;
                        holes.Clear();
                    }
                }
            }


            // Assigns the field-backed array directly; the Triangles setter would rerun
            // DetectNature and clear the normals and edges.
            TriangleIndices = newTriangles.ToArray();

            // Normals are rebuilt for the kept triangles plus the new cap triangles before the
            // edges are derived.
            UpdateNormals();

            // Edges are built from the new triangles without duplicates, then filtered by the
            // current edge style.
            edges = Utility.GetEdgesWithoutDuplicates(TriangleIndices, vertices.Length);

            ComputeEdgesByStyle();


            // The geometry has changed, so a full regeneration is requested; the method reports
            // Success once it gets past the early returns.
            RegenMode = regenType.RegenAndCompile;

            return booleanFailureType.Success;
        }
    }
}
