using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex.Entities {
    /// <summary>
    /// FEM mesh element.
    /// </summary>
    public partial class FemMesh: Entity, IFace {
		/// <summary>
		/// Computes the plot result.
		/// </summary>
		/// <param name="viewportLayout">Defines the properties of a viewport. The computed plot is related to this viewport.</param>
		/// <param name="theLegend">The legend where values are written.</param>
		/// <param name="postProcessingOnly">If true makes all faces gray so only post processing average node color are visible.</param>
		public void ComputePlot(ViewportLayout viewportLayout, Legend theLegend, bool postProcessingOnly) {
			// The flag is only ever set here, never cleared, so passing false leaves any earlier
			// request in place rather than turning post-processing mode off.
			if (postProcessingOnly) {
				PostProcessingRequested = true;
			}
			// Runs after the flag is set so that the plot computation sees it.
			ComputePlot(viewportLayout, theLegend);
		}
    }
}
