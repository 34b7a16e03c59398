// Stand-in for the missing devDept.Geometry index types (lines and triangles into vertex,
// normal and texture-coordinate arrays), written from their callers in 002/003/004.
using System;

namespace devDept.Geometry
{
    /// <summary>
    /// Plain index records for lines and triangles into vertex arrays, with subclasses that add
    /// per-vertex normal indices, texture-coordinate indices (-1 when none) or an RGB colour. Each
    /// Flip override calls the base Flip first and then swaps the second and third entries of its
    /// own index set, so the normal and texture indices stay matched to the vertices when the
    /// winding is reversed. Clone is a memberwise copy, so it copies every field of the derived
    /// class too.
    /// </summary>
    public class IndexLine : ICloneable
    {
        public int V1;
        public int V2;

        public IndexLine() { }
        public IndexLine(int v1, int v2) { V1 = v1; V2 = v2; }
        public IndexLine(IndexLine other) : this(other.V1, other.V2) { }

        public virtual object Clone() { return MemberwiseClone(); }
    }

    public class IndexTriangle : IndexLine
    {
        public int V3;

        public IndexTriangle() { }
        public IndexTriangle(int v1, int v2, int v3) : base(v1, v2) { V3 = v3; }
        public IndexTriangle(IndexTriangle other) : this(other.V1, other.V2, other.V3) { }

        public virtual void Flip() { int t = V2; V2 = V3; V3 = t; }

        /// <summary>The vertex of the triangle that is neither a nor b.</summary>
        public int GetThirdVertex(int a, int b)
        {
            if (V1 != a && V1 != b) return V1;
            return V2 != a && V2 != b ? V2 : V3;
        }

        public void ReplaceVertexIndex(int oldIndex, int newIndex)
        {
            if (V1 == oldIndex) V1 = newIndex;
            if (V2 == oldIndex) V2 = newIndex;
            if (V3 == oldIndex) V3 = newIndex;
        }

        public virtual System.Xml.Linq.XElement GetXElement()
        {
            return new System.Xml.Linq.XElement(GetType().Name, new System.Xml.Linq.XAttribute("V1", V1), new System.Xml.Linq.XAttribute("V2", V2), new System.Xml.Linq.XAttribute("V3", V3));
        }
    }

    /// <summary>A triangle with one normal index per vertex.</summary>
    public class SmoothTriangle : IndexTriangle
    {
        public int N1;
        public int N2;
        public int N3;

        public SmoothTriangle() { }
        public SmoothTriangle(int v1, int v2, int v3) : this(v1, v2, v3, v1, v2, v3) { }
        public SmoothTriangle(int v1, int v2, int v3, int n1, int n2, int n3) : base(v1, v2, v3) { N1 = n1; N2 = n2; N3 = n3; }

        public override void Flip() { base.Flip(); int t = N2; N2 = N3; N3 = t; }
    }

    /// <summary>A smooth triangle with texture-coordinate indices (-1: none).</summary>
    public class RichSmoothTriangle : SmoothTriangle
    {
        public int T1 = -1;
        public int T2 = -1;
        public int T3 = -1;

        public RichSmoothTriangle() { }
        public RichSmoothTriangle(int v1, int v2, int v3, int n1, int n2, int n3, int t1, int t2, int t3) : base(v1, v2, v3, n1, n2, n3) { T1 = t1; T2 = t2; T3 = t3; }

        public override void Flip() { base.Flip(); int t = T2; T2 = T3; T3 = t; }
    }

    /// <summary>A flat triangle with texture-coordinate indices (-1: none).</summary>
    public class RichTriangle : IndexTriangle
    {
        public int T1 = -1;
        public int T2 = -1;
        public int T3 = -1;

        public RichTriangle() { }
        public RichTriangle(int v1, int v2, int v3) : base(v1, v2, v3) { }
        public RichTriangle(int v1, int v2, int v3, int t1, int t2, int t3) : base(v1, v2, v3) { T1 = t1; T2 = t2; T3 = t3; }

        public override void Flip() { base.Flip(); int t = T2; T2 = T3; T3 = t; }
    }

    /// <summary>A flat triangle with a colour.</summary>
    public class ColorTriangle : IndexTriangle
    {
        public byte R;
        public byte G;
        public byte B;

        public ColorTriangle() { }
        public ColorTriangle(int v1, int v2, int v3, System.Drawing.Color color) : base(v1, v2, v3) { R = color.R; G = color.G; B = color.B; }
    }

    /// <summary>A smooth triangle with a colour.</summary>
    public class ColorSmoothTriangle : SmoothTriangle
    {
        public byte R;
        public byte G;
        public byte B;

        public ColorSmoothTriangle() { }
        public ColorSmoothTriangle(int v1, int v2, int v3, System.Drawing.Color color) : base(v1, v2, v3) { R = color.R; G = color.G; B = color.B; }
    }
}
