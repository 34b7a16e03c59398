using System.Windows.Forms;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using Xunit;

public class ViewportTests
{
    [Fact]
    public void ViewportOnAFormCreatesItsHandleAndItsViewportThenFitsSetsTheViewAndPicksNothing()
    {
        using (var form = new Form { Width = 400, Height = 300 })
        {
            System.Exception failure = null;
            System.Threading.ThreadExceptionEventHandler onFailure = (o, a) => failure = failure ?? a.Exception;
            Application.ThreadException += onFailure;
            var viewportLayout = new ViewportLayout { Dock = DockStyle.Fill };
            form.Controls.Add(viewportLayout);
            form.Show();
            Application.DoEvents();

            // OnHandleCreated ran to its end: no exception reached the message loop and the
            // default viewport is there.
            Assert.Null(failure);
            Assert.True(viewportLayout.IsHandleCreated);
            Assert.Single(viewportLayout.Viewports);

            viewportLayout.Entities.Add(Mesh.CreateBox(1, 1, 1));
            viewportLayout.ZoomFit();
            viewportLayout.SetView(viewType.Trimetric);
            // Picking by the cursor checks no licence; the stand-in renderer draws nothing, so
            // nothing is under it.
            Assert.Equal(-1, viewportLayout.GetEntityUnderMouseCursor(new System.Drawing.Point(200, 150)));
            // Closing the form releases the control's resources without a throw.
            form.Close();
            Application.DoEvents();
            Application.ThreadException -= onFailure;
            Assert.Null(failure);
        }
    }
}
