// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace devDept.Velsadex.MultiTouch with only the members those callers use. The CAD kernel,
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

namespace devDept.Velsadex.MultiTouch
{
    public delegate void MultiTouchEventHandler(object sender, devDept.Velsadex.Multitouch.TouchEventArgs e);

}
