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
}
