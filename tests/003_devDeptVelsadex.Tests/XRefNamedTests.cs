/*
 * Checks four types that take an external-reference name through IXRefSettable: a line pattern, a
 * block, a layer and a text style. For each, the name set through the interface is read back. In
 * three cases it is read from a clone, so both the setter and the copying of the name are covered.
 */
using devDept.Velsadex;
using devDept.Velsadex.Translators;
using Xunit;

public class XRefNamedTests
{
    [Fact]
    public void XRefNamedVariantsTakeTheirNameThroughIXRefSettableAndKeepItWhenCloned()
    {
        // The constructor takes the name directly; the interface call then replaces it.
        var pattern = new LinePatternEx(new float[] { 1f, -0.5f }, "xref1");
        Assert.Equal("xref1", pattern.XRefName);
        ((IXRefSettable)pattern).SetXRefName("xref2");
        Assert.Equal("xref2", ((LinePatternEx)pattern.Clone()).XRefName);

        var block = new BlockEx();
        Assert.Null(block.XRefName);
        ((IXRefSettable)block).SetXRefName("outer");
        Assert.Equal("outer", ((XRefNamed)block).XRefName);

        var layer = new LayerEx("Walls", System.Drawing.Color.Red, null, 0.25f, true, false);
        Assert.Equal(string.Empty, layer.XRefName);   // starts empty, not null
        ((IXRefSettable)layer).SetXRefName("site");
        var copy = (LayerEx)layer.Clone();
        Assert.Equal("site", copy.XRefName);

        var style = new TextStyleEx("Arial", System.Drawing.FontStyle.Regular);
        ((IXRefSettable)style).SetXRefName("plan");
        Assert.Equal("plan", ((TextStyleEx)style.Clone()).XRefName);
    }
}
