/*
 * Static entry points that pass a vertex list and an ep configuration to QueryResult.Create. The
 * generic overloads pass the vertices on unchanged, with either a caller-chosen face type or
 * yd<TVertex>; the double[] overload first wraps each array in a CoordinateData.
 */
using System.Collections.Generic;
using System.Linq;
using devDept.Velsadex.Translators;

internal static class MeshBuilder2
{
    public static QueryResult<TVertex, TFace> BuildMesh<TVertex, TFace>(IList<TVertex> vertices, ep config)
        where TVertex : IDoubleSource
        where TFace : ArrayHolder<TVertex, TFace>, new()
    {
        return QueryResult<TVertex, TFace>.Create(vertices, config);
    }

    public static QueryResult<TVertex, yd<TVertex>> BuildSimpleMesh<TVertex>(IList<TVertex> vertices, ep config) where TVertex : IDoubleSource
    {
        return QueryResult<TVertex, yd<TVertex>>.Create(vertices, config);
    }

    public static QueryResult<CoordinateData, yd<CoordinateData>> BuildMesh(IList<double[]> points, ep config)
    {
        // Points are converted in order, so output vertex i comes from points[i].
        var data = points.Select(ToCoordinateData).ToList();
        return QueryResult<CoordinateData, yd<CoordinateData>>.Create(data, config);
    }

    private static CoordinateData ToCoordinateData(double[] values)
    {
        var result = new CoordinateData();
        // LINQ ToArray gives a new array, so later changes to the caller's array do not reach this
        // CoordinateData.
        result.SetValues(values.ToArray());
        return result;
    }
}
