namespace devDept.Velsadex.Entities
{
    /// <summary>
    /// It mainly contains all the topology informations to be able to trace the hit triangle properly.
    /// </summary>
    public struct HitTriangle
    {
        /// <summary>
        /// The 3D Point representing the xy offline rendering coordinates transformed in 3D.
        /// </summary>
        public readonly Geometry.Point3D IntersectionPoint;
        /// <summary>
        /// The index of the triangle hit.
        /// </summary>
        public readonly int TriangleIndex;
        /// <summary>
        /// The face index to which the ray intersection belongs.
        /// </summary>
        public readonly int FaceIndex;
        /// <summary>
        /// Shell or Element index to which the ray intersection belongs.
        /// </summary>
        public readonly int ShellOrElementIndex;
        /// <summary>
        /// parametric surface index to which the hit triangle belongs.
        /// </summary>
        public readonly int ParamSurfaceIndex;

        /// <summary>
        /// Creates the object
        /// </summary>
        /// <param name="intersectionPoint">Point hit</param>
        /// <param name="triangleIndex">Triangle hit index</param>
        /// <param name="faceIndex">Face to which the point belongs</param>
        /// <param name="paramSurfaceIndex">Parametric surface to which the point belongs</param>
        /// <param name="shellOrElementIndex">Shell or element to which the point belongs</param>
        internal HitTriangle(Geometry.Point3D intersectionPoint, int triangleIndex, int faceIndex, int paramSurfaceIndex, int shellOrElementIndex)
        {
            // All fields are readonly and set only here. The parameter order puts
            // paramSurfaceIndex before shellOrElementIndex, the reverse of the field declarations,
            // so positional callers must follow the parameter list, not the field order.
            IntersectionPoint = intersectionPoint;
            TriangleIndex = triangleIndex;
            FaceIndex = faceIndex;
            ShellOrElementIndex = shellOrElementIndex;
            ParamSurfaceIndex = paramSurfaceIndex;
        }

    }
}
