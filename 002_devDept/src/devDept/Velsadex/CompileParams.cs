/*
 * Carries the data an entity needs while its display list is compiled. The base class handles the
 * render context and the pattern repetition limit; this class adds the layers, line types, blocks,
 * an optional legend and the line pattern resolved for one entity. The ViewportLayout constructor
 * copies the viewport's collections, and the entity constructor then resolves that entity's
 * pattern from them. UpdatePattern can be called again to reuse one instance for another entity;
 * LinePattern holds only the latest result.
 */
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;
using System;
using System.Collections.Generic;

namespace devDept.Velsadex
{
    /// <summary>
    /// Hidden. Used for display list compilation parameters.
    /// </summary>
    public class CompileParams : GfxEnvironmentParams
    {

        #region Members

        Legend legend;
        LayerList layers;
        Dictionary<string, LinePattern> lineTypes;
        IDictionary<String, Block> blocks;
        LinePattern linePattern;

      
        #endregion //Members


        #region Constructors

        /// <summary>
        /// The internal constructors leave Layers, LineTypes and Blocks null, so a caller must set
        /// them before UpdatePattern(Entity) reads them.
        /// </summary>
        internal CompileParams(RenderContextBase renderContext, int maxPatternRepetitions) : base(renderContext, maxPatternRepetitions)
        {
            Legend = null;
        }

        internal CompileParams(RenderContextBase renderContext, int maxPatternRepetitions, Legend legend) : base(renderContext, maxPatternRepetitions)
        {
            Legend = legend;
        }


        /// <summary>
        ///  Class constructor.
        /// </summary>
        public CompileParams(ViewportLayout viewportLayout) : this(viewportLayout.renderContext, viewportLayout.MaxPatternRepetitions)
        {
            this.Layers = viewportLayout.layers;
            this.Blocks = viewportLayout.GetAllBlocks();
            // LineTypes receives the viewport's dictionary instance itself, not a copy, so entries
            // added through it reach the viewport.
            this.LineTypes = viewportLayout.LineTypes;
            Legend = null;
        }

        /// <summary>
        ///  Class constructor.
        /// </summary>
        public CompileParams(Entity entity, ViewportLayout viewportLayout) : this(viewportLayout)
        {
            // This runs after the chained constructor has filled Layers and LineTypes, which the
            // pattern lookup needs.
            UpdatePattern(entity);
        }



        #endregion // Constructors


        #region Properties

        /// <summary>
        /// Gets or sets Legend
        /// </summary>
        public Legend Legend
        {
            get { return legend; }
            set { legend = value; }
        }

        /// <summary>
        /// Gets or sets Layers
        /// </summary>
        public LayerList Layers
        {
            get { return layers; }
            set { layers = value; }
        }

        /// <summary>
        /// Gets or sets LineTypes
        /// </summary>
        public Dictionary<string, LinePattern> LineTypes
        {
            get { return lineTypes; }
            set { lineTypes = value; }
        }

        /// <summary>
        /// Gets or sets Blocks
        /// </summary>
        public IDictionary<String, Block> Blocks
        {
            get { return blocks; }
            set { blocks = value; }
        }
        

        #endregion // Properties

        #region Methods

        /// <summary>
        /// Updates line pattern.
        /// </summary>
        /// <param name="entity"></param>
        public void UpdatePattern(Entity entity)
        {
            // Resolves the pattern from the stored LineTypes and Layers, passing null as the third
            // lookup argument. The result replaces any earlier LinePattern.
            LinePattern = ViewportLayout.GetEntityPattern(entity, LineTypes, null, Layers);
        }

        /// <summary>
        /// Updates line pattern.
        /// </summary>
        /// <param name="entity"></param>
        /// <param name="lineTypes"></param>
        /// <param name="layers"></param>
        public void UpdatePattern(Entity entity, Dictionary<String, LinePattern> lineTypes, LayerList layers)
        {
            // Uses the given collections for this lookup only; the stored LineTypes and Layers
            // stay unchanged.
            LinePattern = ViewportLayout.GetEntityPattern(entity, lineTypes, null, layers);
        }

        /// <summary>
        /// Result of the latest UpdatePattern call, or null until one runs or the property is set
        /// directly.
        /// </summary>
        public LinePattern LinePattern
        {
            get
            {
                return linePattern;
            }
            set
            {
                linePattern = value;
            }
        }

        #endregion //Methods
    }
}
