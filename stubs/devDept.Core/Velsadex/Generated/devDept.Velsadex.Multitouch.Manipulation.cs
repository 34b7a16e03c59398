// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace devDept.Velsadex.Multitouch.Manipulation with only the members those callers use. The CAD kernel,
// renderer and FEM solver parts are plain stand-ins that let the code run; they compute nothing.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Velsadex.Fem;
using StepTranslator;
using Point = System.Drawing.Point;
using Entity = devDept.Velsadex.Entities.Entity;
using Attribute = System.Attribute;
using Region = devDept.Velsadex.Entities.Region;
using Surface = devDept.Velsadex.Entities.Surface;
using System.Xml;
using System.ComponentModel;
using DeployLX.Licensing.v5;
using Label = System.Windows.Forms.Label;
using System.IO;
using System.Runtime.Serialization;
using System.Xml.Linq;

namespace devDept.Velsadex.Multitouch.Manipulation
{
    public partial class ManipulationDeltaEventArgs : EventArgs
    {
        public dynamic RotationDelta = global::Nothing.Value;
        public dynamic TranslationDelta = global::Nothing.Value;
    }

    public partial class ManipulationProcessor
    {
        public ManipulationProcessor() { }
        public ManipulationProcessor(object aLL) {  }
        public int PivotRadius;
        public void ProcessDown(uint p0, global::System.Drawing.Point p) { }
        public void ProcessMove(uint p0, global::System.Drawing.Point p) { }
        public void ProcessUp(uint p0, global::System.Drawing.Point p) { }
        public void Dispose() { }
        public event EventHandler<devDept.Velsadex.Multitouch.Manipulation.ManipulationDeltaEventArgs> ManipulationDelta;
    }

    public enum ProcessorManipulations
    {
        ALL,
    }

}
