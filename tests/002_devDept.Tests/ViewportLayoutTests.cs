/*
 * Exercises a viewport control and two of its helper types. One test shows the control on a form,
 * adds a box mesh and expects region picking to throw. One reaches a non-public nested attributes
 * type by reflection and checks that it and its clone resolve the same named material. One checks
 * that a cloned progress bar gets a distinct cancel button. The tests share no state; each builds
 * and disposes its own objects.
 */
using System.Reflection;
using System.Windows.Forms;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using Xunit;

public class ViewportLayoutTests
{
    [Fact]
    public void ViewportLayoutRunsUnlicensedOnAFormWithAMesh()
    {
        using (var form = new Form())
        {
            var viewportLayout = new ViewportLayout();
            viewportLayout.Dock = DockStyle.Fill;
            form.Controls.Add(viewportLayout);
            form.Show();

            viewportLayout.Entities.Add(Mesh.CreateBox(1, 1, 1));

            Assert.Single(viewportLayout.Entities);
            // The picking methods check the licence first; without one they refuse.
            Assert.Throws<VelsadexException>(() => viewportLayout.GetAllEnclosedEntities(new System.Drawing.Rectangle(0, 0, 10, 10)));
            form.Close();
        }
    }

    [Fact]
    public void MaterialNamedAttributesKeepTheirMaterialNameWhenCloned()
    {
        using (var viewportLayout = new ViewportLayout())
        {
            viewportLayout.Materials.Add("Steel", System.Drawing.Color.SteelBlue, 2.1e11, 0.3, 2.5e8, 7850, 1.2e-5);
            // The nested type is non-public, so it is found by name. Activator matches the four
            // arguments to a constructor at run time, so a change to that signature fails here
            // rather than at compile time.
            var type = typeof(ViewportLayout).GetNestedType("MaterialNamedGfxAttributes", BindingFlags.NonPublic);
            var attributes = (System.ICloneable)System.Activator.CreateInstance(type, System.Drawing.Color.Gray, System.Drawing.Color.Black, "Steel", null);
            var fallback = new devDept.Graphics.Material(System.Drawing.Color.White, System.Drawing.Color.White, System.Drawing.Color.Black, 0f, 0f, null, null);

            // The copy (a draw-state snapshot) resolves the same named material as the original.
            var resolve = type.GetMethod("ResolveGrayMaterial", BindingFlags.Instance | BindingFlags.NonPublic);
            // One argument array serves both calls, so the original and the clone get identical
            // inputs. Assert.Same demands the very instance stored under "Steel", not an equal
            // one.
            object[] arguments = { viewportLayout.Materials, fallback, false, viewportLayout, null };
            Assert.Same(viewportLayout.Materials["Steel"], resolve.Invoke(attributes, arguments));
            Assert.Same(viewportLayout.Materials["Steel"], resolve.Invoke(attributes.Clone(), arguments));
        }
    }

    [Fact]
    public void ClonedProgressBarHasACancelButtonOfItsOwn()
    {
        // Each bar disposes its button with itself, so a shared one would be disposed under the other.
        var progressBar = new devDept.Velsadex.ProgressBar();
        Assert.NotSame(progressBar.CancelButton, ((devDept.Velsadex.ProgressBar)progressBar.Clone()).CancelButton);
    }
}
