namespace devDept.Velsadex.Translators {
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.IO;
    using System.Linq;
    using Teigha.DatabaseServices;
    using devDept.Geometry;
    using devDept.Velsadex.Entities;
    using Entity = devDept.Velsadex.Entities.Entity;

    /// <summary>Append to a database (DWG) and export to another (DWG) file.</summary>
    public class AppendAutodesk : WriteAutodesk
    {
        #region Internal Fields
        /// <summary>
        /// Set by the stream constructors and read only when inputFileName is empty. The caller
        /// keeps ownership: DoWork never closes it.
        /// </summary>
        Stream inputStream;
        /// <summary>
        /// Set by the file-name constructors. When non-empty it takes precedence over inputStream
        /// and also sets the current directory.
        /// </summary>
        string inputFileName;
        #endregion

        #region Public Constructors
        /// <summary>Constructor for Append.</summary>
        /// <param name="viewportLayout">The ViewportLayout that contains the entities to be exported.</param>
        /// <param name="inputStream">Input file stream</param>
        /// <param name="outputStream">Output file stream</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="asciiStream">AutoCAD DXF (ascii vs binary file).</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(ViewportLayout viewportLayout, Stream inputStream, Stream outputStream, bool aciColors = true, bool asciiStream = false, bool selectedOnly = false)
            : base(viewportLayout, outputStream, WriteAutodesk.DefaultVersion, aciColors, asciiStream, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputStream = inputStream;

        /// <summary>Constructor for Append.</summary>
        /// <param name="viewportLayout">The ViewportLayout that contains the entities to be exported.</param>
        /// <param name="inputStream">Input file stream</param>
        /// <param name="outputStream">Output file stream</param>
        /// <param name="version">AutoCAD version in output file.</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="asciiStream">AutoCAD DXF (ascii vs binary file).</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(ViewportLayout viewportLayout, Stream inputStream, Stream outputStream, versionType version, bool aciColors = true, bool asciiStream = false, bool selectedOnly = false)
            : base(viewportLayout, outputStream, version, aciColors, asciiStream, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputStream = inputStream;

        /// <summary>Constructor for Append.</summary>
        /// <param name="viewportLayout">The ViewportLayout that contains the entities to be exported.</param>
        /// <param name="inputStream">Input file stream</param>
        /// <param name="outputStream">Output file stream</param>
		/// <param name="version">AutoCAD version in output file.</param>
        /// <param name="deviation">Chord height. Distance from the mid point of the curve to the mid point of the corresponding chord.</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="asciiStream">AutoCAD DXF (ascii vs binary file).</param>
		/// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
		public AppendAutodesk(ViewportLayout viewportLayout, Stream inputStream, Stream outputStream, versionType version, double deviation, bool aciColors = true, bool asciiStream = false, bool selectedOnly = false)
            : base(viewportLayout, outputStream, version, deviation, aciColors, asciiStream, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputStream = inputStream;

        /// <summary>Constructor for Append.</summary>
        /// <param name="viewportLayout">The ViewportLayout that contains the entities to be exported.</param>
        /// <param name="inputFileName">Input file name</param>
        /// <param name="outputFileName">Output file name</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(ViewportLayout viewportLayout, string inputFileName, string outputFileName, bool aciColors = true, bool selectedOnly = false)
            : base(viewportLayout, outputFileName, aciColors, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputFileName = inputFileName;

        /// <summary>Constructor for Append.</summary>
        /// <param name="viewportLayout">The ViewportLayout that contains the entities to be exported.</param>
        /// <param name="inputFileName">Input file name</param>
        /// <param name="outputFileName">Output file name</param>
        /// <param name="version">AutoCAD version in output file.</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(ViewportLayout viewportLayout, string inputFileName, string outputFileName, versionType version, bool aciColors = true, bool selectedOnly = false)
            : base(viewportLayout, outputFileName, version, aciColors, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputFileName = inputFileName;


        /// <summary>Constructor for Append.</summary>
        /// <param name="viewportLayout">The ViewportLayout that contains the entities to be exported.</param>
        /// <param name="inputFileName">Input file name</param>
        /// <param name="outputFileName">Output file name</param>
		/// <param name="version">AutoCAD version in output file.</param>
		/// <param name="password">Password for protected documents.</param>
        /// <param name="deviation">Chord height. Distance from the mid point of the curve to the mid point of the corresponding chord.</param>
		/// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(ViewportLayout viewportLayout, string inputFileName, string outputFileName, versionType version, string password, double deviation, bool aciColors = true, bool selectedOnly = false)
            : base(viewportLayout, outputFileName, version, password, deviation, aciColors, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputFileName = inputFileName;

        /// <summary>Constructor for Append.</summary>
        /// <param name="entList">List of entities that represent the model to be exported.</param>
        /// <param name="layerList">Specifies the layers of the model.</param>
        /// <param name="blockDict">List of blocks that represent the model to be appended. If not provided default blocks are used.</param>
        /// <param name="textStyleDict">Text styles and fonts used for Text and mText entities. If null default text styles are used.</param>
        /// <param name="lineTypes">List of line types. If not provided default line types are used.</param>
        /// <param name="inputStream">Input file stream</param>
        /// <param name="outputStream">Output file stream</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="asciiStream">AutoCAD DXF (ascii vs binary file).</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, TextStyle> textStyleDict, IDictionary<string, LinePattern> lineTypes, Stream inputStream, Stream outputStream, bool aciColors = true, bool asciiStream = false, bool selectedOnly = false)
            : base(entList, layerList, blockDict, textStyleDict, lineTypes, outputStream, linearUnitsType.Centimeters, aciColors, asciiStream, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputStream = inputStream;

        /// <summary>Constructor for Append.</summary>
        /// <param name="entList">List of entities that represent the model to be exported.</param>
        /// <param name="layerList">Specifies the layers of the model.</param>
        /// <param name="blockDict">List of blocks that represent the model to be appended. If not provided default blocks are used.</param>
        /// <param name="textStyleDict">Text styles and fonts used for Text and mText entities. If null default text styles are used.</param>
        /// <param name="lineTypes">List of line types. If not provided default line types are used.</param>
        /// <param name="inputStream">Input file stream</param>
        /// <param name="outputStream">Output file stream</param>
        /// <param name="version">AutoCAD version in output file.</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="asciiStream">AutoCAD DXF (ascii vs binary file).</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, TextStyle> textStyleDict, IDictionary<string, LinePattern> lineTypes, Stream inputStream, Stream outputStream, versionType version, bool aciColors = true, bool asciiStream = false, bool selectedOnly = false)
            : base(entList, layerList, blockDict, textStyleDict, lineTypes, outputStream, linearUnitsType.Centimeters, version, aciColors, asciiStream, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputStream = inputStream;

        /// <summary>Constructor for Append.</summary>
        /// <param name="entList">List of entities that represent the model to be exported.</param>
        /// <param name="layerList">Specifies the layers of the model.</param>
        /// <param name="blockDict">List of blocks that represent the model to be appended. If not provided default blocks are used.</param>
        /// <param name="textStyleDict">Text styles and fonts used for Text and mText entities. If null default text styles are used.</param>
        /// <param name="lineTypes">List of line types. If not provided default line types are used.</param>
        /// <param name="inputStream">Input file stream</param>
        /// <param name="outputStream">Output file stream</param>
        /// <param name="version">AutoCAD version in output file.</param>
        /// <param name="deviation">Chord height. Distance from the mid point of the curve to the mid point of the corresponding chord.</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="asciiStream">AutoCAD DXF (ascii vs binary file).</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, TextStyle> textStyleDict, IDictionary<string, LinePattern> lineTypes, Stream inputStream, Stream outputStream, versionType version = versionType.Release12, double deviation = 0.01, bool aciColors = true, bool asciiStream = false, bool selectedOnly = false)
            : base(entList, layerList, blockDict, textStyleDict, lineTypes, outputStream, linearUnitsType.Centimeters, version, deviation, aciColors, asciiStream, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputStream = inputStream;

        /// <summary>Constructor for Append.</summary>
        /// <param name="entList">List of entities that represent the model to be exported.</param>
        /// <param name="layerList">Specifies the layers of the model.</param>
        /// <param name="blockDict">List of blocks that represent the model to be appended. If not provided default blocks are used.</param>
        /// <param name="textStyleDict">Text styles and fonts used for Text and mText entities. If null default text styles are used.</param>
        /// <param name="lineTypes">List of line types. If not provided default line types are used.</param>
        /// <param name="inputFileName">Input file name</param>
        /// <param name="outputFileName">Output file name</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, TextStyle> textStyleDict, IDictionary<string, LinePattern> lineTypes, string inputFileName, string outputFileName, bool aciColors = true, bool selectedOnly = false)
            : base(entList, layerList, blockDict, textStyleDict, lineTypes, outputFileName, linearUnitsType.Centimeters, aciColors, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputFileName = inputFileName;

        /// <summary>Constructor for Append.</summary>
        /// <param name="entList">List of entities that represent the model to be exported.</param>
        /// <param name="layerList">Specifies the layers of the model.</param>
        /// <param name="blockDict">List of blocks that represent the model to be appended. If not provided default blocks are used.</param>
        /// <param name="textStyleDict">Text styles and fonts used for Text and mText entities. If null default text styles are used.</param>
        /// <param name="lineTypes">List of line types. If not provided default line types are used.</param>
        /// <param name="inputFileName">Input file name</param>
        /// <param name="outputFileName">Output file name</param>
        /// <param name="version">AutoCAD version in output file.</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, TextStyle> textStyleDict, IDictionary<string, LinePattern> lineTypes, string inputFileName, string outputFileName, versionType version, bool aciColors = true, bool selectedOnly = false) 
            : base(entList, layerList, blockDict, textStyleDict, lineTypes, outputFileName, linearUnitsType.Centimeters, version, aciColors, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputFileName = inputFileName;

        /// <summary>Constructor for Append.</summary>
        /// <param name="entList">List of entities that represent the model to be exported.</param>
        /// <param name="layerList">Specifies the layers of the model.</param>
        /// <param name="blockDict">List of blocks that represent the model to be appended. If not provided default blocks are used.</param>
        /// <param name="textStyleDict">Text styles and fonts used for Text and mText entities. If null default text styles are used.</param>
        /// <param name="lineTypes">List of line types. If not provided default line types are used.</param>
        /// <param name="inputFileName">Input file name</param>
        /// <param name="outputFileName">Output file name</param>
        /// <param name="version">AutoCAD version in output file.</param>
		/// <param name="password">Password for protected documents.</param>
        /// <param name="deviation">Chord height. Distance from the mid point of the curve to the mid point of the corresponding chord.</param>
        /// <param name="aciColors">Use ACI (AutoCAD Color Index) colors instead of extended ones.</param>
        /// <param name="selectedOnly">If true takes SelectedEntities instead of VisibleEntities in the Viewport.</param>
        public AppendAutodesk(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, IDictionary<string, TextStyle> textStyleDict, IDictionary<string, LinePattern> lineTypes, string inputFileName, string outputFileName, versionType version, string password, double deviation, bool aciColors = true, bool selectedOnly = false)
            : base(entList, layerList, blockDict, textStyleDict, lineTypes, outputFileName, linearUnitsType.Centimeters, version, password, deviation, aciColors, selectedOnly, lineWeightUnitsType.Millimeters, false) => this.inputFileName = inputFileName;
        #endregion

        #region Protected Methods

        /// <summary>Conversion operation.</summary>
        /// <param name="worker">Invokes the doWork event.</param>
        /// <param name="doWorkEventArgs">Starts a potentially lengthy operation.</param>
        protected override void DoWork(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
        {
            UtilityEx.IsDefinedAtRuntime();

            Database dwg;
            Stream stream;

            // Sets working directory. Useful for relative path in linked images.
            var dir = Path.GetDirectoryName(inputFileName);
            // With a stream constructor inputFileName is null, GetDirectoryName returns null and
            // the current directory is left as it was. A bare file name gives an empty string and
            // is skipped too. The change affects the whole process, not just this export.
            if (!string.IsNullOrEmpty(dir))
                Directory.SetCurrentDirectory(dir);

            // Any failure, from preparing the data to writing, is caught below and only logged, so
            // callers must check errorLog after the work completes.
            try
            {
                string fileName = string.Empty;
                bool ownsStream;
                DwgStreamWrapper streamWrapper;
                AuditInfo auditInfo;
                IDictionary<string, TextStyle> textStyleDict;
                Dictionary<int, int> indexMap;
                Dictionary<string, string> nameMap;
                IDictionary<string, Block> blockDict;
                IDictionary<string, LinePattern> lineTypeDict;
                IEnumerable<Layer> layerList;

                // Produces the layer list, the style and line type dictionaries, and the index and
                // name maps that WriteDatabase consumes. A failure here is logged before any input
                // is opened.
                PrepareForWriting(fileName, null, entities, layersToSave.ToArray(), null, blocks, textStyles, lineTypes, out layerList, out textStyleDict, out lineTypeDict, out indexMap, out nameMap, out blockDict);

                // Created without a default drawing, because its whole content comes from the file
                // read below. It is disposed in the finally block whether reading or writing
                // fails.
                dwg = new Database(false, false);
                try
                {
                    // Records whether this method opened the stream, so that only a stream it
                    // opened is closed; a caller-supplied stream stays open.
                    ownsStream = false;
                    if (!string.IsNullOrEmpty(inputFileName))
                    {
                        // Opened read-only with shared read access, so other readers of the same
                        // input can run alongside this export.
                        stream = new FileStream(inputFileName, FileMode.Open, FileAccess.Read, FileShare.Read);
                        ownsStream = true;
                    }
                    else
                    {
                        stream = inputStream;
                    }

                    // Teigha reads through an unmanaged wrapper around the managed stream. The
                    // wrapper is disposed once reading ends, before writing starts.
                    streamWrapper = new DwgStreamWrapper(stream);
                    auditInfo = new AuditInfo();
                    // Loads the whole existing drawing into dwg, using the password held by the
                    // base class for protected files. The audit results gathered here are
                    // discarded right after.
                    dwg.ReadDwgFile(streamWrapper.UnmanagedObject, false, password, auditInfo, false);
                    auditInfo.Dispose();

                    // Units come from the drawing being appended to, so the appended geometry is
                    // written in that drawing's own units.
                    units = GetLinearUnits(dwg.Insunits);

                    // The input is released before writing, since everything needed is now in dwg.
                    if (ownsStream)
                        stream.Close();

                    streamWrapper.Dispose();

                    DimensionStyler.Initialize();

                    // Appends the model's entities, layers, blocks and styles to the already
                    // loaded dwg, using the maps from PrepareForWriting. The output target is the
                    // one given to the base constructor.
                    WriteDatabase(fileName, entities, worker, doWorkEventArgs, dwg, layersToSave, indexMap, blockDict, nameMap, textStyleDict, lineTypeDict, AttributeReferenceVisibilityMode, true);
                }
                finally
                {
                    // Disposes the Teigha database even when reading or writing throws; the
                    // exception still reaches the outer catch.
                    dwg.Dispose();
                }
            }
            catch (Exception e) 
            {
                // Only the message is kept, followed by a blank line that separates successive
                // errors. The stack trace is lost and DoWork returns normally.
                errorLog.AppendLine(e.Message);
                errorLog.AppendLine();
            }
        }
        #endregion
    }
}
