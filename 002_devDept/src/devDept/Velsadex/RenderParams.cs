using devDept.Velsadex.Entities;
using devDept.Graphics;
using devDept.Geometry;

namespace devDept.Velsadex
{
	/// <summary>
	/// Provides necessary information used while rendering entities .
	/// </summary>
	public class RenderParams : DrawParams
	{
        /// <summary>
        /// Hqr data.
        /// </summary>
		public HqrData hqrData = new HqrData();

		/// <summary>
		/// Initializes a new instance of the RenderParams class.
		/// </summary>
		public RenderParams() {}

		/// <summary>
		/// Initializes a new instance of the RenderParams class.
		/// </summary>
		/// <param name="viewportLayout">Collection where entity being processed resides.</param>
		/// <param name="viewport">Viewport being processed.</param>
		public RenderParams(ViewportLayout viewportLayout, Viewport viewport) : base(viewportLayout, viewport)
		{
			// viewportLayout is dereferenced without a check, so it must not be null. The
			// parameterless constructor leaves materials null.
			materials = viewportLayout.MaterialMap;
			// This replaces the default HqrData created by the field initializer.
			hqrData = new HqrData(viewportLayout.renderContext, viewportLayout.environment, viewportLayout.Rendered.EnvironmentMapping);
		} 

        /// <summary>
        /// Contains all materials used.
        /// </summary>
		public MaterialDictionary materials
		{
			get { return materialDictionary; }
			set { materialDictionary = value; }
		}
		MaterialDictionary materialDictionary;
    }
}
