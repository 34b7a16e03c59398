using System.IO;
using System.Windows.Forms;
using devDept.Velsadex;
using devDept.Velsadex.Translators;
using Xunit;

// 003 runs against stubs/Teigha, a stand-in for the DWG/DXF library that reads no real drawing.
// These tests go through 003's own code as far as that stand-in lets it go.
public class ReadAutodeskTests
{
    [Fact]
    public void ReadAutodeskRunsItsReadAndReportsThatTheStandInReadsNoDrawing()
    {
        var reader = new ReadAutodesk(new MemoryStream(new byte[] { 0x41, 0x43, 0x31, 0x30 }));

        reader.DoWork();

        // ReadFromStream catches the failure, logs its message and leaves no entities.
        Assert.False(reader.Result);
        Assert.Null(reader.Entities);
        Assert.Contains("reads no DWG or DXF file", reader.errorLog.ToString());
    }

    [Fact]
    public void AppendAutodeskRunsItsAppendAndLogsThatTheStandInReadsNoDrawing()
    {
        using (var form = new Form())
        {
            var viewportLayout = new ViewportLayout();
            form.Controls.Add(viewportLayout);
            var output = new MemoryStream();

            var append = new AppendAutodesk(viewportLayout, new MemoryStream(new byte[] { 1, 2, 3 }), output);
            append.DoWork();

            // DoWork catches every failure and only logs it; nothing is written.
            Assert.Contains("reads no DWG or DXF file", append.errorLog.ToString());
            Assert.Equal(0, output.Length);
        }
    }
}
