// Stand-in for the Teigha DWG/DXF library (written from its callers in 003_devDeptVelsadex): the
// types and members 003 calls. A CAD system's library: it reads and writes no real DWG or DXF file.
using System;
using System.Collections;
using System.Collections.Generic;
using Teigha.DatabaseServices;
using Teigha.Geometry;

namespace Teigha.Colors
{
    public partial class Color
    {
        public static dynamic FromColorIndex(object colorMethod, int colorIndex) {  return global::Nothing.Value; }
        public bool IsByBlock;
        public bool IsByLayer;
        public int Red;
        public int Green;
        public int Blue;
    }

    public enum ColorMethod
    {
        ByBlock,
    }

}
