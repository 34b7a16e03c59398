/*
 * Keeps lists of 2D points together with their minimum and maximum corners, which are recomputed
 * each time the lists are set through the constructor or SetPointLists.
 */
using System.Collections.Generic;
using devDept.Geometry;

internal sealed class Point2DBounds
{
    public Point2DBounds(IList<IList<Point2D>> a)
    {
        this.SetPointLists(a);
    }

    private IList<IList<Point2D>> pointLists;

    private Point2D min;
    private Point2D max;


    public IList<IList<Point2D>> GetPointLists() { return this.pointLists; }

    public void SetPointLists(IList<IList<Point2D>> lists)
    {
        this.pointLists = lists;
        // The bounds start at the opposite extremes and each list is folded in by
        // Utility.UpdateMinMax; with no lists they stay at these seeds, min above max.
        this.min = Point2D.MaxValue;
        this.max = Point2D.MinValue;
        foreach (var item in this.pointLists)
        {                       
            Utility.UpdateMinMax(null, item, item.Count, this.min, this.max);
        }
    }

    public Point2D GetMin()
    {
        return min;
    }

    public Point2D GetMax()
    {
        return max;
    }
}
