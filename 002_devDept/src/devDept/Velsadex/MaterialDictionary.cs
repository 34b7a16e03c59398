using System;
using System.Collections.Generic;
using System.Linq;
using System.Drawing;
using System.Collections;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Entities;
using System.Drawing.Imaging;
using System.Runtime.Serialization;

namespace devDept.Velsadex {
    /// <inheritdoc />
    /// <summary>A custom implementation of a dictionary that stores Material and  Texture objects.
    /// Helps to maintain ("update") information about arrays (enumerators) over that dictionary instances 
    /// and the number of the dictionary items (entries). Overrides base methods.</summary>
    [Serializable]
    public class MaterialDictionary : VelsadexDictionary<Material>
    {
        /// <summary>
        /// A GL context cannot be serialized; after deserializing, this stays null until
        /// SetRenderContext or ReloadTextures sets it.
        /// </summary>
        [NonSerialized]
        internal RenderContextBase RenderContext;

        /// <summary>Releases the graphics resources (textures) of every material.</summary>
        internal void Dispose()
        {
            foreach (Material material in Values)
                material.Dispose();
        }

        /// <summary>Prepares every material for drawing in the given context.</summary>
        internal void Compile(RenderContextBase renderContext)
        {
            RenderContext = renderContext;
            foreach (Material material in Values)
                material.Compile(renderContext);
        }

        internal MaterialDictionary(RenderContextBase renderContext) : base(StringComparer.OrdinalIgnoreCase) {
            this.RenderContext = renderContext;
        }

        internal MaterialDictionary(Dictionary<string, Material> dictionary, RenderContextBase renderContext) : base(dictionary, StringComparer.OrdinalIgnoreCase) {
            this.RenderContext = renderContext;
        }

        internal MaterialDictionary(int initialCapacity, RenderContextBase renderContext) : base(initialCapacity, StringComparer.OrdinalIgnoreCase) {
            this.RenderContext = renderContext;
        }

        /// <summary>For internal use. Method used for serialization.</summary>
        protected MaterialDictionary(SerializationInfo info, StreamingContext context) : base(info, context) { }

        /// <summary>Adds the specified key and value to the collection. 
        /// Recalculates total number of items. <remarks>Overrides base method.</remarks></summary>
        /// <param name="name">The name of the element to add.</param>
        /// <param name="texture">The image of the texture to add as a value.</param>
        public void Add(string name, Image texture)
        {
            Material material = new Material(texture);
            Add(name, material);
        }

        /// <summary>Adds a material with the color specified.   Recalculates total number of items.</summary>
        /// <param name="name">The key of the element to add.</param>
        /// <param name="ambient">Ambient color of the material.</param>
        /// <param name="diffuse">Diffuse color of the material.</param>
        /// <param name="specular">Specular color of the material.</param>
        /// <param name="shininess">Shininess of the material.</param>
        public void Add(string name, Color ambient, Color diffuse, Color specular, float shininess)
        {
            Material material = new Material(ambient, diffuse, specular, shininess, 0.05f, null, null);
            Add(name, material);
        }

        /// <summary>Adds a material with ambient, specular and optional texture.</summary>
        /// <remarks>Overrides base method.</remarks>
        /// <param name="name">The key of the element to add.</param>
        /// <param name="ambient">Ambient color of the material.</param>
        /// <param name="specular">Specular color of the material.</param>
        /// <param name="shininess">Shininess value specified from 0 to 128.</param>
        /// <param name="texture">An optional texture; the texture specified must be POT (power of two).</param>
        public void Add(string name, Color ambient, Color specular, float shininess, Image texture = null)
        {
            Material material = new Material(ambient, specular, shininess, texture);
            Add(name, material);
        }

        /// <summary>Adds a material with the color and properties specified.  Recalculates total number of items.</summary>
        /// <param name="name">The key of the element to add.</param>
        /// <param name="diffuse">Diffuse color of the material.</param>
        /// <param name="young">Young's modulus of elasticity in Pascals (Pa).</param>
        /// <param name="poisson">Poisson's ratio.</param>
        /// <param name="yield">Yield strength in Pascals (Pa).</param>
        /// <param name="density">Density in Kilograms per Cubic Meter (kg/m^3).</param>
        /// <param name="coeffOfThermalExp">Coefficient of Thermal Expansion.</param>
        public void Add(string name, Color diffuse, double young, double poisson, double yield, double density, double coeffOfThermalExp) {
            Material material = new Material(diffuse, young, poisson, yield, density, coeffOfThermalExp);
            Add(name, material);
        }

        /// <inheritdoc />
        /// <summary>The element with the specified key.
        /// Recalculates total number of items.<remarks>Overrides base property.</remarks></summary>
        public new Material this[string index] {
            get {
                return base[index];
            }
            set {
                // Without a valid context the texture is not loaded now; it is loaded later by
                // ReloadTextures.
                bool contextValid = ViewportLayout.IsContextValid(this.RenderContext);

                if (contextValid)
                {
                    // The context must be current before texture upload, otherwise the texture
                    // would go to whichever context happens to be current.
                    this.RenderContext.MakeCurrent();
                    value.LoadTexture(this.RenderContext);
                }

                // Stored even if the texture upload ran out of memory; the check that follows
                // frees the GPU resources of every material, not only this one.
                base[index] = value;

                if (contextValid) CheckOutOfMemory();
            }
        }

        /// <summary>Adds the specified key and value to the dictionary. 
        /// Recalculates total number of items.</summary>
        /// <param name="name">The key of the element to add.</param>
        /// <param name="item">The value of the element to add.</param>
        public void Add(string name, Material item)
        {
            bool contextValid = ViewportLayout.IsContextValid(this.RenderContext);

            // Same load-then-store order as the indexer: upload first, then store, then check
            // memory.
            if (contextValid)
            {
                this.RenderContext.MakeCurrent();
                item.LoadTexture(this.RenderContext);
            }

            // A duplicate key throws here, after the texture was already loaded onto the card.
            base.Add(name, item);

            if (contextValid) CheckOutOfMemory();
        }

        /// <summary>
        /// When the card reports it is out of memory, GPU resources are freed for all materials, so
        /// textures already loaded are dropped as well. The materials themselves stay in the
        /// dictionary.
        /// </summary>
        private void CheckOutOfMemory()
        {
            if (this.RenderContext.CheckOutOfMemory())
            {
                foreach (KeyValuePair<string, Material> item in this)
                {
                    item.Value.FreeResources();
                }
            }
        }

        /// <summary>Removes the material and its resources associated with the specified name.</summary>
        /// <param name="materialName">The name of the object to remove.</param>
        /// <returns><see langword="true"/> if the material was found and removed; otherwise <see langword="false"/>.</returns>
        public bool Remove(string materialName) {
            
            // Like Clear, the context is made current only when it is valid.
            if (ViewportLayout.IsContextValid(this.RenderContext)) {
                this.RenderContext.MakeCurrent();
            }

            Material material;
            if (base.TryGetValue(materialName, out material) == false)
                return false;

            // Disposed before removal so its GPU texture is freed while the context is current.
            material.Dispose();

            base.Remove(materialName);

            return true;
        }

        /// <summary>Removes all items from dictionary and clears underlying dictionary.
        /// Recalculates total number of items.</summary>
        public void Clear() {
            
            // Disposal still runs with no valid context; only MakeCurrent is skipped.
            if (ViewportLayout.IsContextValid(this.RenderContext)) {
                this.RenderContext.MakeCurrent();
            }
            
            foreach (Material mtl in this.Values) {
                mtl.Dispose();
            }

            base.Clear();
        }

        /// <summary>Sets the renderContext and loads all textures in the renderContext specified.</summary>
        /// <param name="renderContext">The OpenGl context to be used for textures loading.</param>
        internal void ReloadTextures(RenderContextBase renderContext) {
            
            // Replaces the stored context before loading, so every texture is uploaded into the
            // new one.
            this.RenderContext = renderContext;
            
            foreach (Material item in this.Values) {
                item.LoadTexture(this.RenderContext);
            }

            // Called without a validity check, so renderContext must be non-null.
            CheckOutOfMemory();
        }

        internal void ValidateMaterialName(string materialName) {

            // A null or empty name means "no material" and is accepted; any other name must
            // already be a key.
            if (string.IsNullOrEmpty(materialName))
                return;

            Material material;
            if (base.TryGetValue(materialName, out material) == false)
                throw new VelsadexException(ResourceStrings.fiz(1484015201));
        }

        internal void FreeAllResources() {
            foreach (Material material in this.Values) {
                material.FreeResources();
            }
        }

        internal void SetRenderContext(RenderContextBase renderContext) {
            ReloadTextures(renderContext);
        }

        /// <summary>
        /// Reports whether any entity still refers to this material by name.
        /// </summary>
        protected override bool AreEntitiesWith(string name, IList<Entity> entities)
        {
            foreach (Entity item in entities)
            {
                if (AreEqualStrings(item.MaterialName, name))
                    return true;
            }
            return false;
        }
    }
}
