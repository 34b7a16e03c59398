using System;
using System.IO;
using System.Text;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using System.Collections.Generic;
using System.ComponentModel;

namespace devDept.Velsadex.Translators
{
	/// <summary>
	/// Generic STL file writer
	/// </summary>
	public class WriteSTL : WriteFileAsync
	{
		/// <summary>
		/// Chooses between the text writer and the binary writer. Constructors without this
		/// parameter leave it false, which gives binary output.
		/// </summary>
		readonly bool ascii;

        /// <summary>
        /// Constructor using Viewport objects
        /// </summary>
		/// <param name="viewportLayout">Viewport</param>
		/// <param name="fileName">Actual file name</param>
		/// <param name="ascii">Sets whether exported file will be ascii or binary</param>
		/// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTL(ViewportLayout viewportLayout, string fileName, bool ascii = false, bool selectedOnly = false) : base(viewportLayout, fileName)
		{
            this.selectedOnly = selectedOnly;
            this.ascii = ascii;
        }

        /// <summary>
        /// Constructor using Viewport objects
        /// </summary>
        /// <param name="viewportLayout">Viewport</param>
        /// <param name="stream">Stream to be written</param>
        /// <param name="ascii">Sets whether exported file will be ascii or binary</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTL(ViewportLayout viewportLayout, Stream stream, bool ascii = false, bool selectedOnly = false) : base(viewportLayout, stream)
        {
            this.selectedOnly = selectedOnly;
            this.ascii = ascii;
        }

        /// <summary>
        /// Constructor using Viewport objects
        /// </summary>
        public WriteSTL(ViewportLayout viewportLayout, string fileName, double deviation, bool ascii = false, bool selectedOnly = false) : base(viewportLayout, fileName)
        {
            Deviation = deviation;
            this.selectedOnly = selectedOnly;
            this.ascii = ascii;
        }

        /// <summary>
        /// Constructor using Viewport objects
        /// </summary>
        public WriteSTL(ViewportLayout viewportLayout, Stream stream, double deviation, bool ascii = false, bool selectedOnly = false) : base(viewportLayout, stream)
        {
            Deviation = deviation;
            this.selectedOnly = selectedOnly;
            this.ascii = ascii;
        }

        /// <summary>
        /// Constructor using raw entities/layers/blocks
        /// </summary>
        public WriteSTL(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, string fileName, bool selectedOnly = false) : base (entList, layerList, blockDict, fileName)
        {
            this.selectedOnly = selectedOnly;
        }

        /// <summary>
        /// Constructor using raw entities/layers/blocks
        /// </summary>
        public WriteSTL(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, Stream stream, bool selectedOnly = false) : base (entList, layerList, blockDict, stream)
        {
            this.selectedOnly = selectedOnly;
        }

        /// <summary>
        /// Constructor using raw entities/layers/blocks
        /// </summary>
        public WriteSTL(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, string fileName, double deviation, bool ascii = false, bool selectedOnly = false) : base(entList, layerList, blockDict, fileName)
        {
            this.selectedOnly = selectedOnly;
            Deviation = deviation;
            this.ascii = ascii;
        }

        /// <summary>
        /// Constructor using raw entities/layers/blocks
        /// </summary>
        public WriteSTL(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, Stream stream, double deviation, bool ascii = false, bool selectedOnly = false) : base(entList, layerList, blockDict, stream)
        {
            this.selectedOnly = selectedOnly;
            Deviation = deviation;
            this.ascii = ascii;
        }

        /// <summary>
        /// No units only
        /// </summary>
        public override supportedLinearUnitsType SupportedLinearUnitsType
		{
			// STL carries no unit information, so only NoUnits is accepted.
			get { return supportedLinearUnitsType.NoUnits; }
		}

        #region Worker Section
        /// <summary>
        /// The final progress report and CloseStream run even when a writer returned early on
        /// cancellation, so the stream is always closed after either format.
        /// </summary>
        protected internal override void DoWork(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
			devDept.Geometry.UtilityEx.IsDefinedAtRuntime();

			if (ascii)
            {
                WriteASCII(worker, doWorkEventArgs);
            }
            else
            {
                WriteBinary(worker, doWorkEventArgs);
            }

			// Closing stream
			UpdateProgress(100, 100, SavingText, worker, true);
			CloseStream();
		}

        private void WriteASCII(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
        {
            // A supplied stream takes precedence. Otherwise the file is created or truncated.
            var w = new StreamWriter(Stream ?? File.Open(FileName, FileMode.Create, FileAccess.Write), Encoding.ASCII);
            SetWriter(w);

            int j = 0;
            int totCount = entities.Count;
            for (int i = 0; i < totCount; i++)
            {
                var ent = entities[i];

                //entities not belonging to a layer (not in lList), are handled by default.
                int lIdx = layersToSave.GetLayerIndex(ent.LayerIndex);
                // An entity is written only if its layer is in layersToSave, that layer is
                // visible, the entity is visible, and, when selectedOnly is set, the entity is
                // selected.
                if (lIdx >= 0 && layersToSave[lIdx].Visible && ent.Visible)
                {
                    if (!selectedOnly || ent.Selected)
                    {
                        // The running counter j is passed to each entity's record writer.
                        ent.WriteTriangleRecords(w, j, Deviation, Angle, blocks);
                        ++j;
                    }
                }
                if (!UpdateWorkerStatus(++j, totCount, SavingText, worker, doWorkEventArgs))
                    return;
            }
        }

        /// <summary>
        /// Triangles from every entity are gathered before anything is written, because the
        /// triangle count has to be written ahead of the triangle records.
        /// </summary>
        private void WriteBinary(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
        {
            var w = new BinaryWriter(Stream ?? File.Open(FileName, FileMode.Create));

            SetWriter(w);

            int totCount = entities.Count;
            List<double[,]> rtemp = new List<double[,]>();
            int totPts = 0;
            for (int i = 0; i < totCount; i++)
            {
                var ent = entities[i];

                //entities not belonging to a layer (not in lList), are handled by default.
                int lIdx = layersToSave.GetLayerIndex(ent.LayerIndex);
                if (lIdx >= 0 && layersToSave[lIdx].Visible && ent.Visible)
                {
                    if (!selectedOnly || ent.Selected)
                    {
                        var ptsarr = ent.GetTriangleCoordinates(Deviation, Angle, blocks);
                        rtemp.Add(ptsarr);
                        // Each row of a triangle array is one triangle with nine coordinates: x, y
                        // and z for each of three vertices.
                        totPts += ptsarr.GetLength(0);
                    }
                }
                if (!UpdateWorkerStatus(i, totCount, SavingEntitiesText, worker, doWorkEventArgs))
                    return;
            }

            // An array is to hold triangles of all entities
            double[,] pointsArr = new double[totPts, 3 * 3];
            int offset = 0;
            // Array.Copy treats multidimensional arrays as flat row-major storage, so offset
            // counts elements, not rows. In the example, offset is 27 after the first entity and
            // 72 at the end.
            Array.ForEach(rtemp.ToArray(), delegate(double[,] e) {
                Array.Copy(e, 0, pointsArr, offset, e.Length);
                offset += e.Length;
            });

            // WRITE DATA
            int pointsArrTotCount = pointsArr.GetLength(0);

            string title = "BINARY STL FILE CREATED WITH VELSADEX";
            // A title begins an 80 character string
            char[] strTitle = title.PadRight(80).ToCharArray();
            w.Write(strTitle);

            // The triangle count is written as a 32-bit integer right after the 80-character header.
            w.Write(pointsArrTotCount);

            Point3D vertex1 = Point3D.Origin;
            Point3D vertex2 = Point3D.Origin;
            Point3D vertex3 = Point3D.Origin;

            for (int i = 0; i < pointsArrTotCount; i++)
            {
                vertex1.X = pointsArr[i, 0];
                vertex1.Y = pointsArr[i, 1];
                vertex1.Z = pointsArr[i, 2];

                vertex2.X = pointsArr[i, 3];
                vertex2.Y = pointsArr[i, 4];
                vertex2.Z = pointsArr[i, 5];

                vertex3.X = pointsArr[i, 6];
                vertex3.Y = pointsArr[i, 7];
                vertex3.Z = pointsArr[i, 8];

                // The normal is derived from the three vertices. A degenerate triangle gives a
                // zero vector, and the X axis is substituted so every record still carries a
                // non-zero normal.
                Vector3D normal = new Vector3D(vertex1, vertex2, vertex3);
                if (normal.IsZero)
                {
                    normal.X = 1;
                    normal.Y = 0;
                    normal.Z = 0;
                }

                normal.WriteAsFloat(w);
                vertex1.WriteAsFloat(w);
                vertex2.WriteAsFloat(w);
                vertex3.WriteAsFloat(w);

                // The two-byte attribute field that ends each triangle record is always written as
                // zero.
                w.Write((Int16)0);

                // On cancellation the loop stops, and the records already written stay in the
                // output.
                if (!UpdateWorkerStatus(i, pointsArrTotCount, WritingText, worker, doWorkEventArgs))
                    return;
            }
        }
        #endregion
    }
}
