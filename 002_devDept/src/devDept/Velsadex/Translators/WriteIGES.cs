using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Text;
using System.IO;

using devDept.Geometry;
using devDept.Velsadex.Entities;

namespace devDept.Velsadex.Translators
{
    /// <summary>
    /// Represents a class capable of exporting eye(shot) entities to a IGES file.
    /// </summary>
    public partial class WriteIGES : WriteFileAsyncWithAttributes
    {
        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="viewportLayout">Source viewport.</param>
        /// <param name="fileName">Name of the IGES file to export.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteIGES(ViewportLayout viewportLayout, string fileName, bool selectedOnly = false) : base(viewportLayout, fileName) { this.selectedOnly = selectedOnly; }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="viewportLayout">Source viewport.</param>
        /// <param name="stream">Path where data is saved.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteIGES(ViewportLayout viewportLayout, Stream stream, bool selectedOnly = false) : base(viewportLayout, stream) { this.selectedOnly = selectedOnly; }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="viewportLayout">Source viewport.</param>
        /// <param name="fileName">Name of the IGES file to export.</param>
        /// <param name="author">The name of the person generating the file.</param>
        /// <param name="organization">The sending organization name.</param>
        /// <param name="originatingSystem">The name of the pre-processor generating the database.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteIGES(ViewportLayout viewportLayout, string fileName, string author, string organization, string originatingSystem, bool selectedOnly = false) : 
            base(viewportLayout, fileName) 
        {
            this.selectedOnly = selectedOnly;
            this.author = author; 
            this.organization = organization;
            this.originatingSystem = originatingSystem;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="viewportLayout">Source viewport.</param>
        /// <param name="stream">Path where data is saved.</param>
        /// <param name="author">The name of the person generating the file.</param>
        /// <param name="organization">The sending organization name.</param>
        /// <param name="originatingSystem">The name of the pre-processor generating the database.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteIGES(ViewportLayout viewportLayout, Stream stream, string author, string organization, string originatingSystem, bool selectedOnly = false) : 
            base(viewportLayout, stream) 
        {
            this.selectedOnly = selectedOnly;
            this.author = author; 
            this.organization = organization;
            this.originatingSystem = originatingSystem;
        }

        /// <summary>
        /// Constructor. Unit of measure is specified by parameter.
        /// </summary>
        /// <param name="fileName">Name of the IGES file to export.</param>
        /// <param name="entList">The entities to export.</param>
        /// <param name="layerList">The layers to export.</param>
        /// <param name="blockDict">The blocks to export.</param>
        /// <param name="units">The file unit of measure.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteIGES(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, string fileName, linearUnitsType units, bool selectedOnly = false) :
            base(entList, layerList, blockDict, fileName, units) { this.selectedOnly = selectedOnly; }

        /// <summary>
        /// Constructor. Unit of measure is specified by parameter.
        /// </summary>
        /// <param name="entList">The entities to export.</param>
        /// <param name="layerList">The layers to export.</param>
        /// <param name="blockDict">The blocks to export.</param>
        /// <param name="stream">Path where data is saved.</param>
        /// <param name="units">The file unit of measure.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteIGES(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, Stream stream, linearUnitsType units, bool selectedOnly = false) : 
            base(entList, layerList, blockDict, stream, units) { this.selectedOnly = selectedOnly; }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="entList">The entities to export.</param>
        /// <param name="layerList">The layers to export.</param>
        /// <param name="blockDict">The blocks to export.</param>
        /// <param name="fileName">Name of the IGES file to export.</param>
        /// <param name="units">The file unit of measure.</param>
        /// <param name="author">Name of the person generating the file.</param>
        /// <param name="organization">The sending organization name.</param>
        /// <param name="originatingSystem">The name of the pre-processor generating the database.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteIGES(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, string fileName, linearUnitsType units, string author, string organization, string originatingSystem, bool selectedOnly = false) :
            base(entList, layerList, blockDict, fileName, units)
        {
            this.selectedOnly = selectedOnly;
            this.author = author;
            this.organization = organization;
            this.originatingSystem = originatingSystem;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="entList">The entities to export.</param>
        /// <param name="layerList">The layers to export.</param>
        /// <param name="blockDict">The blocks to export.</param>
        /// <param name="stream">Path where data is saved.</param>
        /// <param name="units">The file unit of measure.</param>
        /// <param name="author">Name of the person generating the file.</param>
        /// <param name="organization">The sending organization name.</param>
        /// <param name="originatingSystem">The name of the pre-processor generating the database.</param>
        /// <param name="selectedOnly">Export selected entities only.</param>
        public WriteIGES(IList<Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, Stream stream, linearUnitsType units, string author, string organization, string originatingSystem, bool selectedOnly = false) : 
            base(entList, layerList, blockDict, stream, units)
        {
            this.selectedOnly = selectedOnly;
            this.author = author;
            this.organization = organization;
            this.originatingSystem = originatingSystem;
        }

        private readonly List<BlockSortItem> sortedBlocks = new List<BlockSortItem>();

        /// <summary>Gets supported linear units.</summary>
        public override supportedLinearUnitsType SupportedLinearUnitsType =>
            supportedLinearUnitsType.Inches | supportedLinearUnitsType.Feet | supportedLinearUnitsType.Miles |
            supportedLinearUnitsType.Millimeters | supportedLinearUnitsType.Centimeters | supportedLinearUnitsType.Meters |
            supportedLinearUnitsType.Kilometers | supportedLinearUnitsType.Microinches | supportedLinearUnitsType.Mils |
            supportedLinearUnitsType.Micrometers;

        /// <summary>
        /// Starts the conversion of velsadex entities to IGES format.
        /// Overrides the base class method.
        /// </summary>
        /// <param name="worker">The BackgroundWorked that drives the current operation.</param>
        /// <param name="doWorkEventArgs">Argument of the BackgroundWorker DoWork event.</param>
        protected internal override void DoWork(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
        {
            UtilityEx.IsDefinedAtRuntime();

            // The unit check runs before any output is opened, so an unsupported unit throws
            // without creating or truncating the target file.
            if (!((supportedLinearUnitsType)SupportedLinearUnitsType).HasFlag(Utility.GetSupportedLinearUnits(units)))
                throw new VelsadexException(ResourceStrings.fiz(1484113066) + units);

            // Every block with at least one entity gets a sort item carrying its nesting depth;
            // empty blocks are skipped and so never reach the block-to-directory-entry map.
            foreach (var keyValue in blocks)
            {
                var block = blocks[keyValue.Key];

                var blockEntities = block.Entities;
                if (blockEntities.Count == 0)
                    continue;

                // The depth counter is shared by reference across the whole recursive walk of this
                // block, so it must start at zero for each block.
                var child = 0;
                var maxDepth = GetMaxConnectionDepth(blockEntities, blocks, ref child);
                var item = new BlockSortItem();
                item.SetDepth(maxDepth);
                item.SetEntry(keyValue);
                sortedBlocks.Add(item);
            }

            // The comparison delegate is created once and cached in a static field, so later
            // exports reuse it. Blocks are sorted by nesting depth so that, when written in this
            // order, a block's nested blocks can be written before the blocks that reference them.
            sortedBlocks.Sort(BlockOrder.comparison ?? (BlockOrder.comparison = BlockOrder.Instance.CompareByDepth));

            ExportEntities(worker, doWorkEventArgs);
        }

        void ExportEntities(BackgroundWorker worker, DoWorkEventArgs e)
        {
            try
            {
                // When a stream was supplied it is written to directly; otherwise the file is
                // created or truncated. The writer uses ASCII encoding, so characters outside
                // ASCII in names or text come out as substitutes.
                TextWriter writer = new StreamWriter(Stream ?? File.Open(FileName, FileMode.Create, FileAccess.Write), Encoding.ASCII);
                SetWriter(writer);

                int headerLines;

                // The largest absolute bounding-box coordinate becomes the maximum-coordinate
                // value written in the global section. For example, a box from (-3, 1, 0) to (2,
                // 7, 5) gives the sorted values 0, 1, 2, 3, 5, 7 and a scale of 7.
                ComputeBoundingBox(out var boundingBoxMin, out var boundingBoxMax);
                var biggestCoord = new []{Math.Abs(boundingBoxMin.X), Math.Abs(boundingBoxMin.Y), Math.Abs(boundingBoxMin.Z),
                                         Math.Abs(boundingBoxMax.X), Math.Abs(boundingBoxMax.Y), Math.Abs(boundingBoxMax.Z)};
                Array.Sort(biggestCoord);
                var globalScale = biggestCoord[5];

                //writes Start
                writer.WriteLine(ResourceStrings.fiz(1484016546));
                writer.WriteLine(ResourceStrings.fiz(1484016155));
                writer.WriteLine(ResourceStrings.fiz(1484016368));
                writer.WriteLine(ResourceStrings.fiz(1484016279));
                // A file name longer than 72 characters is split across several lines of 72
                // characters each, numbered from 2. For example, 150 characters give ceil(150/72)
                // = 3 lines of 72, 72 and 6 characters. Every later header line number is offset
                // by headerLines.
                var fileName = ToHollerith(FileName) + ResourceStrings.fiz(1484093741);
                if (fileName.Length <= 72)
                {
                    headerLines = 1;
                    writer.WriteLine(ResourceStrings.fiz(1484016305), fileName);
                }
                else
                {
                    headerLines = (int)Math.Ceiling(fileName.Length / 72d);
                    for (var i = 0; i < headerLines; i++)
                    {
                        var beginIndex = 72 * i;
                        var length = beginIndex + 72 < fileName.Length ? 72 : fileName.Length - beginIndex;
                        writer.WriteLine(ResourceStrings.fiz(1484016303), fileName.Substring(beginIndex, length), 2 + i);
                    }
                }

                // Only the major, minor and build parts of the version are written; the revision
                // part is dropped.
                ViewportLayout.GetAssembly(out _, out _, out _, out var devDeptVersion);
                var versionString = $"{devDeptVersion.Major}{ResourceStrings.fiz(1484085339)}{devDeptVersion.Minor}{ResourceStrings.fiz(1484085339)}{devDeptVersion.Build}";

                // The originating system, author and organization values are each cut to 68
                // characters before the Hollerith prefix is added, so that the prefix, text and
                // delimiter fit on a single header line. These three values are read through
                // .Length, so a constructor that leaves them unset must not be paired with this
                // path unless they default to non-null.
                var maxOriginatingSystemLength = originatingSystem.Length > 68 ? originatingSystem.Substring(0, 68) : originatingSystem;
                writer.WriteLine(ResourceStrings.fiz(1484016303), ToHollerith(maxOriginatingSystemLength) + ResourceStrings.fiz(1484093741), 2 + headerLines);
                writer.WriteLine(ResourceStrings.fiz(1484016303), ToHollerith(ResourceStrings.fiz(1484027227) + versionString) + ResourceStrings.fiz(1484093741), 3 + headerLines);
                writer.WriteLine(ResourceStrings.fiz(1484027208), 4 + headerLines);
                writer.WriteLine(ResourceStrings.fiz(1484027175), 5 + headerLines);

                // The unit codes below are the values this switch writes for each unit. The
                // default case repeats the supported-unit check made in DoWork, so it is only
                // reached if the two lists drift apart.
                var unitsIndex = 0;
                var unitsString = string.Empty;
                switch (units)
                {
                    case linearUnitsType.Inches:
                        unitsIndex = 1;
                        unitsString = ResourceStrings.fiz(1484027352);
                        break;
                    case linearUnitsType.Millimeters:
                        unitsIndex = 2;
                        unitsString = ResourceStrings.fiz(1484125952);
                        break;
                    case linearUnitsType.Feet:
                        unitsIndex = 4;
                        unitsString = ResourceStrings.fiz(1484027331);
                        break;
                    case linearUnitsType.Miles:
                        unitsIndex = 5;
                        unitsString = ResourceStrings.fiz(1484027338);
                        break;
                    case linearUnitsType.Meters:
                        unitsIndex = 6;
                        unitsString = ResourceStrings.fiz(1484027389);
                        break;
                    case linearUnitsType.Kilometers:
                        unitsIndex = 7;
                        unitsString = ResourceStrings.fiz(1484027365);
                        break;
                    case linearUnitsType.Mils:
                        unitsIndex = 8;
                        unitsString = ResourceStrings.fiz(1484027372);
                        break;
                    case linearUnitsType.Micrometers:
                        unitsIndex = 9;
                        unitsString = ResourceStrings.fiz(1484027286);
                        break;
                    case linearUnitsType.Centimeters:
                        unitsIndex = 10;
                        unitsString = ResourceStrings.fiz(1484125963);
                        break;
                    case linearUnitsType.Microinches:
                        unitsIndex = 11;
                        unitsString = ResourceStrings.fiz(1484027294);
                        break;
                    default:
                        throw new VelsadexException(ResourceStrings.fiz(1484113066) + units);
                }
                // The timestamp comes from the local clock, so the same scene exported twice gives
                // different output.
                var globalSection = string.Format(ResourceStrings.fiz(1484027264), unitsIndex, ToHollerith(unitsString), DateTime.Now);
                writer.WriteLine(ResourceStrings.fiz(1484016303), globalSection, 6 + headerLines);

                // The value is a single precision floating point number representing the smallest value the receiver can reasonably expect to exist between two distinct points.
                writer.WriteLine(ResourceStrings.fiz(1484016303), 1e-8.ToString(ResourceStrings.fiz(1484117915), CultureInfo.InvariantCulture.NumberFormat) + ResourceStrings.fiz(1484093741), 7 + headerLines);

                // The value is a single precision floating point number representing the approximate maximum coordinate value to exist in the model space.
                writer.WriteLine(ResourceStrings.fiz(1484016303), globalScale.ToString(ResourceStrings.fiz(1484117915), CultureInfo.InvariantCulture.NumberFormat) + ResourceStrings.fiz(1484093741), 8 + headerLines);
                
                var authorString = author.Length > 68 ? author.Substring(0, 68) : author;
                writer.WriteLine(ResourceStrings.fiz(1484016303), ToHollerith(authorString) + ResourceStrings.fiz(1484093741), 9 + headerLines);

                var organizationString = organization.Length > 68 ? organization.Substring(0, 68) : organization;
                writer.WriteLine(ResourceStrings.fiz(1484016303), ToHollerith(organizationString) + ResourceStrings.fiz(1484093741), 10 + headerLines);

                writer.WriteLine(ResourceStrings.fiz(1484026975), 11 + headerLines);

                // Directory-entry and parameter-data counters both start at 1. They are advanced
                // while writing and used as totals in the terminate line.
                var directoryEntry = 1;
                var parameterData = 1;
                var globalEntities = new List<IgesEntity>(entities.Count);

                // Sequence numbers are handed out in this order: layers first, then blocks in
                // depth order, then top-level geometry. The blocks' directory-entry numbers depend
                // on this order.
                var sequence = 1;
                for (var i = 0; i < layersToSave.Count; i++)
                {
                    var layer = layersToSave[i];
                    var symbol = new IgesLayer(i, layer.Name, layer.Color);
                    symbol.NumberSubEntities(ref sequence);
                    symbol.AssignSequenceNumber(ref sequence);
                    symbol.Serialize(globalEntities);
                }

                var blockToDirectoryEntry = new Dictionary<string, int>();
                for (var i = 0; i < sortedBlocks.Count; i++)
                {
                    var blockInfo = sortedBlocks[i];
                    var keyValue = blockInfo.GetEntry();
                    // The entry recorded for a block is sequence - 2, which is the value of the
                    // sequence counter after writing that block, minus 2. Later references are
                    // resolved through this map, so the block name keys must be unique or Add
                    // throws.
                    keyValue.Value.htt(keyValue.Key, i, globalEntities, blocks, ref sequence);
                    blockToDirectoryEntry.Add(keyValue.Key, sequence - 2);
                }

                //saves geometries : Beginning
                var firstBlockLine = globalEntities.Count;
                foreach (var entity in entities)
                {
                    var globalLayerIndex = layersToSave.GetLayerIndex(entity.LayerIndex);
                    // An entity is skipped when selected-only export is on and it is not selected,
                    // or when its layer is not among the layers being saved.
                    if (selectedOnly && !entity.Selected)
                        continue;
                    if (globalLayerIndex < 0)
                        continue;
                    entity.WriteSubEntities(globalEntities, blocks, ref sequence);
                }

                for (var i = firstBlockLine; i < globalEntities.Count; i++)
                {
                    globalEntities[i].esc = layersToSave.GetLayerIndex(globalEntities[i].esc);
                }

                // Block references are resolved only after every entity exists, because a
                // reference needs the directory entry of its block from the map.
                foreach (var globalEntity in globalEntities)
                {
                    globalEntity.BuildParameters(blockToDirectoryEntry);
                }
                //saves geometries : End

                sequence = 1;
                foreach (var globalEntity in globalEntities)
                {
                    globalEntity.AssignParameterLines(ref sequence);
                }


                var totalEntities = globalEntities.Count;
                // Progress counts two passes, directory entries and then parameter data, so each
                // entity counts twice toward the total.
                var totalProgress = totalEntities * 2;

                var i1 = 0;
                for (; i1 < totalEntities; i1++)
                {
                    globalEntities[i1].WriteDirectoryEntry(writer, ref directoryEntry);
                    // When the user cancels, the writer is closed and the method returns without
                    // writing the terminate line, which leaves a truncated file.
                    if (!UpdateWorkerStatus(i1 + 1, totalProgress, SavingEntitiesText, worker, e))
                    {
                        writer.Close();
                        return;
                    }
                }

                for (var i = 0; i < totalEntities; i++)
                {
                    globalEntities[i].WriteParameterLines(writer, ref parameterData);
                    if (!UpdateWorkerStatus(totalEntities + i + 1, totalProgress, SavingEntitiesText, worker, e))
                    {
                        writer.Close();
                        return;
                    }
                }

                // The terminate line records the length of each section. The start and global
                // section lengths both come from 11 + headerLines, and the other two are the last
                // counter values minus one.
                writer.WriteLine(ResourceStrings.fiz(1484026995), 11 + headerLines, directoryEntry - 1, parameterData - 1);
            }
            catch (Exception ex)
            {
                errorLog.AppendLine(ex.Message);
                throw new VelsadexException(ex.Message);
            }
            finally
            {
                CloseStream();
            }
        }

        /// <summary>
        /// The returned depth increases by one for each block reference in the list, at any nesting
        /// level, because the shared counter is never reset. A name that is not in the dictionary
        /// throws KeyNotFoundException, and a block that references itself recurses without end.
        /// </summary>
        int GetMaxConnectionDepth(IList<Entity> entityList, IDictionary<string, Block> blockDict, ref int depth)
        {
            var maxDepth = 0;
            foreach(var entity in entityList)
            {
                if(entity is BlockReference blockReference)
                {
                    GetMaxConnectionDepth(blockDict[blockReference.BlockName].Entities, blockDict, ref depth);
                    depth += 1;
                }
                if(depth > maxDepth)
                {
                    maxDepth = depth;
                }
            }
            return maxDepth;
        }

        internal static string ToHollerith(string phrase)
        {
            // The Hollerith form puts the character count before the text. A null or empty phrase
            // gives an empty string, with no count written.
            return string.IsNullOrEmpty(phrase) ? string.Empty : phrase.Length + ResourceStrings.fiz(1484017653) + phrase;
        }

        [Serializable]
        private sealed partial class BlockOrder
        {
            public static Comparison<BlockSortItem> comparison;
            public static readonly BlockOrder Instance = new BlockOrder();

            // The sort comparison (lost; written from its caller): shallower nesting first.
            internal int CompareByDepth(BlockSortItem a, BlockSortItem b)
            {
                return a.Depth.CompareTo(b.Depth);
            }
        }

        private sealed partial class BlockSortItem
        {
            int depth;
            public BlockSortItem() { }
            KeyValuePair<string, Block> entry;

            internal int Depth { get { return depth; } }
            internal void SetDepth(int maxDepth) { depth = maxDepth; }
            internal void SetEntry(KeyValuePair<string, Block> keyValue) { entry = keyValue; }
            internal KeyValuePair<string, Block> GetEntry() { return entry; }
        }
    }
}
