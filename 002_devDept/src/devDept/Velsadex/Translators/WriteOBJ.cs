using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Text;
using System.IO;

using devDept.Geometry;
using devDept.Velsadex.Entities;

namespace devDept.Velsadex.Translators
{
    /// <summary>
    /// Represents a class capable of exporting eye(shot) entities to a Wavefront Obj file.
    /// </summary>
    public class WriteOBJ : WriteFileAsync
    {
        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="viewportLayout">Source viewport.</param>
        /// <param name="fileName">Name of the OBJ file to export. You can use the following format pattern "{entity.Id UInt32}" in order to add entity data to the outgoing file name.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteOBJ(ViewportLayout viewportLayout, string fileName, bool selectedOnly = false) : base(viewportLayout, fileName)
        {
            materials = viewportLayout.Materials;
            this.selectedOnly = selectedOnly;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="viewportLayout">Source viewport.</param>
        /// <param name="stream">Path where data is saved.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteOBJ(ViewportLayout viewportLayout, Stream stream, bool selectedOnly = false) : base(viewportLayout, stream)
        {
            materials = viewportLayout.Materials;
            this.selectedOnly = selectedOnly;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="viewportLayout">Source viewport.</param>
        /// <param name="fileName">Name of the OBJ file to export. You can use the following format pattern "{entity.Id UInt32}" in order to add entity data to the outgoing file name.</param>
        /// <param name="deviation">Approximation deviation for Meshes created from analytic surfaces.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteOBJ(ViewportLayout viewportLayout, string fileName, double deviation, bool selectedOnly = false) : base(viewportLayout, fileName)
        {
            materials = viewportLayout.Materials;
            this.selectedOnly = selectedOnly;
            Deviation = deviation;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="viewportLayout">Source viewport.</param>
        /// <param name="stream">Path where data is saved.</param>
        /// <param name="deviation">Approximation deviation for Meshes created from analytic surfaces.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteOBJ(ViewportLayout viewportLayout, Stream stream, double deviation, bool selectedOnly = false) : base(viewportLayout, stream)
        {
            materials = viewportLayout.Materials;
            this.selectedOnly = selectedOnly;
            Deviation = deviation;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="entList">The entities to export.</param>
        /// <param name="layerList">The layers to export.</param>
        /// <param name="blockDict">The blocks to export.</param>
        /// <param name="matDict">The materials to export.</param>
        /// <param name="fileName">Name of the OBJ file to export.You can use the following format pattern "{entity.Id UInt32}" in order to add entity data to the outgoing file name.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteOBJ(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, Graphics.Material> matDict, string fileName, bool selectedOnly = false) :
            base(entList, layerList, blockDict, fileName)
        {
            materials = matDict;
            this.selectedOnly = selectedOnly;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="entList">The entities to export.</param>
        /// <param name="layerList">The layers to export.</param>
        /// <param name="blockDict">The blocks to export.</param>
        /// <param name="matDict">The materials to export.</param>
        /// <param name="stream">Path where data is saved.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteOBJ(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, Graphics.Material> matDict, Stream stream, bool selectedOnly = false) :
            base(entList, layerList, blockDict, stream)
        {
            materials = matDict;
            this.selectedOnly = selectedOnly;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="entList">The entities to export.</param>
        /// <param name="layerList">The layers to export.</param>
        /// <param name="blockDict">The blocks to export.</param>
        /// <param name="matDict">The materials to export.</param>
        /// <param name="fileName">Name of the OBJ file to export. You can use the following format pattern "{entity.Id UInt32}" in order to add entity data to the outgoing file name.</param>
        /// <param name="deviation">Approximation deviation for Meshes created from analytic surfaces.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteOBJ(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, Graphics.Material> matDict, string fileName, double deviation, bool selectedOnly = false) :
            base(entList, layerList, blockDict, fileName)
        {
            materials = matDict;
            this.selectedOnly = selectedOnly;
            Deviation = deviation;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="entList">The entities to export.</param>
        /// <param name="layerList">The layers to export.</param>
        /// <param name="blockDict">The blocks to export.</param>
        /// <param name="matDict">The materials to export.</param>
        /// <param name="stream">Path where data is saved.</param>
        /// <param name="deviation">Approximation deviation for Meshes created from analytic surfaces.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteOBJ(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, Graphics.Material> matDict, Stream stream, double deviation, bool selectedOnly = false) :
            base(entList, layerList, blockDict, stream)
        {
            materials = matDict;
            this.selectedOnly = selectedOnly;
            Deviation = deviation;
        }

        /// <summary>Gets supported linear units.</summary>
        public override supportedLinearUnitsType SupportedLinearUnitsType => supportedLinearUnitsType.Unitless;

        /// <summary>
        /// Custom "Materials" if any. If defined, they are saved in a mtl file.
        /// </summary>
        protected readonly IDictionary<string, Graphics.Material> materials;

        /// <summary>
        /// Starts the conversion of velsadex entities to OBJ format.
        /// Overrides the base class method.
        /// </summary>
        /// <param name="worker">The BackgroundWorked that drives the current operation.</param>
        /// <param name="doWorkEventArgs">Argument of the BackgroundWorker DoWork event.</param>
        protected internal override void DoWork(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
        {
            UtilityEx.IsDefinedAtRuntime();
            WriteEntities(worker, doWorkEventArgs);
        }

        void WriteEntities(BackgroundWorker worker, DoWorkEventArgs e)
        {
            TextWriter writerobj = null;
            Stream objStream = null;
            TextWriter mtlWriter = null;

            try
            {
                // The material library and texture folder are written only when exporting to a
                // named file. When only a stream is supplied, there is no path from which to build
                // their names.
                var writeMaterials = !string.IsNullOrEmpty(FileName);

                writerobj = new StreamWriter(Stream ?? File.Open(FileName, FileMode.Create, FileAccess.Write), Encoding.ASCII);
                SetWriter(writerobj);

                writerobj.WriteLine(ResourceStrings.fiz(1484026914));
                writerobj.WriteLine(ResourceStrings.fiz(1484027083));
                writerobj.WriteLine(ResourceStrings.fiz(1484027010));
                writerobj.WriteLine(string.Empty);

                var mtlFileName = string.Empty;
                var mtlTexturesFolder = string.Empty;
                var mtlDirectory = string.Empty;
                if (writeMaterials)
                {
                    mtlDirectory = Path.GetDirectoryName(FileName);
                    // Textures go in a subfolder named after the OBJ file, in the same directory.
                    // CreateDirectory does nothing if the folder already exists.
                    mtlTexturesFolder = Directory.CreateDirectory(Path.Combine(mtlDirectory, Path.GetFileNameWithoutExtension(FileName))).FullName;
                    mtlFileName = mtlDirectory != string.Empty ? mtlDirectory + ResourceStrings.fiz(1484065055) + Path.GetFileNameWithoutExtension(FileName) + ResourceStrings.fiz(1484027739) : Path.GetFileNameWithoutExtension(FileName) + ResourceStrings.fiz(1484027739);
                    // Only the bare file name of the material library is referenced, so the
                    // library must stay next to the OBJ file.
                    writerobj.WriteLine(ResourceStrings.fiz(1484027724) + Path.GetFileName(mtlFileName)); //saves reference to mtl file
                }

                objStream = writeMaterials ? File.Open(mtlFileName, FileMode.Create, FileAccess.Write) : null;

                if (writeMaterials)
                {
                    mtlWriter = new StreamWriter(objStream, Encoding.ASCII);
                    mtlWriter.WriteLine(ResourceStrings.fiz(1484027762));
                    mtlWriter.WriteLine(ResourceStrings.fiz(1484027083));
                    mtlWriter.WriteLine(ResourceStrings.fiz(1484027010));
                    mtlWriter.WriteLine(string.Empty);

                    // Custom materials are written first. After them comes one generated material
                    // for each layer that has no material name, named from a fixed prefix plus the
                    // layer's index in layersToSave.
                    foreach (var keyValuePair in materials)
                        keyValuePair.Value.WriteObj(keyValuePair.Key, mtlWriter, mtlTexturesFolder);

                    for (var i = 0; i < layersToSave.Count; i++)
                    {
                        var layer = layersToSave[i];
                        if (layer.MaterialName != null)
                            continue;
                        new Graphics.Material(layer.Color).WriteObj(ResourceStrings.fiz(1484027652) + i, mtlWriter, mtlTexturesFolder);
                    }
                }

                // idx numbers the exported objects. The three offsets carry the running vertex,
                // texture-coordinate and normal counts, because OBJ face indices are global across
                // the whole file.
                var idx = 0;
                var offset = 0;
                var offsetUV = 0;
                var offsetNormals = 0;
                var totalEntities = entities.Count;
                var processed = 0;
                foreach (var entity in entities)
                {
                    var layerIndex = layersToSave.GetLayerIndex(entity.LayerIndex);
                    if ((!selectedOnly || entity.Selected) && layerIndex >= 0)
                    {
                        // Block references get no object header here; their contents are written
                        // by WriteObjFaces.
                        if (!(entity is BlockReference))
                        {
                            writerobj.WriteLine(string.Empty);
                            writerobj.WriteLine(ResourceStrings.fiz(1483998713) + idx);
                        }

                        // A mesh without normals is regenerated at the export deviation before
                        // writing. This changes the source entity itself.
                        if (entity is Mesh mesh && (mesh.Normals == null || mesh.Normals.Length == 0))
                            mesh.Regen(Deviation);

                        entity.WriteObjFaces(ref idx, 
                                             writerobj, 
                                             ref offset, 
                                             ref offsetUV, 
                                             ref offsetNormals, 
                                             mtlWriter, 
                                             layersToSave, 
                                             mtlDirectory, 
                                             materials, 
                                             Deviation, 
                                             Angle, 
                                             blocks);

                        idx++;
                    }
                    // Progress is reported for every entity, including skipped ones, so the total
                    // matches entities.Count. When the user cancels, the method returns early and
                    // the final 100% update is not sent.
                    if (!UpdateWorkerStatus(++processed, totalEntities, SavingText, worker, e))
                        return;
                }

                UpdateProgress(100, 100, SavingText, worker, true);
            }
            catch (Exception ex)
            {
                errorLog.AppendLine(ex.Message);
                throw new VelsadexException(ex.Message);
            }
            finally
            {
                CloseStream();
                // The material writer and its stream are closed only when the base class is set to
                // close streams; otherwise they are left open.
                if (writeFileCloseStream)
                {
                    mtlWriter?.Close();
                    objStream?.Close();
                }
            }
        }
    }

}
