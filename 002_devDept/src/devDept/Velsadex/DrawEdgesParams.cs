/*
 * Drawing inputs for edge rendering that add only a line thickness, stored unchecked as given, to
 * the DrawParams data.
 */
namespace devDept.Velsadex
{
    using devDept.Geometry;
    using devDept.Graphics;

    public class DrawEdgesParams: DrawParams
    {
        private float thickness;

        public float Thickness
        {
            get
            {
                return thickness;
            }
            set
            {
                thickness = value;
            }
        }

        public DrawEdgesParams(float thickness)
        {
            Thickness = thickness;
        }
    }
}
