// Stand-in for the missing devDept.Geometry Color4D (an RGBA colour of floats in 0..1), written
// from its callers in 002/004.
namespace devDept.Geometry
{
    public struct Color4D
    {
        public float R;
        public float G;
        public float B;
        public float A;

        public Color4D(float r, float g, float b, float a) { R = r; G = g; B = b; A = a; }
    }
}
