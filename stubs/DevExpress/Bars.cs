// Stand-in (not the vendor's code): the DevExpress.XtraBars menus and toolbars that 005_FanSelector lays out,
// written from its calls. Each Bar becomes a ToolStrip in its dock control; each BarItem link a ToolStripItem
// that follows the item's Caption, Enabled and Visibility and raises its ItemClick.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraBars
{
    public enum BarDockStyle { None, Left, Top, Right, Bottom, Standalone }
    [Flags] public enum BarCanDockStyle { Floating = 1, Top = 2, Left = 4, Right = 8, Bottom = 16, Standalone = 32, All = 63 }
    public enum BarItemVisibility { Always, Never, OnlyInCustomizing, OnlyInRuntime }
    public enum BarItemLinkAlignment { Default, Left, Right }
    public enum BarItemPaintStyle { Standard, Caption, CaptionInMenu, CaptionGlyph }
    [Flags] public enum BarLinkUserDefines { None = 0, PaintStyle = 1, Caption = 2, Glyph = 4, Width = 8, KeyTip = 16 }
    public enum BarButtonStyle { Default, Check, DropDown, CheckDropDown }
    public enum BarMdiMenuMergeStyle { Always, OnlyWhenChildMaximized, WhenChildActivated, Never }

    public class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item, LinkPersistInfo link) { Item = item; Link = link; }
        public BarItem Item { get; }
        public LinkPersistInfo Link { get; }
    }
    public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);

    public class LinkPersistInfo
    {
        public LinkPersistInfo() { }
        public LinkPersistInfo(BarItem item) { Item = item; }
        public LinkPersistInfo(BarItem item, bool beginGroup) { Item = item; BeginGroup = beginGroup; }
        /// <summary>
        /// The userDefines flags are ignored in this stub, while DevExpress keeps them on the link.
        /// </summary>
        public LinkPersistInfo(BarLinkUserDefines userDefines, BarItem item, BarItemPaintStyle paintStyle) { Item = item; PaintStyle = paintStyle; }
        /// <summary>
        /// This stub keeps only the item, visibility, group start and paint style, and drops
        /// keyTip, mostRecentlyUsed, width and glyph, which DevExpress stores on the link and uses.
        /// </summary>
        public LinkPersistInfo(BarLinkUserDefines userDefines, BarItem item, string keyTip, bool visible, bool beginGroup,
            bool mostRecentlyUsed, int width, object glyph, BarItemPaintStyle paintStyle)
        { Item = item; Visible = visible; BeginGroup = beginGroup; PaintStyle = paintStyle; }
        public BarItem Item { get; set; }
        public bool BeginGroup { get; set; }
        public bool Visible { get; set; } = true;
        public BarItemPaintStyle PaintStyle { get; set; }
    }

    public class LinksInfo : List<LinkPersistInfo>
    {
        public new void AddRange(IEnumerable<LinkPersistInfo> links) { base.AddRange(links); }

        /// <summary>Fills the drop-down each time it opens, so links added after the bars were built show too.</summary>
        internal void FillOnOpen(ToolStripDropDownItem item)
        {
            item.DropDownItems.Add(new ToolStripMenuItem(""));
            item.DropDownOpening += (s, e) => { item.DropDownItems.Clear(); Fill(item.DropDownItems, true); };
        }

        /// <summary>Adds the ToolStripItems of these links to a strip or drop-down.</summary>
        internal void Fill(ToolStripItemCollection target, bool inMenu)
        {
            foreach (var link in this)
            {
                if (link.Item == null || !link.Visible) continue;
                if (link.BeginGroup && target.Count > 0) target.Add(new ToolStripSeparator());
                target.Add(link.Item.CreateToolStripItem(inMenu, link));
            }
        }
    }

    /// <summary>
    /// No code in this stub reads these options, whereas DevExpress applies them to the bar's
    /// layout and its customization menu.
    /// </summary>
    public class BarOptions
    {
        public bool AllowQuickCustomization { get; set; } = true;
        public bool DisableClose { get; set; }
        public bool DisableCustomization { get; set; }
        public bool DrawDragBorder { get; set; } = true;
        public bool MultiLine { get; set; }
        public bool UseWholeRow { get; set; }
    }

    /// <summary>A toolbar or menu bar: a ToolStrip holding the links of LinksPersistInfo.</summary>
    public class Bar
    {
        bool visible = true;
        internal ToolStrip Strip;
        public Bar() { }
        public BarManager Manager { get; internal set; }
        public string BarName { get; set; } = "";
        public string Text { get; set; } = "";
        public int DockCol { get; set; }
        public int DockRow { get; set; }
        public BarDockStyle DockStyle { get; set; } = BarDockStyle.Top;
        public BarCanDockStyle CanDockStyle { get; set; } = BarCanDockStyle.All;
        /// <summary>
        /// FloatLocation and CanDockStyle are only stored; bars never float or change dock here,
        /// unlike DevExpress.
        /// </summary>
        public Point FloatLocation { get; set; }
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
        public BarOptions OptionsBar { get; } = new BarOptions();
        public StandaloneBarDockControl StandaloneBarDockControl { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public int BarItemHorzIndent { get; set; }
        public int BarItemVertIndent { get; set; }
        public bool Visible { get => visible; set { visible = value; if (Strip != null) { Strip.Visible = value; (Strip.Parent as BarDockControl)?.FitToBars(); } } }

        internal ToolStrip CreateStrip(bool isMainMenu)
        {
            ToolStrip strip = isMainMenu ? new MenuStrip() : new ToolStrip();
            // With the grip hidden, the user cannot drag bars in this stub, whereas DevExpress
            // lets bars be moved unless options forbid it.
            strip.GripStyle = ToolStripGripStyle.Hidden;
            // Every strip docks to the top of its host, so bars in a Left or Right dock control
            // lie horizontally here, while DevExpress lays them out vertically.
            strip.Dock = System.Windows.Forms.DockStyle.Top;
            strip.Text = Text;
            strip.Name = BarName;
            strip.Stretch = true;
            if (Appearance.Options.UseBackColor) { strip.BackColor = Appearance.BackColor; strip.RenderMode = ToolStripRenderMode.System; }
            if (Appearance.Options.UseForeColor) strip.ForeColor = Appearance.ForeColor;
            if (Appearance.HasFont) strip.Font = Appearance.Font;
            LinksPersistInfo.Fill(strip.Items, isMainMenu);
            if (BarItemHorzIndent > 0 || BarItemVertIndent > 0)
                foreach (ToolStripItem item in strip.Items) item.Padding = new Padding(BarItemHorzIndent / 2, BarItemVertIndent / 2, BarItemHorzIndent / 2, BarItemVertIndent / 2);
            strip.Visible = visible;
            strip.Tag = this;
            Strip = strip;
            return strip;
        }
    }

    public class BarCollection : List<Bar>
    {
        public new void AddRange(IEnumerable<Bar> bars) { base.AddRange(bars); }
        public Bar this[string barName] => this.FirstOrDefault(b => b.BarName == barName);
    }

    public class BarItems : List<BarItem>
    {
        readonly BarManager owner;
        internal BarItems(BarManager owner) { this.owner = owner; }
        public new void Add(BarItem item) { item.Manager = item.Manager ?? owner; base.Add(item); }
        public new void AddRange(IEnumerable<BarItem> items) { foreach (var i in items) Add(i); }
        public BarItem this[string name] => this.FirstOrDefault(i => i.Name == name);
    }

    /// <summary>A command of a bar or menu. Its links follow Caption, Enabled and Visibility; a click raises ItemClick.</summary>
    public class BarItem : Component
    {
        string caption = "";
        bool enabled = true;
        BarItemVisibility visibility;
        Image glyph;
        internal readonly List<ToolStripItem> Views = new List<ToolStripItem>();
        public event ItemClickEventHandler ItemClick;

        public BarManager Manager { get; set; }
        public string Name { get; set; } = "";
        public int Id { get; set; }
        public string Hint { get; set; } = "";
        /// <summary>
        /// ImageIndex is stored but never drawn in this stub; only Glyph gives an image, whereas
        /// DevExpress takes ImageIndex from the manager's image list.
        /// </summary>
        public int ImageIndex { get; set; } = -1;
        public object Tag { get; set; }
        public BarItemLinkAlignment Alignment { get; set; }
        public BarItemPaintStyle PaintStyle { get; set; }
        /// <summary>
        /// Border is stored only and changes nothing on screen here.
        /// </summary>
        public BorderStyles Border { get; set; }
        /// <summary>
        /// A BarEditItem's views never show its Caption in this stub, while DevExpress can draw the
        /// caption beside the editor.
        /// </summary>
        public virtual string Caption { get => caption; set { caption = value ?? ""; if (!(this is BarEditItem)) foreach (var v in Views) v.Text = ShownText; } }
        protected virtual string ShownText => caption;
        public bool Enabled { get => enabled; set { enabled = value; foreach (var v in Views) v.Enabled = value; } }
        public BarItemVisibility Visibility { get => visibility; set { visibility = value; foreach (var v in Views) v.Visible = IsShown; } }
        public Image Glyph { get => glyph; set { glyph = value; foreach (var v in Views) v.Image = value; } }
        internal bool IsShown => visibility == BarItemVisibility.Always || visibility == BarItemVisibility.OnlyInRuntime;

        public void PerformClick() { OnClick(null); }

        protected internal virtual void OnClick(LinkPersistInfo link)
        {
            if (!enabled) return;
            var e = new ItemClickEventArgs(this, link);
            ItemClick?.Invoke(this, e);
            Manager?.RaiseItemClick(e);
        }

        /// <summary>Makes one on-screen view of this item for a toolbar (or a drop-down menu).</summary>
        internal ToolStripItem CreateToolStripItem(bool inMenu, LinkPersistInfo link)
        {
            var view = CreateView(inMenu);
            if (!(this is BarEditItem)) view.Text = ShownText;
            view.Name = Name;
            view.Enabled = enabled;
            view.Visible = IsShown;
            view.ToolTipText = Hint;
            if (glyph != null) view.Image = glyph;
            if (Alignment == BarItemLinkAlignment.Right) view.Alignment = ToolStripItemAlignment.Right;
            // Under the Standard paint style, a toolbar link here shows both glyph and caption,
            // whereas DevExpress shows only the glyph on a toolbar when the item has one.
            view.DisplayStyle = glyph != null && link?.PaintStyle != BarItemPaintStyle.Caption ? ToolStripItemDisplayStyle.ImageAndText : ToolStripItemDisplayStyle.Text;
            if (view is ToolStripSplitButton split) split.ButtonClick += (s, e) => OnClick(link);
            else view.Click += (s, e) => { if (!(view is ToolStripDropDownItem d && d.DropDownItems.Count > 0 && !(this is BarButtonItem))) OnClick(link); };
            Views.Add(view);
            return view;
        }
        protected virtual ToolStripItem CreateView(bool inMenu) => inMenu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripButton();
    }

    public class BarButtonItem : BarItem
    {
        bool down;
        public BarButtonItem() { }
        public BarButtonItem(BarManager manager, string caption) { Manager = manager; Caption = caption; }
        public BarButtonStyle ButtonStyle { get; set; }
        public bool ActAsDropDown { get; set; }
        public PopupMenu DropDownControl { get; set; }
        public int GroupIndex { get; set; }
        public bool Down
        {
            get => down;
            set
            {
                down = value;
                foreach (var v in Views) { if (v is ToolStripButton b) b.Checked = value; else if (v is ToolStripMenuItem m) m.Checked = value; }
                if (value && GroupIndex != 0 && Manager != null)
                    foreach (var other in Manager.Items.OfType<BarButtonItem>()) if (other != this && other.GroupIndex == GroupIndex && other.down) other.Down = false;
            }
        }
        protected internal override void OnClick(LinkPersistInfo link)
        {
            if (ButtonStyle == BarButtonStyle.Check && Enabled) Down = GroupIndex != 0 || !down;
            base.OnClick(link);
        }
        protected override ToolStripItem CreateView(bool inMenu)
        {
            // CheckDropDown gets neither a drop-down nor check toggling in this stub, whereas
            // DevExpress gives that style both.
            if (DropDownControl != null && (ButtonStyle == BarButtonStyle.DropDown || ActAsDropDown))
            {
                ToolStripDropDownItem d = inMenu ? (ToolStripDropDownItem)new ToolStripMenuItem() : ActAsDropDown ? new ToolStripDropDownButton() : (ToolStripDropDownItem)new ToolStripSplitButton();
                DropDownControl.LinksPersistInfo.FillOnOpen(d);
                return d;
            }
            var view = base.CreateView(inMenu);
            if (view is ToolStripButton b) b.Checked = down; else if (view is ToolStripMenuItem m) m.Checked = down;
            return view;
        }
    }

    public class BarCheckItem : BarItem
    {
        bool isChecked;
        public int GroupIndex { get; set; }
        public bool Checked
        {
            get => isChecked;
            set
            {
                isChecked = value;
                foreach (var v in Views) if (v is ToolStripMenuItem m) m.Checked = value; else if (v is ToolStripButton b) b.Checked = value;
                if (value && GroupIndex != 0 && Manager != null)
                    foreach (var other in Manager.Items.OfType<BarCheckItem>()) if (other != this && other.GroupIndex == GroupIndex && other.isChecked) other.Checked = false;
            }
        }
        protected internal override void OnClick(LinkPersistInfo link) { if (Enabled) Checked = GroupIndex != 0 || !isChecked; base.OnClick(link); }
    }

    public class BarStaticItem : BarItem
    {
        /// <summary>
        /// TextAlignment, LeftIndent and RightIndent are stored but not applied to the label here.
        /// </summary>
        public StringAlignment TextAlignment { get; set; }
        public int LeftIndent { get; set; }
        public int RightIndent { get; set; }
        public int Width { get; set; }
        protected override ToolStripItem CreateView(bool inMenu)
        {
            return new SpacedLabel { MinWidth = Width };
        }

        /// <summary>A label at least Width wide that counts its spaces, as a caption of spaces is used to leave room on a bar.</summary>
        sealed class SpacedLabel : ToolStripLabel
        {
            internal int MinWidth;
            public override Size GetPreferredSize(Size constrainingSize)
            {
                var size = base.GetPreferredSize(constrainingSize);
                using (var g = Graphics.FromHwnd(IntPtr.Zero))
                using (var fmt = new StringFormat(StringFormatFlags.MeasureTrailingSpaces))
                    size.Width = Math.Max(Math.Max(size.Width, MinWidth), (int)Math.Ceiling(g.MeasureString(Text ?? "", Font, PointF.Empty, fmt).Width) + Padding.Horizontal);
                return size;
            }
        }
    }

    /// <summary>A menu whose drop-down holds its own links.</summary>
    public class BarSubItem : BarItem
    {
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
        protected override ToolStripItem CreateView(bool inMenu)
        {
            ToolStripDropDownItem d = inMenu ? new ToolStripMenuItem() : (ToolStripDropDownItem)new ToolStripDropDownButton();
            LinksPersistInfo.FillOnOpen(d);
            return d;
        }
    }

    /// <summary>A menu that lists the manager's bars and shows or hides them.</summary>
    public class BarToolbarsListItem : BarItem
    {
        protected override ToolStripItem CreateView(bool inMenu)
        {
            ToolStripDropDownItem d = inMenu ? new ToolStripMenuItem() : (ToolStripDropDownItem)new ToolStripDropDownButton();
            d.DropDownOpening += (s, e) =>
            {
                d.DropDownItems.Clear();
                if (Manager == null) return;
                foreach (var bar in Manager.Bars.Where(b => b != Manager.MainMenu))
                {
                    var b = bar;
                    var entry = new ToolStripMenuItem(b.Text) { Checked = b.Visible };
                    entry.Click += (s2, e2) => b.Visible = !b.Visible;
                    d.DropDownItems.Add(entry);
                }
            };
            d.DropDownItems.Add(new ToolStripMenuItem(""));
            return d;
        }
    }

    /// <summary>An item that holds an editor (combo box, track bar, progress bar) on the bar.</summary>
    public class BarEditItem : BarItem
    {
        object editValue;
        public event EventHandler EditValueChanged;
        /// <summary>Raised when the user (not the code) picks or types a value on the bar.</summary>
        internal event EventHandler UserChanged;
        void SetByUser(object value) { EditValue = value; UserChanged?.Invoke(this, EventArgs.Empty); }
        public RepositoryItem Edit { get; set; }
        /// <summary>
        /// EditHeight is ignored; hosted editors keep their own or fixed heights.
        /// </summary>
        public int EditHeight { get; set; }
        public int Width { get; set; } = 100;
        public object EditValue
        {
            get => editValue;
            set
            {
                if (Equals(editValue, value)) return;
                editValue = value;
                foreach (var v in Views)
                {
                    if (v is ToolStripComboBox c) c.Text = Convert.ToString(value);
                    else if (v is ToolStripControlHost h && h.Control is TrackBar t && value != null) t.Value = Math.Max(t.Minimum, Math.Min(t.Maximum, Convert.ToInt32(value)));
                }
                EditValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        protected virtual TrackBar CreateTrackBar() => new TrackBar { Minimum = 0, Maximum = (Edit as RepositoryItemZoomTrackBar)?.Maximum ?? 10, TickStyle = TickStyle.None, AutoSize = false, Height = 22 };
        protected override ToolStripItem CreateView(bool inMenu)
        {
            if (Edit is RepositoryItemComboBox rc)
            {
                var c = new ToolStripComboBox { AutoSize = false, Width = Width };
                foreach (var i in rc.Items) c.Items.Add(i);
                c.Text = Convert.ToString(editValue);
                c.ComboBox.SelectionChangeCommitted += (s, e) => SetByUser(c.SelectedItem);
                c.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) SetByUser(c.Text); };
                return c;
            }
            if (Edit is RepositoryItemZoomTrackBar)
            {
                var t = CreateTrackBar();
                t.Width = Width;
                if (editValue != null) t.Value = Math.Max(t.Minimum, Math.Min(t.Maximum, Convert.ToInt32(editValue)));
                t.Scroll += (s, e) => SetByUser(t.Value);
                t.Margin = Padding.Empty;
                t.MaximumSize = new Size(Width, 22);
                return new ToolStripControlHost(t) { AutoSize = false, Size = new Size(Width, 22), Padding = Padding.Empty };
            }
            if (Edit is RepositoryItemProgressBar) return new ToolStripProgressBar { Width = Width };
            // Any other repository item shows only its value as a static label in this stub,
            // whereas DevExpress hosts the matching editor.
            return new ToolStripLabel(Convert.ToString(editValue));
        }
    }

    /// <summary>A context menu made of links; also the drop-down of a BarButtonItem.</summary>
    public class PopupMenu : Component, ISupportInitialize
    {
        /// <summary>
        /// This stub gives PopupMenu no way to show itself as a context menu; it appears only as a
        /// BarButtonItem's drop-down, unlike DevExpress, which can pop it up anywhere.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
        public PopupMenu() { }
        public PopupMenu(IContainer container) { container?.Add(this); }
        public BarManager Manager { get; set; }
        public string Name { get; set; }
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
    }

    public class BarAndDockingControllerBarProperties { public bool AllowLinkLighting { get; set; } = true; }

    public class BarAndDockingController : Component, ISupportInitialize
    {
        public BarAndDockingController() { }
        public BarAndDockingController(IContainer container) { container?.Add(this); }
        /// <summary>
        /// LookAndFeel and PaintStyleName are stored but never applied to the bars in this stub,
        /// while DevExpress restyles its bars from them.
        /// </summary>
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        public string PaintStyleName { get; set; } = "";
        public BarAndDockingControllerBarProperties PropertiesBar { get; } = new BarAndDockingControllerBarProperties();
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>The strip along one edge of the form that holds the bars docked there.</summary>
    public class BarDockControl : Panel
    {
        public BarDockControl() { TabStop = false; }
        public BarManager Manager { get; internal set; }
        internal void FitToBars()
        {
            int h = Controls.Cast<Control>().Where(c => (c.Tag as Bar)?.Visible ?? true).Sum(c => Math.Max(c.Height, c.PreferredSize.Height));
            // Left and Right dock controls are not resized to their bars here, unlike DevExpress,
            // which sizes every dock control.
            if (Dock == DockStyle.Top || Dock == DockStyle.Bottom || this is StandaloneBarDockControl) Height = h;
        }
    }

    public class StandaloneBarDockControl : BarDockControl { }

    public class DockControlCollection : List<BarDockControl>
    {
        public new void Add(BarDockControl control) { base.Add(control); }
    }

    /// <summary>Owns the bars and items of a form; EndInit (or the form's first showing) builds the strips.</summary>
    public class BarManager : Component, ISupportInitialize
    {
        Control form;
        bool built;
        public event ItemClickEventHandler ItemClick;
        public BarManager() { Items = new BarItems(this); }
        public BarManager(IContainer container) : this() { container?.Add(this); }
        public BarCollection Bars { get; } = new BarCollection();
        public BarItems Items { get; }
        public DockControlCollection DockControls { get; } = new DockControlCollection();
        public BarAndDockingController Controller { get; set; }
        public Bar MainMenu { get; set; }
        /// <summary>
        /// The status bar is built as an ordinary ToolStrip in this stub, not drawn as a status bar
        /// as in DevExpress.
        /// </summary>
        public Bar StatusBar { get; set; }
        public int MaxItemId { get; set; }
        /// <summary>
        /// The Allow flags and MdiMenuMergeStyle are only stored; this stub has no customization,
        /// toolbar popup or MDI menu merging.
        /// </summary>
        public bool AllowCustomization { get; set; } = true;
        public bool AllowQuickCustomization { get; set; } = true;
        public bool AllowMoveBarOnToolbar { get; set; } = true;
        public bool AllowShowToolbarsPopup { get; set; } = true;
        public bool TransparentEditors { get; set; }
        public BarMdiMenuMergeStyle MdiMenuMergeStyle { get; set; }
        public Control Form
        {
            get => form;
            set { form = value; if (form != null) form.HandleCreated += (s, e) => Build(); }
        }
        internal void RaiseItemClick(ItemClickEventArgs e) { ItemClick?.Invoke(this, e); }
        public void BeginInit() { }
        public void EndInit() { Build(); }

        /// <summary>Puts one ToolStrip per bar into the dock control that its DockStyle names.</summary>
        protected virtual void Build()
        {
            // Strips are built once, so bars, or links added to a bar, after this point never
            // appear, while DevExpress updates bars live; drop-down links still refill on each
            // opening.
            if (built || form == null) return;
            built = true;
            foreach (var item in Items) item.Manager = item.Manager ?? this;
            foreach (var d in DockControls) d.Manager = this;
            foreach (var bar in Bars.OrderByDescending(b => b.DockRow).ThenByDescending(b => b.DockCol))
            {
                bar.Manager = this;
                BarDockControl host = bar.DockStyle == BarDockStyle.Standalone ? bar.StandaloneBarDockControl
                    : DockControls.FirstOrDefault(d => !(d is StandaloneBarDockControl) && d.Dock == ToDock(bar.DockStyle));
                var strip = bar.CreateStrip(bar == MainMenu);
                if (host == null)
                {
                    strip.Dock = ToDock(bar.DockStyle) == DockStyle.Bottom ? DockStyle.Bottom : DockStyle.Top;
                    form.Controls.Add(strip);
                    continue;
                }
                host.Controls.Add(strip);
                strip.SizeChanged += (s, e) => host.FitToBars();
                host.FitToBars();
            }
        }
        static DockStyle ToDock(BarDockStyle s) => s == BarDockStyle.Bottom ? DockStyle.Bottom : s == BarDockStyle.Left ? DockStyle.Left : s == BarDockStyle.Right ? DockStyle.Right : DockStyle.Top;
    }
}
