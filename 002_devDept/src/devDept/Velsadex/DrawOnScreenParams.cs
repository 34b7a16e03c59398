/*
 * Extends the on-screen wireframe parameters with a block of short depth values and its layout (a
 * stride and four border offsets) plus the render context. The constructor forwards camera, view
 * frame and digits texture to the base and stores everything else exactly as given, with no check
 * that stride, borders and array length agree.
 */
namespace devDept.Velsadex
{
    using devDept.Graphics;

    public class DrawOnScreenParams : DrawOnScreenWireframeParams
    {
        /// <summary>
        /// Null is accepted; nothing in this class reads the array.
        /// </summary>
        private short[] depthValues;
        private int stride;
        private int leftBorder;
        private int rightBorder;
        private int bottomBorder;
        private int topBorder;

        public short[] DepthValues
        {
            get
            {
                return depthValues;
            }
            set
            {
                depthValues = value;
            }
        }

        public int Stride
        {
            get
            {
                return stride;
            }
            set
            {
                stride = value;
            }
        }

        public int LeftBorder
        {
            get
            {
                return leftBorder;
            }
            set
            {
                leftBorder = value;
            }
        }

        public int RightBorder
        {
            get
            {
                return rightBorder;
            }
            set
            {
                rightBorder = value;
            }
        }

        public int BottomBorder
        {
            get
            {
                return bottomBorder;
            }
            set
            {
                bottomBorder = value;
            }
        }

        public int TopBorder
        {
            get
            {
                return topBorder;
            }
            set
            {
                topBorder = value;
            }
        }

        public DrawOnScreenParams(RenderContextBase renderContext, Camera camera, short[] depthValues, int stride, int[] viewFrame, TextureMosaic digitsTexture, int leftBorder, int rightBorder, int bottomBorder, int topBorder): base(camera, viewFrame, digitsTexture)
        {
            // The base constructor takes no render context, so it is assigned here.
            RenderContext = renderContext;
            // The array reference is kept rather than copied, so later writes by the caller show
            // through DepthValues.
            DepthValues = depthValues;
            Stride = stride;
            LeftBorder = leftBorder;
            RightBorder = rightBorder;
            BottomBorder = bottomBorder;
            TopBorder = topBorder;
        }
    }
}
