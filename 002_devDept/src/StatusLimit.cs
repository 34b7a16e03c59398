/*
 * Adds a DeployLX Limit whose status is one of three fixed strings. Validate picks the string from
 * a VirtualizationKind value before deferring to the base validation.
 */
using System;
using DeployLX.Licensing.v5;
using System.Xml;
using System.Collections.Generic;

[Serializable()]
sealed class StatusLimit : Limit
{
    static readonly List<string> statuses;
    string currentStatus;

    /// <summary>
    /// The order matters: GetStatus falls back to the first entry, and Validate uses the second for
    /// false and the third for true.
    /// </summary>
    static StatusLimit()
    {
        statuses = new List<string>();
        statuses.Add(StringLookup.fiz(1484109973));
        statuses.Add(StringLookup.fiz(1484109979));
        statuses.Add(StringLookup.fiz(1484109960));
    }

    public StatusLimit() { }

    public override string GetDisplayName()
    {
        return ResourceHelper.gdk(StringLookup.fiz(1484110014));
    }

    public override string GetTypeName()
    {
        return StringLookup.fiz(1484110663);
    }

    public override string GetStatus()
    {
        return this.currentStatus ?? StringLookup.fiz(1484109973);
    }

    public override IList<string> GetAllStatuses()
    {
        return statuses as IList<string>;
    }

    /// <summary>
    /// Returns null for kind 0 or Error, true for values above 2, and false for the rest. For
    /// example, 1 gives false and 3 gives true.
    /// </summary>
    protected bool? ReadExpiryState(HostInfo host)
    {
        VirtualizationKind kind = (VirtualizationKind)sk.dxc();
        if ((int)kind == 0 || kind == VirtualizationKind.Error)
        {
            return null;
        }
        return new bool?((int)kind > 2);
    }

    public override ValidationResult Validate(HostInfo host)
    {
        bool? nullable = this.ReadExpiryState(host);
        if (!nullable.HasValue)
        {
            this.currentStatus = StringLookup.fiz(1484109973);
        }
        else
        {
            this.currentStatus = nullable.Value ? StringLookup.fiz(1484109960) : StringLookup.fiz(1484109979);
        }
        return base.Validate(host);
    }

    /// <summary>
    /// Writes nothing to xmlWriter and always returns true. Only the Roaming context calls gxs with
    /// SecureLicense.hbq.
    /// </summary>
    protected override bool WriteXml(XmlWriter xmlWriter, XmlSerializationContext context)
    {
        if (context == XmlSerializationContext.Roaming)
        {
            this.gxs(SecureLicense.hbq);
        }
        return true;
    }

    protected override bool ReadXml(XmlReader reader)
    {
        return this.gye(reader);
    }

    public sealed class ReservedMarker
    {
    }
}
