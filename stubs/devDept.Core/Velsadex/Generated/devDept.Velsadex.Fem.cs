// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace devDept.Velsadex.Fem with only the members those callers use. The CAD kernel,
// renderer and FEM solver parts are plain stand-ins that let the code run; they compute nothing.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Velsadex.Fem;
using StepTranslator;
using Point = System.Drawing.Point;
using Entity = devDept.Velsadex.Entities.Entity;
using Attribute = System.Attribute;
using Region = devDept.Velsadex.Entities.Region;
using Surface = devDept.Velsadex.Entities.Surface;
using System.Xml;
using System.ComponentModel;
using DeployLX.Licensing.v5;
using Label = System.Windows.Forms.Label;
using System.IO;
using System.Runtime.Serialization;
using System.Xml.Linq;

namespace devDept.Velsadex.Fem
{
    public partial class Beam : Element
    {
        public dynamic Connection = global::Nothing.Value;
        public int SubdivisionNumber;
        public float[] plotValues;
        public double[] CalculatePs(object vertices, out double length) { length = default(double);  return default(double[]); }
        public global::devDept.Velsadex.Fem.MaterialBeam Material;
        public double CalcAxialForce(double[] p, double p1, double length, double l2, double l3, object sectionArea) {  return default(double); }
        public double[] CalcShearForceVW(double[] p, double p1, double length, double l2, double l3, double qy, double qz) {  return default(double[]); }
        public float TorsionMoment;
        public dynamic TwistAngle = global::Nothing.Value;
        public double[] CalcBendingMomentVW(double[] p, double p1, double length, double l2, double l3, double qy, double qz) {  return default(double[]); }
        public global::devDept.Geometry.Vector3D yBeamUnit;
        public dynamic CalcDisplacementsAlongTheBeam(object nodes, double tmp) {  return global::Nothing.Value; }
        public void DrawBeam(global::devDept.Graphics.RenderContextBase context, object nodes, double p2) { }
        public void DrawBeamWithNoDisplacement(global::devDept.Graphics.RenderContextBase context, global::devDept.Velsadex.Fem.Node p1, global::devDept.Velsadex.Fem.Node p2) { }
        public void ComputeLocalAxes(object vertices, out double length, out double[,] rotation, out global::devDept.Geometry.Vector3D axisX, out global::devDept.Geometry.Vector3D axisZ) { length = default(double); rotation = default(double[,]); axisX = default(global::devDept.Geometry.Vector3D); axisZ = default(global::devDept.Geometry.Vector3D); }
        public global::devDept.Geometry.Vector3D OrientationVector;
        public global::devDept.Geometry.Point3D[] beamVerts;
    }

    public partial class Beam2D : Beam
    {
        public float[] plotValues;
        public int SubdivisionNumber;
        public dynamic Connection = global::Nothing.Value;
        public double CalcAxialForce(object vertices, double p1) {  return default(double); }
        public double CalcShearForce(object vertices, double p1) {  return default(double); }
        public double CalcBendingMoment(object vertices, double p1) {  return default(double); }
        public void calculateGeometryAndPartialDisplacementVector(object nodes, out Vector3D dir, out Vector3D yDir, out Vector3D dummy, out double length) { dir = null; yDir = null; dummy = null; length = 0; }
        public dynamic CalcDisplacementsAlongTheBeam(object nodes, double tmp) {  return global::Nothing.Value; }
        public void DrawBeam(global::devDept.Graphics.RenderContextBase context, object nodes, double p2) { }
        public void DrawBeamWithNoDisplacement(global::devDept.Graphics.RenderContextBase context, global::devDept.Velsadex.Fem.Node p1, global::devDept.Velsadex.Fem.Node p2) { }
        public void ComputeLocalAxes(object vertices, out global::devDept.Geometry.Vector3D axisX, out global::devDept.Geometry.Vector3D axisY, out global::devDept.Geometry.Vector3D axisZ, out double length) { axisX = default(global::devDept.Geometry.Vector3D); axisY = default(global::devDept.Geometry.Vector3D); axisZ = default(global::devDept.Geometry.Vector3D); length = default(double); }
        public global::devDept.Geometry.Point3D[] beamVerts;
    }

    public partial class Element
    {
        public dynamic StiffnessMatrix = global::Nothing.Value;
        public int[] Connection;
        public int maxConn;
        public void jii() { }
        public Material Material;
        public float[] plotValues;
        public int NumberOfNodes;
        public dynamic Stress = global::Nothing.Value;
        public dynamic Principals = global::Nothing.Value;
        public dynamic VonMises = global::Nothing.Value;
        public dynamic Faces = global::Nothing.Value;
        public dynamic getAverageValue(byte indexFace, int p1, object nodes) {  return global::Nothing.Value; }
        public static double WeightedAverage(object p0, object p1, object p2, object p3, object p4, object p5) {  return default(double); }
        public static double WeightedAverage(object p0, object p1, object p2, object p3, object p4, object p5, object p6, object p7) {  return default(double); }
        public void Draw(global::devDept.Graphics.RenderContextBase context, global::devDept.Geometry.Vector3D normal, object nodes, object wireframeOffset) { }
        public void Draw(global::devDept.Graphics.RenderContextBase context, global::devDept.Geometry.Vector3D normal, object diffuse, object nodes, double p4) { }
        public void DrawWithSharpColorElement(global::devDept.Graphics.RenderContextBase context, global::devDept.Geometry.Vector3D normal, object nodes, double beamScale, double maxPlotValue, double cachedOffset, global::System.Drawing.Color[] cp) { }
        public void DrawWithSmoothColorElement(global::devDept.Graphics.RenderContextBase context, global::devDept.Geometry.Vector3D normal, object nodes, double beamScale, double maxPlotValue, double cachedOffset, global::System.Drawing.Color[] cp) { }
        public void DrawBeamWithColors(global::devDept.Graphics.RenderContextBase context, object nodes, double cachedOffset) { }
        public void DrawWithSharpColor(global::devDept.Graphics.RenderContextBase context, global::devDept.Geometry.Vector3D normal, object nodes, double beamScale, double maxPlotValue, double cachedOffset, global::System.Drawing.Color[] cp) { }
        public void DrawWithSmoothColor(global::devDept.Graphics.RenderContextBase context, global::devDept.Geometry.Vector3D normal, object nodes, double beamScale, double maxPlotValue, double cachedOffset, global::System.Drawing.Color[] cp) { }
        public global::devDept.Velsadex.Fem.Element Clone() {  return default(global::devDept.Velsadex.Fem.Element); }
        public void CheckOrientation() { }
        public dynamic GetFaceNode(int p0, int p1) {  return global::Nothing.Value; }
        public int GetFaceNode(byte j, int p1) {  return default(int); }
        public global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle> GetTriangles(int i, object vertices, double displacementScale, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> extraVertices) {  return default(global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle>); }
        public void Refine(int addIfAdjacentTo, int fixElementWithMoreThan, int fixAdjacentElementWithMoreThan, global::devDept.Velsadex.Entities.FemMesh p3) { }
        public void SetPressure(int item2, double pressure, global::devDept.Geometry.Point3D[] vertices) { }
        public void SetPressure(int item2, global::devDept.Geometry.Vector3D pressure, global::devDept.Geometry.Point3D[] vertices) { }
        public partial class Face
        {
            public Face() { }
            public Face(byte[] p0) {  }
            public byte[] indices;
            public dynamic centroid = global::Nothing.Value;
            public bool visible;
            public dynamic triangles = global::Nothing.Value;
        }
    }

    public partial class Element2D : Element
    {
        public dynamic Edges = global::Nothing.Value;
    }

    public partial class Element3D : Element
    {
        public virtual object Clone() { return null; }
        public virtual void CalcStiffness(Point3D[] nodes, int elemIndex) { }
        public virtual void CalcStress(Point3D[] nodes, int elemIndex, int[] numberOfElementsPerNode, bool temperature) { }
        public virtual void CalcTemp(int elemIndex, Point3D[] nodes) { }
        public virtual void Draw(RenderContextBase renderContext, Vector3D singleNormal, Color singleColor, Point3D[] vertices, double ampFactor) { }
        public virtual void Draw(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double ampFactor) { }
        public virtual void DrawWithSmoothColor(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable) { }
        public virtual void DrawWithSmoothColorElement(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable) { }
        public virtual void DrawWithSharpColor(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable) { }
        public virtual void DrawWithSharpColorElement(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable) { }
        public virtual IndexTriangle[] GetTriangles(int elIndex, Point3D[] vertices, double ampFactor, List<Point3D> centroids) { return default(IndexTriangle[]); }
        public virtual void SetPressure(int faceIndex, Vector3D pressure, Point3D[] nodes) { }
        public virtual void SetPressure(int faceIndex, double pressure, Point3D[] nodes) { }
        public virtual void Refine(int divsNum1, int divsNum3, int divsNum2, Entities.FemMesh fm) { }
        public virtual Mesh SliceElementWithPlane(bool useTexture, Plane clippingPlane, Point3D[] vertices, Size3D size, Legend legend) { return default(Mesh); }
        public int NumberOfGaussPoints;
        public global::devDept.Velsadex.Fem.Element.Face[] elFaces;
        public Element3D(global::devDept.Velsadex.Fem.Penta15 another) {  }
        public Element3D(global::devDept.Velsadex.Fem.Hexa20 another) {  }
        public double[,] K;
        public double[,,] StressMatrix;
        public void StiffnessComputation(global::devDept.Geometry.Point3D[] nodes) { }
        public double[] ComputeCartesianStressAtSamplingPoint(int gIndex, global::devDept.Geometry.Point3D[] nodes) {  return default(double[]); }
        public void ComputeThermalLoading(int tnum, bool temperature, double[,] tempstr, double[] xyzs) { }
        public void TotalUpTheStresses(double[,] toNodeStressesAveraged, int[] numberOfElementsPerNode, global::devDept.Geometry.Point3D[] nodes) { }
        public double[] tLoad;
        public double[,] strin;
        public void ComputeTemp(double[] nodalTemp, double[] n, int gIndex, double[,] xyz, double wx) { }
        public void DrawFace6(global::devDept.Graphics.RenderContextBase context, global::System.Drawing.Color singleColor, int p2, global::devDept.Geometry.Point3D[] vertices, double ampFactor) { }
        public void DrawFace8(global::devDept.Graphics.RenderContextBase context, global::System.Drawing.Color singleColor, int j, global::devDept.Geometry.Point3D[] vertices, double ampFactor) { }
        public void DrawFace6(global::devDept.Graphics.RenderContextBase context, int p1, global::devDept.Geometry.Point3D[] vertices, double ampFactor) { }
        public void DrawFace8(global::devDept.Graphics.RenderContextBase context, int j, global::devDept.Geometry.Point3D[] vertices, double ampFactor) { }
        public void DrawFace6(global::devDept.Graphics.RenderContextBase context, int p1, global::devDept.Geometry.Point3D[] vertices, double min, double max, double ampFactor, bool p6, global::System.Drawing.Color[] colorTable) { }
        public void DrawFace8(global::devDept.Graphics.RenderContextBase context, int j, global::devDept.Geometry.Point3D[] vertices, double min, double max, double ampFactor, bool p6, global::System.Drawing.Color[] colorTable) { }
        public void DrawFaceElement6(global::devDept.Graphics.RenderContextBase context, int p1, global::devDept.Geometry.Point3D[] vertices, double min, double max, double ampFactor, bool p6, global::System.Drawing.Color[] colorTable) { }
        public void DrawFaceElement8(global::devDept.Graphics.RenderContextBase context, int j, global::devDept.Geometry.Point3D[] vertices, double min, double max, double ampFactor, bool p6, global::System.Drawing.Color[] colorTable) { }
        public global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle> GetFace6(int elIndex, int p1, global::devDept.Geometry.Point3D[] vertices, double ampFactor, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> centroids) {  return default(global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle>); }
        public global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle> GetFace8(int elIndex, int j, global::devDept.Geometry.Point3D[] vertices, double ampFactor, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> centroids) {  return default(global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle>); }
        public double[] distLoad;
        public static void RotateFaceLoad(double[] distLoadPressureBlock, global::devDept.Geometry.Vector3D dir, object indices) { }
        public void jis(double r, double s, double t, out double[] n, out double[] jt) { n = default(double[]); jt = default(double[]); }
        public void jir(double[] n, double[] xs, double[] jt, double[,] x, int[] indices, double wg) { }
        public void jis(double r, double s, out double[] n, out double[] jt) { n = default(double[]); jt = default(double[]); }
        public void jit(double[] n, double[] xs, double[] jt, double[,] x, int[] indices) { }
        public void ExtrapolateStress(double b, double c, double p2, double[,] tempstr, double[] stress) { }
        public bool VerticesOfElementAreStrictlyContainedInSpecifiedHalfSpace(global::devDept.Geometry.Plane clippingPlane, object connection, global::devDept.Geometry.Point3D[] vertices) {  return default(bool); }
        public dynamic Faces = global::Nothing.Value;
        public Element3D() {  }
    }

    public partial class Hexa8 : Element3D
    {
        public Hexa8() { }
        public static global::devDept.Velsadex.Fem.Hexa20 jjb(int[] p0, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> newPoints, global::devDept.Graphics.Material material) {  return default(global::devDept.Velsadex.Fem.Hexa20); }
        public Hexa8(int[] p0, global::devDept.Graphics.Material material) {  }
    }

    public partial class Joint2D
    {
    }

    public partial class MaterialBeam : Material
    {
        public MaterialBeam() { }
        public virtual object Clone() { return null; }
        public virtual void ComputeBeamVertices(Element el, Vector3D v, Vector3D w, Node no1, double deviation) { }
        public virtual void DrawBeam(RenderContextBase context, Point3D[] beamVerts, Point3D no1New, Vector3D wNew, double beamLen, Vector3D uNew, Align3D al, double min, double max, double plotValue0, double plotValue1, bool solved, Color[] colorTable, bool drawStartSection, bool drawEndSection, List<Point3D> pts, List<Vector3D> normals, List<Color> colors, List<float> texCoords, bool withColors) { }
        public MaterialBeam(global::System.Drawing.Color diffuse, double young, double poisson, double yield, double density, double coeffOfThermExp) : base(diffuse, young, poisson, yield, density, coeffOfThermExp) { }
        public double SectionArea;
        public double Iv;
        public double Iw;
        public double TorsionK;
        public void fromDensityToMass(double radius) { }
        public MaterialBeam(global::devDept.Velsadex.Fem.MaterialBeamCircle another) {  }
        public MaterialBeam(global::devDept.Velsadex.Fem.MaterialBeamSquare another) {  }
        public MaterialBeam(global::devDept.Velsadex.Fem.MaterialBeamRect another) {  }
        public MaterialBeam(global::devDept.Velsadex.Fem.MaterialBeamHollowCircle another) {  }
        public MaterialBeam(global::devDept.Velsadex.Fem.MaterialBeamI another) {  }
        public MaterialBeam(global::devDept.Velsadex.Fem.MaterialBeamHollowRect another) {  }
        public void addVertexColorTexture(bool solved, int p1, double min, double max, double plotValue0, global::System.Drawing.Color[] colorTable, global::System.Collections.Generic.List<global::System.Drawing.Color> colors, global::System.Collections.Generic.List<float> texCoords) { }
        public void addVertexColorTexture(bool solved, double min, double max, double plotValue0, double plotValue1, global::System.Drawing.Color[] colorTable, global::System.Collections.Generic.List<global::System.Drawing.Color> colors, global::System.Collections.Generic.List<float> texCoords) { }
        public void maxBeamCalc(double p0) { }
        public void calcIColor(bool solved, int p1, double min, double max, double plotValue0, global::System.Drawing.Color[] colorTable, global::System.Collections.Generic.List<global::System.Drawing.Color> colors, global::System.Collections.Generic.List<float> texCoords) { }
        public void AddFaceData(double min, double max, double plotValue0, double plotValue1, bool solved, global::System.Drawing.Color[] colorTable, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> pts, global::System.Collections.Generic.List<global::devDept.Geometry.Vector3D> normals, global::System.Collections.Generic.List<global::System.Drawing.Color> colors, global::System.Collections.Generic.List<float> texCoords, global::devDept.Geometry.Vector3D vNew, global::devDept.Geometry.Point3D[] p11, bool withColors) { }
        public double GetSectionSize() {  return default(double); }
    }

    public partial class Node : Point3D
    {
        public Node(double x, double y, double z) : base(x, y, z) { }
        public Node(int p0, int p1, int p2) {  }
        public double Ux;
        public dynamic plotValue = global::Nothing.Value;
        public double Uy;
        public double Uz;
        public dynamic U = global::Nothing.Value;
        public double Sx;
        public double Sy;
        public double Sz;
        public double Txy;
        public double Tyz;
        public double Txz;
        public double P1;
        public double P2;
        public double P3;
        public double VonMises;
        public dynamic Tresca = global::Nothing.Value;
        public dynamic load = global::Nothing.Value;
        public bool Loaded;
        public Node() {  }
        public double Temperature;
        public void SetRestraint(bool p0, bool p1, bool p2, int p3, int p4, int p5) { }
        public void SetRestraint(bool p0, bool p1, int p2, int p3) { }
    }

    public partial class NodeBeam : Node
    {
        public double Rx;
        public double Ry;
        public double Rz;
    }

    public partial class Penta6 : Element3D
    {
        public Penta6() { }
        public static dynamic jju(int[] p0, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> vertices, global::devDept.Graphics.Material material) {  return global::Nothing.Value; }
        public Penta6(object p0, global::devDept.Graphics.Material material) {  }
        public global::devDept.Velsadex.Entities.Mesh SliceElementWithPlane(bool useTexture, global::devDept.Geometry.Plane clippingPlane, global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.Size3D size, global::devDept.Velsadex.Legend legend) {  return default(global::devDept.Velsadex.Entities.Mesh); }
    }

    public partial class Quad4 : Element2D
    {
    }

    public partial class Quad8 : Element2D
    {
    }

    public partial class Tetra10 : Element3D
    {
    }

    public partial class Tetra4 : Element3D
    {
    }

    public partial class Tria3 : Element2D
    {
        public Tria3() { }
        public Tria3(int v1, int v2, int v3, global::devDept.Graphics.Material mat) { Connection = new[] { v1, v2, v3 }; NumberOfNodes = 3; Material = mat; }
    }

    public partial class Tria6 : Element2D
    {
        public Tria6() { }
        public Tria6(int v1, int m1, int v2, int m2, int v3, int m3, global::devDept.Graphics.Material mat) { Connection = new[] { v1, m1, v2, m2, v3, m3 }; NumberOfNodes = 6; Material = mat; }
    }

    public partial class Truss : Element
    {
    }

    public partial class Truss2D : Truss
    {
    }

}
