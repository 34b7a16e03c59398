/*
 * Compiles the embedded source into an executable in the test's output folder, referencing the
 * library assemblies found there. It runs that executable under mono with both output streams
 * redirected. It then checks that the child printed the read result and entity count, and that it
 * exited with code zero. Compiler output and the child's standard error become the assertion
 * messages, so a failure shows its cause.
 */
using System;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.IO;
using System.Linq;
using Xunit;

// The leak detector's finalizer runs when the process ends, so the exit is checked in a process of
// its own: a small program, compiled here, that reads a drawing, releases through the reader's own
// exit handler (what a WPF application's Exit calls) and ends.
public class ReadAutodeskExitTests
{
    /// <summary>
    /// The program builds a one-line drawing in memory, reads it, and prints the result and the
    /// entity count separated by a space. Only then does it call the static exit handler, so "True
    /// 1" is printed before any release step runs.
    /// </summary>
    private const string Program = @"
using System;
using System.IO;
using devDept.Velsadex.Translators;
using Teigha.DatabaseServices;

static class ReadAndEnd
{
    static void Main()
    {
        var db = new Database(true, true);
        BlockTableRecord modelSpace = db.BlockRecord(""*Model_Space"");
        modelSpace.Name = ResourceStrings.GetString(417745247);   // the reader's hidden name for it
        modelSpace.AppendEntity(new Line(new Teigha.Geometry.Point3d(0, 0, 0), new Teigha.Geometry.Point3d(1, 1, 0)) { Layer = ""0"", Visible = true, Color = Teigha.Colors.Color.FromRgb(1, 2, 3) });
        var file = new MemoryStream();
        db.SaveAs(file);
        file.Position = 0;

        var reader = new ReadAutodesk(file);
        reader.DoWork();
        Console.Write(reader.Result + "" "" + reader.Entities.Length);

        ReadAutodesk.OnApplicationExit(null, EventArgs.Empty);
    }
}";

    [Fact]
    public void AProgramThatReadsADrawingAndReleasesTheReaderExitsWithZero()
    {
        string dir = AppDomain.CurrentDomain.BaseDirectory;
        // Only System.dll comes from the framework. The other references are full paths in the
        // output folder, so the build must have copied those assemblies there.
        var options = new CompilerParameters(new[] { "System.dll" }, Path.Combine(dir, "ReadAndEnd.exe")) { GenerateExecutable = true };
        foreach (string library in new[] { "devDeptVelsadex.dll", "devDept.dll", "devDept.Core.dll", "Teigha.dll" })
            options.ReferencedAssemblies.Add(Path.Combine(dir, library));
        var compiled = CodeDomProvider.CreateProvider("CSharp").CompileAssemblyFromSource(options, Program);
        Assert.False(compiled.Errors.HasErrors, string.Join("\n", compiled.Output.Cast<string>()));

        // The child runs in the output folder, so it finds the referenced assemblies beside the
        // executable.
        using (var p = Process.Start(new ProcessStartInfo("mono", options.OutputAssembly) { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true, WorkingDirectory = dir }))
        {
            string output = p.StandardOutput.ReadToEnd();
            string error = p.StandardError.ReadToEnd();
            p.WaitForExit();

            Assert.Equal("True 1", output);
            // The exit code is checked after the output, with standard error as the message, so a
            // failure in the exit handler still reports what the child wrote.
            Assert.True(p.ExitCode == 0, error);
        }
    }
}
