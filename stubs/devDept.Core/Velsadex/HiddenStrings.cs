// Stand-in for the lookups through which 002/003 read the strings and resources they hide
// (integer keys into a table that is not in the repository) and for their missing resource
// tables. The table is not decoded and not rebuilt: every lookup gives back only a marker made of its
// key ("#" and the number), or no image, so no hidden text appears. Output that needs these strings
// (STEP/IGES/OBJ keywords, messages, licence texts) cannot be correct here.
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;

public static class StringLookup
{
    public static string Get(int key) { return Marker(key); }
    public static string fiz(int key) { return Marker(key); }
    public static string GetString(int key) { return Marker(key); }

    /// <summary>The stand-in for a hidden string: only its key.</summary>
    internal static string Marker(int key) { return "#" + key.ToString(System.Globalization.CultureInfo.InvariantCulture); }
}

public static class ResourceStrings
{
    public static string GetString(int key) { return StringLookup.Marker(key); }
    public static string fiz(int key) { return StringLookup.Marker(key); }
    public static string Item(int key) { return StringLookup.Marker(key); }
}

public static class ResourceHelper
{
    /// <summary>Formats the text it is given (the callers pass lookups or plain text).</summary>
    public static string gdk(string format, params object[] args) { return args == null || args.Length == 0 ? format : string.Format(format, args); }
    public static string Format(string format, params object[] args) { return gdk(format, args); }
}

public static class AssemblyResources
{
    /// <summary>The names of the resources embedded in the assembly.</summary>
    public static IEnumerable<string> GetResourceNames(Assembly assembly) { return assembly.GetManifestResourceNames(); }
}

/// <summary>The images the licensing forms show; the image resources are missing, so none.</summary>
internal sealed partial class ImageResources
{
    internal static Image cjl() { return null; }
    internal static Image cjn() { return null; }
    internal static Image cjo() { return null; }
    internal static Image cjr() { return null; }
    internal static Image cjw() { return null; }
    internal static Image ckc() { return null; }
    internal static Image GetInfoIcon() { return null; }
    internal static Image GetDownloadIcon() { return null; }
}

namespace devDept.Globalization
{
    /// <summary>Localized message strings; the resource table is missing, so empty.</summary>
    public static class Strings
    {
        public static string ExceptionRadialPaternSizeLimit { get { return string.Empty; } }
    }
}

namespace devDept.Velsadex.Properties
{
    /// <summary>Label strings of the entity descriptions; the resource table is missing, so empty.</summary>
    public static class Resources
    {
        public static string mshTypeColon { get { return string.Empty; } }
        public static string closed { get { return string.Empty; } }
        public static string edgesStyleColon { get { return string.Empty; } }
        public static string NAvgModeColon { get { return string.Empty; } }
        public static string nTrianglesColon { get { return string.Empty; } }
        public static string nEdgesColon { get { return string.Empty; } }
        public static string EdgeAngleThresholdColon { get { return string.Empty; } }
    }
}
