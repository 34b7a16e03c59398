// Stand-in for the Teigha DWG/DXF library (written from its callers in 003_devDeptVelsadex): the
// types and members 003 calls. A CAD system's library: it reads and writes no real DWG or DXF file.
using System;
using System.Collections;
using System.Collections.Generic;
using Teigha.DatabaseServices;
using Teigha.Geometry;

namespace Teigha.Runtime
{
    public partial class Exception : System.Exception
    {
    }

    // The runtime services a caller sets up; Dispose releases them, so nothing of them is left
    // for a finalizer (a derived leak check) to find.
    public partial class Services : IDisposable
    {
        public void Dispose() { GC.SuppressFinalize(this); }
    }

}
