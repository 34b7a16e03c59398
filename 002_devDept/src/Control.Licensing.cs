/*
 * Groups several separate internal types: a licensing wizard panel that runs an online activation
 * and swaps its controls when it ends, a WinCE-aware activation limit, two STEP entity parsers, a
 * scene graph node, a screen line record and a color delta encoder. The panel starts an activation
 * when it becomes active. It gets the result through a completion callback and uses BeginInvoke to
 * show success or failure on the UI thread. The STEP entities move through Unparsed, Parsed and
 * Resolved states over repeated ResolveValue calls, looking up referenced ids in the shared hash
 * table. The color encoder keeps the previous color and writes only the bytes that changed, as
 * deltas through adaptive models.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using DeployLX.Licensing.v5;

/// <summary>
/// Wizard panel that shows activation progress. The activation field holds the running handle that
/// the cancel, timer, completion and teardown handlers query, so BeginActivation has to run before
/// those handlers touch it.
/// </summary>
internal sealed class ActivationProgressForm2 : LimitForm {
    private ActivationHandle activation;
    /// <summary>
    /// Created only when setting the Marquee style throws. It then steps the bar by hand, so a null
    /// timer means the bar animates in Marquee style.
    /// </summary>
    private System.Windows.Forms.Timer progressTimer;
    private System.Windows.Forms.Button cancelButton;
    private System.Windows.Forms.Button registerButton;
    private System.Windows.Forms.Button reactivateButton;
    private System.Windows.Forms.ProgressBar progressBar;
    private DeployLX.Licensing.v5.ShadowLabel statusLabel;
    private System.Windows.Forms.Panel signInPanel;
    private DeployLX.Licensing.v5.ShadowLabel signInLabel;
    private System.Windows.Forms.Button signInButton;
    private System.Windows.Forms.PictureBox signInPicture;
    private DeployLX.Licensing.v5.ShadowLabel failedLabel;
    public ActivationProgressForm2(ActivationLimit activationLimit) : base(activationLimit) {
        InitializeComponent();
        // If assigning Marquee throws, a one-second fallback timer is built instead. It is not
        // started here; BeginActivation and OnReactivateClick enable it.
        try {
            progressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee;
        } catch {
            progressTimer = new System.Windows.Forms.Timer();
            progressTimer.Interval = 1000;
            progressTimer.Tick += new System.EventHandler(OnTimerTick);
        }
        signInPicture.Image = ImageResources.cjn();
    }
    protected override void Dispose(bool disposing) {
        base.Dispose(disposing);
    }
    /// <summary>
    /// Designer-style layout in which most controls are scaled by ScalingHelper.ScalingLevel. The
    /// sign-in panel and the failure label start hidden and are passed to aqm later, together with
    /// a TriBoolValue.
    /// </summary>
    private void InitializeComponent() {
        progressBar = new System.Windows.Forms.ProgressBar();
        statusLabel = new DeployLX.Licensing.v5.ShadowLabel();
        signInPanel = new System.Windows.Forms.Panel();
        signInPicture = new System.Windows.Forms.PictureBox();
        signInButton = new DeployLX.Licensing.v5.SkinnedButton();
        signInLabel = new DeployLX.Licensing.v5.ShadowLabel();
        failedLabel = new DeployLX.Licensing.v5.ShadowLabel();
        signInPanel.SuspendLayout();
        ((System.ComponentModel.ISupportInitialize)(signInPicture)).BeginInit();
        SuspendLayout();
        progressBar.Location = new System.Drawing.Point(146, 160);
        progressBar.Maximum = 10;
        progressBar.Name = "mpb";
        progressBar.Size = new System.Drawing.Size(392, 23);
        progressBar.Scale(ScalingHelper.ScalingLevel);
        progressBar.TabIndex = 0;
        statusLabel.AutoSize = true;
        statusLabel.BackColor = System.Drawing.Color.Transparent;
        statusLabel.Location = new System.Drawing.Point(147, 131);
        statusLabel.Name = "mpc";
        statusLabel.Size = new System.Drawing.Size(0, 13);
        statusLabel.TabIndex = 1;
        statusLabel.hhb(DeployLX.Licensing.v5.ThemeFont.Medium);
        statusLabel.Scale(ScalingHelper.ScalingLevel);
        signInPanel.BackColor = System.Drawing.Color.Transparent;
        signInPanel.Controls.Add(signInPicture);
        signInPanel.Controls.Add(signInButton);
        signInPanel.Controls.Add(signInLabel);
        signInPanel.Location = new System.Drawing.Point(146, 212);
        signInPanel.Name = "mpd";
        signInPanel.Size = new System.Drawing.Size(395, 116);
        signInPanel.TabIndex = 3;
        signInPanel.Scale(ScalingHelper.ScalingLevel);
        signInPanel.Visible = false;
        signInPicture.Location = new System.Drawing.Point(0, 0);
        signInPicture.Name = "mpe";
        signInPicture.Size = new System.Drawing.Size(48, 48);
        signInPicture.TabIndex = 6;
        signInPicture.TabStop = false;
        signInButton.Location = new System.Drawing.Point(297, 88);
        signInButton.Name = "mpf";
        signInButton.Size = new System.Drawing.Size(95, 26);
        signInButton.TabIndex = 5;
        signInButton.Text = "Sign In...";
        signInButton.Click += new System.EventHandler(OnSignInClick);
        signInButton.Scale(ScalingHelper.ScalingLevel);
        signInLabel.Cursor = System.Windows.Forms.Cursors.Default;
        signInLabel.Location = new System.Drawing.Point(54, 0);
        signInLabel.Name = "mpg";
        signInLabel.Size = new System.Drawing.Size(341, 72);
        signInLabel.TabIndex = 2;
        signInLabel.Text = "Sign in now to associate your software licenses to a Deployment LX account. License Activation More...";
        ((DeployLX.Licensing.v5.ThemeLabel)(signInLabel)).hhb((string)(null));
        signInLabel.hhb(DeployLX.Licensing.v5.ThemeFont.Medium);
        signInLabel.Scale(ScalingHelper.ScalingLevel);
        failedLabel.AutoSize = true;
        failedLabel.BackColor = System.Drawing.Color.Transparent;
        failedLabel.Location = new System.Drawing.Point(147, 131);
        failedLabel.Name = "mph";
        failedLabel.Size = new System.Drawing.Size(115, 15);
        failedLabel.TabIndex = 4;
        failedLabel.Text = "Registration Failed";
        failedLabel.hhb(DeployLX.Licensing.v5.ThemeFont.Medium);
        failedLabel.Visible = false;
        Controls.Add(failedLabel);
        Controls.Add(signInPanel);
        Controls.Add(statusLabel);
        Controls.Add(progressBar);
        Name = "StartPage";
        signInPanel.ResumeLayout(false);
        ((System.ComponentModel.ISupportInitialize)(signInPicture)).EndInit();
        ResumeLayout(false);
        PerformLayout();
    }
    /// <summary>
    /// If the window handle goes away while geh still reports false, the handle gets the same gek
    /// call that OnCancelClick makes for a running activation.
    /// </summary>
    protected override void DestroyHandle() {
        base.DestroyHandle();
        if (activation != null && !activation.geh())
            activation.gek();
    }
    /// <summary>
    /// Shared by OnActiveChanged and OnReactivateClick. Each call stores a new handle in
    /// activation, replacing any earlier one, and registers OnActivationCompleted as the callback.
    /// The cast expects aqp to return the ActivationLimit the constructor received.
    /// </summary>
    protected void BeginActivation() {
        ActivationLimit a = aqp() as ActivationLimit;
        statusLabel.Text = ResourceHelper.gdk("Sending Activation...", new object[0]);
        activation = a.gsg(aqo().eov(), true, (ActivationProfile)null, new System.EventHandler(OnActivationCompleted));
        // Only the fallback timer needs starting here, because a Marquee bar animates on its own.
        if (progressTimer != null)
            progressTimer.Enabled = true;
    }
    /// <summary>
    /// When aqq is true the first button reads Back and the reactivate and register buttons stay
    /// hidden. Otherwise it reads Cancel and both are visible. On the host form from aqo, cancel
    /// becomes the dialog's CancelButton and reactivate its AcceptButton.
    /// </summary>
    protected internal override void CreateButtons() {
        if (aqq()) {
            cancelButton = aqm("Back", 30);
        } else {
            cancelButton = aqm("Cancel", 30);
        }
        cancelButton.Click += OnCancelClick;
        reactivateButton = aqm("Re-Activate");
        reactivateButton.Click += OnReactivateClick;
        registerButton = aqm("Register Directly...");
        registerButton.Image = ImageResources.cjl();
        registerButton.TextImageRelation = TextImageRelation.ImageBeforeText;
        registerButton.Click += OnRegisterDirectlyClick;
        reactivateButton.Visible = !aqq();
        registerButton.Visible = !aqq();
        aqo().CancelButton = cancelButton;
        aqo().AcceptButton = reactivateButton;
    }
    /// <summary>
    /// Completion callback. It does nothing once the panel has no Parent. The Valid and failure
    /// branches change controls, so they go through BeginInvoke. Retry and Canceled only report a
    /// PanelResult through aqm.
    /// </summary>
    private void OnActivationCompleted(object sender, EventArgs e) {
        if (Parent == null)
            return;
        switch (activation.gel()) {
        case ValidationResult.Valid:
            BeginInvoke(new MethodInvoker(ShowSuccess));
            break;
        case ValidationResult.Retry:
            aqm(PanelResult.Retry);
            break;
        case ValidationResult.Canceled:
            aqm(PanelResult.Incomplete);
            break;
        // Any result other than Valid, Retry or Canceled is shown as a failure.
        default:
            BeginInvoke(new MethodInvoker(ShowFailure));
            break;
        }
    }
    /// <summary>
    /// Passes the progress controls and cancel button to aqm with TriBoolValue.Default. It then
    /// adds a Close button, which becomes the accept button, takes focus and reports Success when
    /// clicked.
    /// </summary>
    private void ShowSuccess() {
        aqm((TriBool)TriBoolValue.Default, new System.Windows.Forms.Control[] { failedLabel, progressBar, cancelButton, statusLabel });
        aqn();
        System.Windows.Forms.Button b = aqm("Close");
        b.Click += OnCloseClick;
        aqo().AcceptButton = b;
        b.Select();
    }
    /// <summary>
    /// Resets the cancel text from Back, passes the sign-in panel and both retry buttons with
    /// TriBoolValue.Yes, and sets the bar to Blocks so it no longer shows Marquee.
    /// </summary>
    private void ShowFailure() {
        cancelButton.Text = ResourceHelper.gdk("Cancel", new object[0]);
        aqm((TriBool)TriBoolValue.Yes, new System.Windows.Forms.Control[] { signInPanel, reactivateButton, registerButton });
        reactivateButton.Select();
        progressBar.Style = ProgressBarStyle.Blocks;
    }
    /// <summary>
    /// Reverses ShowFailure: the same three controls go to aqm with TriBoolValue.No and the label
    /// turns to Back. The animation restarts, by timer or Marquee, before BeginActivation replaces
    /// the handle.
    /// </summary>
    private void OnReactivateClick(object sender, EventArgs e) {
        cancelButton.Text = ResourceHelper.gdk("Back", new object[0]);
        aqm((TriBool)TriBoolValue.No, new System.Windows.Forms.Control[] { signInPanel, reactivateButton, registerButton });
        if (progressTimer != null) {
            progressTimer.Enabled = true;
        } else {
            progressBar.Style = ProgressBarStyle.Marquee;
        }
        BeginActivation();
    }
    /// <summary>
    /// Builds a ValidationRequest and hands it to LicenseManager.ekm. If clh on the request is true
    /// afterwards, it stops there. Otherwise it shows a deactivation message whose record
    /// collection holds the single record from bzj.
    /// </summary>
    private void OnSignInClick(object sender, EventArgs e) {
        ValidationRequest request = new ValidationRequest(aqp().__n8746b5fd5dd4f05390586cb6(), aqh.eov(), aqh.eov().bzj());
        LicenseManager.ekm(request);
        if (request.clh())
            return;
        ValidationRecordCollection c = new ValidationRecordCollection(new ValidationRecord[] { aqh.eov().bzj() });
        base.aqm(new ActivationMessage(null, null, ResourceHelper.gdk("<b>This software license was deactivated.</b><br><br>More about license activation.", new object[0]), c, true), (OutcomeCallback)null);
    }
    private void OnCloseClick(object sender, EventArgs e) {
        aqm(PanelResult.Success);
    }
    /// <summary>
    /// While geh is false, a press only calls gek on the handle. The panel reports Incomplete only
    /// once geh is true, through a later press here or through the Canceled branch of the
    /// completion callback.
    /// </summary>
    private void OnCancelClick(object sender, EventArgs e) {
        if (activation.geh()) {
            aqm(PanelResult.Incomplete);
        } else {
            activation.gek();
        }
    }
    /// <summary>
    /// Steps the bar by one per tick and resets it at Maximum, so with Maximum 10 it shows 1 to 9
    /// and then drops to 0. Once geh turns true, the timer stops and the bar is left at Minimum.
    /// </summary>
    private void OnTimerTick(object sender, EventArgs e) {
        progressBar.Increment(1);
        if (progressBar.Value == progressBar.Maximum)
            progressBar.Value = progressBar.Minimum;
        if (activation.geh()) {
            progressTimer.Enabled = false;
            progressBar.Value = progressBar.Minimum;
        }
    }
    private void OnRegisterDirectlyClick(object sender, EventArgs e) {
        aqm(PanelResult.Incomplete);
    }
    /// <summary>
    /// An activation starts only when the panel becomes visible while aqk is true.
    /// </summary>
    protected internal override void OnActiveChanged(bool visible) {
        base.OnActiveChanged(visible);
        if (aqk && visible) {
            BeginActivation();
        }
    }
}
/// <summary>
/// STEP entity holding a placement reference, two numbers kept as radius and height, and a boolean
/// flag. It is built either from record text, which is then resolved, or directly from values for
/// writing.
/// </summary>
internal sealed class StepDegenerateTorus : StepTranslator.StepEntity {
    /// <summary>
    /// Set to -1 when the reference token does not parse as an integer.
    /// </summary>
    private int axisId;
    internal double radius;
    internal double height;
    internal bool isNegativeSense;
    internal StepTranslator.StepAxis2Placement3D axisPlacement;
    /// <summary>
    /// Calls ResolveValue once, which only moves the entity from Unparsed to Parsed. Linking the
    /// placement needs a later call.
    /// </summary>
    internal StepDegenerateTorus(int instance_id, string type_name, string valueStr, System.Collections.Hashtable hashTable) : base(instance_id, type_name, valueStr, hashTable) {
        axisId = -1;
        radius = 0;
        height = 0;
        axisPlacement = null;
        isNegativeSense = false;
        ResolveValue();
    }
    /// <summary>Writes the placement of the surface and returns its number (the surface record itself is lost).</summary>
    internal int Write() {
        return axisPlacement != null ? axisPlacement.WriteAxis2Placement3D() : 0;
    }

    /// <summary>
    /// Construction path for writing. It takes the placement object directly, so the parsing fields
    /// axisId and State are not assigned here.
    /// </summary>
    internal StepDegenerateTorus(StepTranslator.StepAxis2Placement3D axis2Placement3d, double value, double heightValue, bool negativeSense) {
        axisPlacement = axis2Placement3d;
        radius = value;
        height = heightValue;
        isNegativeSense = negativeSense;
    }
    /// <summary>
    /// Advances one state per call. Unparsed reads the fields from valueStr, Parsed looks up the
    /// placement, and Resolved only sets solved. If the placement lookup fails, the entity stays
    /// Parsed with solved false, so the next call tries again.
    /// </summary>
    internal override void ResolveValue() {
        solved = false;
        switch (State) {
        case ParseState.Unparsed: {
                string val = valueStr;
                // Drops leading characters until no '(' remains, which removes everything up to
                // and including the last '('. Then every comma is deleted, and cvk pulls the
                // successive tokens out of what is left.
                int index = val.IndexOf('(');
                while (index > -1) {
                    val = val.Remove(0, 1);
                    index = val.IndexOf('(');
                }
                index = val.IndexOf(',');
                while (index > -1) {
                    val = val.Remove(index, 1);
                    index = val.IndexOf(',');
                }
                string inst = string.Empty;
                StepTextParser.cvk(ref val, ref inst);
                inst = inst.Trim();
                // Removes the first character of the reference token, the '#' of a STEP instance
                // reference, before the id is parsed.
                inst = inst.Remove(0, 1);
                int out_int;
                if (int.TryParse(inst, out out_int)) {
                    axisId = out_int;
                } else {
                    axisId = -1;
                }
                string str1 = string.Empty;
                StepTextParser.cvk(ref val, ref str1);
                str1 = str1.Trim();
                double out_double;
                if (devDept.Geometry.Utility.DoubleTryParse(str1, out out_double)) {
                    radius = out_double;
                } else {
                    radius = 0;
                }
                string str2 = string.Empty;
                StepTextParser.cvk(ref val, ref str2);
                str2 = str2.Trim();
                double out_double0;
                if (devDept.Geometry.Utility.DoubleTryParse(str2, out out_double0)) {
                    height = out_double0;
                } else {
                    height = 0;
                }
                StepTextParser.cvk(ref val, ref inst);
                inst = inst.Trim();
                // Only the exact token TRUE sets isNegativeSense. Any other text, including an
                // empty token, gives false.
                if (inst == "TRUE") {
                    inst = "TRUE";
                    isNegativeSense = true;
                } else {
                    inst = "FALSE";
                    isNegativeSense = false;
                }
                solved = false;
                State = ParseState.Parsed;
                break;
            }
        case ParseState.Parsed:
            // If the id is missing or names an entity that is not a StepAxis2Placement3D, the as
            // cast yields null and the state stays Parsed.
            axisPlacement = FindEntity(axisId, stepListHTable) as StepTranslator.StepAxis2Placement3D;
            if (axisPlacement != null) {
                solved = true;
                State = ParseState.Resolved;
            }
            break;
        case ParseState.Resolved:
            solved = true;
            break;
        default:
            break;
        }
    }
    /// <summary>
    /// Writes the placement first to get its id. It then formats this record from that id, radius,
    /// height and the TRUE/FALSE text, and returns the value bsh produced. It requires
    /// axisPlacement to be set.
    /// </summary>
    internal int WriteEntity() {
        int size = 0;
        if (this != null) {
            string orientation = string.Empty;
            if (isNegativeSense) {
                orientation = "TRUE";
            } else {
                orientation = "FALSE";
            }
            string content = string.Empty;
            size = ReportWriter.bsh(StringLookup.fiz(1484117666), ref content);
            int id = axisPlacement.WriteAxis2Placement3D();
            // G17 with the invariant culture keeps full double precision and a '.' decimal
            // separator whatever the current culture is.
            string insert1 = string.Format(StringLookup.fiz(1484116296), new object[] { id, radius.ToString("G17", System.Globalization.CultureInfo.InvariantCulture.NumberFormat), height.ToString("G17", System.Globalization.CultureInfo.InvariantCulture.NumberFormat), orientation });
            content += insert1;
            ReportWriter.bsm().WriteLine(content);
        }
        return size;
    }
}
/// <summary>
/// Entity that holds one reference, read from the record's first value by ass(0, 0), and passes
/// resolution on to the referenced StepDeferredLink.
/// </summary>
internal sealed class StepReferenceEntity4 : StepTranslator.StepEntity {
    internal StepDeferredLink referencedEntity;
    private int referenceId = -1;
    internal StepReferenceEntity4(StepRecord record, System.Collections.Hashtable hashTable) : base(record.asl, record.ask, string.Empty, hashTable) {
        referenceId = record.ass(0, 0);
    }
    internal override void ResolveValue() {
        // The lookup repeats on every ResolveValue call. If the id is not found, nothing changes.
        StepTranslator.StepEntity model = FindEntity(referenceId, stepListHTable);
        if (model != null) {
            referencedEntity = model as StepDeferredLink;
            referencedEntity.ResolveValue();
        }
    }
}
/// <summary>
/// Tree node keyed by the dsc value of the Node2 it wraps. Children are indexed by the same kind of
/// id, so FindChild can go from a component to its node.
/// </summary>
internal sealed class GraphNode {
    private int id;
    private ComponentBase source;
    private List<ComponentBase> items;
    private bool visible;
    private Dictionary<int, GraphNode> children;
    public GraphNode(Node2 model) {
        id = model.dsc;
        source = model;
        items = new List<ComponentBase>();
        visible = true;
        children = new Dictionary<int, GraphNode>();
    }
    public int GetId() {
        return id;
    }
    public ComponentBase GetSource() {
        return source;
    }
    public System.Collections.Generic.ICollection<ComponentBase> GetItems() {
        return items;
    }
    public bool IsVisible() {
        return visible;
    }
    public void SetVisible(bool value) {
        visible = value;
    }
    /// <summary>
    /// Items are kept in a plain list, so adding the same component twice stores it twice.
    /// </summary>
    public void AddItem(ComponentBase child) {
        items.Add(child);
    }
    public void AddItems(List<ComponentBase> children) {
        items.AddRange(children);
    }
    public GraphNode FindChild(ComponentBase child) {
        GraphNode childNode;
        // Returns null when no child was added under that component's dsc.
        if (children.TryGetValue(child.dsc, out childNode)) {
            return childNode;
        }
        return null;
    }
    /// <summary>
    /// Dictionary.Add throws ArgumentException on a duplicate key, so each id can be added only
    /// once per node.
    /// </summary>
    internal void AddChild(int id, GraphNode node) {
        children.Add(id, node);
    }
    public override string ToString() {
        return string.Format("Node {0}", id);
    }
}
internal sealed partial class ViewportScreenLine : devDept.Velsadex.ScreenLine {
    /// <summary>
    /// Static counter shared by all instances. Each use of the first constructor takes the next
    /// value.
    /// </summary>
    private static int nextId;
    public va lineStyle;
    public int offsetX;
    public int offsetY;
    public int startDepth;
    public int endDepth;
    public System.Collections.Generic.List<double[]> polylinePoints;
    /// <summary>
    /// Gives the new line a fresh id from nextId, then forwards to the full constructor.
    /// </summary>
    public ViewportScreenLine(double[] initialPoint, va lineClip, devDept.Velsadex.ViewportLayout.GfxAttributesWire attributes, devDept.Velsadex.Entities.Entity entityData, Stack<devDept.Velsadex.Entities.BlockReference> blkRef, int i0, int i1, int j0, int j1, bool createMidPoint = false) : this(initialPoint, nextId++, lineClip, attributes, entityData, blkRef, i0, i1, j0, j1, createMidPoint) { }
    /// <summary>
    /// Makes a line for a new point. It reuses the source line's id, style, attributes, parent
    /// entity, parents, offsets and depths, and never creates a midpoint.
    /// </summary>
    public ViewportScreenLine(ViewportScreenLine pt, double[] newPoint) : this(newPoint, pt.LineId, pt.lineStyle, pt.Attributes, pt.ParentEntity, pt.Parents, pt.offsetX, pt.offsetY, pt.startDepth, pt.endDepth, false) { }
    /// <summary>
    /// i0, i1, j0 and j1 are stored in offsetX, offsetY, startDepth and endDepth, in that order.
    /// </summary>
    public ViewportScreenLine(double[] initialPoint, int id, va lineClip, devDept.Velsadex.ViewportLayout.GfxAttributesWire attributes, devDept.Velsadex.Entities.Entity entityData, Stack<devDept.Velsadex.Entities.BlockReference> blkRef, int i0, int i1, int j0, int j1, bool createMidPoint) : base(initialPoint, attributes, id, entityData, blkRef, createMidPoint) {
        offsetX = i0;
        offsetY = i1;
        startDepth = j0;
        endDepth = j1;
        lineStyle = lineClip;
    }
    /// <summary>
    /// Sets only the two depth fields: toX goes to startDepth and toY to endDepth.
    /// </summary>
    internal ViewportScreenLine(int toX, int toY) {
        startDepth = toX;
        endDepth = toY;
    }
}
/// <summary>
/// Encodes each color against the one before it. A 7-bit mask records which bytes changed, and only
/// those bytes are coded as residuals. Channels 1 and 2 are predicted from channel 0's deltas.
/// </summary>
internal sealed class ColorDeltaEncoder : ColorPredictor {
    private BitWriter encoder;
    /// <summary>
    /// Its 128 symbols cover every value of the 7-bit change mask.
    /// </summary>
    private AdaptiveContext changesModel;
    private AdaptiveContext rLowModel;
    private AdaptiveContext rHighModel;
    private AdaptiveContext gLowModel;
    private AdaptiveContext gHighModel;
    private AdaptiveContext bLowModel;
    private AdaptiveContext bHighModel;
    /// <summary>
    /// Three 16-bit channels, each packing a low and a high byte. InitializeModels seeds them and
    /// every EncodeColor refreshes them.
    /// </summary>
    private ushort[] lastColor = new ushort[3];
    public ColorDeltaEncoder(BitWriter enc) {
        encoder = enc;
        changesModel = enc.ezy(128u);
        rLowModel = enc.ezy(256u);
        rHighModel = enc.ezy(256u);
        gLowModel = enc.ezy(256u);
        gHighModel = enc.ezy(256u);
        bLowModel = enc.ezy(256u);
        bHighModel = enc.ezy(256u);
    }
    /// <summary>
    /// Must run before EncodeColor. It passes each of the seven models to encoder.ezy and copies
    /// the first color's three ushorts, 6 bytes, into lastColor.
    /// </summary>
    public override bool InitializeModels(BinaryBuffer cnt0) {
        encoder.ezy(changesModel, (uint[])null);
        encoder.ezy(rLowModel, (uint[])null);
        encoder.ezy(rHighModel, (uint[])null);
        encoder.ezy(gLowModel, (uint[])null);
        encoder.ezy(gHighModel, (uint[])null);
        encoder.ezy(bLowModel, (uint[])null);
        encoder.ezy(bHighModel, (uint[])null);
        System.Buffer.BlockCopy(cnt0.axj, 0, lastColor, 0, 3 * sizeof(ushort));
        return true;
    }
    public override bool EncodeColor(BinaryBuffer cnt0) {
        int r = 0;
        int g = 0;
        uint lastsym = 0;
        // Bits 0 to 5 flag a change in the low byte (mask 255) and the high byte (mask 65280,
        // 0xFF00) of channels 0, 1 and 2.
        bool diffR = (lastColor[0] & 255) != (cnt0.axj[0] & 255);
        if (diffR)
            lastsym |= 1;
        bool diffG = (lastColor[0] & 65280) != (cnt0.axj[0] & 65280);
        if (diffG)
            lastsym |= 2;
        bool diffB = (lastColor[1] & 255) != (cnt0.axj[1] & 255);
        if (diffB)
            lastsym |= 4;
        bool diffI = (lastColor[1] & 65280) != (cnt0.axj[1] & 65280);
        if (diffI)
            lastsym |= 8;
        bool diffJ = (lastColor[2] & 255) != (cnt0.axj[2] & 255);
        if (diffJ)
            lastsym |= 16;
        bool diffK = (lastColor[2] & 65280) != (cnt0.axj[2] & 65280);
        if (diffK)
            lastsym |= 32;

        // Bit 6 is set when the three channels differ from one another in either byte. If it is
        // clear, only channel 0's deltas are written. A value of 0x1234 in all three channels, for
        // example, leaves bit 6 clear.
        bool diffOthers = ((cnt0.axj[0] & 255) != (cnt0.axj[1] & 255) ||
                           (cnt0.axj[0] & 255) != (cnt0.axj[2] & 255) ||
                           (cnt0.axj[0] & 65280) != (cnt0.axj[1] & 65280) ||
                           (cnt0.axj[0] & 65280) != (cnt0.axj[2] & 65280));
        if (diffOthers)
            lastsym |= 64;
        encoder.ezy(changesModel, lastsym);
        if (diffR) {
            // r and g stay 0 when channel 0's byte did not change, so the predictions below fall
            // back to each channel's previous value.
            r = (cnt0.axj[0] & 255) - (lastColor[0] & 255);
            encoder.ezy(rLowModel, (byte)MathHelper.avs(r));
        }
        if (diffG) {
            g = (cnt0.axj[0] >> 8) - (lastColor[0] >> 8);
            encoder.ezy(rHighModel, (byte)MathHelper.avs(g));
        }
        if (diffOthers) {
            if (diffB) {
                // Predicts channel 1's low byte as its previous value plus channel 0's delta r,
                // passed through avu. Only the residual is coded.
                int diffIR = (cnt0.axj[1] & 255) - MathHelper.avu(r + (lastColor[1] & 255));
                encoder.ezy(gLowModel, (byte)MathHelper.avs(diffIR));
            }
            if (diffJ) {
                // Replaces r with the mean of channel 0's and channel 1's low-byte deltas, so
                // channel 2 is predicted from both. Deltas 4 and 6 give 5; integer division
                // truncates toward zero, so -3 and 0 give -1.
                r = (r + (cnt0.axj[1] & 255) - (lastColor[1] & 255)) / 2;
                int diffBR = (cnt0.axj[2] & 255) - MathHelper.avu(r + (lastColor[2] & 255));
                encoder.ezy(bLowModel, (byte)MathHelper.avs(diffBR));
            }
            if (diffI) {
                int diffIG = (cnt0.axj[1] >> 8) - MathHelper.avu(g + (lastColor[1] >> 8));
                encoder.ezy(gHighModel, (byte)MathHelper.avs(diffIG));
            }
            if (diffK) {
                // Same averaging as for the low bytes, using the high-byte deltas of channels 0
                // and 1.
                g = (g + (cnt0.axj[1] >> 8) - (lastColor[1] >> 8)) / 2;
                int diffBG = (cnt0.axj[2] >> 8) - MathHelper.avu(g + (lastColor[2] >> 8));
                encoder.ezy(bHighModel, (byte)MathHelper.avs(diffBG));
            }
        }
        // Stored after coding, so the next call compares against this color.
        lastColor[0] = cnt0.axj[0];
        lastColor[1] = cnt0.axj[1];
        lastColor[2] = cnt0.axj[2];
        return true;
    }
}
/// <summary>
/// Activation limit whose name becomes activation.volumelimited when IsWinCeRestricted holds. Both
/// validation entry points set name before calling the base, so GetName reports the variant that
/// was checked last.
/// </summary>
internal sealed class WinCeLimit : Limit {
    /// <summary>
    /// Both names this limit answers to, shared by every instance.
    /// </summary>
    private static readonly System.Collections.Generic.List<string> aliases;
    private string name;
    static WinCeLimit() {
        aliases = new System.Collections.Generic.List<string>();
        aliases.Add("activation");
        aliases.Add("activation.volumelimited");
    }
    public WinCeLimit() : base() { }
    public override string GetTitle() {
        return ResourceHelper.gdk("Internal Control Code.", new object[0]);
    }
    public override string GetCategory() {
        return "licensed";
    }
    public override string GetName() {
        // Before any validation, name is null and the plain activation name is returned.
        return name ?? "activation";
    }
    public override System.Collections.Generic.IList<string> GetAliases() {
        return aliases;
    }
    /// <summary>
    /// On a restricted host, gxy().gyk must accept the volume-limited name. Otherwise Invalid is
    /// returned and base validation never runs.
    /// </summary>
    public override ValidationResult ValidateLicense(HostInfo profile) {
        name = "activation";
        if (IsWinCeRestricted(profile)) {
            name = "activation.volumelimited";
            if (!gxy().gyk(name))
            {
                return ValidationResult.Invalid;
            }
        }
        return base.ValidateLicense(profile);
    }
    /// <summary>
    /// Applies the same name selection as ValidateLicense to the other base entry point.
    /// </summary>
    public override ValidationResult __n304e2d0fca2abfd682f5ae0b(HostInfo profile) {
        name = "activation";
        if (IsWinCeRestricted(profile)) {
            name = "activation.volumelimited";
            if (!gxy().gyk(name))
            {
                return ValidationResult.Invalid;
            }
        }
        return base.__n304e2d0fca2abfd682f5ae0b(profile);
    }
    protected bool IsWinCeRestricted(HostInfo profile) {
        // Tests OSVersion.Platform with a bitwise AND against PlatformID.WinCE and also needs a
        // nonzero NativeMethods.atp(4096). The profile argument is not read.
        return (Environment.OSVersion.Platform & PlatformID.WinCE) != 0 && NativeMethods.atp(4096) != 0;
    }
    /// <summary>
    /// Writes no extra data. Reading is handed to gye.
    /// </summary>
    protected override bool WriteLimitData(System.Xml.XmlWriter writer, XmlSerializationContext context) {
        return true;
    }
    protected override bool ReadLimitData(System.Xml.XmlReader reader) {
        return this.gye(reader);
    }
    public sealed class DefaultMarker {
        public DefaultMarker() { }
    }
}
