/*
 * Caches the display scaling level for shared use.
 */
using System.Drawing;

using devDept.Geometry;

internal static class ScalingHelper
{
    /// <summary>
    /// Read once, when the class is first used, and never refreshed afterwards.
    /// </summary>
    internal static SizeF ScalingLevel = Utility.GetScalingLevel();
}
