// Stand-in for the Teigha DWG/DXF library (written from its callers in 003_devDeptVelsadex): the
// types and members 003 calls. A CAD system's library: it reads and writes no real DWG or DXF file.
using System;
using System.Collections;
using System.Collections.Generic;
using Teigha.DatabaseServices;
using Teigha.Geometry;

namespace Teigha.BoundaryRepresentation
{
    public partial class BoundaryLoop : IDisposable
    {
        public dynamic GetEdgesStartingFrom(object p0) {  return global::Nothing.Value; }
        public void Dispose() { }
    }

    public partial class Brep : IDisposable
    {
        public Brep() { }
        public global::System.Collections.Generic.List<global::Teigha.BoundaryRepresentation.Complex> Complexes = new global::System.Collections.Generic.List<global::Teigha.BoundaryRepresentation.Complex>();
        /// <summary>
        /// The entity is ignored here, so Complexes stays empty, unlike Teigha, where a Brep built
        /// from a solid entity exposes that solid's complexes, shells and faces.
        /// </summary>
        public Brep(global::Teigha.DatabaseServices.Entity e) {  }
        public bool HasTransformation(out global::Teigha.Geometry.Matrix3d m) { m = default(global::Teigha.Geometry.Matrix3d);  return default(bool); }
        public void Dispose() { }
    }

    public partial class Complex : IDisposable
    {
        public global::System.Collections.Generic.List<global::Teigha.BoundaryRepresentation.Shell> Shells = new global::System.Collections.Generic.List<global::Teigha.BoundaryRepresentation.Shell>();
        public void Dispose() { }
    }

    public partial class Edge : IDisposable
    {
        public global::Teigha.Geometry.Curve3d Curve;
        public dynamic Vertex1 = global::Nothing.Value;
        public dynamic Vertex2 = global::Nothing.Value;
        public void Dispose() { }
    }

    public partial class Face : IDisposable
    {
        public dynamic GetSurfaceAsNurb() {  return global::Nothing.Value; }
        public global::Teigha.Geometry.Surface Surface;
        public bool IsOrientToSurface;
        public global::System.Collections.Generic.List<global::Teigha.BoundaryRepresentation.BoundaryLoop> Loops = new global::System.Collections.Generic.List<global::Teigha.BoundaryRepresentation.BoundaryLoop>();
        public void Dispose() { }
    }

    public partial class LoopEdgeEnumerator : IDisposable
    {
        /// <summary>
        /// Always false in this stub, so no edge is ever reached; Teigha's enumerator steps through
        /// each edge of the loop.
        /// </summary>
        public bool MoveNext() {  return default(bool); }
        public bool IsEdgeOrientToLoop;
        public global::Teigha.BoundaryRepresentation.Edge Current;
        public void Dispose() { }
    }

    public partial class Shell : IDisposable
    {
        public global::System.Collections.Generic.List<global::Teigha.BoundaryRepresentation.Face> Faces = new global::System.Collections.Generic.List<global::Teigha.BoundaryRepresentation.Face>();
        public void Dispose() { }
    }

}
