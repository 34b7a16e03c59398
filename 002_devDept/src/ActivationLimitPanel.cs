/*
 * Dialog panel that shows the details of an activation-limited license: a title, a purchase-date
 * line, an optional activations section and a growing column of info lines. The constructor builds
 * the controls and sets whether the activations icon and labels are visible. RefreshContent later
 * fills in text from the host info and from the limit returned by aqp, and appends info lines
 * below the details label through AddInfoLine. The infoOffset field is shared between these calls:
 * each added line is placed at the current offset and then pushes it down, so the lines stack in
 * call order.
 */
using DeployLX.Licensing.v5;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

internal sealed class ActivationLimitPanel : BaseDialog
{
  private bool showActivations = true;
  private ShadowLabel detailsLabel;
  private ShadowLabel activationsLabel;
  private ShadowLabel activationsTitleLabel;
  private BufferedPictureBox activationsIcon;
  private ShadowLabel titleLabel;
  /// <summary>
  /// Running vertical distance below detailsLabel where the next info line goes; it starts at 0 and
  /// only grows, so a second RefreshContent stacks new lines under the old ones.
  /// </summary>
  private int infoOffset;

  public ActivationLimitPanel(ActivationLimit a, bool b)
    : base((Limit) a)
  {
    this.InitializeComponent();
    this.activationsIcon.Visible = b;
    this.activationsLabel.Visible = b;
    // RefreshContent reads this flag to decide whether to fill the activations controls, so hidden
    // controls are never populated.
    this.showActivations = b;
    this.activationsTitleLabel.Visible = b;
  }

  protected override void Dispose(bool a)
  {
    base.Dispose(a);
  }

  private void InitializeComponent()
  {
    this.titleLabel = new ShadowLabel();
    this.detailsLabel = new ShadowLabel();
    this.activationsLabel = new ShadowLabel();
    this.activationsTitleLabel = new ShadowLabel();
    this.activationsIcon = new BufferedPictureBox();
    this.bqj.SuspendLayout();
    ((ISupportInitialize) this.activationsIcon).BeginInit();
    this.SuspendLayout();
    this.bqi.Location = new Point(0, 0);
    this.bqi.Size = new Size(170, 421);
    this.bqj.Controls.Add((Control) this.activationsIcon);
    this.bqj.Controls.Add((Control) this.activationsLabel);
    this.bqj.Controls.Add((Control) this.detailsLabel);
    this.bqj.Controls.Add((Control) this.activationsTitleLabel);
    this.bqj.Controls.Add((Control) this.titleLabel);
    this.bqj.Location = new Point(170, 0);
    this.bqj.Size = new Size(514, 421);
    this.titleLabel.Location = new Point(14, 16);
    this.titleLabel.Name = "pLabel1";
    this.titleLabel.Size = new Size(482, 34);
    this.titleLabel.TabIndex = 1;
    this.titleLabel.Text = "License Details";
    this.titleLabel.hhb(new string[2]
    {
      ThemeFont.Medium,
      ThemeFont.Large
    });
    this.detailsLabel.Location = new Point(16, 50);
    this.detailsLabel.Name = "pLabel2";
    this.detailsLabel.Size = new Size(482, 151);
    this.detailsLabel.TabIndex = 2;
    this.detailsLabel.hhb(ThemeFont.Medium);
    this.activationsLabel.Location = new Point(38, 356);
    this.activationsLabel.Name = "pLabel3";
    this.activationsLabel.Size = new Size(463, 52);
    this.activationsLabel.TabIndex = 2;
    this.activationsTitleLabel.Location = new Point(38, 337);
    this.activationsTitleLabel.Name = "pLabel4";
    this.activationsTitleLabel.Size = new Size(463, 19);
    this.activationsTitleLabel.TabIndex = 1;
    this.activationsTitleLabel.Text = "Pro Users (1 max)";
    this.activationsIcon.BackColor = Color.Transparent;
    this.activationsIcon.BackgroundImageLayout = ImageLayout.None;
    this.activationsIcon.Location = new Point(16, 340);
    this.activationsIcon.Name = "pictureBox1";
    this.activationsIcon.guk(false);
    this.activationsIcon.Size = new Size(16, 16);
    this.activationsIcon.TabIndex = 3;
    this.activationsIcon.TabStop = false;
    this.AutoScaleDimensions = new SizeF(96f, 96f);
    this.bqr("Activation");
    this.Name = "PAL";
    this.bqj.ResumeLayout(false);
    ((ISupportInitialize) this.activationsIcon).EndInit();
    this.ResumeLayout(false);
  }

  protected internal override void HookEvents()
  {
    this.aqm("pLinkLabel1").Click += new EventHandler(this.OnLinkClicked);
    this.aqs();
  }

  protected internal override void RefreshContent(HostInfo a)
  {
    this.detailsLabel.Text = ResourceHelper.gdk("Purchased On: {0}", new object[] { a.bzg().fkq() });
    ActivationLimit activationLimit = this.aqp() as ActivationLimit;
    if (this.showActivations)
    {
      // The icon image and the activations text from gsg are set only when the section is shown.
      this.activationsIcon.Image = ImageResources.cjw();
      this.activationsLabel.Text = ActivationLimit.gsg(activationLimit, a);
    }
    // The info lines are added in this fixed order, and AddInfoLine places each one under the
    // last.
    this.AddInfoLine(ResourceHelper.gdk("License generated without stabilization", new object[0]));
    this.AddInfoLine(ResourceHelper.gdk("123-789-456-SPIN", new object[0]));
    this.AddInfoLine(ResourceHelper.gdk("Support and updates till {0}", new object[0]));
    // The transfer notice comes last and is added only when gst on the limit returns true.
    if (!activationLimit.gst())
      return;
    this.AddInfoLine(ResourceHelper.gdk("License can not be transferred", new object[0]));
  }

  private void AddInfoLine(string a)
  {
    ShadowLabel shadowLabel1 = new ShadowLabel();
    shadowLabel1.Image = ImageResources.cjr();
    shadowLabel1.BackColor = Color.Transparent;
    shadowLabel1.ForeColor = this.aqm(Color.White, ThemeFont.Large, new string[0]);
    shadowLabel1.AutoSize = true;
    shadowLabel1.Text = a;
    shadowLabel1.TextAlign = ContentAlignment.TopLeft;
    shadowLabel1.hhb(new Point(0, -1));
    ShadowLabel shadowLabel2 = shadowLabel1;
    // Each line starts 16 px from the left, at the bottom of detailsLabel plus the running offset.
    // With AutoSize on, the label sizes itself to its text, so the width given here does not hold.
    shadowLabel2.SetBounds(16, this.detailsLabel.Bottom + this.infoOffset, this.bqj.Width - 62, 0);
    this.bqj.Controls.Add((Control) shadowLabel2);
    // If the auto-sized text is wider than the panel less a 62 px margin, AutoSize is turned off
    // and the label gets twice its one-line height at that maximum width, so the text wraps onto
    // two lines. With bqj at 514 px wide, the limit is 452 px.
    if (shadowLabel2.Width > this.bqj.Width - 62)
    {
      int height = shadowLabel2.Height;
      shadowLabel2.AutoSize = false;
      shadowLabel2.Height = height * 2;
      shadowLabel2.Width = this.bqj.Width - 62;
    }
    // Moves the offset down by the label height plus a 4 px gap, so a two-line label moves it
    // about twice as far.
    this.infoOffset += shadowLabel2.Height + 4;
  }

  private void OnLinkClicked(object a, EventArgs b)
  {
    // Clicking the link passes PanelResult.Success to aqm.
    this.aqm(PanelResult.Success);
  }

  protected internal override void ApplyFonts()
  {
    base.ApplyFonts();
    this.titleLabel.Font = this.aqo().epa();
    this.activationsTitleLabel.Font = this.aqh.epb();
  }
}
