// Stand-in for the Teigha DWG/DXF library (written from its callers in 003_devDeptVelsadex): the
// types and members 003 calls. A CAD system's library: it reads and writes no real DWG or DXF file.
using System;
using System.Collections;
using System.Collections.Generic;
using Teigha.DatabaseServices;
using Teigha.Geometry;

namespace Teigha.GraphicsInterface
{
    public partial class GIRasterImageDesc : IDisposable
    {
        public GIRasterImageDesc() { }
        public GIRasterImageDesc(uint width, uint height, object units) {  }
        public dynamic UnmanagedObject = global::Nothing.Value;
        public void Dispose() { }
    }

    public enum Units
    {
        Inch,
    }

}
