/*
 * A dialog panel that shows the given text with an OK button and, when a link is supplied, a
 * second button labelled with that link. Clicking the link button either opens a nested dialog of
 * the same kind or passes the text to PathValidator.cbf, depending on what
 * DiagnosticsFormatter.dxp returns.
 */
using DeployLX.Licensing.v5;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

internal sealed class LicenseDialog : ap
{
	public LicenseDialog(string text, Uri link) : base((Limit)null)
	{
		RangeCheck.dtg(text, StringLookup.fiz(1484077557));
		this.InitializeComponent();
		this.DockPadding.All = 8;
		// This leaves 32 pixels under the text control, which fills the rest of the panel.
		this.DockPadding.Bottom = 32;
		this.link = link;
		this.textControl.Text = text;
	}

	protected override void Dispose(bool disposing)
	{
		if (disposing && this.components != null)
		{
			this.components.Dispose();
		}
		base.Dispose(disposing);
	}

	private void InitializeComponent()
	{
		this.textControl = new LicensedTextControl();
		this.SuspendLayout();
		this.textControl.BackColor = Color.Transparent;
		this.textControl.Dock = DockStyle.Fill;
		this.textControl.Location = new Point(8, 8);
		this.textControl.Name = StringLookup.fiz(1484085226);
		this.textControl.Size = new Size(674, 381);
		this.textControl.TabIndex = 0;
		base.Controls.Add(this.textControl);
		this.Name = StringLookup.fiz(1484085125);
		this.ResumeLayout(false);
	}

	protected internal override void BuildButtons()
	{
		Button button = this.aqm(StringLookup.fiz(1484075894));
		button.Click += new EventHandler(this.OnOkClick);
		if (this.link != null)
		{
			this.aqm(this.link.ToString(), this.link.ToString(), ImageResources.ckc()).Click += new EventHandler(this.OnLinkClick);
		}
		button.Focus();
		// OK is both the accept button and the cancel button, so Enter and Escape both end the
		// dialog with PanelResult.Success.
		this.aqh.AcceptButton = button;
		this.aqh.CancelButton = button;
	}

	private void OnLinkClick(object sender, EventArgs e)
	{
		ThemeLabel themeLabel = (ThemeLabel)sender;
		if (DiagnosticsFormatter.dxp(themeLabel.hhh()))
		{
			// The nested dialog gets no link, so it shows no second button.
			this.aqm(new LicenseDialog(themeLabel.hhh(), null), null);
			return;
		}
		PathValidator.cbf(themeLabel.hhh(), true);
	}

	private void OnOkClick(object sender, EventArgs e)
	{
		this.aqm(PanelResult.Success);
	}

	protected internal override void ApplyStyle()
	{
		base.ApplyStyle();
		this.textControl.Font = this.aqh.eox();
		this.textControl.ForeColor = this.aqm(Color.White, StringLookup.fiz(1484067945), new string[0]);
	}

	private IContainer components;

	private LicensedTextControl textControl;

	private Uri link;
}
