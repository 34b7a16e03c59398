/*
 * Holds the topology of one solid (unique vertices, edge curves, oriented edges, faces, and outer
 * and inner shells) and writes it as STEP records through ReportWriter's shared entity writer.
 * With vertices present, WriteSolid writes the vertices, then edges citing the new vertex ids,
 * then oriented edges citing the new edge ids, then faces and closed shells citing the oriented
 * edges. With no vertices it writes single-loop faces from the curved surfaces, and with neither
 * it writes faces for the plain surface list. Each stage maps old ids to new record ids in a
 * Hashtable that the next stage reads, so this order is required. _3DDrawing separately holds a
 * list of block references.
 */
namespace StepTranslator
{
    using System;
    using System.Collections.Generic;
    using System.IO;

    using devDept.Geometry;

    [CLSCompliant(false)]
    public class _3DDrawing
    {
        public List<StepBlockRef> blockRefs;
        public _3DDrawing()
        {
            blockRefs = new List<StepBlockRef>();
        }
    }

    public class solidData : StepEntity
    {
        /// <summary>
        /// Surfaces for the last path of WriteSolid. setSurfaceData fills this list, and Surfaces
        /// and getSurfaceData return it live.
        /// </summary>
        public List<StepSurface> listOfSurface;
        /// <summary>
        /// Used only when there are no unique vertices; getCurve_Surface writes its faces.
        /// </summary>
        public List<StepSurface>  listOfCurvedSurface;
        public List<StepCurve> listOfGeometricCurveSet;
        public List<int> listOfCurveID;
        public List<int> listOfPoint;


        /// <summary>
        /// This class only creates these tables. Their entries come from whoever fills the tables
        /// returned by the two getters, and the two lookup methods read them by id.
        /// </summary>
        System.Collections.Hashtable cuurentUniqueEdgeTbl;
        System.Collections.Hashtable currentUniqueVerticTbl;

        public List<StepPoint> UniqueVertices;
        public List<StepCurve> UniqueEdgeCurve;
        /// <summary>
        /// Maps each edge curve's ID to the id of its written record. It is filled during
        /// WriteSolid and kept afterwards, so edge IDs must be unique. A repeated ID, including one
        /// from a second WriteSolid on the same object, makes Hashtable.Add throw.
        /// </summary>
        readonly System.Collections.Hashtable uniqueEdgeCurveTbl;

        public List<StepOrientedEdge> OrientedEdge;
        /// <summary>
        /// Maps each oriented edge's own id to its written record id. The face writers use it to
        /// cite oriented edges, so it must be filled before any face is written.
        /// </summary>
        private System.Collections.Hashtable orientedEdgeTbl;

        /// <summary>
        /// In the vertex path, outer's faces form the main closed shell, and each shell in inners
        /// is written as a void.
        /// </summary>
        public Shell outer;
        public List<Shell> inners;

        public solidData()
        {
            listOfSurface = new List<StepSurface>();
            listOfCurvedSurface = new List<StepSurface>();
            this.listOfGeometricCurveSet=new List<StepCurve>();
            listOfCurveID = new List<int>();
            listOfPoint = new List<int>();

            cuurentUniqueEdgeTbl = new System.Collections.Hashtable();
            currentUniqueVerticTbl = new System.Collections.Hashtable();

            UniqueVertices = new List<StepPoint>();
            UniqueEdgeCurve = new List<StepCurve>();

            OrientedEdge = new List<StepOrientedEdge>();

            this.uniqueEdgeCurveTbl = new System.Collections.Hashtable();
            this.orientedEdgeTbl = new System.Collections.Hashtable();

            outer = new Shell(); 
            inners = new List<Shell>();
        }

        public List<StepSurface> Surfaces
        {
            get
            {
                return this.listOfSurface;
            }
        }

        public System.Collections.Hashtable getuniqueEdge_CurveTbl()
        {
            return this.cuurentUniqueEdgeTbl;
        }

        public System.Collections.Hashtable getuniqueVertex_PointTbl()
        {
            return this.currentUniqueVerticTbl;
        }

        /// <summary>
        /// Appends rather than replaces. A null list throws when enumerated.
        /// </summary>
        public void setSurfaceData(List<StepSurface> surfaces)
        {
            foreach(StepSurface surface in surfaces)
                this.listOfSurface.Add(surface);
        }

        public void setSurfaceData(StepSurface surface)
        {
            this.listOfSurface.Add(surface);
        }

        public List<StepSurface> getSurfaceData()
        {
            return this.listOfSurface;
        }

        public StepCurve getEdge_CurveEntity(int edgeCurID)
        {
            // Returns null for an id not in the table or for a value that is not a StepCurve. Keys
            // compare as boxed values, so an entry stored under a non-int numeric key does not
            // match.
            return this.cuurentUniqueEdgeTbl[edgeCurID] as StepCurve;
        }

        public StepPoint getPoint_VertexEntity(int vertexPtID)
        {
            return this.currentUniqueVerticTbl[vertexPtID] as StepPoint;
        }

        /// <summary>
        /// Writes the whole solid and reports the id of its last closed-shell record through a,
        /// also appending that id to indexOfSerface_. The path depends on whether UniqueVertices,
        /// then listOfCurvedSurface, is non-empty. The unit arguments are used only in the
        /// curved-surface path.
        /// </summary>
        internal void WriteSolid(string nameLineBSpline, List<int> indexOfSerface_, ref int a, devDept.Geometry.linearUnitsType mProjectSettingInfo_LinearUnits, devDept.Geometry.angularUnitsType mProjectSettingInfo_AngularUnits)
        {
            List<int> indexOfID = new List<int>();

            int indexOfShapes = 0;
            int indexOfVoid = 0;
            System.IO.StreamWriter entityLineBSpline;

            int Name;

            string name;

            entityLineBSpline = ReportWriter.GetEntityWriter();
            try
            {
                if (UniqueVertices.Count > 0)
                {
                    #region Exporting Solid Face
                    // Order matters: the vertex table feeds the edge writer, the edge table it
                    // fills feeds the oriented-edge writer, and the faces then read the
                    // oriented-edge table.
                    System.Collections.Hashtable tbl= convertWriteString(UniqueVertices);
                    convertWriteString(UniqueEdgeCurve, tbl);
                    convertWriteString(OrientedEdge, uniqueEdgeCurveTbl);

                    if(inners.Count !=0)
                        ConvertWriteString(ref indexOfVoid, ref indexOfShapes);
                    else
                        getPoly_Loop(ref indexOfShapes);


                    indexOfID.Add(indexOfShapes);
                    // indexOfVoid stays 0 when there are no inner shells, which selects the
                    // single-shell record. With shell 120 and void 130, the record is
                    // nameLineBSpline followed by (120,(130)); .
                    if (indexOfVoid != 0)
                    {
                        name = string.Empty;
                        Name = ReportWriter.createEntity(Utility.CLOSED_SHELL, ref name);
                        string str = nameLineBSpline;
                        string value = string.Format("{0}({1},({2})); ", str, indexOfShapes, indexOfVoid);
                        name += value;

                        entityLineBSpline.WriteLine(name);

                        a = Name;

                        indexOfSerface_.Add(Name);
                    }
                    else
                    {
                        // indexOfID holds one id here, so one record is written and a ends as that
                        // record's id.
                        foreach(int id in indexOfID)
                        {
                            name = string.Empty;
                            Name = ReportWriter.createEntity(Utility.CLOSED_SHELL, ref name);
                            string str = "#" + Convert.ToString(indexOfShapes);
                            string value = string.Format("{0}({1}); ", str, id);
                            name += value;

                            entityLineBSpline.WriteLine(name);

                            a = Name;

                            indexOfSerface_.Add(Name);
                        }                        
                    }
                    #endregion
                }
                else if (listOfCurvedSurface.Count > 0)
                {
                    #region Exporting Curved Surfaces
                    {
                        // The loop runs once and writes one shell containing all curved faces.
                        const int totalSurfaces = 1;
                        for (int jj = 0; jj < totalSurfaces; jj++)
                        {
                            int shapes = 0;
                            getCurve_Surface(ref shapes);
                            indexOfID.Add(shapes);
                        }
                    }

                    foreach (int id in indexOfID)
                    {
                        // The unit factor for the project's linear and angular units is written
                        // inside the record, after the shell id.
                        int unitfactor = UnitConverter.GetUnitFactor(mProjectSettingInfo_LinearUnits, mProjectSettingInfo_AngularUnits);

                        name = string.Empty;
                        Name = ReportWriter.createEntity(Utility.CLOSED_SHELL, ref name);
                        string str1 = "#" + Convert.ToString(indexOfShapes);
                        string value = string.Format("{0}({1},({2})); ", str1, id, unitfactor);
                        name += value;

                        entityLineBSpline.WriteLine(name);

                        a = Name;

                        indexOfSerface_.Add(Name);
                    }
                    #endregion
                }
                else
                {
                    {
                        const int totalSurfaces = 1;

                        for (int ii = 0; ii < totalSurfaces; ii++)
                        {
                            int shapes = 0;
                            getRationalBSpline(ref shapes);
                            indexOfID.Add(shapes);
                        }
                    }

                    foreach (int id in indexOfID)
                    {
                        name = string.Empty;
                        Name = ReportWriter.createEntity(Utility.CLOSED_SHELL, ref name);
                        string str = "#" + Convert.ToString(indexOfShapes);
                        string value = string.Format("{0}({1}); ", str, id);
                        name += value;

                        entityLineBSpline.WriteLine(name);

                        a = Name;

                        indexOfSerface_.Add(Name);
                    }
                }

            }
            catch (Exception)
            {
                // A failed write is passed on, so the caller does not take a partly written solid
                // for a whole one.
                throw;
            }

        }

        System.Collections.Hashtable convertWriteString(List<StepPoint> uniqueVertices)
        {
            System.Collections.Hashtable tbl = new System.Collections.Hashtable();
            foreach (StepPoint vertex in uniqueVertices)
            {
                // Each vertex is written once and its ID is mapped to the new record id. A
                // repeated vertex ID makes Add throw.
                int indexOfPt = vertex.WriteReport();
                tbl.Add(vertex.ID, indexOfPt);
            }

            return tbl;
        }

        System.Collections.Hashtable convertWriteString(List<StepCurve> uniqueEdges, System.Collections.Hashtable pointTbl)
        {
            foreach (StepCurve vertex in uniqueEdges)
            {
                // Unboxing a missing entry throws, so both end ids of every edge must belong to
                // written vertices.
                int startPointID = (int)pointTbl[vertex.startPointId];
                int endPointID = (int)pointTbl[vertex.endPointId];
                int b = vertex.ConvertWriteString(startPointID, endPointID);
                this.uniqueEdgeCurveTbl.Add(vertex.ID, b);
            }

            return this.uniqueEdgeCurveTbl;
        }

        void convertWriteString(List<StepOrientedEdge> orientedEdges,System.Collections.Hashtable edgeTbl)
        {
            int result = -1;
            string direction;
            foreach (StepOrientedEdge edge in orientedEdges)
            {
                // Every oriented edge must cite an edge already written by the edge stage, or the
                // unboxing throws.
                result = (int)edgeTbl[edge.edgeID];

                direction = string.Empty;
                if (edge.edgeOrintation == true)
                    direction = ".T.";
                else
                    direction = ".F.";

                string name = string.Empty;
                int localID = ReportWriter.createEntity(Utility.ORIENTED_EDGE, ref name);
                string value = string.Format("{0},{1}", result, direction);
                name += value;
                name += StepTextParser.EntityEnd;

                // A repeated orientedEdgeID makes Add throw.
                this.orientedEdgeTbl.Add(edge.orientedEdgeID, localID);

                ReportWriter.GetEntityWriter().WriteLine(name);
            }
        }

        /// <summary>
        /// Writes each surface as a face and collects the face ids returned through index. It then
        /// writes one closed shell listing them in order, and a receives that shell's id.
        /// </summary>
        private void getRationalBSpline(ref int a)
        {
            string name;
            List<int> idspline = new List<int>();
            int index = 0;
            string result;
            foreach (StepSurface surface in Surfaces)
            {
                surface.WriteFaceRecord(ref index);
                idspline.Add(index);
            }

            name = string.Empty;
            a = ReportWriter.createEntity(Utility.CLOSED_SHELL, ref name);
            result = string.Empty;
            StepTextParser.toWrite(idspline, ref result);
            name += result;
            name += StepTextParser.EntityEnd;
            ReportWriter.GetEntityWriter().WriteLine(name);
        }

        /// <summary>
        /// Works like getRationalBSpline, but over listOfCurvedSurface and with the single-loop
        /// face writer.
        /// </summary>
        private void getCurve_Surface(ref int a)
        {
            string name;

            List<int> idspline = new List<int>();
            int index = 0;
            string result;
            foreach (StepSurface surface in this.listOfCurvedSurface)
            {
                surface.WriteSingleLoopFace(ref index);
                idspline.Add(index);
            }

            name = string.Empty;
            a = ReportWriter.createEntity(Utility.CLOSED_SHELL, ref name);
            result = string.Empty;
            StepTextParser.toWrite(idspline, ref result);
            name += result;
            name += StepTextParser.EntityEnd;
            ReportWriter.GetEntityWriter().WriteLine(name);
        }


        /// <summary>
        /// orientedEdgeTbl must be filled first, because every face cites its oriented edges
        /// through it.
        /// </summary>
        void getPoly_Loop(ref int index)
        {
            List<int> indexOfLinked = new List<int>();
            string name;
            string result;
            int a = 0;

            foreach (StepSurface surface in outer.getlistofSurafces)
            {
                surface.WriteFaceWithEdgeMap(ref a, this.orientedEdgeTbl);
                indexOfLinked.Add(a);
            }

            name = string.Empty;
            index = ReportWriter.createEntity(Utility.CLOSED_SHELL, ref name);
            result = string.Empty;
            StepTextParser.toWrite(indexOfLinked, ref result);
            name += result;
            name += StepTextParser.EntityEnd;
            ReportWriter.GetEntityWriter().WriteLine(name);
        }


        /// <summary>
        /// Writes the outer shell into indexOfShapes_b. Then, for each inner shell, it writes a
        /// closed shell of that shell's faces followed by a wrapper record citing indexOfIDs[0],
        /// the first inner shell's id. indexOfShapes_a is overwritten on each pass, so it ends as
        /// the last wrapper's id; with no inner shells it is left unchanged.
        /// </summary>
        private void ConvertWriteString(ref int indexOfShapes_a, ref int indexOfShapes_b)
        {
            List<int> indexOfIDs = new List<int>();

            getPoly_Loop(ref indexOfShapes_b);

            List<int> indexOffaces_b = new List<int>();

            foreach (Shell shell in inners)
            {
                // The face list is reused for each shell, so each shell record lists only its own
                // faces.
                indexOffaces_b.Clear();
                List<StepSurface> surf = shell.getlistofSurafces;
                int index = 0;
                foreach (StepSurface surface in surf)
                {
                    surface.WriteFaceWithEdgeMap(ref index, orientedEdgeTbl);
                    indexOffaces_b.Add(index);
                }

                string name = string.Empty;
                int indexOfID_b = ReportWriter.createEntity(Utility.CLOSED_SHELL, ref name);
                indexOfIDs.Add(indexOfID_b);

                string result = string.Empty;
                StepTextParser.toWrite(indexOffaces_b, ref result);
                name += result;
                name += StepTextParser.EntityEnd;
                StreamWriter entityLineBSpline = ReportWriter.GetEntityWriter();
                entityLineBSpline.WriteLine(name);

                string shellName = string.Empty;
                indexOfShapes_a = ReportWriter.createEntity(Utility.CLOSED_SHELL, ref shellName);
                string values = string.Format("({0});", indexOfIDs[0]);
                shellName += values;
                shellName += StepTextParser.EntityEnd;
                entityLineBSpline.WriteLine(shellName);
            }
        }
    }
}
