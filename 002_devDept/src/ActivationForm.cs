/*
 * Drives one page of a licensing dialog for an activation limit. The constructor builds a fixed
 * control tree, BindContext fills it from the limit and license, and InitializePage wires the
 * shared Cancel and Unlock buttons and rebuilds a column of labels and progress bars, one group
 * per floating profile. Option buttons, link labels and the F6 and F7 keys open sub-pages through
 * ShowPage. The two activation callbacks turn the sub-page's Success or Failure into Complete for
 * this page, while the update callback only re-checks Unlock on Success. An optional cooldown is
 * shared between InitializePage, which starts _unlockTimer, and OnUnlockTimer, which counts
 * _remainingTime down while Unlock and Next stay disabled.
 */
using System;

sealed partial class ActivationForm : BaseDialog
{
    DeployLX.Licensing.v5.BufferedPanel panelProgress;
    System.Windows.Forms.Button buttonDetails;

    DeployLX.Licensing.v5.ShadowLabel labelWhy;
    DeployLX.Licensing.v5.SkinnedButton buttonBrowser;
    DeployLX.Licensing.v5.SkinnedButton buttonOffline;

    System.Windows.Forms.Button buttonUnlock;
    DeployLX.Licensing.v5.ShadowLabel labelUnlock;
    DeployLX.Licensing.v5.ShadowLabel labelExceeded;
    DeployLX.Licensing.v5.ShadowLabel labelTryOffline;

    DeployLX.Licensing.v5.SkinnedPanel panelUnlock;

    private System.Windows.Forms.Label labelBox;
    private System.Windows.Forms.TextBox labelInput;
    DeployLX.Licensing.v5.ShadowLabel labelHelp;

    /// <summary>
    /// Created the first time a cooldown is needed and reused afterwards, so its Tick handler is
    /// attached only once; it stays null when no cooldown ever starts, which is why Dispose tests
    /// it.
    /// </summary>
    System.Windows.Forms.Timer _unlockTimer;
    /// <summary>
    /// Seconds of cooldown left; InitializePage sets it from the limit and each 1000 ms tick
    /// subtracts one.
    /// </summary>
    int _remainingTime;

    /// <summary>
    /// The base receives the limit; only the controls are built here, and their license-dependent
    /// text and visibility wait for BindContext and InitializePage.
    /// </summary>
    public ActivationForm(DeployLX.Licensing.v5.ActivationLimit limit)
        : base(limit)
    {
        InitComponent();
    }

    protected override void Dispose(bool disposing)
    {
        if ( _unlockTimer != null)
        {
            _unlockTimer.Dispose();
        }

        base.Dispose(disposing);
    }

    /// <summary>
    /// Creates every control and places it at fixed coordinates inside panelBlank and panelContent,
    /// both supplied by the base dialog, or inside panelUnlock.
    /// </summary>
    void InitComponent()
    {
        panelProgress = new DeployLX.Licensing.v5.BufferedPanel();
        buttonDetails = new System.Windows.Forms.Button();

        labelWhy = new DeployLX.Licensing.v5.ShadowLabel();
        buttonOffline = new DeployLX.Licensing.v5.SkinnedButton();
        buttonBrowser = new DeployLX.Licensing.v5.SkinnedButton();

        labelUnlock = new DeployLX.Licensing.v5.ShadowLabel();
        labelHelp = new DeployLX.Licensing.v5.ShadowLabel();
        labelExceeded = new DeployLX.Licensing.v5.ShadowLabel();
        labelTryOffline = new DeployLX.Licensing.v5.ShadowLabel();
        panelUnlock = new DeployLX.Licensing.v5.SkinnedPanel();
        labelBox = new System.Windows.Forms.Label();
        labelInput = new System.Windows.Forms.TextBox();

        // Layout is suspended on all four containers while children are added and positioned, so
        // no intermediate layout passes run; each is resumed at the end of the method.
        panelBlank.SuspendLayout();
        panelContent.SuspendLayout();
        panelUnlock.SuspendLayout();
        this.SuspendLayout();

        //
        // panelBlank
        //

        panelBlank.Controls.Add(panelProgress);
        panelBlank.Controls.Add(buttonDetails);
        panelBlank.Location = new System.Drawing.Point(0, 0);
        panelBlank.Size = new System.Drawing.Size(170, 421);
        // SetChildIndex 0 moves a control to the front of the z-order, so doing buttonDetails
        // first and panelProgress second leaves panelProgress on top with buttonDetails directly
        // behind it.
        panelBlank.Controls.SetChildIndex(this.buttonDetails, 0);
        panelBlank.Controls.SetChildIndex(this.panelProgress, 0);

        //
        // panelContent
        //

        panelContent.Controls.Add(panelUnlock);
        panelContent.Controls.Add(labelTryOffline);
        panelContent.Controls.Add(labelExceeded);
        panelContent.Controls.Add(labelHelp);
        panelContent.Controls.Add(labelUnlock);
        panelContent.Controls.Add(buttonBrowser);
        panelContent.Controls.Add(buttonOffline);
        panelContent.Controls.Add(labelWhy);
        // panelContent starts where the 170-pixel-wide panelBlank ends, so side by side the two
        // span 684 by 421 pixels.
        panelContent.Location = new System.Drawing.Point(170, 0);
        panelContent.Size = new System.Drawing.Size(514, 421);

        //
        // panelProgress
        //

        panelProgress.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left);
        panelProgress.BackColor = System.Drawing.Color.Transparent;
        panelProgress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
        panelProgress.Location = new System.Drawing.Point(20, 141);
        // Control names, captions and theme keys throughout are fetched from StringLookup by
        // numeric id rather than written as literals.
        panelProgress.Name = StringLookup.Get(1484065625);
        panelProgress.Size = new System.Drawing.Size(130, 217);
        panelProgress.TabIndex = 4;

        //
        // buttonDetails
        //

        buttonDetails.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left);
        buttonDetails.FlatStyle = System.Windows.Forms.FlatStyle.System;
        buttonDetails.Location = new System.Drawing.Point(20, 364);
        buttonDetails.Name = StringLookup.Get(1484065610);
        buttonDetails.Size = new System.Drawing.Size(130, 23);
        buttonDetails.TabIndex = 0;
        buttonDetails.Text = StringLookup.Get(1484065656);
        buttonDetails.UseVisualStyleBackColor = false;
        buttonDetails.Click += new EventHandler(OnDetailsClick);

        //
        // labelWhy
        //

        labelWhy.AutoEllipsis = true;
        labelWhy.Location = new System.Drawing.Point(14, 16);
        labelWhy.Name = StringLookup.Get(1484068263);
        labelWhy.Size = new System.Drawing.Size(482, 34);
        labelWhy.TabIndex = 0;
        // This caption is replaced in BindContext by the same string formatted with the issuer
        // name.
        labelWhy.Text = StringLookup.Get(1484067517);
        labelWhy.SetThemeColor(new String[] { StringLookup.Get(1484067954), StringLookup.Get(1484067945) });
        labelWhy.SetThemeFont(DeployLX.Licensing.v5.ThemeFont.Title);

        //
        // buttonOffline
        //

        buttonOffline.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left);
        buttonOffline.Cursor = System.Windows.Forms.Cursors.Hand;
        // The two option buttons sit 52 pixels apart, at y 204 and 256; BindContext relies on that
        // gap when it moves buttonBrowser up into this button's slot.
        buttonOffline.Location = new System.Drawing.Point(16, 204);
        buttonOffline.Name = StringLookup.Get(1484065567);
        buttonOffline.SetAccent(false);
        buttonOffline.Size = new System.Drawing.Size(482, 36);
        buttonOffline.TabIndex = 0;
        buttonOffline.Text = StringLookup.Get(1484065589);
        buttonOffline.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
        buttonOffline.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
        buttonOffline.UseVisualStyleBackColor = false;
        buttonOffline.Click += new System.EventHandler(OnOfflineClick);

        //
        // buttonBrowser
        //

        buttonBrowser.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left);
        buttonBrowser.Cursor = System.Windows.Forms.Cursors.Hand;
        buttonBrowser.Location = new System.Drawing.Point(16, 256);
        buttonBrowser.Name = StringLookup.Get(1484065580);
        buttonBrowser.SetAccent(false);
        buttonBrowser.Size = new System.Drawing.Size(482, 36);
        buttonBrowser.TabIndex = 1;
        buttonBrowser.Text = StringLookup.Get(1484065732);
        buttonBrowser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
        buttonBrowser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
        buttonBrowser.UseVisualStyleBackColor = false;
        buttonBrowser.Click += new System.EventHandler(OnBrowserClick);

        //
        // labelUnlock
        //

        labelUnlock.Location = new System.Drawing.Point(16, 50);
        labelUnlock.Name = StringLookup.Get(1484065785);
        labelUnlock.Size = new System.Drawing.Size(482, 54);
        labelUnlock.TabIndex = 0;
        labelUnlock.SetThemeFont(DeployLX.Licensing.v5.ThemeFont.Medium);

        //
        // labelHelp
        //

        labelHelp.Location = new System.Drawing.Point(13, 367);
        labelHelp.Name = StringLookup.Get(1484067624);
        labelHelp.Size = new System.Drawing.Size(482, 17);
        labelHelp.TabIndex = 15;
        labelHelp.Text = StringLookup.Get(1484065775);
        labelHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;

        //
        // labelExceeded
        //

        labelExceeded.Location = new System.Drawing.Point(21, 309);
        labelExceeded.Name = StringLookup.Get(1484065724);
        labelExceeded.Size = new System.Drawing.Size(261, 16);
        labelExceeded.TabIndex = 17;
        labelExceeded.Text = StringLookup.Get(1484065711);
        // labelExceeded and labelTryOffline share one theme color and act as links through their
        // Click handlers rather than being buttons.
        labelExceeded.SetThemeColor(StringLookup.Get(1484065352));
        labelExceeded.Click += new EventHandler(OnExceededClick);

        //
        // labelTryOffline
        //

        labelTryOffline.Location = new System.Drawing.Point(13, 392);
        labelTryOffline.Name = StringLookup.Get(1484065392);
        labelTryOffline.Size = new System.Drawing.Size(482, 17);
        labelTryOffline.TabIndex = 18;
        labelTryOffline.Text = StringLookup.Get(1484065297);
        labelTryOffline.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
        labelTryOffline.SetThemeColor(StringLookup.Get(1484065352));
        labelTryOffline.Click += new EventHandler(OnTryOfflineClick);

        //
        // panelUnlock
        //

        panelUnlock.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left);
        // panelUnlock holds the caption and the computer-name box, and it is the only container
        // given PerformLayout at the end, which lets its AutoSize caption size itself.
        panelUnlock.BackColor = System.Drawing.Color.Transparent;
        panelUnlock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
        panelUnlock.Controls.Add(labelBox);
        panelUnlock.Controls.Add(labelInput);
        panelUnlock.Location = new System.Drawing.Point(13, 106);
        panelUnlock.Name = StringLookup.Get(1484065334);
        panelUnlock.SetPopup(true);
        panelUnlock.Size = new System.Drawing.Size(488, 87);
        panelUnlock.TabIndex = 19;

        //
        // labelBox
        //

        labelBox.AutoSize = true;
        labelBox.Location = new System.Drawing.Point(15, 15);
        labelBox.Name = StringLookup.Get(1484065321);
        labelBox.Size = new System.Drawing.Size(164, 15);
        labelBox.TabIndex = 2;
        labelBox.Text = StringLookup.Get(1484065476);

        //
        // labelInput
        //

        labelInput.Location = new System.Drawing.Point(15, 37);
        labelInput.Name = StringLookup.Get(1484065511);
        labelInput.Size = new System.Drawing.Size(458, 23);
        labelInput.TabIndex = 1;

        //
        // ActivationForm
        //

        this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
        this.Name = StringLookup.Get(1484065427);

        // ResumeLayout(false) re-enables layout without forcing an immediate pass.
        panelBlank.ResumeLayout(false);
        panelContent.ResumeLayout(false);

        panelUnlock.ResumeLayout(false);
        panelUnlock.PerformLayout();

        ResumeLayout(false);
    }

    /// <summary>
    /// Calls the base first, then fills the controls from the limit and license; the limit is taken
    /// with as and used without a null test, so this page assumes GetLimit returns an
    /// ActivationLimit.
    /// </summary>
    protected internal override
    void BindContext(HostInfo context)
    {
        base.BindContext(context);

        DeployLX.Licensing.v5.ActivationLimit         limit;
        limit = GetLimit() as DeployLX.Licensing.v5.ActivationLimit;

        // The info link is set only when the limit has a URL, after DiagnosticsFormatter expands
        // it against the context.
        if (limit.GetInfoUrl() != null )
        {            
            SetInfoLink(DiagnosticsFormatter.ExpandUrl(limit.GetInfoUrl(), context));
        }

        // Both captions are formatted with the license issuer's name, overwriting the text
        // InitComponent gave labelWhy.
        labelUnlock.Text = ResourceHelper.Format(StringLookup.Get(1484067498), new object[] { GetForm().GetContext().GetLicense().GetIssuerName() });
        labelWhy.Text = ResourceHelper.Format(StringLookup.Get(1484067517), new object[] { GetForm().GetContext().GetLicense().GetIssuerName() });

        labelInput.Font = GetForm().GetInputFont();

        // The first profile's computer name wins when it has one; otherwise, including when there
        // are no profiles, the local machine name is used. An InvalidOperationException from the
        // lookup is swallowed, leaving whatever text the box already held.
        try
        {
            DeployLX.Licensing.v5.ActivationProfileCollection profiles = limit.GetProfiles();

            if (profiles.Count > 0 && profiles[0].GetComputerName() != null )
            {
                labelInput.Text = profiles[0].GetComputerName();
            }
            else
            {                
                labelInput.Text = System.Environment.MachineName;
            }
        }

        catch(System.InvalidOperationException)
        {

        }

        // Set Up Interface
        //

        buttonOffline.Image = ImageResources.GetDownloadIcon();
        buttonBrowser.Image = ImageResources.GetDownloadIcon();

        labelHelp.Image = ImageResources.GetInfoIcon();
        labelTryOffline.Image = ImageResources.GetInfoIcon();

        // The exceeded link is shown only while the license key is valid.
        labelExceeded.Visible = limit.GetSecureLicense().IsKeyValid();

        // With no floating profiles the offline button is hidden and buttonBrowser moves from y
        // 256 to 204, taking its place so no gap remains.
        if ( limit.GetFloatingProfiles().Count == 0 )
        {
            buttonOffline.Enabled = false;
            buttonOffline.Visible = false;
            buttonBrowser.Top -= 52;
        }

        // The browser button stays only when the browser is allowed and the desktop is not;
        // AllowBrowser true with AllowDesktop true still hides it.
        if (!limit.GetAllowBrowser() || limit.GetAllowDesktop())
        {
            buttonBrowser.Enabled = false;
            buttonBrowser.Visible = false;
        }
    }

    /// <summary>
    /// Fetches the Cancel and Unlock buttons from the base by key, applies the cooldown, and
    /// rebuilds the progress column from the current profile counts.
    /// </summary>
    protected internal override
    void InitializePage()
    {
        var limit = GetLimit() as DeployLX.Licensing.v5.ActivationLimit;

        System.Windows.Forms.Button buttonCancel = GetButton(StringLookup.Get(1484065417));
        buttonCancel.Click += OnCancelClick;
        // Registering Cancel as the form's CancelButton makes the Esc key end the page with the
        // same Failure.
        Form.CancelButton = buttonCancel;

        buttonUnlock = GetButton(StringLookup.Get(1484065464));
        buttonUnlock.Click += OnUnlockClick;

        // Unlock is hidden while the limit is unsatisfied; when satisfied with no cooldown, it
        // keeps whatever state GetButton returned.
        if ( !limit.IsSatisfied( Form.GetContext() ))
        {
            buttonUnlock.Visible = false;
            buttonUnlock.Enabled = false;
        }
        else if ( limit.GetUnlockCooldown() > 0)
        {
            // Reusing an existing timer keeps OnUnlockTimer from being subscribed more than once
            // when this runs again.
            if ( _unlockTimer == null )
            {
                _unlockTimer = new System.Windows.Forms.Timer();
                _unlockTimer.Tick += OnUnlockTimer;
            }

            // With a cooldown of 3, the ticks bring _remainingTime to 2, 1 and 0. The caption
            // shows the count on the first two, and the third re-enables the buttons about three
            // seconds after the start.
            _unlockTimer.Interval = 1000;

            _remainingTime = limit.GetUnlockCooldown();
            _unlockTimer.Start();

            buttonUnlock.Enabled = false;

            SetNextEnabled(false);
        }

        // Generate Floating Details
        //

        bool requiresOffline = false;
        int current_offset = 0;

        // Clearing first makes a repeated call replace the column rather than append to it.
        panelProgress.Controls.Clear();

        // All profiles are listed here, whereas CheckLimitsAndProbe considers only enabled ones.
        DeployLX.Licensing.v5.Limit[] floating_profiles = ((DeployLX.Licensing.v5.ActivationLimit)GetLimit()).GetLimitsFromCollection(StringLookup.Get(1484070510)).GetAll();

        if (floating_profiles != null)
        {
            foreach (DeployLX.Licensing.v5.Limit limit_iterator in floating_profiles)
            { 
                // Every entry must implement ILicenseState, or this cast throws.
                ILicenseState profile = (ILicenseState)limit_iterator;

                int min;
                int max, value;

                // The min, max and value reported for this context decide whether a bar appears
                // and how full it is.
                profile.GetCounts(Form.GetContext(), out min, out max, out value);

                var title = profile.GetKeyFor(Form.GetContext());

                // A title label is added only when the profile yields a key; labels and bars stack
                // downward from current_offset with a 4-pixel gap after each.
                if (title != null)
                {
                    var label = new DeployLX.Licensing.v5.ShadowLabel();

                    label.Width = panelProgress.Width;
                    label.Top = current_offset;

                    // Fewer than four profiles get roomier rows: 43 scaled pixels and the medium
                    // font instead of 30, with bars 24 pixels high instead of 16. At a height
                    // scaling of 1.5, a label is 64 or 45 pixels.
                    if ( floating_profiles.Length < 4 )
                    {
                        label.Height = (int)(43f * ScalingHelper.ScalingLevel.Height);
                        label.SetThemeFont(DeployLX.Licensing.v5.ThemeFont.Medium);
                    }
                    else
                    {
                        label.Height = (int)(30f * ScalingHelper.ScalingLevel.Height);
                    }

                    label.TextAlign = System.Drawing.ContentAlignment.BottomLeft;
                    label.Text = title;
                    label.BackColor = System.Drawing.Color.Transparent;

                    panelProgress.Controls.Add(label);
                    current_offset = label.Bottom + 4;

                    label.BringToFront();
                }

                // A bar appears only for a non-negative value and a positive max.
                if (value >= 0 && max > 0)
                {
                    var progress_bar = new System.Windows.Forms.ProgressBar();

                    progress_bar.Width = panelProgress.Width;
                    progress_bar.Top = current_offset;

                    if (floating_profiles.Length < 4)
                    {
                        progress_bar.Height = 24;
                    }
                    else
                    {
                        progress_bar.Height = 16;
                    }

                    progress_bar.Minimum = 0;
                    // The bar shows what remains: with min 0, max 10 and value 3, Maximum is 10
                    // and Value is 7. ProgressBar throws if Value falls outside 0..Maximum.
                    progress_bar.Maximum = max - min;
                    progress_bar.Value = System.Math.Max((max - value), min);

                    progress_bar.Step = 1;
                    progress_bar.Style = System.Windows.Forms.ProgressBarStyle.Continuous;

                    panelProgress.Controls.Add(progress_bar);
                    current_offset = progress_bar.Bottom + 4;

                    progress_bar.BringToFront();
                }

                // The details button appears when any profile reports itself activated and the
                // limit is not desktop-only.
                requiresOffline |= profile.IsActivated();
            }
        }

        buttonDetails.Visible = requiresOffline && !limit.GetOnlyDesktop();

        InitMultiCulturalSupport();
    }

    protected internal override
    void OnEnterPage(bool hasDouble)
    {
        base.OnEnterPage(hasDouble);

        // Moves focus forward from labelUnlock to the next tab stop, searching nested controls and
        // wrapping, so the page opens with an input focused.
        this.SelectNextControl(labelUnlock, true, true, true, true);

        // The message shows only when a final attempt is allowed, the caller passes hasDouble true
        // and message boxes are enabled.
        if (((DeployLX.Licensing.v5.ActivationLimit)GetLimit()).GetAllowFinalAttempt() && hasDouble && enableMessageBoxes )
        {
            ShowMessage(StringLookup.Get(1484076368), null, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
        }
    }

    /// <summary>
    /// Re-checks the limit at click time; when it is unsatisfied nothing happens and the page stays
    /// open.
    /// </summary>
    protected void CompleteIfAllowed()
    {
        if (((DeployLX.Licensing.v5.ActivationLimit)GetLimit()).IsSatisfied(Form.GetContext()))
        {
            Complete(PanelResult.Success);
        }
    }

    /// <summary>
    /// Copies the text box value into the context properties before opening the sub-page, whose
    /// outcome goes to DidFinishBrowserActivation; buttonOffline's click lands here.
    /// </summary>
    protected void SubmitNameAndActivate()
    {
        GetForm().GetContext().GetProperties()[StringLookup.Get(1484068495)] = labelInput.Text;
        ShowPage(StringLookup.Get(1484066585), new OutcomeCallback(DidFinishBrowserActivation), false);
    }

    /// <summary>
    /// Only Success and Failure complete this page; any other result leaves it open for another
    /// choice.
    /// </summary>
    void DidFinishBrowserActivation(PanelResult phase)
    {
        switch ( phase )
        {
            case PanelResult.Success:
                Complete(PanelResult.Success);
                break;
            case PanelResult.Failure:
                Complete(PanelResult.Failure);
                break;
        }
    }

    /// <summary>
    /// Same steps as SubmitNameAndActivate but opens a different page and reports to
    /// DidFinishOfflineActivation; buttonBrowser's click and F7 land here.
    /// </summary>
    protected void ManualActivate()
    {
        GetForm().GetContext().GetProperties()[StringLookup.Get(1484068495)] = labelInput.Text;
        ShowPage(StringLookup.Get(1484066656), new OutcomeCallback(DidFinishOfflineActivation), false);
    }

    /// <summary>
    /// As with the other activation callback, only Success and Failure end this page.
    /// </summary>
    void DidFinishOfflineActivation(PanelResult phase)
    {
        switch (phase)
        {
            case PanelResult.Success:
                Complete(PanelResult.Success);
                break;
            case PanelResult.Failure:
                Complete(PanelResult.Failure);
                break;
        }
    }

    /// <summary>
    /// Shows the update sub-page only when at least one enabled floating profile exists; with none,
    /// the call does nothing.
    /// </summary>
    protected void CheckLimitsAndProbe()
    {
        DeployLX.Licensing.v5.Limit[] floating_profiles = ((DeployLX.Licensing.v5.ActivationLimit)GetLimit()).GetLimitsFromCollection(StringLookup.Get(1484070510)).GetEnabled(true);

        if (floating_profiles == null || floating_profiles.Length == 0)
        {
            return;
        }

        ShowPage(StringLookup.Get(1484066592), new OutcomeCallback(DidFinishOfflineUpdate));
    }

    /// <summary>
    /// Success re-evaluates whether Unlock can be pressed, since the limit may now be satisfied;
    /// Failure ends the whole page with Failure.
    /// </summary>
    void DidFinishOfflineUpdate(PanelResult phase)
    {
        switch (phase)
        {
            case PanelResult.Success:
                buttonUnlock.Enabled = ((DeployLX.Licensing.v5.ActivationLimit)GetLimit()).IsSatisfied(Form.GetContext());
                break;
            case PanelResult.Failure:
                Complete(PanelResult.Failure);
                break;
        }
    }

    /// <summary>
    /// No callback is passed, so closing the help page does not affect this page's outcome.
    /// </summary>
    protected void ShowHelpPage()
    {
        base.ShowPage(StringLookup.Get(1484066612), null);
    }

    /// <summary>
    /// While seconds remain, each tick shows them beside the plain Unlock caption. At zero the
    /// timer stops and the plain caption returns. Unlock is enabled only if the limit is satisfied
    /// at that moment, while Next is re-enabled regardless.
    /// </summary>
    void OnUnlockTimer(object sender, EventArgs e)
    {
        _remainingTime -= 1;

        if (_remainingTime > 0)
        {
            buttonUnlock.Text = String.Format(StringLookup.Get(1484076404), ResourceHelper.Format(StringLookup.Get(1484076388), new object[0]), _remainingTime);
        }
        else
        {
            _unlockTimer.Stop();

            buttonUnlock.Enabled = ((DeployLX.Licensing.v5.ActivationLimit)GetLimit()).IsSatisfied(Form.GetContext());
            buttonUnlock.Text = ResourceHelper.Format(StringLookup.Get(1484076388), new object[0]);

            SetNextEnabled(true);
        }
    }

    void OnUnlockClick(object sender, EventArgs e)
    {
        CompleteIfAllowed();
    }

    /// <summary>
    /// Cancel and Esc both end the page with Failure.
    /// </summary>
    void OnCancelClick(object sender, EventArgs e)
    {
        Complete(PanelResult.Failure);
    }

    void OnDetailsClick(object sender, EventArgs e)
    {
        CheckLimitsAndProbe();
    }

    private void OnTryOfflineClick(object sender, EventArgs e)
    {
        ShowHelpPage();
    }

    void OnOfflineClick(object sender, EventArgs e)
    {
        SubmitNameAndActivate();
    }

    void OnBrowserClick(object sender, EventArgs e)
    {
        ManualActivate();
    }

    /// <summary>
    /// Runs after the base applies its fonts, so these two buttons end up with the form's text
    /// font.
    /// </summary>
    protected internal override void ApplyFonts()
    {
        base.ApplyFonts();

        buttonOffline.Font = GetForm().GetTextFont();
        buttonBrowser.Font = GetForm().GetTextFont();
    }

    /// <summary>
    /// F6 runs the details action even when buttonDetails is hidden and marks the key handled. F7
    /// runs the browser-button action only when the limit allows the browser and leaves the key
    /// unhandled. The base handler still runs for every key.
    /// </summary>
    protected internal override
    void HandleKeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
    {
        switch ( e.KeyCode )
        {
            case System.Windows.Forms.Keys.F6:

                e.Handled = true;
                OnDetailsClick( this.buttonDetails, EventArgs.Empty);

                break;

            case System.Windows.Forms.Keys.F7:

                if (((DeployLX.Licensing.v5.ActivationLimit)GetLimit()).GetAllowBrowser())
                {
                    OnBrowserClick(this.buttonBrowser, EventArgs.Empty);
                }

                break;
        }

        base.HandleKeyDown(sender, e);
    }

    void OnExceededClick(object sender, EventArgs e)
    {
        ShowExceededDetails();
    }
}
