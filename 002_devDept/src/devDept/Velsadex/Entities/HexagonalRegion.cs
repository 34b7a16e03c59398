/*
 * Builds planar regions whose boundary is a HexagonalCompositeCurve, passing the curve's arguments
 * through unchanged together with either Plane.XY or a given sketch plane.
 */
using devDept.Geometry;

namespace devDept.Velsadex.Entities
{
    public class HexagonalRegion : Region
    {
        public HexagonalRegion(double radius, bool inscribed = false) : base(new HexagonalCompositeCurve(radius, inscribed), Plane.XY, false)
        {
        }

        public HexagonalRegion(double x, double y, double radius, double angle = 0, bool inscribed = false) : base(new HexagonalCompositeCurve(x, y, radius, angle, inscribed), Plane.XY, false)
        {
        }

        public HexagonalRegion(Plane sketchPlane, double radius, bool inscribed = false) : base(new HexagonalCompositeCurve(radius, inscribed), sketchPlane, false)
        {
        }

        /// <summary>
        /// Unlike the curve's own sketch-plane constructor, this builds the curve in XY coordinates
        /// and hands sketchPlane to Region separately.
        /// </summary>
        public HexagonalRegion(Plane sketchPlane, double x, double y, double radius, double angle = 0, bool inscribed = false) : base(new HexagonalCompositeCurve(x, y, radius, angle, inscribed), sketchPlane, false)
        {
        }
    }

}
