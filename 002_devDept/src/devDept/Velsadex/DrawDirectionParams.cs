/*
 * Carries the drawing inputs for a direction indicator. Assigning a viewport also caches that
 * viewport's view frame and camera view normal, and the two-argument constructor assigns through
 * that setter so the caches start filled; the parameterless one leaves them at their defaults.
 */
namespace devDept.Velsadex
{
    using devDept.Geometry;

    public class DrawDirectionParams : DrawParams
    {
        private int height;
        private int[] viewFrame;
        private Vector3D viewNormal;

        /// <summary>
        /// Shared arrowhead outline with its tip at the origin and its two wings six units back
        /// along X, three to either side; one static array serves every instance, so editing an
        /// element changes it for all.
        /// </summary>
        public static Point3D[] ArrowPoints =
        {
            new Point3D(-6.0, -3.0, 0.0), new Point3D(0.0, 0.0, 0.0), new Point3D(-6.0, 3.0, 0.0)
        };

        public override Viewport Viewport
        {
            get
            {
                return base.Viewport;
            }
            set
            {
                base.Viewport = value;
                // Read from value after the base setter runs; a null viewport throws here.
                ViewFrame = value.GetViewFrame();
                ViewNormal = value.Camera.ViewNormal;
            }
        }

        public int Height
        {
            get
            {
                return height;
            }
            set
            {
                height = value;
            }
        }

        public int[] ViewFrame
        {
            get
            {
                return viewFrame;
            }
            set
            {
                viewFrame = value;
            }
        }

        public Vector3D ViewNormal
        {
            get
            {
                return viewNormal;
            }
            set
            {
                viewNormal = value;
            }
        }

        public DrawDirectionParams(Viewport viewport, int controlHeight)
        {
            Viewport = viewport;
            Height = controlHeight;
        }

        public DrawDirectionParams()
        {
        }
    }
}
