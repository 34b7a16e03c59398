using System.Windows;
using System.Collections.Generic;
using devDept.Graphics;
using devDept.Geometry;
using TD = Teigha.DatabaseServices;
using TG = Teigha.Geometry;
using TDB = Teigha.Brep;
using TRX = Teigha.Runtime;
using System.Text;

namespace devDept.Velsadex.Translators
{
    public partial class ReadAutodesk : ReadFileAsyncWithBlocksAndLayers
    {
        internal sealed partial class EntityAttributes {
            public EntityAttributes(){}

            /// <summary>
            /// Keeps the Teigha entity these attributes were taken from.
            /// </summary>
            public EntityAttributes(Teigha.DatabaseServices.Entity e){
                ownedEntity = e;
            }
        }

        /// <summary>
        /// Subclasses Teigha.Runtime.Services so that creating one sets up the Teigha runtime for
        /// the reader's lifetime.
        /// </summary>
        private sealed class LeakDetector : Teigha.Runtime.Services
        {
            public LeakDetector()
            {
            }

            /// <summary>
            /// Runs only if the object is collected without being disposed, so the exception
            /// signals that the native Teigha services it owns were never released; disposing first
            /// avoids reaching this path.
            /// </summary>
            ~LeakDetector()
            {
                throw new VelsadexMemoryLeakException(global::ResourceStrings.GetString(417745895));
            }
        }

        /// <summary>
        /// Bundles the options and lookup tables shared by every entity read in one pass, so that
        /// block, text style and linetype lookups resolve to the same imported objects.
        /// </summary>
        public class ReadEntityData
        {
            public string xrefPrefix;
            /// <summary>
            /// Maps a source block name to the name it was renamed to on import when names collide.
            /// </summary>
            public Dictionary<string, string> duplicatedBlockNamesConversionTable;
            public Layer testLayer;
            public Dictionary<string, BlockEx> importedBlocks;
            public bool skipHatches;
            public bool skipProxies;
            public bool skipOleObjects;
            public Block currentBlock;
            public Dictionary<string, TextStyle> importedTextStyles;
            public Dictionary<string, LinePattern> importedLinetypes;

            public ReadEntityData(string xrefPrefix, Dictionary<string, string> duplicatedBlockNamesConversionTable, Layer testLayer, Dictionary<string, BlockEx> importedBlocks, bool skipHatches, bool skipProxies, bool skipOleObjects, Block currentBlock, Dictionary<string, TextStyle> importedTextStyles, Dictionary<string, LinePattern> importedLineTypes)
            {
                this.xrefPrefix = xrefPrefix;
                this.duplicatedBlockNamesConversionTable = duplicatedBlockNamesConversionTable;
                importedLinetypes = importedLineTypes;
                this.testLayer = testLayer;
                this.importedBlocks = importedBlocks;
                this.skipHatches = skipHatches;
                this.skipProxies = skipProxies;
                this.skipOleObjects = skipOleObjects;
                this.currentBlock = currentBlock;
                this.importedTextStyles = importedTextStyles;
            }
        }

        /// <summary>
        /// Holds the camera settings to be restored after import.
        /// </summary>
        private struct CameraState
        {
            public devDept.Geometry.Vector3D ViewDirection;
            public devDept.Geometry.Point3D Target;
            public devDept.Geometry.Quaternion Orientation;
            public devDept.Geometry.Vector3D UpDirection;
            public devDept.Graphics.projectionType Projection;
            public System.Drawing.SizeF ViewSize;
        }
    }
}
