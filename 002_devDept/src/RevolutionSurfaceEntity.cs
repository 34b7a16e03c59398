/*
 * Surface of revolution in IGES form, made of an axis line, a generatrix curve and a start and end
 * angle in radians. It is created from an existing revolved surface as a full turn, from explicit
 * parameters, or empty and then filled by ReadFromIges, which stores pointers to the axis and
 * generatrix entities. AssignIds gives the axis and generatrix their own IGES entities and ids,
 * and WriteParameters then emits those ids, so it must run after AssignIds. Build turns the
 * pointers back into curves, revolves the generatrix and corrects the U direction of the result.
 */
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Geometry;
using System;
using System.Collections.Generic;
using System.Drawing;

internal sealed class RevolutionSurfaceEntity : IgesEntity
{
  private int axisId;
  private int generatrixId;
  private double startAngle;
  private double endAngle;
  private Line axis;
  private ICurve generatrix;

  public RevolutionSurfaceEntity(RevolvedSurf a)
    : base("Rotational surface", colorMethodType.byEntity, 0, Color.Black)
  {
    this.startAngle = 0.0;
    // A surface built from a RevolvedSurf always covers a full turn, 0 to 2π.
    this.endAngle = 2.0 * Math.PI;
    // The axis runs from the plane origin one unit along the plane's Z axis.
    this.axis = new Line(a.Plane.Origin, a.Plane.Origin + a.Plane.AxisZ);
    this.generatrix = a.Generatrix;
    this.eru = 120;
    this.erv = "Velsadex v10.0";
  }

  public RevolutionSurfaceEntity(
    double b,
    double c,
    Vector3D i,
    Point3D k,
    ICurve l,
    colorMethodType m,
    int n,
    Color o)
    : base("Rotational surface", m, n, o)
  {
    this.startAngle = b;
    this.endAngle = c;
    this.axis = new Line(k, k + i);
    this.generatrix = l;
    this.eru = 120;
    this.erv = "Velsadex v10.0";
  }

  internal RevolutionSurfaceEntity(int a, int b, int c, int d, bool e, bool g, int i)
    : base(a, b, c, d, e, g, i)
  {
  }

  internal override void ReadFromIges(string a, List<IgesEntity> b)
  {
    string[] strArray = IgesEntity.SplitParameters(a);
    // Parameter fields 1 to 4 hold the axis pointer, the generatrix pointer, the start angle and
    // the end angle. Each pointer is resolved against the entity list as it is read.
    this.axisId = ReadIGES.ParseIntegerField(strArray[1]);
    this.ResolvePointer(this.axisId, b);
    this.generatrixId = ReadIGES.ParseIntegerField(strArray[2]);
    this.ResolvePointer(this.generatrixId, b);
    this.startAngle = Utility.DoubleParse(strArray[3]);
    this.endAngle = Utility.DoubleParse(strArray[4]);
  }

  public override void AssignIds(ref int a)
  {
    base.AssignIds(ref a);
    // The axis converts to a list of IGES entities, and the first one is used. axisId takes the
    // shared counter's value right after that entity gets its ids, so the parameters written later
    // point at it. The generatrix below follows the same steps.
    IgesEntity a1 = this.axis.__na8980738c67fc0ecfd0969ad()[0];
    a1.AssignIds(ref a);
    this.axisId = a;
    a1.AssignSequenceNumber(ref a);
    a1.esg("\"");
    this.ery.Add(a1);
    IgesEntity a2 = (this.generatrix as Entity).__na8980738c67fc0ecfd0969ad()[0];
    a2.AssignIds(ref a);
    this.generatrixId = a;
    a2.AssignSequenceNumber(ref a);
    a2.esg("\"");
    this.ery.Add(a2);
  }

  public override void WriteParameters(Dictionary<string, int> a)
  {
    base.WriteParameters(a);
    this.AddParameter(this.axisId, ',');
    this.AddParameter(this.generatrixId, ',');
    this.AddParameter(this.startAngle, ',');
    this.AddParameter(this.endAngle, ';');
  }

  internal override Entity Build(
    List<IgesEntity> a,
    Dictionary<string, Block> b,
    bool c)
  {
    // Pointers are halved with integer division to index the entity list, so pointer 5 maps to
    // entry 2.
    CurveEntity index1 = (CurveEntity) a[this.axisId / 2];
    ICurve curve1 = (ICurve) index1.Build(a, b, c);
    Entity curve2 = EntityFactory.fci(a[this.generatrixId / 2], a, b, c);
    Surface surface = (Surface) null;
    if (curve2 != null)
    {
      // The sweep is end minus start; for example, 0 to π/2 gives about 1.5708.
      double num1 = this.endAngle - this.startAngle;
      // Any sweep below 1e-6, including a negative one, returns null and builds no surface.
      if (num1 < 1.0 / 1000000.0)
        return (Entity) null;
      surface = ((ICurve) curve2).RevolveAsSurface(this.startAngle, num1, curve1.StartPoint, curve1.EndPoint)[0];
      if (num1 < 0.0)
        surface.ReverseU();
      // This only flips the U direction when needed; the geometry stays the same.
      RevolutionSurfaceEntity.FixOrientation(curve2, curve1, surface);
    }
    // When ers is not -1, the entity at ers/2 is read as a Placement and its bqh transform is
    // applied to the surface.
    if (surface != null && this.ers != -1)
    {
      Placement index2 = (Placement) a[this.ers / 2];
      surface.TransformBy(index2.bqh());
    }
    return (Entity) surface;
  }

  private static void FixOrientation(Entity a, ICurve b, Surface c)
  {
    // For a closed circle, four points are sampled at 0, 0.333, 0.666 and 1 of the domain, and the
    // one farthest from the axis segment is found. A plane is built through the axis start from
    // the axis tangent and the direction from the axis to that point. If the projected points are
    // not clockwise, U is reversed.
    if (a is Circle && ((ICurve) a).IsClosed)
    {
      ICurve curve = (ICurve) a.Clone();
      Point3D[] pointArray1 = new Point3D[4]
      {
        curve.PointAt(curve.Domain.ParameterAt(0.0)),
        curve.PointAt(curve.Domain.ParameterAt(0.333)),
        curve.PointAt(curve.Domain.ParameterAt(0.666)),
        curve.PointAt(curve.Domain.ParameterAt(1.0))
      };
      Point2D[] points = new Point2D[pointArray1.Length];
      // Starting at double.MinValue means the first sample is always taken as the farthest so far.
      double num1 = double.MinValue;
      Point3D point3 = (Point3D) null;
      Segment3D index = new Segment3D(b.StartPoint, b.EndPoint);
      for (int index1 = 0; index1 < pointArray1.Length; ++index1)
      {
        Point3D point3D = pointArray1[index1];
        double num2 = point3D.DistanceTo(index);
        if (num2 > num1)
        {
          num1 = num2;
          point3 = point3D;
        }
      }
      if (point3 != (Point3D) null)
      {
        Point3D point1 = point3.ProjectTo(index);
        Plane plane = new Plane(b.StartPoint, b.TangentAt(0.0), new Vector3D(point1, point3));
        for (int index1 = 0; index1 < pointArray1.Length; ++index1)
          points[index1] = plane.Project(pointArray1[index1]);
        if (!Utility.IsOrientedClockwise<Point2D>((IList<Point2D>) points))
          c.ReverseU();
      }
    }
    else
    {
      // A line generatrix reverses U only when its direction is more than 90° from the axis
      // tangent; other curve types are left unchanged.
      if (!(a is Line) || Vector3D.AngleBetween(b.TangentAt(0.0), ((Line) a).TangentAt(0.0)) <= Math.PI / 2.0)
        return;
      c.ReverseU();
    }
  }

  /// <summary>
  /// Builds an analytic revolved surface instead of a swept one. The axis curve is cast to Line,
  /// and the reference direction runs from the generatrix start point's projection on the axis to
  /// that point. Returns null when the generatrix cannot be built.
  /// </summary>
  internal AnalyticSurf CreateRevolvedSurface(List<IgesEntity> a, Dictionary<string, Block> b, bool c)
  {
    CurveEntity index1 = (CurveEntity) a[this.axisId / 2];
    ICurve axisCurve = (ICurve) index1.Build(a, b, c);
    ICurve icurve = (ICurve) EntityFactory.fci(a[this.generatrixId / 2], a, b, c);
    RevolvedSurf revolvedSurf = (RevolvedSurf) null;
    if (icurve != null)
    {
      Line line = (Line) axisCurve;
      Point3D startPoint = icurve.StartPoint;
      Segment3D segment = new Segment3D(line.Vertices[0], line.Vertices[1]);
      Vector3D right = new Vector3D(startPoint.ProjectTo(segment), startPoint);
      revolvedSurf = new RevolvedSurf(line.StartPoint, line.Direction, right, icurve, 0);
    }
    return (AnalyticSurf) revolvedSurf;
  }
}
