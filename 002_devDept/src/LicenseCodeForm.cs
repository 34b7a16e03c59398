/*
 * Builds a DeployLX license dialog page where the user types a code. The code is checked through
 * an UpgradeResolver and the UpgradeLimit it returns, and an accepted code is stored in a keyed
 * collection reached from the host. OnActivated sets the text box mask and value from the
 * license's upgrade limits and tries to prefill stored text. The focus handlers fill in a default
 * code when the box is empty. OK runs TryActivate, which reports PanelResult.Success only for a
 * code that validates, while Cancel reports Failure.
 */
using System;
using DeployLX.Licensing.v5;
using System.Windows.Forms;
using System.Drawing;

sealed class LicenseCodeForm : BaseDialog
{
    private UpgradeResolver upgradeResolver;
    private Button okButton;
    private ShadowLabel titleLabel;
    private SkinnedPanel codePanel;
    private LicenseCodeTextBox licenseCodeTextBox;
    private ThemeLabel codeLabel;
    private ShadowLabel descriptionLabel;
    private SecureLicense license;

    public LicenseCodeForm(SecureLicense license, UpgradeResolver resolver)
        : base(null)
    {
        // Each argument is passed to RangeCheck.dtg before any control is created.
        RangeCheck.dtg(license, StringLookup.fiz(1484084987));
        RangeCheck.dtg(resolver, StringLookup.fiz(1484111636));
        InitializeComponent();
        upgradeResolver = resolver;
        this.license = license;
    }

    protected override void Dispose(bool disposing)
    {
        base.Dispose(disposing);
    }

    /// <summary>
    /// Layout is suspended on bqj, codePanel and the form while sizes and positions are set. It is
    /// resumed on the same three at the end, and codePanel is also laid out again.
    /// </summary>
    private void InitializeComponent()
    {
        titleLabel = new ShadowLabel();
        codePanel = new SkinnedPanel();
        codeLabel = new ThemeLabel();
        licenseCodeTextBox = new LicenseCodeTextBox();
        descriptionLabel = new ShadowLabel();
        bqj.SuspendLayout();
        codePanel.SuspendLayout();
        this.SuspendLayout();
        bqi.Location = new System.Drawing.Point(0, 0);
        bqi.Size = new System.Drawing.Size(170, 421);
        bqi.TabIndex = 0;
        bqj.Controls.Add(this.descriptionLabel);
        bqj.Controls.Add(this.codePanel);
        bqj.Controls.Add(this.titleLabel);
        bqj.Location = new System.Drawing.Point(170, 0);
        bqj.Size = new System.Drawing.Size(514, 421);
        titleLabel.Location = new System.Drawing.Point(14, 16);
        titleLabel.Name = StringLookup.fiz(1484111628);
        titleLabel.Size = new System.Drawing.Size(482, 34);
        titleLabel.TabIndex = 0;
        titleLabel.Text = StringLookup.fiz(1484111672);
        titleLabel.hhb(new string[] { StringLookup.fiz(1484067954), StringLookup.fiz(1484067945) });
        codePanel.Anchor = AnchorStyles.Left | AnchorStyles.Bottom;
        codePanel.BackColor = System.Drawing.Color.Transparent;
        codePanel.BackgroundImageLayout = ImageLayout.None;
        codePanel.Controls.Add(this.codeLabel);
        codePanel.Controls.Add(this.licenseCodeTextBox);
        codePanel.Location = new System.Drawing.Point(13, 132);
        codePanel.Name = StringLookup.fiz(1484111825);
        codePanel.guj(true);
        codePanel.Size = new System.Drawing.Size(488, 90);
        codePanel.TabIndex = 0;
        codeLabel.AutoSize = true;
        codeLabel.Location = new System.Drawing.Point(15, 15);
        codeLabel.Name = StringLookup.fiz(1484111821);
        codeLabel.Size = new System.Drawing.Size(147, 15);
        codeLabel.TabIndex = 1;
        codeLabel.Text = StringLookup.fiz(1484111865);
        codeLabel.hhb(ThemeFont.Bold);
        licenseCodeTextBox.gwb(null);
        licenseCodeTextBox.Location = new System.Drawing.Point(15, 37);
        licenseCodeTextBox.hab(null);
        licenseCodeTextBox.Name = StringLookup.fiz(1484068773);
        licenseCodeTextBox.gzw(null);
        licenseCodeTextBox.Size = new System.Drawing.Size(458, 23);
        licenseCodeTextBox.TabIndex = 0;
        descriptionLabel.Location = new System.Drawing.Point(16, 49);
        descriptionLabel.Name = StringLookup.fiz(1484111774);
        descriptionLabel.Size = new System.Drawing.Size(482, 80);
        descriptionLabel.TabIndex = 13;
        descriptionLabel.Text = StringLookup.fiz(1484111797);
        descriptionLabel.hhb(ThemeFont.Medium);
        base.AutoScaleDimensions = new System.Drawing.SizeF(96f, 96f);
        base.Name = StringLookup.fiz(1484111789);
        bqj.ResumeLayout(false);
        codePanel.ResumeLayout(false);
        codePanel.PerformLayout();
        this.ResumeLayout(false);
    }

    public SecureLicense GetLicense()
    {
        return this.license;
    }

    protected internal override void OnActivated(HostInfo host)
    {
        base.OnActivated(host);
        if (this.upgradeResolver.bue() != null)
        {
            this.bqs(DiagnosticsFormatter.dxo(this.upgradeResolver.bue(), host));
        }
        string sharedMask = null;
        string sharedValue = null;
        UpgradeLimit upgrade;

        // A mask and value are kept only while every UpgradeLimit in the license agrees on both.
        // The first disagreement clears both to null and ends the scan, and a license with no
        // upgrade limits also leaves both null.
        foreach(Limit limit in this.license.hcl().gyj(typeof(UpgradeLimit), true))
        {
            upgrade = (UpgradeLimit)limit;
            if (sharedValue == null)
            {
                sharedValue = upgrade.hif().her();
            }
            else if (sharedValue != upgrade.hif().her())
            {
                sharedValue = null;
                sharedMask = null;
                break;
            }
            if (sharedMask == null)
            {
                sharedMask = upgrade.hid();
            }
            else if (sharedMask != upgrade.hid())
            {
                sharedValue = null;
                sharedMask = null;
                break;
            }
        }
        this.licenseCodeTextBox.hab(sharedMask);
        this.licenseCodeTextBox.gwb(sharedValue);
        // A null mask, or one shorter than 0x29 (41) characters, gets size 14. So a 40-character
        // mask uses 14 and a 41-character one uses 10.
        this.licenseCodeTextBox.Font = new Font(StringLookup.fiz(1484072896), (float)((sharedMask == null) || (sharedMask.Length < 0x29) ? 14 : 10), FontStyle.Regular);
        this.licenseCodeTextBox.gzw(true);
        // Any exception from reading or assigning the stored text is ignored, so activation
        // carries on without a prefilled code.
        try
        {
            this.licenseCodeTextBox.Text = host.bzf().bmu()[StringLookup.fiz(1484090989)];
        }
        catch {}
    }

    protected internal override void AddDialogButtons()
    {
        // Cancel is registered on aqh as CancelButton and OK as AcceptButton, besides their Click
        // handlers.
        Button cancelButton = this.aqm(StringLookup.fiz(1484066985), 30);
        cancelButton.Click += delegate(object sender, EventArgs e) {
            this.aqm(PanelResult.Failure);
        };
        this.aqh.CancelButton = cancelButton;
        this.okButton = this.aqm(StringLookup.fiz(1484094745), 30);
        this.okButton.Click += delegate(object sender, EventArgs e) {
            this.TryActivate();
        };
        this.aqh.AcceptButton = this.okButton;
    }

    /// <summary>
    /// The text is trimmed in place before any check, so surrounding spaces never reach the
    /// resolver. An empty code shows a message and refocuses the box. Otherwise btx must return an
    /// UpgradeLimit and its hig must accept the code before the code is stored under a key and
    /// Success is reported. Any other outcome only shows an error message.
    /// </summary>
    protected void TryActivate()
    {
        this.licenseCodeTextBox.Text = this.licenseCodeTextBox.Text.Trim();
        if (this.licenseCodeTextBox.Text.Length == 0)
        {
            this.aqm(ResourceHelper.gdk(StringLookup.fiz(1484094887), ResourceHelper.gdk(StringLookup.fiz(1484111454))), null, MessageBoxButtons.OK, MessageBoxIcon.Hand);
            this.licenseCodeTextBox.Select();
        }
        else
        {
            UpgradeLimit upgrade = this.upgradeResolver.btx(this.aqh.eov(), this.license, this.licenseCodeTextBox.Text);
            if ((upgrade != null) && upgrade.hig(this.aqh.eov(), this.licenseCodeTextBox.Text))
            {
                this.aqh.eov().bzf().bmu()[StringLookup.fiz(1484092250)] = this.licenseCodeTextBox.Text;
                this.aqm(PanelResult.Success);
            }
            else
            {
                this.aqm(ResourceHelper.gdk(StringLookup.fiz(1484094948)), null, MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
        }
    }

    protected internal override void OnGotFocus(bool activated)
    {
        base.OnGotFocus(activated);
        // Moves focus forward from codePanel in tab order, wrapping around, before a default code
        // may be filled in.
        this.SelectNextControl(this.codePanel, true, true, true, true);
        if (activated)
        {
            this.FillDefaultCode();
        }
    }

    /// <summary>
    /// Acts only on an empty box, so text already typed is never replaced. An
    /// ArgumentOutOfRangeException while assigning the default code is caught and ignored.
    /// </summary>
    private void FillDefaultCode()
    {
        if (this.licenseCodeTextBox.Text.Length == 0)
        {
            string defaultCode = this.aqo().eov().cae();
            if (defaultCode != null)
            {
                try
                {
                    this.licenseCodeTextBox.Text = defaultCode;
                } 
                catch (ArgumentOutOfRangeException) { }
            }
        }
    }

    protected internal override void OnGotFocus()
    {
        base.OnGotFocus();
        this.FillDefaultCode();
    }

    protected internal override void OnThemeChanged()
    {
        base.OnThemeChanged();
        // The title font is taken again from aqo().epa() after every theme change.
        this.titleLabel.Font = this.aqo().epa();
    }

}
