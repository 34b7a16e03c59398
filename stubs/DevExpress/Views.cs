// Stand-in (not the vendor's code): the DevExpress.XtraGrid, XtraTreeList, XtraLayout and XtraTab controls that
// 005_FanSelector uses, written from its calls. Grid and tree list show their rows in a DataGridView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumn
    {
        public bool AllowEdit { get; set; } = true;
        public bool AllowFocus { get; set; } = true;
        public bool AllowGroup { get; set; } = true;
        public DefaultBoolean AllowMerge { get; set; } = DefaultBoolean.Default;
        public bool AllowShowHide { get; set; } = true;
    }

    public class GridColumn
    {
        public string Caption { get; set; } = "";
        public string FieldName { get; set; } = "";
        public string Name { get; set; } = "";
        /// <summary>
        /// This stub keeps Visible and VisibleIndex apart: Rebuild shows only the columns whose
        /// Visible is true, ordered by VisibleIndex. A column given only a VisibleIndex of 0 or
        /// more therefore stays hidden, unlike DevExpress, where a non-negative VisibleIndex shows
        /// the column.
        /// </summary>
        public bool Visible { get; set; }
        public int VisibleIndex { get; set; } = -1;
        public int Width { get; set; } = 75;
        public int MinWidth { get; set; } = 20;
        public int MaxWidth { get; set; }
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public DevExpress.Data.UnboundColumnType UnboundType { get; set; }
    }

    public class GridColumnSortInfo
    {
        public GridColumnSortInfo(GridColumn column, DevExpress.Data.ColumnSortOrder sortOrder) { Column = column; SortOrder = sortOrder; }
        public GridColumn Column { get; }
        public DevExpress.Data.ColumnSortOrder SortOrder { get; }
    }

    public class GridColumnCollection : NotifyList<GridColumn>
    {
        public void AddRange(GridColumn[] columns) { base.AddRange(columns); }
        public GridColumn this[string fieldName] => this.FirstOrDefault(c => c.FieldName == fieldName || c.Name == fieldName);
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    public class BaseView : Component, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public string Name { get; set; }
        public DevExpress.XtraGrid.GridControl GridControl { get; set; }
    }
}

namespace DevExpress.XtraGrid.Views.Grid
{
    using DevExpress.XtraGrid.Columns;

    /// <summary>
    /// ShowGroupPanel is only stored here, while the DevExpress grid shows a group panel above the
    /// column headers when it is true. ShowIndicator is applied by Rebuild as the row header
    /// column.
    /// </summary>
    public class GridOptionsView { public bool ShowGroupPanel { get; set; } = true; public bool ShowIndicator { get; set; } = true; }
    /// <summary>
    /// Editable is only stored, because the stub's table is always read-only. The DevExpress grid
    /// lets cells be edited while Editable is true.
    /// </summary>
    public class GridOptionsBehavior { public bool Editable { get; set; } = true; }

    public class GridColumnSortInfoCollection : List<GridColumnSortInfo>
    {
        public new void AddRange(IEnumerable<GridColumnSortInfo> items) { base.AddRange(items); }
    }

    /// <summary>The columns of a grid and the focused row; rows are the grid's DataSource list.</summary>
    public class GridView : DevExpress.XtraGrid.Views.Base.BaseView
    {
        public GridView() { Columns.Changed += (s, e) => GridControl?.Rebuild(); }
        public GridView(DevExpress.XtraGrid.GridControl grid) : this() { GridControl = grid; }
        public GridColumnCollection Columns { get; } = new GridColumnCollection();
        public GridOptionsView OptionsView { get; } = new GridOptionsView();
        public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
        /// <summary>
        /// Sort entries are kept but never applied, so rows appear in the data source's order,
        /// unlike DevExpress, which sorts the view by them.
        /// </summary>
        public GridColumnSortInfoCollection SortInfo { get; } = new GridColumnSortInfoCollection();
        public event EventHandler DoubleClick;
        internal void RaiseDoubleClick() { DoubleClick?.Invoke(this, EventArgs.Empty); }

        public int FocusedRowHandle
        {
            get => GridControl?.FocusedIndex ?? -1;
            set { if (GridControl != null) GridControl.FocusedIndex = value; }
        }
        public object GetRow(int rowHandle) => GridControl != null && rowHandle >= 0 && rowHandle < GridControl.Rows.Count ? GridControl.Rows[rowHandle] : null;
        public object GetFocusedRow() => GetRow(FocusedRowHandle);
    }
}

namespace DevExpress.XtraGrid
{
    using DevExpress.XtraGrid.Views.Base;
    using DevExpress.XtraGrid.Views.Grid;

    public class ViewCollection : List<BaseView>
    {
        public new void AddRange(IEnumerable<BaseView> views) { base.AddRange(views); }
    }

    /// <summary>Shows the rows of DataSource in the columns of its MainView (a GridView).</summary>
    public class GridControl : UserControl, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        readonly DataGridView table = new Grid
        {
            Dock = DockStyle.Fill, AutoGenerateColumns = false, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
            SelectionMode = DataGridViewSelectionMode.FullRowSelect, MultiSelect = false, RowHeadersVisible = false, BackgroundColor = SystemColors.Window
        };
        BaseView mainView;
        object dataSource;
        public GridControl()
        {
            Controls.Add(table);
            table.CellFormatting += (s, e) =>
            {
                var col = table.Columns[e.ColumnIndex].Tag as DevExpress.XtraGrid.Columns.GridColumn;
                if (col != null && col.DisplayFormat.FormatString != "" && e.Value != null) { e.Value = col.DisplayFormat.Format(e.Value); e.FormattingApplied = true; }
            };
            table.CellClick += (s, e) => OnClick(e);
            table.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0) { OnDoubleClick(e); View?.RaiseDoubleClick(); } };
        }
        GridView View => mainView as GridView;
        public object MenuManager { get; set; }
        public ViewCollection ViewCollection { get; } = new ViewCollection();
        public BaseView MainView { get => mainView; set { mainView = value; if (value != null) value.GridControl = this; Rebuild(); } }
        public object DataSource { get => dataSource; set { dataSource = value; Rebuild(); } }
        internal IList Rows => dataSource == null ? new object[0] : (ListBindingHelper.GetList(dataSource) as IList ?? new object[0]);
        internal int FocusedIndex
        {
            get => table.CurrentRow?.Index ?? -1;
            set { if (value >= 0 && value < table.Rows.Count && table.Columns.Count > 0) table.CurrentCell = table.Rows[value].Cells.Cast<DataGridViewCell>().FirstOrDefault(c => c.Visible); }
        }
        internal void Rebuild()
        {
            table.DataSource = null;
            table.Columns.Clear();
            if (View != null)
            {
                foreach (var c in View.Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex))
                {
                    var col = new DataGridViewTextBoxColumn { HeaderText = c.Caption, DataPropertyName = c.FieldName, Name = c.Name, Width = c.Width, Tag = c };
                    if (c.MinWidth > 2) col.MinimumWidth = c.MinWidth;
                    table.Columns.Add(col);
                }
                table.RowHeadersVisible = View.OptionsView.ShowIndicator;
            }
            if (dataSource != null) table.DataSource = dataSource;
        }
        public override void Refresh() { table.Refresh(); base.Refresh(); }
    }
}

namespace DevExpress.XtraTreeList.Data
{
    public enum UnboundColumnType { Bound, Integer, Decimal, DateTime, String, Boolean, Object }
}

namespace DevExpress.XtraTreeList.Columns
{
    public class TreeListColumn
    {
        string caption = "";
        public string Caption { get => caption; set { caption = value; Owner?.Changed(); } }
        public string FieldName { get; set; } = "";
        public string Name { get; set; } = "";
        /// <summary>
        /// As with GridColumn, Fill shows only the columns whose Visible is true, ordered by
        /// VisibleIndex, with no link between the two, unlike DevExpress.
        /// </summary>
        public bool Visible { get; set; }
        public int VisibleIndex { get; set; } = -1;
        public int Width { get; set; } = 75;
        SortOrder sortOrder = SortOrder.None;
        internal TreeList Owner;
        public SortOrder SortOrder { get => sortOrder; set { sortOrder = value; Owner?.Changed(); } }
        public DevExpress.XtraTreeList.Data.UnboundColumnType UnboundType { get; set; }
        /// <summary>
        /// The format is kept, but the tree list never applies it to cell text, unlike DevExpress,
        /// which formats the displayed values with it.
        /// </summary>
        public FormatInfo Format { get; } = new FormatInfo();
        public int AbsoluteIndex { get; internal set; }
    }

    public class TreeListColumnCollection : List<TreeListColumn>
    {
        readonly TreeList owner;
        internal TreeListColumnCollection(TreeList owner) { this.owner = owner; }
        public new void AddRange(IEnumerable<TreeListColumn> columns) { base.AddRange(columns); for (int i = 0; i < Count; i++) { this[i].AbsoluteIndex = i; this[i].Owner = owner; } owner.Changed(); }
        public TreeListColumn this[string name] => this.FirstOrDefault(c => c.Name == name || c.FieldName == name);
    }
}

namespace DevExpress.XtraTreeList.Nodes
{
    using DevExpress.XtraTreeList.Columns;

    /// <summary>A row of a tree list: its values by column position, its Tag and its child nodes.</summary>
    public class TreeListNode
    {
        internal object[] Values;
        internal TreeListNode(TreeList owner, TreeListNode parent, object[] values) { TreeList = owner; ParentNode = parent; Values = values; Nodes = new TreeListNodes(owner, this); }
        public TreeList TreeList { get; }
        public TreeListNode ParentNode { get; }
        public TreeListNodes Nodes { get; }
        public object Tag { get; set; }
        public object GetValue(TreeListColumn column) => column.AbsoluteIndex < Values.Length ? Values[column.AbsoluteIndex] : null;
        public void SetValue(TreeListColumn column, object value)
        {
            if (column.AbsoluteIndex >= Values.Length) Array.Resize(ref Values, column.AbsoluteIndex + 1);
            Values[column.AbsoluteIndex] = value;
            TreeList.Changed();
        }
    }

    public class TreeListNodes : IEnumerable<TreeListNode>, IEnumerable
    {
        readonly List<TreeListNode> list = new List<TreeListNode>();
        readonly TreeList owner;
        internal TreeListNodes(TreeList owner, TreeListNode parent) { this.owner = owner; ParentNode = parent; }
        public TreeListNode ParentNode { get; }
        public int Count => list.Count;
        public TreeListNode this[int index] => list[index];
        internal void Add(TreeListNode node) { list.Add(node); owner.Changed(); }
        public void Clear() { list.Clear(); owner.Changed(); }
        public void Remove(TreeListNode node) { if (node != null && list.Remove(node)) owner.Changed(); else node?.ParentNode?.Nodes.Remove(node); }
        public int IndexOf(TreeListNode node) => list.IndexOf(node);
        public IEnumerator<TreeListNode> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }
}

namespace DevExpress.XtraTreeList
{
    using DevExpress.XtraTreeList.Columns;
    using DevExpress.XtraTreeList.Nodes;

    public class GetCustomNodeCellStyleEventArgs : EventArgs
    {
        public GetCustomNodeCellStyleEventArgs(TreeListNode node, TreeListColumn column, AppearanceObject appearance) { Node = node; Column = column; Appearance = appearance; }
        public TreeListNode Node { get; }
        public TreeListColumn Column { get; }
        public AppearanceObject Appearance { get; }
    }
    public delegate void GetCustomNodeCellStyleEventHandler(object sender, GetCustomNodeCellStyleEventArgs e);

    /// <summary>
    /// FocusedRow colours are stored but never painted, whereas DevExpress draws the focused row
    /// with them.
    /// </summary>
    public class TreeListAppearanceCollection { public AppearanceObject FocusedRow { get; } = new AppearanceObject(); }
    public class TreeListOptionsBehavior { public bool Editable { get; set; } = true; public bool AutoFocusNewNode { get; set; } public bool PopulateServiceColumns { get; set; } }
    public class TreeListOptionsSelection { public bool EnableAppearanceFocusedCell { get; set; } = true; }
    /// <summary>
    /// Only ShowIndicator is read (by Fill). The focus frame and summary footer that DevExpress
    /// draws from these options do not appear here.
    /// </summary>
    public class TreeListOptionsView { public bool ShowFocusedFrame { get; set; } = true; public bool ShowIndicator { get; set; } = true; public bool ShowSummaryFooter { get; set; } }

    public class TreeListMultiSelection : IEnumerable<TreeListNode>
    {
        readonly TreeList owner;
        internal TreeListMultiSelection(TreeList owner) { this.owner = owner; }
        List<TreeListNode> Nodes => owner.SelectedNodes();
        public int Count => Nodes.Count;
        public TreeListNode this[int index] => Nodes[index];
        public void Clear() { owner.ClearSelection(); }
        public IEnumerator<TreeListNode> GetEnumerator() => Nodes.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => Nodes.GetEnumerator();
    }

    /// <summary>Rows appended with AppendNode (values by column position), shown in a DataGridView; children follow their parent.</summary>
    public class TreeList : UserControl, ISupportInitialize
    {
        public void BeginInit() { BeginUpdate(); }
        public void EndInit() { EndUpdate(); }
        readonly DataGridView table = new Grid
        {
            Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false, AllowUserToResizeRows = false,
            SelectionMode = DataGridViewSelectionMode.FullRowSelect, MultiSelect = false, RowHeadersVisible = false, BackgroundColor = SystemColors.Window,
            VirtualMode = false
        };
        readonly List<TreeListNode> shown = new List<TreeListNode>();
        int updates;
        bool dirty, filling;
        TreeListNode lastFocused;
        public event GetCustomNodeCellStyleEventHandler NodeCellStyle;

        public TreeList()
        {
            Columns = new TreeListColumnCollection(this);
            Nodes = new TreeListNodes(this, null);
            Selection = new TreeListMultiSelection(this);
            Controls.Add(table);
            table.CellFormatting += OnCellFormatting;
            table.SelectionChanged += (s, e) => { if (!filling) CheckFocus(); };
            table.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0) OnDoubleClick(e); };
            table.CellClick += (s, e) => OnClick(e);
            table.MouseDown += (s, e) => OnMouseDown(e);
            table.KeyDown += (s, e) => OnKeyDown(e);
        }
        public TreeListColumnCollection Columns { get; }
        public TreeListNodes Nodes { get; }
        public TreeListMultiSelection Selection { get; }
        public TreeListAppearanceCollection Appearance { get; } = new TreeListAppearanceCollection();
        public TreeListOptionsBehavior OptionsBehavior { get; } = new TreeListOptionsBehavior();
        public TreeListOptionsSelection OptionsSelection { get; } = new TreeListOptionsSelection();
        public TreeListOptionsView OptionsView { get; } = new TreeListOptionsView();
        public new BorderStyles BorderStyle { get; set; }
        public object MenuManager { get; set; }

        public TreeListNode AppendNode(object nodeData, TreeListNode parentNode)
        {
            object[] values = nodeData is object[] a ? a : nodeData is IEnumerable e && !(nodeData is string) ? e.Cast<object>().ToArray() : new[] { nodeData };
            var node = new TreeListNode(this, parentNode, (object[])values.Clone());
            (parentNode?.Nodes ?? Nodes).Add(node);
            if (OptionsBehavior.AutoFocusNewNode) FocusedNode = node;
            return node;
        }
        public void ClearNodes() { Nodes.Clear(); }
        public void BeginUpdate() { updates++; }
        public void EndUpdate() { if (--updates <= 0) { updates = 0; if (dirty) Fill(); } }
        public void BeginUnboundLoad() { BeginUpdate(); }
        public void EndUnboundLoad() { EndUpdate(); }
        public void BestFitColumns() { Fill(); table.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells); }
        public void ClearSorting() { foreach (var c in Columns) c.SortOrder = SortOrder.None; Fill(); }
        public override void Refresh() { Fill(); base.Refresh(); }

        public TreeListNode FocusedNode
        {
            get { int i = table.CurrentRow?.Index ?? -1; return i >= 0 && i < shown.Count ? shown[i] : null; }
            set
            {
                if (dirty) Fill();
                int i = value == null ? -1 : shown.IndexOf(value);
                filling = true;
                try
                {
                    if (i < 0) { table.ClearSelection(); table.CurrentCell = null; }
                    else { var cell = table.Rows[i].Cells.Cast<DataGridViewCell>().FirstOrDefault(c => c.Visible); if (cell != null) table.CurrentCell = cell; table.Rows[i].Selected = true; }
                }
                finally { filling = false; }
                CheckFocus();
            }
        }
        public TreeListNode MoveFirst() { Fill(); var first = shown.FirstOrDefault(); if (first != null) FocusedNode = first; return first; }
        internal List<TreeListNode> SelectedNodes() => table.SelectedRows.Cast<DataGridViewRow>().Select(r => r.Index).OrderBy(i => i).Where(i => i < shown.Count).Select(i => shown[i]).ToList();
        internal void ClearSelection() { table.ClearSelection(); }

        void CheckFocus()
        {
            var now = FocusedNode;
            if (now == lastFocused) return;
            lastFocused = now;
        }

        internal void Changed() { dirty = true; if (updates == 0) Fill(); }

        /// <summary>
        /// Walk yields each node followed at once by all its descendants, so the table is a flat
        /// list with every child shown, without indentation or expand buttons. The DevExpress tree
        /// list hides the children of collapsed nodes.
        /// </summary>
        IEnumerable<TreeListNode> Walk(IEnumerable<TreeListNode> nodes)
        {
            // Only the first column with a sort order is used, at every level, whereas DevExpress
            // can sort by several columns at once.
            var sort = Columns.FirstOrDefault(c => c.SortOrder != SortOrder.None);
            if (sort != null)
                nodes = sort.SortOrder == SortOrder.Ascending ? nodes.OrderBy(n => n.GetValue(sort), Comparer.Instance) : nodes.OrderByDescending(n => n.GetValue(sort), Comparer.Instance);
            foreach (var n in nodes) { yield return n; foreach (var c in Walk(n.Nodes)) yield return c; }
        }

        /// <summary>Rebuilds the shown rows from the nodes, keeping the focused node.</summary>
        void Fill()
        {
            dirty = false;
            var focus = lastFocused;
            filling = true;
            try
            {
                var visible = Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex).ToList();
                if (table.Columns.Count != visible.Count || visible.Where((c, i) => table.Columns[i].Tag != c).Any())
                {
                    table.Rows.Clear();
                    table.Columns.Clear();
                    foreach (var c in visible)
                        table.Columns.Add(new DataGridViewTextBoxColumn { HeaderText = c.Caption, Name = c.Name, Width = Math.Max(c.Width, 5), Tag = c, SortMode = DataGridViewColumnSortMode.NotSortable });
                }
                for (int col = 0; col < visible.Count; col++)
                    table.Columns[col].HeaderText = visible[col].Caption;
                table.RowHeadersVisible = OptionsView.ShowIndicator;
                if (Font != null) table.Font = Font;
                shown.Clear();
                shown.AddRange(Walk(Nodes));
                table.Rows.Clear();
                foreach (var n in shown) table.Rows.Add(visible.Select(c => n.GetValue(c)).ToArray());
                int i = focus == null ? -1 : shown.IndexOf(focus);
                table.ClearSelection();
                if (i >= 0 && table.Columns.Count > 0) { table.CurrentCell = table.Rows[i].Cells[0]; table.Rows[i].Selected = true; }
                else if (table.Rows.Count > 0 && table.Columns.Count > 0) { table.CurrentCell = null; }
            }
            finally { filling = false; }
            CheckFocus();
        }

        void OnCellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= shown.Count) return;
            var appearance = new AppearanceObject { Font = e.CellStyle.Font ?? table.Font, ForeColor = e.CellStyle.ForeColor.IsEmpty ? table.DefaultCellStyle.ForeColor : e.CellStyle.ForeColor };
            appearance.Options.UseFont = false; appearance.Options.UseForeColor = false;
            NodeCellStyle?.Invoke(this, new GetCustomNodeCellStyleEventArgs(shown[e.RowIndex], table.Columns[e.ColumnIndex].Tag as TreeListColumn, appearance));
            // Only ForeColor, Font and BackColor are applied; the BackColor2 gradient that
            // DevExpress paints is ignored.
            if (appearance.Options.UseForeColor) { e.CellStyle.ForeColor = appearance.ForeColor; e.CellStyle.SelectionForeColor = appearance.ForeColor; }
            if (appearance.Options.UseFont) e.CellStyle.Font = appearance.Font;
            if (appearance.Options.UseBackColor) e.CellStyle.BackColor = appearance.BackColor;
        }

        sealed class Comparer : IComparer<object>
        {
            internal static readonly Comparer Instance = new Comparer();
            public int Compare(object a, object b)
            {
                if (a is IConvertible && b is IConvertible && double.TryParse(Convert.ToString(a), out var x) && double.TryParse(Convert.ToString(b), out var y)) return x.CompareTo(y);
                return string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCulture);
            }
        }
    }
}

namespace DevExpress.XtraLayout.Utils
{
    public enum LayoutVisibility { Always, Never, OnlyInCustomization, OnlyInRuntime }
    public struct Padding
    {
        public Padding(int left, int right, int top, int bottom) { Left = left; Right = right; Top = top; Bottom = bottom; }
        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
        public int Bottom { get; set; }
    }
}

namespace DevExpress.XtraLayout
{
    using DevExpress.XtraLayout.Utils;

    public enum SizeConstraintsType { Default, SupportHorzAlignment, Custom }

    public class OptionsItemText { public int TextToControlDistance { get; set; } }
    public class OptionsCustomizationForm { public Rectangle? DesignTimeCustomizationFormPositionAndSize { get; set; } }
    public class OptionsFocus { public bool EnableAutoTabOrder { get; set; } = true; }

    /// <summary>An item of a layout: the stand-in keeps the designer's positions, which the controls already carry.</summary>
    public class BaseLayoutItem : Component, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        LayoutVisibility visibility;
        public string Name { get; set; }
        public string Text { get; set; } = "";
        public string CustomizationFormText { get; set; } = "";
        public bool TextVisible { get; set; } = true;
        public Point Location { get; set; }
        public Size Size { get; set; }
        public LayoutVisibility Visibility { get => visibility; set { visibility = value; ApplyVisibility(); } }
        protected virtual void ApplyVisibility() { }
    }

    public class LayoutControlItem : BaseLayoutItem
    {
        Control control;
        public Control Control { get => control; set { control = value; ApplyVisibility(); } }
        public Size MaxSize { get; set; }
        public Size MinSize { get; set; }
        public SizeConstraintsType SizeConstraintsType { get; set; }
        public Size TextSize { get; set; }
        public int TextToControlDistance { get; set; }
        public bool FillControlToClientArea { get; set; } = true;
        /// <summary>
        /// Only Never hides the control here, whereas DevExpress also hides OnlyInCustomization
        /// items outside customization mode.
        /// </summary>
        protected override void ApplyVisibility() { if (control != null) control.Visible = Visibility != LayoutVisibility.Never; }
    }

    public class SplitterItem : BaseLayoutItem { public bool AllowHotTrack { get; set; } }
    public class EmptySpaceItem : BaseLayoutItem { }

    public class LayoutItemCollection : List<BaseLayoutItem>
    {
        public new void AddRange(IEnumerable<BaseLayoutItem> items) { base.AddRange(items); }
    }

    public class LayoutControlGroup : BaseLayoutItem
    {
        public LayoutItemCollection Items { get; } = new LayoutItemCollection();
        public DefaultBoolean EnableIndentsWithoutBorders { get; set; }
        public bool GroupBordersVisible { get; set; } = true;
        public OptionsItemText OptionsItemText { get; } = new OptionsItemText();
        public Padding Padding { get; set; }
    }

    /// <summary>Holds controls at the positions the designer gave them; scrolls when the window is smaller.</summary>
    public class LayoutControl : Panel, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public LayoutControl() { AutoScroll = true; }
        public bool AllowCustomizationMenu { get; set; } = true;
        /// <summary>
        /// Root and its items are only stored, so controls stay where the designer placed them and
        /// are not resized with the window. The DevExpress layout control arranges controls by its
        /// layout items.
        /// </summary>
        public LayoutControlGroup Root { get; set; }
        public OptionsCustomizationForm OptionsCustomizationForm { get; } = new OptionsCustomizationForm();
        public OptionsFocus OptionsFocus { get; } = new OptionsFocus();
    }
}

namespace DevExpress.XtraTab
{
    public enum TabHeaderLocation { Top, Bottom, Left, Right }

    public class XtraTabPage : TabPage
    {
        public XtraTabPage() { }
        public XtraTabPage(string text) : base(text) { }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
    }

    /// <summary>A tab control whose headers can be hidden (ShowTabHeader False), as the technical screen does.</summary>
    public class XtraTabControl : TabControl, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        TabHeaderLocation location;
        DefaultBoolean showHeader = DefaultBoolean.Default;
        public TabHeaderLocation HeaderLocation
        {
            get => location;
            set { location = value; Alignment = value == TabHeaderLocation.Left ? TabAlignment.Left : value == TabHeaderLocation.Right ? TabAlignment.Right : value == TabHeaderLocation.Bottom ? TabAlignment.Bottom : TabAlignment.Top; }
        }
        public DefaultBoolean ShowHeaderFocus { get; set; }
        public DefaultBoolean ShowTabHeader
        {
            get => showHeader;
            set
            {
                showHeader = value;
                // The header strip is shrunk to one-pixel flat buttons rather than removed as in
                // DevExpress.
                if (value == DefaultBoolean.False) { Appearance = TabAppearance.FlatButtons; ItemSize = new Size(0, 1); SizeMode = TabSizeMode.Fixed; }
                else { Appearance = TabAppearance.Normal; SizeMode = TabSizeMode.Normal; }
            }
        }
        public XtraTabPage SelectedTabPage { get => (XtraTabPage)SelectedTab; set => SelectedTab = value; }
    }
}
