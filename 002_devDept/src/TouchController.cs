/*
 * Turns touch input on a viewport into camera rotation, panning, zooming and tap selection. Touch
 * down, move and up events record viewport-space positions for the primary contact and one
 * secondary contact, and feed the screen points to a manipulation processor. Each
 * ManipulationDelta it raises consumes those positions: one contact rotates, while two contacts
 * rotate about the view axis, pan and zoom. Afterwards the current positions move into the
 * previous slots and are cleared. Touch is wired up only on a qualifying system, and Dispose
 * releases the processor.
 */
#pragma warning disable 0168
using System;
using System.Collections.Generic;
using System.Linq;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Text;
using devDept.Velsadex;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Entities;
using Point = System.Drawing.Point;
using devDept.Serialization;
using devDept.Velsadex.Translators;
using System.Drawing.Imaging;
using Multitouch = devDept.Velsadex.Multitouch;

sealed class TouchController
{
    devDept.Velsadex.Multitouch.TouchHandler touchHandler;

    internal static Dictionary<IntPtr, Multitouch.TouchHandler> HandlersByWindow = new Dictionary<IntPtr, Multitouch.TouchHandler>();

    internal bool IsMultiTouchReady()
    {
        return this.multiTouchReady;
    }

    Multitouch.Manipulation.ManipulationProcessor manipulationProcessor;
    /// <summary>
    /// Each pair holds the position seen at the last manipulation step and the newest position
    /// since then. An empty point means no data.
    /// </summary>
    PointPair primaryPoints, secondaryPoints;

    /// <summary>
    /// Viewport parent control
    /// </summary>
    ViewportLayout viewport;

    /// <summary>
    /// Flag for Multitouch support
    /// </summary>
    bool multiTouchReady;
    /// <summary>
    /// Incremented on each touch down and decremented on each touch up.
    /// </summary>
    internal int ActiveContacts;

    public TouchController(ViewportLayout viewport)
    {
        this.viewport = viewport;

        OperatingSystem os = Environment.OSVersion;

        // Touch is wired up only on Windows NT with major version 6 and a non-zero minor version,
        // and only when the digitizer reports multi-touch. Otherwise the processor and handler
        // stay null and multiTouchReady stays false.
        if (os.Platform == PlatformID.Win32NT &&
            os.Version.Major == 6 &&
            os.Version.Minor != 0 &&
            Multitouch.Handler.DigitizerCapabilities.IsMultiTouchReady)
        {
            this.manipulationProcessor = new Multitouch.Manipulation.ManipulationProcessor(Multitouch.Manipulation.ProcessorManipulations.ALL);
            this.touchHandler = Multitouch.Win32Helper.Factory.CreateHandler<Multitouch.TouchHandler>(this.viewport.GetTouchTarget());
            this.touchHandler.ParentWF = viewport;
            this.viewport.SubscribeMultiTouchEvents();
            this.manipulationProcessor.ManipulationDelta += this.OnManipulationDelta;
            this.manipulationProcessor.PivotRadius = 2;

            this.multiTouchReady = true;
        }

        this.primaryPoints.Current = this.primaryPoints.Previous = this.secondaryPoints.Current = this.secondaryPoints.Previous = Point.Empty;
    }

    /// <summary>
    /// Always returns false. The primary contact's start position is stored and a rotation is begun
    /// there in the active viewport. Any other contact is stored as the secondary one.
    /// </summary>
    internal bool OnTouchDown(object a, Multitouch.TouchEventArgs b)
    {
        bool bEnabled = false;

        Point p = TransformPoint(b.Location);
        bool primaryContact = b.IsPrimaryContact;

        this.viewport.SetTouchLocation(p);

        Point pp = this.viewport.Viewports[this.viewport.ActiveViewport].ScreenToViewport(p);

        if (primaryContact)
        {
            this.primaryPoints.Previous = new Point(pp.X, pp.Y);
            this.viewport.Viewports[this.viewport.ActiveViewport].BeginRotation(pp, this.viewport.ObjectManipulator, this.viewport.Viewports[this.viewport.ActiveViewport].Rotate.RotationMode);
        }
        else
        {
            secondaryPoints.Previous = new Point(pp.X, pp.Y);
        }

        // The processor gets screen coordinates, while the stored pairs hold viewport coordinates.
        manipulationProcessor.ProcessDown((uint)b.Id, p);

        this.ActiveContacts++;

        return bEnabled;
    }

    internal void OnTouchMove(object a, Multitouch.TouchEventArgs b)
    {
        Point p = TransformPoint(b.Location);
        bool primaryContact = b.IsPrimaryContact;

        this.viewport.SetTouchLocation(p);

        Point pp = this.viewport.Viewports[this.viewport.ActiveViewport].ScreenToViewport(p);

        if (primaryContact)
        {
            this.primaryPoints.Current = new Point(pp.X, pp.Y);
        }
        else
        {
            secondaryPoints.Current = new Point(pp.X, pp.Y);
        }

        manipulationProcessor.ProcessMove((uint)b.Id, p);
    }

    private Point TransformPoint(Point a)
    {
        return a;
    }

    struct PointPair
    {
        public Point Current;
        public Point Previous;

        public PointPair(Point s, Point o)
        {
            this.Current = s;
            this.Previous = o;
        }
    }

    /// <summary>
    /// Only the secondary pair is cleared, whichever contact lifted, so the primary's last position
    /// remains for OnMouseClickSelect.
    /// </summary>
    internal void OnTouchUp(object a, Multitouch.TouchEventArgs b)
    {
        Point p = TransformPoint(b.Location);

        this.viewport.SetTouchLocation(p);

        this.secondaryPoints = new PointPair(Point.Empty, Point.Empty);

        this.manipulationProcessor.ProcessUp((uint)b.Id, p);

        this.ActiveContacts--;
    }

    internal void OnManipulationDelta(object sender, Multitouch.Manipulation.ManipulationDeltaEventArgs e)
    {
        // Ignored while the viewport runs another action, and the position pairs are then left
        // untouched.
        if (this.viewport.ActionMode != actionType.None) return;

        Vector3D rotDirectionX, rotDirectionY, rotDirectionZ;
        Point3D camFrameTarget;
        this.viewport.Camera.GetFrame(out camFrameTarget, out rotDirectionX, out rotDirectionY, out rotDirectionZ);

        if (!primaryPoints.Previous.IsEmpty && !primaryPoints.Current.IsEmpty)
        {
            // One-finger gesture. Turntable mode passes the negated deltas. Other modes turn about
            // the camera X axis by the vertical delta and about its Y axis by the horizontal one,
            // so a drag from (100,100) to (110,95) turns -5 about X and 10 about Y.
            if (secondaryPoints.Previous.IsEmpty && secondaryPoints.Current.IsEmpty)
            {
                if (this.viewport.MultiTouch.Rotate && this.viewport.Rotate.Enabled)
                {
                    if (this.viewport.Rotate.RotationMode == rotationType.Turntable)
                    {
                        this.viewport.RotateCamera(-primaryPoints.Current.X + primaryPoints.Previous.X, -primaryPoints.Current.Y + primaryPoints.Previous.Y, false);
                    }
                    else
                    {
                        this.viewport.RotateCamera(rotDirectionX, primaryPoints.Current.Y - primaryPoints.Previous.Y, false, false);
                        this.viewport.RotateCamera(rotDirectionY, primaryPoints.Current.X - primaryPoints.Previous.X, false, false);
                    }
                }
            }
            else if (!secondaryPoints.Previous.IsEmpty && !secondaryPoints.Current.IsEmpty)
            {
                // Two-finger gesture: the lines between the contacts before and now give the
                // midpoint and the change in finger spacing.
                Line LineStart = new Line(new Point3D(primaryPoints.Previous.X, primaryPoints.Previous.Y, 0), new Point3D(secondaryPoints.Previous.X, secondaryPoints.Previous.Y, 0));
                Point3D midPoint = new Point3D((LineStart.StartPoint.X + LineStart.EndPoint.X) / 2, (LineStart.StartPoint.Y + LineStart.EndPoint.Y) / 2, 0);
                Line LineEnd = new Line(new Point3D(primaryPoints.Current.X, primaryPoints.Current.Y, 0), new Point3D(secondaryPoints.Current.X, secondaryPoints.Current.Y, 0));

                if (this.viewport.MultiTouch.Rotate && this.viewport.Rotate.Enabled)
                {
                    if (this.viewport.Rotate.RotationMode != rotationType.Turntable)
                    {
                        // The rotation center is switched to the viewport center only for this
                        // twist and then restored. The processor's rotation delta is converted
                        // from radians to degrees.
                        rotationCenterType prevRotCenter = this.viewport.Rotate.RotationCenter;
                        this.viewport.Rotate.RotationCenter = rotationCenterType.ViewportCenter;
                        this.viewport.RotateCamera(rotDirectionZ, devDept.Geometry.Utility.RadToDeg(-e.RotationDelta), false, false);
                        this.viewport.Rotate.RotationCenter = prevRotCenter;
                    }
                }

                if (this.viewport.MultiTouch.Pan && this.viewport.Pan.Enabled)
                {
                    // Pans from the midpoint by the processor's translation delta, truncated to
                    // whole pixels.
                    this.viewport.PanCamera(new Point((int)midPoint.X, (int)midPoint.Y), new Point((int)(midPoint.X + e.TranslationDelta.Width), (int)(midPoint.Y + e.TranslationDelta.Height)), false);
                }

                if (this.viewport.MultiTouch.Zoom && this.viewport.Zoom.Enabled)
                {
                    double originalDistance = LineStart.Length();
                    double newDistance = LineEnd.Length();
                    double zoomAmount = newDistance - originalDistance;
                    // Spacing changes of 2 pixels or less are ignored. Spreading the fingers from
                    // 100 to 130 apart zooms by 30 around the midpoint, and pinching gives a
                    // negative amount.
                    if (Math.Abs(zoomAmount) > 2)
                        this.viewport.ZoomCamera(new Point((int)midPoint.X, (int)midPoint.Y), (int)zoomAmount, false);
                }
            }
        }

        // Shifting current into previous and clearing current means each step acts only on
        // movement reported since the last step. A contact with no new move leaves its pair partly
        // empty and is skipped.
        this.viewport.Invalidate();
        primaryPoints.Previous = primaryPoints.Current;
        secondaryPoints.Previous = secondaryPoints.Current;
        primaryPoints.Current = Point.Empty;
        secondaryPoints.Current = Point.Empty;
    }

    public void OnMouseClickSelect(object sender, MouseEventArgs e)
    {
        // Uses the last primary touch position, snapped to the nearest point, as the tap location.
        bool bEnabled = this.viewport.IsMultipleSelection();

        if (!primaryPoints.Previous.IsEmpty)
        {
            Point p;
            this.viewport.Viewports[this.viewport.ActiveViewport].SnapToNearest(primaryPoints.Previous, out p);

            List<ViewportLayout.SelectedItem> itemsUnselected = new List<ViewportLayout.SelectedItem>();

            // Unless multiple selection is on or a selection action is running, every selected
            // entity is deselected first and reported as unselected in the event.
            if (!bEnabled && !this.viewport.IsSelectAction(this.viewport.ActionMode))
            {
                for (int i = 0; i < this.viewport.Entities.Count; i++)
                {
                    var en = this.viewport.Entities[i];
                    if (en.Selected)
                    {
                        en.Selected = false;
                        itemsUnselected.Add(new ViewportLayout.SelectedItem(en));
                    }
                }
            }

            var dbge = new ViewportLayout.SelectionChangedEventArgs(null, itemsUnselected.ToArray(), this.viewport);
            // Picks visible items within a 30 by 30 pixel square centered on the snapped point.
            this.viewport.ProcessSelectionVisibleOnly(new Rectangle(p.X - 15, p.Y - 15, 30, 30), true, bEnabled, dbge, true, false);
            this.viewport.RaiseSelectionChanged(dbge);
        }
    }

    public void OnMouseUp(object sender, MouseEventArgs e)
    {
    }

    /// <summary>
    /// Unsubscribing runs even when touch was never set up. The processor is disposed only if it
    /// exists, and the field is nulled so a second call skips it.
    /// </summary>
    internal void Dispose()
    {
        this.viewport.UnsubscribeMultiTouchEvents();

        if (this.manipulationProcessor != null)
        {
            this.manipulationProcessor.Dispose();
            this.manipulationProcessor = null;
        }
    }
}
#pragma warning restore 0168
