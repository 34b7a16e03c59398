namespace devDept.Velsadex
{
    /// <summary>
    /// Render parameters for a viewport that belongs to a layout.
    /// </summary>
    internal sealed class ViewportRenderParams : RenderParams
    {
        /// <summary>
        /// Size is a struct, so this stays 0 by 0 until SetSize is called.
        /// </summary>
        private System.Drawing.Size renderSize;

        ///<summary>Constructor.</summary>
        ///<param name="viewportLayout">A reference to the layout that owns the viewport.</param>
        ///<param name="viewport">A reference to the Viewport where all renders are performed.</param>
        public ViewportRenderParams(ViewportLayout viewportLayout, Viewport viewport) : base(viewportLayout, viewport)
        {

        }
        /// <summary>
        /// Returns a copy, so changing the result never alters the stored size.
        /// </summary>
        public System.Drawing.Size GetSize()
        {
            return (renderSize);
        }
        public void SetSize(System.Drawing.Size size)
        {
            this.renderSize = size;
        }
    }
}
