// Stand-in (not the vendor's code): the DevExpress.XtraEditors editors and their Properties objects that
// 005_FanSelector uses, written from its calls and built on System.Windows.Forms controls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Controls
{
    public enum BorderStyles { Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003 }
    public enum ButtonPredefines { Ellipsis, Close, Right, Left, Up, Down, OK, Plus, Minus, Undo, Redo, Delete, Search, Clear, Combo, SpinUp, SpinDown, SpinLeft, SpinRight, DropDown, Glyph }
    public enum CheckStyles { Standard, Radio, UserDefined, Default = Standard }
    public enum TextEditStyles { Standard, DisableTextEditor, HideTextEditor }
    public enum EditValueChangedFiringMode { Default, Buffered }

    public class ChangingEventArgs : CancelEventArgs
    {
        public ChangingEventArgs(object oldValue, object newValue) { OldValue = oldValue; NewValue = newValue; }
        public object OldValue { get; }
        public object NewValue { get; set; }
    }
    public delegate void ChangingEventHandler(object sender, ChangingEventArgs e);

    public class EditorButton
    {
        public EditorButton() : this(ButtonPredefines.Combo) { }
        public EditorButton(ButtonPredefines kind) { Kind = kind; }
        /// <summary>
        /// Only the kind, caption, image, visibility and enabled state are kept in this stub. The
        /// width, the side of the box, the image location, the shortcut, the appearance, the tool
        /// tip, the tag and the super tip are dropped, unlike DevExpress, whose button keeps each
        /// of these as a property.
        /// </summary>
        public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft,
            ImageLocation imageLocation, Image image, KeyShortcut shortcut, AppearanceObject appearance, string toolTip,
            object tag, object superTip, bool enableImageTransparency)
        { Kind = kind; Caption = caption; Image = image; Visible = visible; Enabled = enabled; }
        public ButtonPredefines Kind { get; set; }
        public string Caption { get; set; }
        public Image Image { get; set; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
    }

    public class EditorButtonCollection : List<EditorButton>
    {
        public new void AddRange(IEnumerable<EditorButton> buttons) { base.AddRange(buttons); }
    }

    /// <summary>One column of a lookup's drop-down; the stand-in shows the DisplayMember column.</summary>
    public class LookUpColumnInfo
    {
        public LookUpColumnInfo() { }
        public LookUpColumnInfo(string fieldName) { FieldName = fieldName; Caption = fieldName; }
        public string FieldName { get; set; }
        public string Caption { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class LookUpColumnInfoCollection : List<LookUpColumnInfo>
    {
        public int VisibleCount => this.Count(c => c.Visible);
        public LookUpColumnInfo this[string fieldName] => this.FirstOrDefault(c => c.FieldName == fieldName);
    }

    public class ImageComboBoxItem
    {
        public ImageComboBoxItem() { }
        public ImageComboBoxItem(string description, object value, int imageIndex) { Description = description; Value = value; ImageIndex = imageIndex; }
        public string Description { get; set; }
        public object Value { get; set; }
        public int ImageIndex { get; set; } = -1;
        public override string ToString() => Description;
    }

    public class RadioGroupItem
    {
        string description;
        internal event EventHandler Changed;
        public RadioGroupItem() { }
        public RadioGroupItem(object value, string description) { Value = value; this.description = description; }
        public object Value { get; set; }
        public string Description { get => description; set { description = value; Changed?.Invoke(this, EventArgs.Empty); } }
    }

    public class CheckedListBoxItem
    {
        object value; CheckState state;
        internal CheckedListBoxControl Owner;
        public CheckedListBoxItem() { }
        public CheckedListBoxItem(object value) { this.value = value; }
        public object Value { get => value; set { this.value = value; Owner?.RefreshItem(this); } }
        public CheckState CheckState { get => state; set { state = value; Owner?.RefreshItem(this); } }
        public string Description { get; set; }
        public override string ToString() => Description ?? Convert.ToString(value);
    }

    /// <summary>A list that tells its owner of every change, so a control can redraw its items.</summary>
    public class NotifyList<T> : System.Collections.ObjectModel.Collection<T>
    {
        bool quiet;
        public event EventHandler Changed;
        protected void OnChanged() { if (!quiet) Changed?.Invoke(this, EventArgs.Empty); }
        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); OnChanged(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); OnChanged(); }
        protected override void SetItem(int index, T item) { base.SetItem(index, item); OnChanged(); }
        protected override void ClearItems() { base.ClearItems(); OnChanged(); }
        public void AddRange(IEnumerable<T> items) { quiet = true; try { foreach (var i in items) Add(i); } finally { quiet = false; } OnChanged(); }
    }

    public class ComboBoxItemCollection : NotifyList<object>
    {
        public void AddRange(object[] items) { base.AddRange(items); }
    }

    public class ImageComboBoxItemCollection : NotifyList<ImageComboBoxItem>
    {
    }

    public class RadioGroupItemCollection : NotifyList<RadioGroupItem>
    {
        protected override void InsertItem(int index, RadioGroupItem item) { item.Changed += (s, e) => OnChanged(); base.InsertItem(index, item); }
    }

    public class CheckedListBoxItemCollection : NotifyList<CheckedListBoxItem>
    {
        public CheckedListBoxItem Add(object value) { var item = value as CheckedListBoxItem ?? new CheckedListBoxItem(value); base.Add(item); return item; }
        public new void Remove(CheckedListBoxItem item) { base.Remove(item); }
        public void Remove(object value) { var item = value as CheckedListBoxItem ?? this.FirstOrDefault(i => Equals(i.Value, value)); if (item != null) base.Remove(item); }
    }

    static class Editors
    {
        /// <summary>Equal values, also across numeric types (a Short key against an Integer setting or an enum value).</summary>
        internal static bool Same(object a, object b)
        {
            if (a == null || a == DBNull.Value) return b == null || b == DBNull.Value;
            if (b == null || b == DBNull.Value) return false;
            if (a.Equals(b)) return true;
            if (IsNumber(a) && IsNumber(b)) return Convert.ToDecimal(a) == Convert.ToDecimal(b);
            return string.Equals(Convert.ToString(a, CultureInfo.InvariantCulture), Convert.ToString(b, CultureInfo.InvariantCulture));
        }
        static bool IsNumber(object o) => o is byte || o is short || o is int || o is long || o is float || o is double || o is decimal || o is ushort || o is uint || o is ulong || o is sbyte || o is Enum;
    }
}

namespace DevExpress.XtraEditors.Mask
{
    public enum MaskType { None, DateTime, DateTimeAdvancingCaret, Numeric, RegEx, Regular, Simple, Custom }
    public class MaskProperties
    {
        public MaskType MaskType { get; set; }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    public enum ScrollThumbStyle { Rectangle, ArrowDownRight }

    public class RepositoryItem : Component, ISupportInitialize
    {
        public event EventHandler PropertiesChanged;
        protected void OnPropertiesChanged() { PropertiesChanged?.Invoke(this, EventArgs.Empty); }
        public string Name { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        bool readOnly;
        public bool ReadOnly { get => readOnly; set { readOnly = value; OnPropertiesChanged(); } }
        public bool AllowFocused { get; set; } = true;
        public BorderStyles BorderStyle { get; set; }
        public bool UseParentBackground { get; set; }
        int loading;
        /// <summary>True between BeginInit and EndInit (the designer's set-up), when the editor raises no change events.</summary>
        public bool IsLoading => loading > 0;
        public void BeginInit() { loading++; }
        public void EndInit() { if (loading > 0) loading--; OnPropertiesChanged(); }
    }

    public class RepositoryItemTextEdit : RepositoryItem
    {
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public FormatInfo EditFormat { get; } = new FormatInfo();
        public DevExpress.XtraEditors.Mask.MaskProperties Mask { get; } = new DevExpress.XtraEditors.Mask.MaskProperties();
        /// <summary>
        /// EditValueChangedDelay and EditValueChangedFiringMode are only stored in this stub, so
        /// EditValueChanged fires on every change. In DevExpress, the Buffered mode holds
        /// EditValueChanged back until the delay has passed.
        /// </summary>
        public int EditValueChangedDelay { get; set; }
        public EditValueChangedFiringMode EditValueChangedFiringMode { get; set; }
        public DefaultBoolean AllowNullInput { get; set; } = DefaultBoolean.Default;
        public string NullText { get; set; } = "";
    }

    public class RepositoryItemButtonEdit : RepositoryItemTextEdit
    {
        public EditorButtonCollection Buttons { get; } = new EditorButtonCollection();
        TextEditStyles style;
        public TextEditStyles TextEditStyle { get => style; set { style = value; OnPropertiesChanged(); } }
    }

    public class RepositoryItemCalcEdit : RepositoryItemButtonEdit { }

    public class RepositoryItemComboBox : RepositoryItemButtonEdit
    {
        public RepositoryItemComboBox() { Items.Changed += (s, e) => OnPropertiesChanged(); }
        public ComboBoxItemCollection Items { get; } = new ComboBoxItemCollection();
        /// <summary>
        /// DropDownRows and AutoComplete are stored but never read here. The drop-down keeps the
        /// height that the WinForms ComboBox gives it, and typing does not complete an item. In
        /// DevExpress, both settings take effect.
        /// </summary>
        public int DropDownRows { get; set; } = 7;
        public bool AutoComplete { get; set; } = true;
    }

    public class RepositoryItemImageComboBox : RepositoryItemButtonEdit
    {
        public RepositoryItemImageComboBox() { Items.Changed += (s, e) => OnPropertiesChanged(); }
        public ImageComboBoxItemCollection Items { get; } = new ImageComboBoxItemCollection();
        public object LargeImages { get; set; }
    }

    /// <summary>A lookup's list: rows of DataSource, shown by DisplayMember, keyed by ValueMember.</summary>
    public class RepositoryItemLookUpEdit : RepositoryItemButtonEdit
    {
        object dataSource; string display = "", valueMember = "";
        public object DataSource { get => dataSource; set { dataSource = value; OnPropertiesChanged(); } }
        public string DisplayMember { get => display; set { display = value ?? ""; OnPropertiesChanged(); } }
        public string ValueMember { get => valueMember; set { valueMember = value ?? ""; OnPropertiesChanged(); } }
        public LookUpColumnInfoCollection Columns { get; } = new LookUpColumnInfoCollection();
        public int DropDownRows { get; set; } = 7;
        /// <summary>
        /// ShowHeader, ShowFooter, PopupSizeable and PopupFormMinSize are never read in this stub.
        /// The drop-down is a plain owner-drawn list with no column header row, no footer and no
        /// resize grip. DevExpress shows these in its lookup popup.
        /// </summary>
        public bool ShowHeader { get; set; } = true;
        public bool ShowFooter { get; set; } = true;
        public int PopupWidth { get; set; }
        public Size PopupFormMinSize { get; set; }
        public bool PopupSizeable { get; set; } = true;

        internal IList Rows()
        {
            if (dataSource == null) return new object[0];
            var list = ListBindingHelper.GetList(dataSource) as IList;
            return list ?? new object[0];
        }
        internal static object Field(object row, string member)
        {
            if (row == null) return null;
            if (string.IsNullOrEmpty(member)) return row;
            var prop = TypeDescriptor.GetProperties(row).Find(member, true);
            return prop?.GetValue(row);
        }
        internal int IndexOfKey(object key)
        {
            var rows = Rows();
            for (int i = 0; i < rows.Count; i++) if (Editors.Same(Field(rows[i], valueMember), key)) return i;
            return -1;
        }
        public object GetDataSourceRowByKeyValue(object keyValue)
        {
            int i = IndexOfKey(keyValue);
            return i < 0 ? null : Rows()[i];
        }
        public string GetDisplayText(object editValue)
        {
            int i = IndexOfKey(editValue);
            return i < 0 ? NullText : Convert.ToString(Field(Rows()[i], display));
        }
    }

    public class RepositoryItemCheckEdit : RepositoryItem
    {
        string caption = "";
        public string Caption { get => caption; set { caption = value; OnPropertiesChanged(); } }
        CheckStyles style;
        public CheckStyles CheckStyle { get => style; set { style = value; OnPropertiesChanged(); } }
        public int RadioGroupIndex { get; set; } = -1;
        public Image PictureChecked { get; set; }
        public Image PictureGrayed { get; set; }
        public Image PictureUnchecked { get; set; }
    }

    public class RepositoryItemRadioGroup : RepositoryItem
    {
        public RepositoryItemRadioGroup() { Items.Changed += (s, e) => OnPropertiesChanged(); }
        public RadioGroupItemCollection Items { get; } = new RadioGroupItemCollection();
    }

    public class RepositoryItemPictureEdit : RepositoryItem
    {
        /// <summary>
        /// PictureAlignment and ShowMenu are never read here: the picture is always zoomed to fit
        /// and no context menu appears. In DevExpress, the picture editor offers its context menu
        /// when ShowMenu is true.
        /// </summary>
        public ContentAlignment PictureAlignment { get; set; } = ContentAlignment.MiddleCenter;
        public bool ShowMenu { get; set; } = true;
    }

    public class RepositoryItemProgressBar : RepositoryItem { }

    public class RepositoryItemZoomTrackBar : RepositoryItem
    {
        public VertAlignment Alignment { get; set; }
        public int Maximum { get; set; } = 10;
        public ScrollThumbStyle ScrollThumbStyle { get; set; }
    }
}

namespace DevExpress.XtraEditors
{
    public enum ImageLocation { Default, TopCenter, TopLeft, TopRight, MiddleCenter, MiddleLeft, MiddleRight, BottomCenter, BottomLeft, BottomRight }
    public enum LabelAutoSizeMode { Default, None, Horizontal, Vertical }

    public static class XtraMessageBox
    {
        /// <summary>
        /// The standard Windows message box is shown here rather than the skinned DevExpress
        /// dialog, so the look-and-feel settings have no effect on it.
        /// </summary>
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) => MessageBox.Show(text, caption, buttons, icon);
    }

    public class XtraForm : Form
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
    }

    public class PanelControl : Panel, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public class GroupControl : GroupBox, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public class XtraScrollableControl : Panel
    {
        public XtraScrollableControl() { AutoScroll = true; Appearance.Changed += (s, e) => { if (Appearance.Options.UseBackColor) BackColor = Appearance.BackColor; }; }
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public class LabelControl : Label
    {
        LabelAutoSizeMode mode;
        public LabelControl()
        {
            AutoSize = true;
            Appearance.Changed += (s, e) => ApplyAppearance();
        }
        void ApplyAppearance()
        {
            if (Appearance.Options.UseBackColor) BackColor = Appearance.BackColor;
            if (Appearance.Options.UseForeColor) ForeColor = Appearance.ForeColor;
            if (Appearance.HasFont) Font = Appearance.Font;
        }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public LabelAutoSizeMode AutoSizeMode { get => mode; set { mode = value; AutoSize = value == LabelAutoSizeMode.Default || value == LabelAutoSizeMode.Horizontal; } }
        /// <summary>
        /// BorderStyle is only stored in this stub; it hides the Label property, so no border is
        /// ever drawn. DevExpress draws the chosen border around the label.
        /// </summary>
        public new BorderStyles BorderStyle { get; set; }
    }

    public class SimpleButton : Button
    {
        ImageLocation loc;
        public ImageLocation ImageLocation
        {
            get => loc;
            set
            {
                loc = value;
                // Only TopCenter and MiddleLeft move the image in this stub. Every other location
                // centres it and leaves TextImageRelation as it was. DevExpress places the image
                // at each listed location.
                if (value == ImageLocation.TopCenter) { ImageAlign = ContentAlignment.TopCenter; TextImageRelation = TextImageRelation.ImageAboveText; }
                else if (value == ImageLocation.MiddleLeft) { ImageAlign = ContentAlignment.MiddleLeft; TextImageRelation = TextImageRelation.ImageBeforeText; }
                else ImageAlign = ContentAlignment.MiddleCenter;
            }
        }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
    }

    /// <summary>A push button that stays down; buttons of one GroupIndex (not -1) in a parent work as one choice.</summary>
    public class CheckButton : CheckBox
    {
        ImageLocation loc;
        public CheckButton() { Appearance = System.Windows.Forms.Appearance.Button; TextAlign = ContentAlignment.MiddleCenter; }
        public int GroupIndex { get; set; } = -1;
        public ImageLocation ImageLocation
        {
            get => loc;
            set { loc = value; if (value == ImageLocation.TopCenter) { ImageAlign = ContentAlignment.TopCenter; TextImageRelation = TextImageRelation.ImageAboveText; } }
        }
        protected override void OnClick(EventArgs e)
        {
            if (GroupIndex != -1 && Checked) { base.OnClick(e); Checked = true; return; }
            base.OnClick(e);
        }
        protected override void OnCheckedChanged(EventArgs e)
        {
            BackColor = Checked ? SystemColors.Highlight : SystemColors.Control;
            ForeColor = Checked ? SystemColors.HighlightText : SystemColors.ControlText;
            if (Checked && GroupIndex != -1 && Parent != null)
                foreach (var other in Parent.Controls.OfType<CheckButton>())
                    if (other != this && other.GroupIndex == GroupIndex) other.Checked = false;
            base.OnCheckedChanged(e);
        }
    }

    /// <summary>Base of the editors: an EditValue, its Changing/Changed events and a Properties object.</summary>
    public abstract class BaseEdit : UserControl
    {
        object editValue;
        protected bool updating;
        public event EventHandler EditValueChanged;
        public event ChangingEventHandler EditValueChanging;

        protected BaseEdit() { Size = new Size(100, 20); }
        internal abstract RepositoryItem PropertiesCore { get; }
        /// <summary>While the designer sets the editor up (its Properties between BeginInit and EndInit) no change event is raised.</summary>
        protected bool Loading => PropertiesCore?.IsLoading == true;
        public object MenuManager { get; set; }
        public bool EnterMoveNextControl { get; set; }
        public virtual bool EditorContainsFocus => ContainsFocus;
        public virtual object EditValue
        {
            get => editValue;
            set => SetEditValue(value, true);
        }

        /// <summary>Sets the value; raises EditValueChanging (which may cancel) and EditValueChanged.</summary>
        protected bool SetEditValue(object value, bool updateView)
        {
            if (Equals(editValue, value)) { if (updateView) UpdateView(); return true; }
            var e = new ChangingEventArgs(editValue, value);
            if (!Loading) EditValueChanging?.Invoke(this, e);
            if (e.Cancel) { UpdateView(); return false; }
            editValue = e.NewValue;
            if (updateView) UpdateView();
            if (!Loading) OnEditValueChanged();
            return true;
        }
        protected virtual void OnEditValueChanged() { EditValueChanged?.Invoke(this, EventArgs.Empty); }
        protected abstract void UpdateView();

        protected void Host(Control inner)
        {
            inner.Dock = DockStyle.Fill;
            Controls.Add(inner);
            inner.Click += (s, e) => OnClick(e);
            inner.DoubleClick += (s, e) => OnDoubleClick(e);
            inner.KeyDown += (s, e) => OnKeyDown(e);
            inner.KeyUp += (s, e) => OnKeyUp(e);
            inner.KeyPress += (s, e) => OnKeyPress(e);
            inner.GotFocus += (s, e) => OnGotFocus(e);
            inner.LostFocus += (s, e) => OnLostFocus(e);
            inner.Enter += (s, e) => OnEnter(e);
            inner.Leave += (s, e) => OnLeave(e);
        }
    }

    /// <summary>A one-line text box. With a numeric mask the EditValue is a Decimal. Each editor below declares
    /// its own Properties, once, so that reflection finds one property of that name.</summary>
    public abstract class TextEditBase : BaseEdit
    {
        protected readonly TextBox box = new TextBox();
        readonly RepositoryItemTextEdit props;
        protected TextEditBase(RepositoryItemTextEdit properties)
        {
            props = properties;
            Host(box);
            box.TextChanged += (s, e) => { if (!updating) SetEditValue(ParseText(box.Text), false); };
            box.LostFocus += (s, e) => UpdateView();
            box.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter && EnterMoveNextControl) FindForm()?.SelectNextControl(this, true, true, true, true); };
            props.PropertiesChanged += (s, e) => ApplyProperties();
            props.Appearance.Changed += (s, e) => ApplyProperties();
            props.Appearance.TextOptions.HAlignment = HorzAlignment.Default;
        }
        protected RepositoryItemTextEdit Props => props;
        internal override RepositoryItem PropertiesCore => props;
        void ApplyProperties()
        {
            box.ReadOnly = props.ReadOnly || (props is RepositoryItemButtonEdit b && b.TextEditStyle != TextEditStyles.Standard);
            var h = props.Appearance.TextOptions.HAlignment;
            box.TextAlign = h == HorzAlignment.Far ? HorizontalAlignment.Right : h == HorzAlignment.Center ? HorizontalAlignment.Center : HorizontalAlignment.Left;
            if (props.Appearance.Options.UseBackColor) box.BackColor = props.Appearance.BackColor;
            if (props.Appearance.Options.UseForeColor) box.ForeColor = props.Appearance.ForeColor;
        }
        protected override void OnLayout(LayoutEventArgs e) { if (props != null) ApplyProperties(); base.OnLayout(e); }
        public override bool EditorContainsFocus => box.Focused;
        // A numeric mask or a numeric edit format makes the text a number (empty text: no value).
        protected virtual bool Numeric => props.Mask.MaskType == DevExpress.XtraEditors.Mask.MaskType.Numeric || props.EditFormat.FormatType == FormatType.Numeric;

        /// <summary>
        /// Only a numeric mask changes what this stub does, by turning the text into a Decimal. No
        /// mask restricts what can be typed, unlike DevExpress, where the mask type and its mask
        /// string limit the input as it is typed.
        /// </summary>
        protected virtual object ParseText(string text)
        {
            if (!Numeric) return text;
            if (text.Trim() == "") return null;
            return decimal.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, out var d) ? (object)d : text;
        }
        protected override void UpdateView()
        {
            updating = true;
            try
            {
                var fmt = box.Focused ? props.EditFormat : props.DisplayFormat;
                box.Text = EditValue is string s ? s : fmt.Format(EditValue);
            }
            finally { updating = false; }
        }
        public override string Text
        {
            get => box.Text;
            set => SetEditValue(ParseText(value ?? ""), true);
        }
    }

    public class TextEdit : TextEditBase
    {
        public TextEdit() : base(new RepositoryItemTextEdit()) { }
        public RepositoryItemTextEdit Properties => Props;
    }

    /// <summary>A number box: EditValue and Value are Decimal.</summary>
    public class CalcEdit : TextEditBase
    {
        public CalcEdit() : base(new RepositoryItemCalcEdit()) { base.EditValue = 0m; }
        public RepositoryItemCalcEdit Properties => (RepositoryItemCalcEdit)Props;
        protected override bool Numeric => true;
        public override object EditValue
        {
            get => base.EditValue;
            set => base.EditValue = value == null || value == DBNull.Value || value is decimal ? value : ParseText(Convert.ToString(value));
        }
        public decimal Value
        {
            get { var v = EditValue; try { return v == null || v == DBNull.Value ? 0m : Convert.ToDecimal(v); } catch (FormatException) { return 0m; } }
            set => EditValue = value;
        }
    }

    /// <summary>A drop-down list; EditValue is the chosen item (or the typed text).</summary>
    public abstract class ComboEditBase : TextEditBase
    {
        protected readonly ComboBox combo = new ComboBox();
        public event EventHandler SelectedIndexChanged;
        protected ComboEditBase(RepositoryItemButtonEdit p) : base(p)
        {
            Controls.Remove(box);
            Host(combo);
            combo.SelectedIndexChanged += (s, e) => { if (!updating) { SetEditValue(ValueAt(combo.SelectedIndex), false); OnSelectedIndexChanged(); } };
            combo.TextChanged += (s, e) => { if (!updating && combo.DropDownStyle == ComboBoxStyle.DropDown && combo.SelectedIndex < 0) SetEditValue(combo.Text, false); };
            p.PropertiesChanged += (s, e) => Reload();
        }
        protected RepositoryItemButtonEdit ButtonProps => (RepositoryItemButtonEdit)Props;
        protected abstract IList ItemList { get; }
        protected virtual object ValueAt(int index) => index < 0 || index >= ItemList.Count ? null : ItemList[index];
        protected virtual int IndexOfValue(object value)
        {
            for (int i = 0; i < ItemList.Count; i++) if (DevExpress.XtraEditors.Controls.Editors.Same(ValueAt(i), value)) return i;
            return -1;
        }
        protected virtual void OnSelectedIndexChanged() { if (!Loading) SelectedIndexChanged?.Invoke(this, EventArgs.Empty); }
        public override bool EditorContainsFocus => combo.Focused;

        protected void Reload()
        {
            updating = true;
            try
            {
                combo.DropDownStyle = ButtonProps.TextEditStyle == TextEditStyles.Standard && this is ComboBoxEdit ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList;
                combo.Items.Clear();
                foreach (var item in DisplayItems()) combo.Items.Add(item);
            }
            finally { updating = false; }
            UpdateView();
        }
        protected virtual IEnumerable<object> DisplayItems() => ItemList.Cast<object>().Select(o => o ?? "");

        protected override void UpdateView()
        {
            updating = true;
            try
            {
                if (combo.Items.Count != ItemList.Count) { combo.Items.Clear(); foreach (var item in DisplayItems()) combo.Items.Add(item); }
                int i = IndexOfValue(EditValue);
                combo.SelectedIndex = i;
                if (i < 0 && combo.DropDownStyle == ComboBoxStyle.DropDown) combo.Text = Convert.ToString(EditValue);
            }
            finally { updating = false; }
        }

        public int SelectedIndex
        {
            get => IndexOfValue(EditValue) is int i && i >= 0 ? i : (EditValue == null ? combo.SelectedIndex : -1);
            set
            {
                if (value == SelectedIndex) return;
                if (SetEditValue(ValueAt(value), true)) OnSelectedIndexChanged();
            }
        }
        public override string Text { get => combo.Text; set => EditValue = value; }
    }

    /// <summary>A drop-down list of Properties.Items.</summary>
    public class ComboBoxEdit : ComboEditBase
    {
        public ComboBoxEdit() : base(new RepositoryItemComboBox()) { }
        public RepositoryItemComboBox Properties => (RepositoryItemComboBox)Props;
        protected override IList ItemList => Properties.Items;
    }

    public class ImageComboBoxEdit : ComboEditBase
    {
        public ImageComboBoxEdit() : base(new RepositoryItemImageComboBox()) { }
        public RepositoryItemImageComboBox Properties => (RepositoryItemImageComboBox)Props;
        protected override IList ItemList => Properties.Items;
        protected override object ValueAt(int index) => index < 0 || index >= Properties.Items.Count ? null : Properties.Items[index].Value;
        protected override IEnumerable<object> DisplayItems() => Properties.Items.Select(i => (object)(i.Description ?? ""));
    }

    /// <summary>A drop-down over the rows of Properties.DataSource; EditValue is the ValueMember of the chosen row.</summary>
    /// <summary>The drop-down lists the visible Columns of each row; the box shows DisplayMember.</summary>
    public class LookUpEdit : ComboEditBase
    {
        public LookUpEdit() : base(new RepositoryItemLookUpEdit())
        {
            combo.DrawMode = DrawMode.OwnerDrawFixed;
            combo.DrawItem += DrawRow;
            combo.DropDown += (s, e) => combo.DropDownWidth = Math.Max(combo.Width, Math.Max(Properties.PopupWidth, 80 * Math.Max(1, Properties.Columns.VisibleCount)));
        }

        void DrawRow(object sender, DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index < 0 || e.Index >= ItemList.Count) return;
            var row = ItemList[e.Index];
            var columns = Properties.Columns.Where(c => c.Visible).ToList();
            using (var brush = new SolidBrush(e.ForeColor))
            {
                if ((e.State & DrawItemState.ComboBoxEdit) != 0 || columns.Count == 0)
                    e.Graphics.DrawString(Convert.ToString(RepositoryItemLookUpEdit.Field(row, Properties.DisplayMember)), e.Font, brush, e.Bounds.X + 1, e.Bounds.Y + 1);
                else
                {
                    float w = (float)e.Bounds.Width / columns.Count;
                    for (int i = 0; i < columns.Count; i++)
                        e.Graphics.DrawString(Convert.ToString(RepositoryItemLookUpEdit.Field(row, columns[i].FieldName)), e.Font, brush, new RectangleF(e.Bounds.X + i * w + 1, e.Bounds.Y + 1, w - 2, e.Bounds.Height));
                }
            }
            e.DrawFocusRectangle();
        }
        public RepositoryItemLookUpEdit Properties => (RepositoryItemLookUpEdit)Props;
        protected override IList ItemList => Properties.Rows();
        protected override object ValueAt(int index) => index < 0 || index >= ItemList.Count ? null : RepositoryItemLookUpEdit.Field(ItemList[index], Properties.ValueMember);
        protected override int IndexOfValue(object value) => Properties.IndexOfKey(value);
        protected override IEnumerable<object> DisplayItems() => ItemList.Cast<object>().Select(r => (object)Convert.ToString(RepositoryItemLookUpEdit.Field(r, Properties.DisplayMember)));
        protected override void OnSelectedIndexChanged() { }
        public int ItemIndex { get => IndexOfValue(EditValue); set => EditValue = ValueAt(value); }
        public override string Text { get => Properties.GetDisplayText(EditValue); set => base.Text = value; }
    }

    /// <summary>A check box; with a RadioGroupIndex (not -1) checking one clears the others of that index in the parent.</summary>
    public class CheckEdit : BaseEdit
    {
        readonly CheckBox check = new CheckBox();
        readonly RadioButton radio = new RadioButton { AutoCheck = false, Visible = false };
        readonly RepositoryItemCheckEdit props = new RepositoryItemCheckEdit();
        public event EventHandler CheckedChanged;
        public CheckEdit()
        {
            Host(check);
            Host(radio);
            base.EditValue = false;
            check.CheckedChanged += (s, e) =>
            {
                if (updating) return;
                // A check edit of a radio group is cleared only by checking another of its group.
                if (!check.Checked && props.RadioGroupIndex != -1) { UpdateView(); return; }
                Checked = check.Checked;
            };
            // With CheckStyle Radio it is drawn as a radio button, which a click only sets.
            radio.Click += (s, e) => Checked = true;
            props.PropertiesChanged += (s, e) =>
            {
                check.Text = radio.Text = props.Caption;
                bool isRadio = props.CheckStyle == CheckStyles.Radio;
                radio.Visible = isRadio;
                check.Visible = !isRadio;
            };
            props.Appearance.Changed += (s, e) =>
            {
                foreach (var c in new ButtonBase[] { check, radio })
                {
                    if (props.Appearance.Options.UseForeColor) c.ForeColor = props.Appearance.ForeColor;
                    if (props.Appearance.Options.UseBackColor) c.BackColor = props.Appearance.BackColor;
                }
            };
        }
        public RepositoryItemCheckEdit Properties => props;
        internal override RepositoryItem PropertiesCore => props;
        public bool Checked
        {
            get => EditValue is bool b ? b : (EditValue != null && EditValue != DBNull.Value && Convert.ToBoolean(EditValue));
            set
            {
                if (value == Checked) { UpdateView(); return; }
                if (value && props.RadioGroupIndex != -1 && Parent != null)
                    foreach (var other in Parent.Controls.OfType<CheckEdit>())
                        if (other != this && other.props.RadioGroupIndex == props.RadioGroupIndex) other.Checked = false;
                SetEditValue(value, true);
            }
        }
        protected override void OnEditValueChanged() { base.OnEditValueChanged(); CheckedChanged?.Invoke(this, EventArgs.Empty); }
        protected override void UpdateView() { updating = true; check.Checked = radio.Checked = Checked; updating = false; }
        public override string Text { get => props.Caption; set => props.Caption = value; }
    }

    /// <summary>Radio buttons for Properties.Items; EditValue is the chosen item's Value.</summary>
    public class RadioGroup : BaseEdit
    {
        readonly RepositoryItemRadioGroup props = new RepositoryItemRadioGroup();
        readonly List<RadioButton> buttons = new List<RadioButton>();
        public event EventHandler SelectedIndexChanged;
        public RadioGroup() { props.PropertiesChanged += (s, e) => Build(); props.Appearance.Changed += (s, e) => { if (props.Appearance.Options.UseBackColor) BackColor = props.Appearance.BackColor; }; }
        public RepositoryItemRadioGroup Properties => props;
        internal override RepositoryItem PropertiesCore => props;
        void Build()
        {
            foreach (var b in buttons) { Controls.Remove(b); b.Dispose(); }
            buttons.Clear();
            for (int i = 0; i < props.Items.Count; i++)
            {
                var b = new RadioButton { Text = props.Items[i].Description, AutoSize = false, Tag = i };
                b.CheckedChanged += (s, e) => { var rb = (RadioButton)s; if (!updating && rb.Checked) SelectedIndex = (int)rb.Tag; };
                buttons.Add(b);
                Controls.Add(b);
            }
            PerformLayout();
            UpdateView();
        }
        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            if (buttons.Count == 0) return;
            int h = Math.Max(1, ClientSize.Height / buttons.Count);
            for (int i = 0; i < buttons.Count; i++) buttons[i].SetBounds(4, i * h, Math.Max(10, ClientSize.Width - 4), Math.Min(h, 24));
        }
        int IndexOf(object value)
        {
            for (int i = 0; i < props.Items.Count; i++) if (DevExpress.XtraEditors.Controls.Editors.Same(props.Items[i].Value, value)) return i;
            return -1;
        }
        public int SelectedIndex
        {
            get => IndexOf(EditValue);
            set { if (value != SelectedIndex && SetEditValue(value < 0 || value >= props.Items.Count ? null : props.Items[value].Value, true) && !Loading) SelectedIndexChanged?.Invoke(this, EventArgs.Empty); }
        }
        public override object EditValue
        {
            get => base.EditValue;
            set { int old = SelectedIndex; base.EditValue = value; if (SelectedIndex != old && !Loading) SelectedIndexChanged?.Invoke(this, EventArgs.Empty); }
        }
        protected override void UpdateView()
        {
            updating = true;
            int sel = SelectedIndex;
            for (int i = 0; i < buttons.Count; i++) { buttons[i].Checked = i == sel; buttons[i].Text = props.Items[i].Description; }
            updating = false;
        }
    }

    /// <summary>A list of check boxes whose items carry a Value and a CheckState.</summary>
    public class CheckedListBoxControl : UserControl, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        readonly CheckedListBox list = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true, IntegralHeight = false };
        bool updating;
        public event EventHandler SelectedIndexChanged;
        public CheckedListBoxControl()
        {
            Controls.Add(list);
            Items.Changed += (s, e) => Rebuild();
            list.ItemCheck += (s, e) => { if (!updating) Items[e.Index].CheckStateQuiet(e.NewValue); };
            list.SelectedIndexChanged += (s, e) => SelectedIndexChanged?.Invoke(this, e);
        }
        public CheckedListBoxItemCollection Items { get; } = new CheckedListBoxItemCollection();
        public int SelectedIndex { get => list.SelectedIndex; set => list.SelectedIndex = value; }
        public object SelectedItem => list.SelectedIndex < 0 ? null : Items[list.SelectedIndex];
        void Rebuild()
        {
            updating = true;
            int sel = list.SelectedIndex;
            list.Items.Clear();
            foreach (var item in Items) { item.Owner = this; list.Items.Add(item, item.CheckState); }
            if (sel < list.Items.Count) list.SelectedIndex = sel;
            updating = false;
        }
        internal void RefreshItem(CheckedListBoxItem item)
        {
            int i = Items.IndexOf(item);
            if (i < 0 || i >= list.Items.Count) return;
            updating = true;
            int sel = list.SelectedIndex;
            list.Items[i] = item;
            list.SetItemCheckState(i, item.CheckState);
            list.SelectedIndex = sel;
            updating = false;
        }
    }

    /// <summary>A picture box; EditValue is an Image (or the bytes of one).</summary>
    public class PictureEdit : BaseEdit
    {
        readonly PictureBox picture = new PictureBox { SizeMode = PictureBoxSizeMode.Zoom };
        public PictureEdit()
        {
            Host(picture);
            Properties.Appearance.Changed += (s, e) => { if (Properties.Appearance.Options.UseBackColor) picture.BackColor = Properties.Appearance.BackColor; };
        }
        public RepositoryItemPictureEdit Properties { get; } = new RepositoryItemPictureEdit();
        internal override RepositoryItem PropertiesCore => Properties;
        public Image Image { get => picture.Image; set => EditValue = value; }
        protected override void UpdateView()
        {
            var v = EditValue;
            if (v is byte[] bytes) v = Image.FromStream(new System.IO.MemoryStream(bytes));
            picture.Image = v as Image;
        }
    }
}

namespace DevExpress.XtraEditors.Controls
{
    static class CheckedItemExtensions
    {
        internal static void CheckStateQuiet(this CheckedListBoxItem item, CheckState state)
        {
            var owner = item.Owner; item.Owner = null; item.CheckState = state; item.Owner = owner;
        }
    }
}
