using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;
using System.IO;

namespace devDept.Velsadex.Translators
{
    /// <summary>
    /// Generates a WebGL model
    /// Read here for WebGL browser compatibility http://get.webgl.org.
    /// </summary>
    public partial class WriteWebGL : WriteFileAsync
    {
        /// <summary>
        /// These fields are set only through InitializeVariables. Constructors without a deviation
        /// pass 0.
        /// </summary>
        private Material defaultMaterial;
        private IDictionary<string, Material> materials;
        private string htmlTemplate;
        private System.Drawing.Color? htmlBodyColor;

		/// <summary>
		/// Constructor using Viewport objects
		/// </summary>
		/// <param name="viewportLayout">Viewport</param>
        /// <param name="fileName">Full path including extension of the file to be written</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
		/// <param name="htmlBodyColor">The default html body color. Set it to transparent to avoid overriding the default configuration</param>
		/// <param name="htmlTemplate">An optional user defined HTML file to be used, otherwise the built-in is used</param>
		public WriteWebGL(ViewportLayout viewportLayout, string fileName, bool selectedOnly = false, System.Drawing.Color? htmlBodyColor = null, string htmlTemplate = null) : base(viewportLayout, fileName)
        {
            InitializeVariables(viewportLayout, selectedOnly, 0, htmlBodyColor, htmlTemplate);
        }

        /// <summary>
        /// Constructor using Viewport objects
        /// </summary>
        /// <param name="viewportLayout">Viewport</param>
        /// <param name="stream">Stream to be written</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        /// <param name="htmlBodyColor">The default html body color. Set it to transparent to avoid overriding the default configuration</param>
        /// <param name="htmlTemplate">An optional user defined HTML file to be used, otherwise the built-in is used</param>
        public WriteWebGL(ViewportLayout viewportLayout, Stream stream, bool selectedOnly = false, System.Drawing.Color? htmlBodyColor = null, string htmlTemplate = null) : base(viewportLayout, stream)
        {
            InitializeVariables(viewportLayout, selectedOnly, 0, htmlBodyColor, htmlTemplate);
        }

		/// <summary>
		/// Constructor using Viewport objects
		/// </summary>
		/// <param name="viewportLayout">Viewport</param>
        /// <param name="fileName">Full path including extension of the file to be written</param>
		/// <param name="deviation"></param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        /// <param name="htmlBodyColor">The default html body color. Set it to transparent to avoid overriding the default configuration</param>
		/// <param name="htmlTemplate">An optional user defined HTML file to be used, otherwise the built-in is used</param>
        public WriteWebGL(ViewportLayout viewportLayout, string fileName, double deviation, bool selectedOnly = false, System.Drawing.Color? htmlBodyColor = null, string htmlTemplate = null) : base(viewportLayout, fileName)
        {
            InitializeVariables(viewportLayout, selectedOnly, deviation, htmlBodyColor, htmlTemplate);
        }

        /// <summary>
        /// Constructor using Viewport objects
        /// </summary>
        /// <param name="viewportLayout">Viewport</param>
        /// <param name="stream">Stream to be written</param>
        /// <param name="deviation"></param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        /// <param name="htmlBodyColor">The default html body color. Set it to transparent to avoid overriding the default configuration</param>
        /// <param name="htmlTemplate">An optional user defined HTML file to be used, otherwise the built-in is used</param>
        public WriteWebGL(ViewportLayout viewportLayout, Stream stream, double deviation, bool selectedOnly = false, System.Drawing.Color? htmlBodyColor = null, string htmlTemplate = null) : base(viewportLayout, stream)
        {
            InitializeVariables(viewportLayout, selectedOnly, deviation, htmlBodyColor, htmlTemplate);
        }

        /// <summary>
        /// Constructor using raw entities / layers / blocks
        /// </summary>
        /// <param name="entList"></param>
        /// <param name="layerList"></param>
        /// <param name="blockDict"></param>
        /// <param name="matDict"> in alternative to adding the 12 materials and their names into the options array manually you can send your own viewport material dictionary</param>
        /// <param name="defaultMaterial"></param>
        /// <param name="fileName">Full path including extension of the file to be written</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        /// <param name="htmlBodyColor">The default html body color. Set it to transparent to avoid overriding the default configuration</param>
        /// <param name="htmlTemplate">An optional user defined HTML file to be used, otherwise the built-in is used</param>
        public WriteWebGL(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, Material> matDict, Material defaultMaterial, string fileName, bool selectedOnly = false, System.Drawing.Color? htmlBodyColor = null, string htmlTemplate = null) : base(entList, layerList, blockDict, fileName)
        {
            InitializeVariables(matDict, defaultMaterial, selectedOnly, 0, htmlBodyColor, htmlTemplate);
        }

        /// <summary>
        /// Constructor using raw entities / layers / blocks
        /// </summary>
        /// <param name="entList"></param>
        /// <param name="layerList"></param>
        /// <param name="blockDict"></param>
        /// <param name="matDict"> in alternative to adding the 12 materials and their names into the options array manually you can send your own viewport material dictionary</param>
        /// <param name="defaultMaterial"></param>
        /// <param name="stream">Stream to be written</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        /// <param name="htmlBodyColor">The default html body color. Set it to transparent to avoid overriding the default configuration</param>
        /// <param name="htmlTemplate">An optional user defined HTML file to be used, otherwise the built-in is used</param>
        public WriteWebGL(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, Material> matDict, Material defaultMaterial, Stream stream, bool selectedOnly = false, System.Drawing.Color? htmlBodyColor = null, string htmlTemplate = null) : base(entList, layerList, blockDict, stream)
        {
            InitializeVariables(matDict, defaultMaterial, selectedOnly, 0, htmlBodyColor, htmlTemplate);
        }

        /// <summary>
        /// Constructor using raw entities / layers / blocks
        /// </summary>
        /// <param name="entList"></param>
        /// <param name="layerList"></param>
        /// <param name="blockDict"></param>
        /// <param name="matDict">in alternative to adding the 12 materials and their names into the options array manually you can send your own viewport material dictionary</param>
        /// <param name="defaultMaterial"></param>
        /// <param name="fileName">Full path including extension of the file to be written</param>
        /// <param name="deviation"></param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        /// <param name="htmlBodyColor">The default html body color. Set it to transparent to avoid overriding the default configuration</param>
        /// <param name="htmlTemplate">An optional user defined HTML file to be used, otherwise the built-in is used</param>
        public WriteWebGL(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, Material> matDict, Material defaultMaterial, string fileName, double deviation, bool selectedOnly = false, System.Drawing.Color? htmlBodyColor = null, string htmlTemplate = null) : base(entList, layerList, blockDict, fileName)
        {
            InitializeVariables(matDict, defaultMaterial, selectedOnly, deviation, htmlBodyColor, htmlTemplate);
        }

        /// <summary>
        /// Constructor using raw entities / layers / blocks
        /// </summary>
        /// <param name="entList"></param>
        /// <param name="layerList"></param>
        /// <param name="blockDict"></param>
        /// <param name="matDict">in alternative to adding the 12 materials and their names into the options array manually you can send your own viewport material dictionary</param>
        /// <param name="defaultMaterial"></param>
        /// <param name="stream">Stream to be written</param>
        /// <param name="deviation"></param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        /// <param name="htmlBodyColor">The default html body color. Set it to transparent to avoid overriding the default configuration</param>
        /// <param name="htmlTemplate">An optional user defined HTML file to be used, otherwise the built-in is used</param>
        public WriteWebGL(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, Material> matDict, Material defaultMaterial, Stream stream, double deviation, bool selectedOnly = false, System.Drawing.Color? htmlBodyColor = null, string htmlTemplate = null) : base(entList, layerList, blockDict, stream)
        {
            InitializeVariables(matDict, defaultMaterial, selectedOnly, deviation, htmlBodyColor, htmlTemplate);
        }

        /// <summary>
        /// No units only
        /// </summary>
        public override supportedLinearUnitsType SupportedLinearUnitsType
        {
            get { return supportedLinearUnitsType.NoUnits; }
        }

        /// <summary>
        /// Constructors that take a viewport use its material dictionary and default material.
        /// </summary>
        private void InitializeVariables(ViewportLayout viewportLayout, bool selectedOnly, double deviation, System.Drawing.Color? htmlBodyColor, string htmlTemplate)
        {
            InitializeVariables(viewportLayout.Materials, viewportLayout.DefaultMaterial, selectedOnly, deviation, htmlBodyColor, htmlTemplate);
        }

        private void InitializeVariables(IDictionary<string, Material> matDictionary, Material defaultMaterial, bool selectedOnly, double deviation, System.Drawing.Color? htmlBodyColor, string htmlTemplate)
        {
            Deviation = deviation;
            this.selectedOnly = selectedOnly;
            this.defaultMaterial = defaultMaterial;
            materials = matDictionary;
            this.htmlBodyColor = htmlBodyColor;
            this.htmlTemplate = htmlTemplate;
        }

        #region Worker Section
        protected internal override void DoWork(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
        {
            devDept.Geometry.UtilityEx.IsDefinedAtRuntime();

            Do(worker, doWorkEventArgs);
            UpdateProgress(100, 100, SavingText, worker, true);

            // Closing stream
            CloseStream();
        }

        private void Do(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
        {
            // A non-empty htmlTemplate is read as a file path. A null or empty value selects the
            // embedded page.
            string oversizedHeader = htmlTemplate;

            if (String.IsNullOrEmpty(oversizedHeader))
            {
                // Read the default HTML
                oversizedHeader = StepTranslatorResources.GetStringResource02();
            }
            else
            {
                try
                {
                    oversizedHeader = File.ReadAllText(oversizedHeader);
                }
                catch (Exception ex)
                {
                    // Any read failure is rethrown as ArgumentException carrying the original
                    // message, before any output stream is opened.
                    throw new ArgumentException("Error openning/reading the provided html template file: " + ex.Message);
                }
            }

            TextWriter writer = new StreamWriter(Stream ?? File.Open(FileName, FileMode.Create, FileAccess.Write), Encoding.ASCII);
            SetWriter(writer);

            int curIndex = 0;
            int numEntities = entities.Count;

            RegenParams regenParams = new RegenParams(Deviation, null);
            regenParams.SkipTexts = true; // Avoid regenerating texts. Normal entities and block references could pull in text entities.
            regenParams.Blocks = blocks;

            // Text entities are excluded both from regeneration and from the bounding box used to
            // centre and scale the model.
            List<Entity> shortenLengthEntities = new List<Entity>();
            foreach (var ent in entities)
            {
                if (ent is Text)
                    continue;

                // Only entities flagged RegenAndCompile are regenerated here. Others keep their
                // current tessellation.
                if (ent.RegenMode == regenType.RegenAndCompile)
                {
                    ent.Regen(regenParams);
                }

                shortenLengthEntities.Add(ent);
            }

            UtilityEx.CalculateModelBox(shortenLengthEntities, layersToSave, out var modelMin, out var modelMax, out var isBoxEmpty);
            // When the model is empty or every entity is text, nothing is written and a warning is
            // logged. DoWork still reports completion and closes the stream.
            if (numEntities == 0 || isBoxEmpty)
            {
                errorLog.AppendLine("Empty model found. HTML file will be loaded but the model won't be visible (didn't export anything).");
                return;
            }

            var centerBox = (modelMin + modelMax) / 2;

            var modelSizeBox = new Geometry.Size3D(modelMin, modelMax);

            // The factor rescales the model so that its box diagonal matches the default model
            // size. If the default diagonal is twice the model's diagonal, the factor is 2.
            var factor = BufferWriter.DefaultModelSize.Diagonal / modelSizeBox.Diagonal;

            // The rightmost transform is applied first. The box centre moves to the origin, the
            // model is scaled uniformly, and it is then rotated -90° about X and -90° about Y.
            var tempTrans = new Rotation(Geometry.Utility.DegToRad(-90), Vector3D.AxisY, Point3D.Origin) * new Rotation(Geometry.Utility.DegToRad(-90), Vector3D.AxisX, Point3D.Origin) * new Scaling(factor, factor, factor) * new Translation(-centerBox.X, -centerBox.Y, -centerBox.Z);

            StringBuilder sb = new StringBuilder();
            // The license info is formatted into the header before any entity data is appended.
            sb.Append(string.Format(instance_head, ViewportLayout.BuildLicenseInfo(true, true)));

            ExportBuffer kernelProxy = new ExportBuffer(sb, tempTrans, layersToSave, materials, defaultMaterial, Deviation, Angle, blocks);
            // This snapshot of the initial rendered attributes lets each entity start from the
            // same state.
            var renderedAttrBackup = (ViewportLayout.GfxAttributesRendered)kernelProxy.gfxAttributesRendered.Clone();

            for (int i = 0; i < numEntities; i++)
            {
                var ent = entities[i];

                // A mesh without normals is regenerated with the export deviation. A mesh that
                // already has normals is left untouched.
                if (ent is Mesh mesh)
                {
                    // Mesh normals are not exported nor used by devdept.js. 
                    // Normals are regenerated on the object, so if a previously regenerated mesh (entity) with a different deviation is passed to this 
                    // exporter, the incorrect normals may be included in the webgl (even using a correct deviation, normals are useless in webgl)
                    if (mesh.Normals == null || mesh.Normals.Length == 0)
                        mesh.Regen(Deviation);
                }

                int lIdx = layersToSave.GetLayerIndex(ent.LayerIndex);
                if (lIdx >= 0 && layersToSave[lIdx].Visible && ent.Visible)
                {
                    if (!selectedOnly || ent.Selected)
                    {
                        // Restore (if required) gfxAttributesRendered to breakup a possible exception chain
                        // if an exception is thrown in the next call to ExportToBuffer.
                        kernelProxy.gfxAttributesRendered.Assign(renderedAttrBackup);
                        // Layer defaults are applied after the restore, so they reflect this
                        // entity's layer and not the previous entity's.
                        kernelProxy.gfxAttributesRendered.SetLayerDefaults(ent, layersToSave[lIdx], materials);

                        // Try-catch to still export 'ent'.
                        {
                            try
                            {
                                // Each exported entity starts on a new line of the model data.
                                sb.Append(Environment.NewLine);
                                ent.ExportToBuffer(kernelProxy);
                            }
                            catch (Exception ex)
                            {
                                // A failing entity adds only its message to the log, and the loop
                                // continues with the next entity.
                                errorLog.AppendLine(ex.Message);
                            }
                        }
                    }
                }

                // Progress counts every entity, including skipped ones. Cancelling returns before
                // the page is written.
                if (!UpdateWorkerStatus(++curIndex, numEntities, SavingText, worker, doWorkEventArgs))
                    return;
            }

            // The template must contain these placeholders. Any placeholder that is missing is
            // simply not replaced.
            var htmlBody = oversizedHeader
                  .Replace("@{{libraryCallout}}", StepTranslatorResources.GetStringResource01())
                  .Replace("@{{modelData}}", sb.ToString());

            if (htmlBodyColor.HasValue)
            {
                // An empty Color leaves the template's style placeholder in place.
                if (!htmlBodyColor.Value.IsEmpty)
                {
                    htmlBody = htmlBody.Replace("#@{{customStyle}}", "body { background-color: #" + strHtmlColor(htmlBodyColor.Value) + ";}");
                }
            }
            
            writer.Write(htmlBody);
        }

        /// <summary>
        /// Each component is formatted with at least two digits and a leading zero, so 5 becomes
        /// "05".
        /// </summary>
        private string strHtmlColor(System.Drawing.Color color)
        {
            // format with at least 2 chars using 0 on the left for each color component.
            return "" + color.R.ToString("X2") + color.G.ToString("X2") + color.B.ToString("X2");
        }

		#endregion
	}
}
