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

            // The members below were lost from this file (they exist under no name in any file of
            // the project) and are written again: each reads the owned Teigha entity and keeps
            // the value in the matching field.

            /// <summary>True unless the drawing entity is hidden.</summary>
            public bool IsVisible()
            {
                isHidden = ownedEntity != null && !ownedEntity.Visible;
                return !isHidden;
            }

            /// <summary>The name of the entity's layer ("0" when there is no entity).</summary>
            public string GetLayer()
            {
                return ownedEntity != null ? ownedEntity.Layer : "0";
            }

            /// <summary>The entity's line weight.</summary>
            public TD.LineWeight GetLineWeight()
            {
                if (ownedEntity != null) lineWeight = ownedEntity.LineWeight;
                return lineWeight;
            }

            /// <summary>The entity's colour.</summary>
            public Teigha.Colors.Color GetColor()
            {
                if (ownedEntity != null) color = ownedEntity.Color;
                return color;
            }

            /// <summary>The name of the entity's line type.</summary>
            public string GetLinetype()
            {
                if (ownedEntity != null) styleName = ownedEntity.Linetype;
                return styleName ?? "BYLAYER";
            }

            /// <summary>The entity's line type scale.</summary>
            public double GetLinetypeScale()
            {
                scale = ownedEntity != null ? ownedEntity.LinetypeScale : 1.0;
                return scale;
            }

            /// <summary>The entity's extended data, or null when it has none.</summary>
            public TD.ResultBuffer GetXData()
            {
                resultBuffer = ownedEntity != null ? ownedEntity.XData : null;
                return resultBuffer;
            }

            /// <summary>The entity's extended data registered for one application.</summary>
            public TD.ResultBuffer GetXDataForApplication(string applicationName)
            {
                return ownedEntity != null ? ownedEntity.GetXDataForApplication(applicationName) : null;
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

            /// <summary>
            /// Lost member, written again: applies the stored view to a camera. False when the
            /// file header held no active viewport.
            /// </summary>
            public bool ApplyTo(Camera camera, System.Drawing.Size size)
            {
                if (ViewDirection == null || Target == null) return false;
                camera.Target = Target;
                camera.ProjectionMode = Projection;
                return true;
            }
        }
    }
}
