/*
 * Builds a hexagon from six lines around the origin; the longer constructors chain to shorter
 * ones, then rotate, translate to (x, y) and align to a sketch plane, in that order.
 */
using System;
using devDept.Geometry;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// Hexagon CompositeCurve (member of Entities namespace).
	/// </summary>
	public class HexagonalCompositeCurve : Entities.CompositeCurve
	{
        public HexagonalCompositeCurve(double radius, bool inscribed = false)
        {
            double r = radius;
            // Inscribed treats radius as the centre-to-side distance: radius 1 gives a vertex
            // radius of 1/cos(30°) ≈ 1.1547.
            if (inscribed)
                r = radius / Math.Cos(Math.PI / 6);

            double degre = 6;

            double x1 = r;
            double y1 = 0;

            // Starts at (r, 0); i = 6 gives theta 2π, which brings the last line back near the
            // start and closes the shape.
            for (int i = 1; i <= degre; i++)
            {
                double theta = i * (2 * Math.PI / degre);
                double x2 = r * Math.Cos(theta);
                double y2 = r * Math.Sin(theta);

                this.CurveList.Add(new Entities.Line(x1, y1, x2, y2));

                x1 = x2;
                y1 = y2;
            }
        }

        public HexagonalCompositeCurve(double x, double y, double radius, double angle = 0, bool inscribed = false):this(radius, inscribed)
        {
            // Rotating before translating turns the hexagon about its own centre.
            if (angle != 0)
                this.Rotate(angle, Vector3D.AxisZ);
            this.Translate(x, y, 0);
        }

        public HexagonalCompositeCurve(Plane sketchPlane, double x, double y, double radius, double angle = 0, bool inscribed = false) : this(x, y, radius, angle, inscribed)
        {
            Align3D align3D = new Align3D(Plane.XY, sketchPlane);

            this.TransformBy(align3D);
        }
    }
}
