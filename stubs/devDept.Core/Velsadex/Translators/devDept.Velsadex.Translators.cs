// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace devDept.Velsadex.Translators that only 003_devDeptVelsadex calls (compiled into 003) with only the members those callers use. The CAD kernel,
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
using Teigha.DatabaseServices;
using TG = Teigha.Geometry;

namespace devDept.Velsadex.Translators
{
    internal static class DimensionStyler
    {
        public static void SetArrowheads(object tmp, object leftArrowhead, object rightArrowhead) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Point e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Line e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Xline e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Arc e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Circle e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.EllipticalArc e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Ellipse e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.IEntity p0, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.AngularDim e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Attribute e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.BlockReference e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.AttributeReference attEnt, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.CompositeCurve e, object polyline, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.DiametricDim e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.LinearDim e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.OrdinateDim e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Leader e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.LinearPath e, object polyline, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.MultilineText e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Picture e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.PointCloud e, object block_ref, object translator) { }
        public static void CopyProperties(global::devDept.Geometry.Quad e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.RadialDim e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Text e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Geometry.Triangle e, object tmp, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Curve e, object spline, object translator) { }
        public static void CopyProperties(global::devDept.Velsadex.Entities.Surface e, dynamic newSurface, object translator) { }
        public static object PlaneMatrix(global::devDept.Velsadex.Entities.Arc e) {  return null; }
        public static object PlaneMatrix(global::devDept.Velsadex.Entities.Circle e) {  return null; }
        public static object PlaneMatrix(global::devDept.Velsadex.Entities.EllipticalArc e) {  return null; }
        public static object PlaneMatrix(global::devDept.Velsadex.Entities.Ellipse e) {  return null; }
        public static object PlaneMatrix(global::devDept.Velsadex.Entities.Attribute e) {  return null; }
        public static dynamic GetDimtol(global::devDept.Velsadex.Entities.LinearDim e) {  return global::Nothing.Value; }
        public static object PlaneMatrix(global::devDept.Velsadex.Entities.Leader e) {  return null; }
        public static object PlaneMatrix(global::devDept.Velsadex.Entities.MultilineText e) {  return null; }
        public static object PlaneMatrix(global::devDept.Velsadex.Entities.Text e) {  return null; }
        public static object PlaneMatrix(object e) {  return null; }
        public static dynamic GetDimlim(global::devDept.Velsadex.Entities.LinearDim e) {  return global::Nothing.Value; }
        public static dynamic ColorFromRgb(byte r, byte g, byte b, object p3) {  return global::Nothing.Value; }
    }

}
