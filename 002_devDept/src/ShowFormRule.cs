/*
 * Implements a license validation rule that may show a form to the user, and holds its settings.
 * Each setter calls gxs() first, then acts only when the value changes; string values other than
 * the caption are checked by PathValidator.cbe before being stored, and gxs is then called again
 * with a key for that setting. Validate shows the rule's panel when cuh and byr allow it, maps the
 * panel outcome to a result, and otherwise checks validity from the base show state. A flag under
 * one key is stored after validation and read back by ShouldShowForm to tell first showings apart.
 * ReadXml and WriteXml persist the settings as attributes, with only non-default values written.
 */
using DeployLX.Licensing.v5;
using System.Xml;

internal sealed class ShowFormRule : ValidationRuleBase, ITextHolder
{
	// Fields
	private string caption;
	private string text;
	private string helpUrl;
	private string filePath;
	private string notes;
	private int threshold;
	private bool persistent;
	/// <summary>
	/// The defaults Always, true, true and true match what ReadXml assigns when the attributes are
	/// absent.
	/// </summary>
	private DeployLX.Licensing.v5.ShowFormOption formOption = DeployLX.Licensing.v5.ShowFormOption.Always;
	private bool showAgain = true;
	private bool allowSkip = true;
	private bool allowDismiss = true;

	// Methods
	public ShowFormRule() {}
	public string FilePath()
	{
		return this.filePath;
	}
	public void FilePath(string value)
	{
		this.gxs();
		if (this.filePath != value)
		{
			PathValidator.cbe(value, true);
			this.filePath = value;
			this.gxs(StringLookup.fiz(1484108681));
		}
	}
	public int Threshold()
	{
		return this.threshold;
	}
	public void Threshold(int value)
	{
		this.gxs();
		// The range check against 0 runs before the change test, so it applies even when the value
		// is unchanged.
		RangeCheck.dth(value, 0, StringLookup.fiz(1484069247));
		if (this.threshold != value)
		{
			this.threshold = value;
			this.gxs(StringLookup.fiz(1484069247));
		}
	}
	public override string DisplayName()
	{
		return ResourceHelper.gdk(StringLookup.fiz(1484108708), new object[0]);
	}
	public bool AllowSkip()
	{
		return this.allowSkip;
	}
	public void AllowSkip(bool value)
	{
		this.gxs();
		if (this.allowSkip != value)
		{
			this.allowSkip = value;
			this.gxs(StringLookup.fiz(1484108378));
		}
	}
	public bool Persistent()
	{
		return this.persistent;
	}
	public void Persistent(bool value)
	{
		this.gxs();
		if (this.persistent != value)
		{
			this.persistent = value;
			this.gxs(StringLookup.fiz(1484069227));
		}
	}
	public string HelpUrl()
	{
		return this.helpUrl;
	}
	public void HelpUrl(string value)
	{
		this.gxs();
		if (this.helpUrl != value)
		{
			PathValidator.cbe(value, true);
			this.helpUrl = value;
			this.gxs(StringLookup.fiz(1484108389));
		}
	}
	public override bool IsRequired()
	{
		return true;
	}
	public string Notes()
	{
		return this.notes;
	}
	public void Notes(string value)
	{
		this.gxs();
		if (this.notes != value)
		{
			PathValidator.cbe(value, true);
			this.notes = value;
			this.gxs(StringLookup.fiz(1484069186));
		}
	}
	public override string Kind()
	{
		return StringLookup.fiz(1484086202);
	}
	public string Text()
	{
		return this.text;
	}
	public void Text(string value)
	{
		this.gxs();
		if (this.text != value)
		{
			PathValidator.cbe(value, true);
			this.text = value;
			this.gxs(StringLookup.fiz(1484071563));
		}
	}
	public DeployLX.Licensing.v5.ShowFormOption FormOption()
	{
		return this.formOption;
	}
	public void FormOption(DeployLX.Licensing.v5.ShowFormOption value)
	{
		this.gxs();
		if (this.formOption != value)
		{
			this.formOption = value;
			this.gxs(StringLookup.fiz(1484070637));
		}
	}
	public bool ShowAgain()
	{
		return this.showAgain;
	}
	public void ShowAgain(bool value)
	{
		this.gxs();
		if (this.showAgain != value)
		{
			this.showAgain = value;
			this.gxs(StringLookup.fiz(1484097192));
		}
	}
	public string Caption()
	{
		return this.caption;
	}
	public void Caption(string value)
	{
		this.gxs();
		if (this.caption != value)
		{
			this.caption = value;
			this.gxs(StringLookup.fiz(1484108310));
		}
	}
	public bool AllowDismiss()
	{
		return this.allowDismiss;
	}
	public void AllowDismiss(bool value)
	{
		this.gxs();
		if (this.allowDismiss != value)
		{
			this.allowDismiss = value;
			this.gxs(StringLookup.fiz(1484108314));
		}
	}
	public override DeployLX.Licensing.v5.ValidationResult Validate(HostInfo context)
	{
		DeployLX.Licensing.v5.ValidationResult result;
		try
		{
			if (this.cuh(context) && context.byr())
			{
				// The panel requested here uses the same name that CreatePanel answers with an xf
				// panel. Outcomes other than the four listed fall through to the validity check
				// below.
				switch (this.__ne6811d4e4b931cda85daede1(context, StringLookup.fiz(1484063528)))
				{
					case PanelResult.Retry:
					{
						result = DeployLX.Licensing.v5.ValidationResult.Retry;
						return result;
					}
					case PanelResult.Success:
					{
						context.byw(true);
						result = base.Validate(context);
						return result;
					}
					case PanelResult.Failure:
					// A failed or closed form still calls byw(true), like success, and the result
					// comes from byk.
					case PanelResult.Closed:
					{
						context.byw(true);
						result = context.byk(StringLookup.fiz(1484108344), this, new object[0]);
						return result;
					}
				}
			}
			if (!this.IsWithinValidity(context))
			{
				// The value returned by byk is not used here; the result is set to Invalid
				// directly.
				context.byk(StringLookup.fiz(1484108498), this, new object[0]);
				result = DeployLX.Licensing.v5.ValidationResult.Invalid;
			}
			else
			{
				result = base.Validate(context);
			}
		}
		finally
		{
			// The finally block also runs for the early returns inside the switch, so the flag is
			// stored on every path where __nddff1094360109d373bc1d34 is true.
			if (this.__nddff1094360109d373bc1d34())
			{
				this.gxt(StringLookup.fiz(1484062914), true, ConfigScope.SharedOrUser);
			}
		}
		return result;
	}
	/// <summary>
	/// Never passes the base state through and Always forces Expired. A non-Valid base state
	/// becomes Expired only for AfterExpires and is otherwise kept. A Valid base state becomes
	/// Expired only for BeforeExpires, so FirstTimeAndExpires with a Valid base stays Valid.
	/// </summary>
	public override ShowState ResolveShowState(HostInfo context)
	{
		if (this.formOption == DeployLX.Licensing.v5.ShowFormOption.Never)
		{
			return base.ResolveShowState(context);
		}
		if (this.formOption == DeployLX.Licensing.v5.ShowFormOption.Always)
		{
			return ShowState.Expired;
		}
		ShowState state = base.ResolveShowState(context);
		if (state != ShowState.Valid)
		{
			if (this.formOption == DeployLX.Licensing.v5.ShowFormOption.AfterExpires)
			{
				state = ShowState.Expired;
			}
			return state;
		}
		if (this.formOption == DeployLX.Licensing.v5.ShowFormOption.BeforeExpires)
		{
			return ShowState.Expired;
		}
		return state;
	}
	public bool IsWithinValidity(HostInfo context)
	{
		ShowState state = base.ResolveShowState(context);
		// False when the base state is Invalid or Expired, true for every other state.
		return ((ShowState.Invalid != state) && (ShowState.Expired != state));
	}
	protected override bool ShouldShowForm(HostInfo context)
	{
		if (this.formOption == DeployLX.Licensing.v5.ShowFormOption.Never)
		{
			return false;
		}
		// With skipping allowed and byx true, byw(true) is called and the form is not shown, ahead
		// of every FormOption other than Never.
		if (this.allowSkip && context.byx())
		{
			context.byw(true);
			return false;
		}
		DeployLX.Licensing.v5.ShowFormOption option = this.formOption;
		if (DeployLX.Licensing.v5.ShowFormOption.Always == option)
		{
			// For Always with showAgain false the form is shown every time; with showAgain true it
			// is shown only while __nddff1094360109d373bc1d34 returns false.
			if (!this.showAgain)
			{
				return true;
			}
			return !this.__nddff1094360109d373bc1d34();
		}
		// The stored value under this key is the one Validate writes in its finally block, so
		// FirstTimeAndExpires shows the form until that value has been saved.
		if ((this.formOption == DeployLX.Licensing.v5.ShowFormOption.FirstTimeAndExpires) && !((bool) this.gxs(StringLookup.fiz(1484062914), false, ConfigScope.SharedOrUser)))
		{
			return true;
		}
		// After the first-time case, a valid license shows the form only for BeforeExpires, and an
		// invalid or expired one only for AfterExpires or FirstTimeAndExpires.
		if (this.IsWithinValidity(context))
		{
			return (this.formOption == DeployLX.Licensing.v5.ShowFormOption.BeforeExpires);
		}
		return ((this.formOption == DeployLX.Licensing.v5.ShowFormOption.AfterExpires) || (this.formOption == DeployLX.Licensing.v5.ShowFormOption.FirstTimeAndExpires));
	}
	protected override bool ReadXml(XmlReader reader)
	{
		// Missing string attributes leave the fields null, which WriteXml treats as not set.
		this.caption = reader.GetAttribute(StringLookup.fiz(1484108489));
		this.text = reader.GetAttribute(StringLookup.fiz(1484074699));
		this.helpUrl = reader.GetAttribute(StringLookup.fiz(1484108541));
		this.filePath = reader.GetAttribute(StringLookup.fiz(1484108526));
		this.notes = reader.GetAttribute(StringLookup.fiz(1484066042));
		string attribute = reader.GetAttribute(StringLookup.fiz(1484066210));
		if (attribute != null)
		{
			this.formOption = (DeployLX.Licensing.v5.ShowFormOption)DiagnosticsFormatter.dxx(attribute);
		}
		else
		{
			this.formOption = DeployLX.Licensing.v5.ShowFormOption.Always;
		}
		// The three true-by-default flags turn false only when their attribute equals one marker
		// string, while persistent turns true only on a different marker, so an absent attribute
		// always gives the default.
		this.showAgain = reader.GetAttribute(StringLookup.fiz(1484095788)) != StringLookup.fiz(1484066275);
		this.persistent = reader.GetAttribute(StringLookup.fiz(1484065881)) == StringLookup.fiz(1484063499);
		this.allowSkip = reader.GetAttribute(StringLookup.fiz(1484108421)) != StringLookup.fiz(1484066275);
		this.allowDismiss = reader.GetAttribute(StringLookup.fiz(1484108452)) != StringLookup.fiz(1484066275);
		attribute = reader.GetAttribute(StringLookup.fiz(1484065998));
		if (attribute != null)
		{
			this.threshold = DiagnosticsFormatter.dxx(attribute);
		}
		else
		{
			this.threshold = 0;
		}
		// The base attributes are read after this rule's own, and both the base read and gye must
		// succeed.
		return (base.ReadXml(reader) && this.gye(reader));
	}
	/// <summary>
	/// Each attribute is written only when its value differs from the default ReadXml assumes,
	/// using the same names and marker strings, so a write followed by a read gives back the same
	/// settings. FormOption is written as its integer value.
	/// </summary>
	protected override bool WriteXml(XmlWriter writer, XmlSerializationContext context)
	{
		if (this.caption != null)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484108489), this.caption);
		}
		if (this.formOption != DeployLX.Licensing.v5.ShowFormOption.Always)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484066210), ((int) this.formOption).ToString());
		}
		if (this.persistent)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484065881), StringLookup.fiz(1484063499));
		}
		if (!this.showAgain)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484095788), StringLookup.fiz(1484066275));
		}
		if (this.text != null)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484074699), this.text);
		}
		if (this.helpUrl != null)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484108541), this.helpUrl);
		}
		if (this.filePath != null)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484108526), this.filePath);
		}
		if (this.notes != null)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484066042), this.notes);
		}
		if (!this.allowDismiss)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484108452), StringLookup.fiz(1484066275));
		}
		if (this.threshold != 0)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484065998), this.threshold.ToString());
		}
		if (!this.allowSkip)
		{
			writer.WriteAttributeString(StringLookup.fiz(1484108421), StringLookup.fiz(1484066275));
		}
		return base.WriteXml(writer, context);
	}
	protected override ap CreatePanel(string name, HostInfo context)
	{
		// Local panels are made only when the indexer holds nothing under the name. One name gets
		// an sw built with the inverse of IsWithinValidity; the name Validate uses, or a null
		// name, gets an xf bound to this rule; everything else goes to the base.
		if (this.__n66bbc55c9feb2b4668a0702c()[name] == null)
		{
			if (name == StringLookup.fiz(1484066592))
			{
				return new sw(!this.IsWithinValidity(context), this.gxy().gyj(typeof(ILicenseState), true));
			}
			if ((name == StringLookup.fiz(1484063528)) || (name == null))
			{
				return new xf(this);
			}
		}
		return base.CreatePanel(name, context);
	}

	// Nested Types
	public sealed class Reserved
	{
		// Methods
		public Reserved() {}
	}
}
