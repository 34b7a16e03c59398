/*
 * Shows a progress indicator while an activation limit is checked, then runs a two-step
 * deactivation request and switches the panel to either an error view or a deactivated view. The
 * constructor builds the controls and tries the marquee progress style. If that style cannot be
 * set, it falls back to a timer that steps the bar. OnActivatedChanged sends the first request
 * with the CheckPermission phase. OnDeactivationCompleted either chains the Commit request or
 * marshals to ShowError or ShowDeactivated through Invoke. The buttons wired in those views close
 * the panel with Cancel or Success.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DeployLX.Licensing.v5;

internal sealed class ActivationProgressForm : ap
{
    private System.Windows.Forms.Timer marqueeTimer;
    private ShadowLabel validatingLabel;
    private System.Windows.Forms.ProgressBar progressBar;
    private SkinnedPanel errorPanel;
    private ShadowLabel errorLabel;
    private BufferedPictureBox iconPictureBox;
    private SkinnedButton deactivateButton;
    private DeactivationPhase deactivationPhase;
    private adr pendingRequest;

    /// <summary>
    /// A null limit throws before any control is built. The limit reaches the base class cast to
    /// Limit and is read back later through aqp.
    /// </summary>
    public ActivationProgressForm(ActivationLimit limit) : base((Limit)limit)
    {
        if (limit == null)
            throw new ArgumentNullException("limit");

        this.InitializeComponent();

        // If setting Marquee throws, a 500 ms timer is created instead. It starts disabled and
        // only runs once StartMarquee enables it.
        try
        {
            this.progressBar.Style = ProgressBarStyle.Marquee;
        }
        catch
        {
            this.marqueeTimer = new Timer();
            this.marqueeTimer.Interval = 500;
            this.marqueeTimer.Tick += this.OnTimerTick;
        }
    }

    private void InitializeComponent()
    {
        this.validatingLabel = new ShadowLabel();
        this.progressBar = new ProgressBar();
        this.errorPanel = new SkinnedPanel();
        this.deactivateButton = new SkinnedButton();
        this.errorLabel = new ShadowLabel();
        this.iconPictureBox = new BufferedPictureBox();
        this.errorPanel.SuspendLayout();
        ((System.ComponentModel.ISupportInitialize)(this.iconPictureBox)).BeginInit();
        this.SuspendLayout();
        this.validatingLabel.AutoSize = true;
        this.validatingLabel.Location = new Point(115, 133);
        this.validatingLabel.Name = "lblValidating";
        this.validatingLabel.Size = new Size(131, 15);
        this.validatingLabel.TabIndex = 6;
        this.validatingLabel.Text = "Validating activation...";
        this.validatingLabel.hhb(ThemeFont.Medium);
        this.progressBar.Location = new Point(113, 159);
        this.progressBar.Maximum = 10;
        this.progressBar.Name = "pbProgress";
        this.progressBar.Size = new Size(465, 23);
        this.progressBar.TabIndex = 5;
        this.errorPanel.BackColor = Color.Transparent;
        this.errorPanel.BackgroundImageLayout = ImageLayout.None;
        this.errorPanel.Controls.Add((Control)this.deactivateButton);
        this.errorPanel.Controls.Add((Control)this.errorLabel);
        this.errorPanel.Controls.Add((Control)this.iconPictureBox);
        this.errorPanel.Location = new Point(98, 120);
        this.errorPanel.Name = "pnlError";
        this.errorPanel.guj(true);
        this.errorPanel.Size = new Size(488, 165);
        this.errorPanel.TabIndex = 9;
        this.errorPanel.Visible = false;
        this.deactivateButton.Location = new Point(375, 122);
        this.deactivateButton.Name = "btnDeactivate";
        this.deactivateButton.hgb(false);
        this.deactivateButton.Size = new Size(95, 26);
        this.deactivateButton.TabIndex = 5;
        this.deactivateButton.Text = "Deactivate";
        this.deactivateButton.UseVisualStyleBackColor = false;
        this.deactivateButton.Visible = false;
        this.deactivateButton.Click += this.OnDeactivateClick;
        this.errorLabel.Location = new Point(70, 15);
        this.errorLabel.Name = "lblError";
        this.errorLabel.Size = new Size((int)(400f / ScalingHelper.ScalingLevel.Width), 78);
        this.errorLabel.TabIndex = 1;
        this.errorLabel.Text = "Validation ExceptionMessage";
        this.errorLabel.hhb(new string[] { "Error: " });
        this.errorLabel.hhb(ThemeFont.Medium);
        this.iconPictureBox.BackColor = Color.Transparent;
        this.iconPictureBox.BackgroundImageLayout = ImageLayout.None;
        this.iconPictureBox.Location = new Point(15, 15);
        this.iconPictureBox.Name = "bpbIcon";
        this.iconPictureBox.guk(false);
        this.iconPictureBox.Size = new Size(48, 48);
        this.iconPictureBox.SizeMode = PictureBoxSizeMode.Zoom;
        this.iconPictureBox.TabIndex = 0;
        this.iconPictureBox.TabStop = false;
        this.AutoScaleDimensions = new SizeF(96f, 96f);
        this.Controls.Add((Control)this.errorPanel);
        this.Controls.Add((Control)this.validatingLabel);
        this.Controls.Add((Control)this.progressBar);
        this.Name = "fmValidation";
        this.errorPanel.ResumeLayout(false);
        ((System.ComponentModel.ISupportInitialize)(this.iconPictureBox)).EndInit();
        this.ResumeLayout(false);
        this.PerformLayout();
    }

    protected internal override void RefreshLogo(HostInfo a)
    {
        base.RefreshLogo(a);
        this.iconPictureBox.Image = ImageResources.cjo();
    }

    protected internal override void StartMarquee()
    {
        // When the marquee style was accepted, marqueeTimer stays null, so this method does
        // nothing even when aqk is true.
        if (!this.aqk)
            return;
        if (this.marqueeTimer != null)
            this.marqueeTimer.Enabled = true;
    }

    protected internal override void OnActivatedChanged(bool a)
    {
        base.OnActivatedChanged(a);
        // Work starts only when aqk is true and the new value is true; any other combination just
        // runs the base handler.
        if (!this.aqk || !a)
            return;
        var actLimit = this.aqp() as ActivationLimit;
        // If either gsn or gst returns false, the panel closes with Failure and no deactivation
        // request is sent.
        if (!actLimit.gsn() || !actLimit.gst())
        {
            this.aqm(PanelResult.Failure);
        }
        else
        {
            lock (this)
            {
                // The phase is set before gsg is called, because the completion callback reads
                // deactivationPhase to decide whether to send the Commit step or finish.
                this.deactivationPhase = DeactivationPhase.CheckPermission;
                this.pendingRequest = actLimit.gsg(this.aqh.eov(), true, DeactivationPhase.CheckPermission, this.OnDeactivationCompleted);
            }
        }
    }

    private void AddLimitLabel(ActivationLimit limit)
    {
        // Labels are matched by their Tag reference, so repeated calls add at most one label per
        // limit.
        foreach (Control control in (this.errorPanel.Controls))
        {
            if (object.ReferenceEquals(control.Tag as Limit, limit))
                return;
        }

        int y = this.errorLabel.Bottom + 8;
        string str = this.aqh.eov().byk(limit);

        var label = new Label();
        label.Font = new Font("Segoe UI", 12f, FontStyle.Regular);
        label.ForeColor = this.aqm(Color.Black, "warning", new string[] { "error" });
        label.SetBounds(16, y, (int)(433f * ScalingHelper.ScalingLevel.Width), (int)(33f * ScalingHelper.ScalingLevel.Height));
        label.BackColor = Color.Transparent;
        label.Text = str;
        label.TextAlign = ContentAlignment.MiddleCenter;
        label.Tag = limit;

        this.errorPanel.Controls.Add((Control)label);
        // Each added label makes the panel 29 px taller, leaving room below the error label.
        this.errorPanel.Height += 29;
    }

    private void OnDeactivationCompleted(object a, EventArgs b)
    {
        adr request = a as adr;
        // A non-Valid result in either phase shows the error view. A Valid CheckPermission result
        // sends the Commit request with this same callback, and a Valid Commit result shows the
        // deactivated view. UI work goes through Invoke.
        if (request.gel() != ValidationResult.Valid)
        {
            this.Invoke(new MethodInvoker(this.ShowError));
        }
        else
        {
            if (this.deactivationPhase == DeactivationPhase.CheckPermission)
            {
                this.deactivationPhase = DeactivationPhase.Commit;
                this.pendingRequest = ((ActivationLimit)this.aqp()).gsg(this.aqh.eov(), true, this.deactivationPhase, this.OnDeactivationCompleted);
            }
            else
            {
                this.Invoke(new MethodInvoker(this.ShowDeactivated));
            }
        }
    }

    private void OnTimerTick(object a, EventArgs b)
    {
        // Wraps around at Maximum 10. With 500 ms ticks, the bar fills after 10 ticks (5 s) and
        // restarts from Minimum.
        this.progressBar.Increment(1);
        if (this.progressBar.Value < this.progressBar.Maximum)
            return;
        this.progressBar.Value = this.progressBar.Minimum;
    }

    private void ShowError()
    {
        this.errorLabel.Text = ResourceHelper.gdk("innerExceptionMessage", new object[0]);
        this.iconPictureBox.Image = ImageResources.cjn();
        // Centres the panel vertically in the parent using its scaled height. The deactivate
        // button sits 24 scaled pixels above the panel's bottom edge.
        this.errorPanel.Top = (this.Parent.Height - (int)(this.errorPanel.Height * ScalingHelper.ScalingLevel.Height)) / 2;
        this.deactivateButton.Top = this.errorPanel.Height - (int)(this.deactivateButton.Height * ScalingHelper.ScalingLevel.Height) - (int)(24f * ScalingHelper.ScalingLevel.Height);
        this.aqm(TriBoolValue.Default, this.errorPanel, this.progressBar, this.validatingLabel, this.deactivateButton);
        this.aqn();
        // In the error view, OK closes the panel with Cancel.
        this.aqm("btnOK").Click += new EventHandler(this.OnErrorOkClick);
    }

    private void OnErrorOkClick(object a, EventArgs b)
    {
        this.aqm(PanelResult.Cancel);
    }

    private void ShowDeactivated()
    {
        // The height is scaled first so that the centring on the next line uses the scaled value.
        this.errorPanel.Height = (int)(this.errorPanel.Height * ScalingHelper.ScalingLevel.Height);
        this.errorPanel.Top = (this.Parent.Height - this.errorPanel.Height) / 2;
        this.AddLimitLabel(this.aqp() as ActivationLimit);
        this.aqm(TriBoolValue.Default, this.errorPanel, this.progressBar, this.validatingLabel);
        this.aqn();
        Button okButton = this.aqm("btnOK");
        okButton.Click += new EventHandler(this.OnOkClick);
        // OK becomes the accept button and gets focus, so pressing Enter finishes with Success.
        this.aqo().AcceptButton = (IButtonControl)okButton;
        okButton.Select();
        this.aqm("btnCopyToClipboard").Click += new EventHandler(this.OnCopyToClipboardClick);
    }

    private void OnCopyToClipboardClick(object a, EventArgs b)
    {
        // Copies the same byk text that AddLimitLabel shows. Any exception is only passed to
        // ErrorLog, and no message is shown.
        try
        {
            var builder = new System.Text.StringBuilder();
            builder.AppendLine(this.aqh.eov().byk(this.aqp() as ActivationLimit));
            PathValidator.cbe(DataFormats.Text, builder.ToString());
            this.aqm("Copied to clipboard.", "Message", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
        }
        catch (Exception exc)
        {
            ErrorLog.fyv(exc);
        }
    }

    private void OnOkClick(object a, EventArgs b)
    {
        this.aqm(PanelResult.Success);
    }

    private void OnDeactivateClick(object a, EventArgs b)
    {
        // The km check is passed to LicenseManager.ekm. Only when clh is false does an aax panel
        // open with the current error text and the bzj record. Closing that panel cancels this
        // one.
        km check = new km(this.aqh.eov().bzk(), this.aqh.eov(), this.aqh.eov().bzj());
        LicenseManager.ekm(check);
        if (!check.clh())
        {
            var panel = new aax(null, null, this.errorLabel.Text, new ValidationRecordCollection(new ValidationRecord[] { this.aqh.eov().bzj() }), true);

            this.aqm((ap)panel, new at(this.OnPanelClosed));
        }
    }

    private void OnPanelClosed(PanelResult a)
    {
        this.aqm(PanelResult.Cancel);
    }
}
