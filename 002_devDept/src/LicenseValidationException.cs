/*
 * Builds a LicenseException whose message is assembled from a HostInfo, and keeps the host's
 * validation records on the instance. The static licenseException helper puts license details,
 * record text, optional diagnostics and bzy output into one string for the base constructor. The
 * records survive serialization because GetObjectData stores them under a lookup key and the
 * private deserialization constructor reads them back under the same key. After construction the
 * HostInfo is given the finished exception through byk.
 */
using System;
using System.ComponentModel;
using System.Runtime.Serialization;
using System.Security;
using System.Security.Permissions;
using DeployLX.Licensing.v5;

[Serializable]
internal sealed class LicenseValidationException : System.ComponentModel.LicenseException, ISerializable
{
    /// <summary>
    /// Assigned only by the HostInfo constructor; the deserialization constructor leaves it null,
    /// so SecureLicenses returns null after deserialization.
    /// </summary>
    private readonly SecureLicenseCollection m_SecureLicenses;
    private readonly ValidationRecordCollection m_ValidationRecords = new ValidationRecordCollection();

    /// <summary>
    /// The message comes from the static licenseException, which runs before the base constructor
    /// and so can draw only on licenseInformation, not on instance fields.
    /// </summary>
    internal LicenseValidationException(HostInfo licenseInformation) : base(licenseInformation.bze(), licenseInformation.bzd(), licenseException(licenseInformation))
    {
        m_ValidationRecords.hji(licenseInformation.bzi());
        m_SecureLicenses = new SecureLicenseCollection();
        // Runs last, so the HostInfo receives an exception whose records are already filled.
        licenseInformation.byk(this);
    }

    private LicenseValidationException(SerializationInfo info, StreamingContext context) : base(info, context)
    {
        if (info != null)
        {
            // Reads the key that GetObjectData writes. The empty collection from the field
            // initializer remains only when info is null, and a stored value of another type
            // becomes null through the as-cast.
            m_ValidationRecords = info.GetValue(StringLookup.fiz(1484082974), typeof(ValidationRecordCollection)) as ValidationRecordCollection;
        }
    }

    public ValidationRecordCollection ValidationRecords()
    {
        return m_ValidationRecords;
    }

    public SecureLicenseCollection SecureLicenses()
    {
        return m_SecureLicenses;
    }

    public string GetValidationMessage()
    {
        // Formats the records with the same resource text that the constructor's message uses for
        // its first record block.
        return m_ValidationRecords.hji(ResourceHelper.gdk(StringLookup.fiz(1484082956), new object[0]));
    }

    private static string licenseException(HostInfo licenseInformation)
    {
        LicenseDetails info = licenseInformation.bzg();

        System.Text.StringBuilder sb = new System.Text.StringBuilder();

        if (info.fkk() != null)
        {
            sb.Append(ResourceHelper.gdk(StringLookup.fiz(1484082989), new object[] { info.fkk() }));
        }
        if (info.fkm() != null)
        {
            // A separator goes in only after an earlier part, so a single detail value gets none.
            if (sb.Length > 0)
            {
                sb.Append(StringLookup.fiz(1484076922));
            }
            sb.Append(ResourceHelper.gdk(StringLookup.fiz(1484083140), new object[] { info.fkm() }));
        }
        if (info.fkl() != null)
        {
            if (sb.Length > 0)
            {
                sb.Append(StringLookup.fiz(1484076922));
            }
            sb.Append(ResourceHelper.gdk(StringLookup.fiz(1484083197), new object[] { info.fkl() }));
        }

        // The prefix and closing ')' are added only when at least one detail value was appended,
        // so with no details nothing appears here.
        if (sb.Length > 0)
        {
            sb.Insert(0, StringLookup.fiz(1484083178));
            sb.Append(')');
        }

        // Inserted at position 0 after the detail part is finished, so the header formatted from
        // fkq and fkj comes first.
        sb.Insert(0, ResourceHelper.gdk(StringLookup.fiz(1484083101), new object[] { info.fkq(), info.fkj() }));
        sb.Append(System.Environment.NewLine);
        sb.Append(System.Environment.NewLine);
        sb.Append(ResourceHelper.gdk(StringLookup.fiz(1484083087), new object[0]));
        sb.Append(System.Environment.NewLine);
        sb.Append(System.Environment.NewLine);
        sb.Append(licenseInformation.bzi().hji(ResourceHelper.gdk(StringLookup.fiz(1484082956), new object[0])));
        sb.Append(System.Environment.NewLine);
        sb.Append(System.Environment.NewLine);
        sb.Append(ResourceHelper.gdk(StringLookup.fiz(1484083110), new object[0]));
        sb.Append(System.Environment.NewLine);
        sb.Append(System.Environment.NewLine);
        sb.Append(licenseInformation.bzi().ToString());

        if (licenseInformation.bzf().bml())
        {
            sb.Append(DiagnosticsFormatter.dxo((string)null, (ValidationRecordCollection)null, licenseInformation));
        }

        sb.AppendFormat(StringLookup.fiz(1484082782), System.Environment.MachineName);
        sb.Append(licenseInformation.bzy());
        sb.AppendFormat(StringLookup.fiz(1484082746), System.Environment.MachineName);
        return sb.ToString();
    }

    [SecurityCritical]
    [SecurityPermissionAttribute(SecurityAction.LinkDemand, Flags = SecurityPermissionFlag.SerializationFormatter)]
    void System.Runtime.Serialization.ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
    {
        base.GetObjectData(info, context);

        if (info != null)
        {
            info.AddValue(StringLookup.fiz(1484082974), m_ValidationRecords);
        }
    }
}
