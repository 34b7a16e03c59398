/*
 * Serves byte resources stored in a license as read-only memory streams, picked by URI. The URI
 * host chooses the store: "Resources" looks the path up through the license's hcr(),
 * "Resources_UAW" goes through hcj().gwv(), and any other host gives null. GetResourceStream takes
 * host information from LicenseManager.eks() and forwards to OpenLicenseStream, which does the
 * lookup.
 */
using System;
using System.IO;
using devDept.Velsadex;

/// <summary>
/// Resource resolver for resources stored in the license.
/// </summary>
internal sealed class LicenseUriResolver : ResourceResolverBase
{
    public LicenseUriResolver()
    {
    }

    /// <summary>
    /// Assembly name.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public string GetAssemblyName()
    {
        return "devDept.Velsadex.Control.v10";
    }

    [System.Runtime.CompilerServices.SpecialName]
    public bool SupportsUri()
    {
        return true;
    }

    public bool SupportsUri(System.Uri a)
    {
        RangeCheck.dtg(a, "kfwWT.cs.SDK");

        return true;
    }

    /// <summary>
    /// Request resource
    /// </summary>
    public System.IO.Stream OpenLicenseStream(System.Uri a, HostInfo b)
    {
        RangeCheck.dtg(a, "kfwWT.cs.SDK");

        // When no host information is passed, HostInfo.bzt() is used instead; if that is still
        // null, or it has no license from bzl(), no stream is returned.
        if (b == null)
        {
            b = HostInfo.bzt();
        }
        if (b == null || b.bzl() == null)
        {
            return null;
        }

        DeployLX.Licensing.v5.SecureLicense o = b.bzl();

        // Leading slashes and backslashes are stripped from the local path to form the lookup key,
        // e.g. a local path "/img/a.png" becomes "img/a.png".
        int p = 0;
        while (a.LocalPath.Length > p && (a.LocalPath[p] == '/' || a.LocalPath[p] == '\\'))
        {
            p++;
        }
        string q = a.LocalPath.Substring(p);

        byte[] c;

        // The host is compared without regard to case; the second branch also requires hcj() to be
        // non-null, otherwise the URI falls through to null.
        if (
            String.Compare(a.Host, "Resources", true) == 0
            )
        {
            c = o.hcr().gxl(q);
        }
        else if (o.hcj() != null && String.Compare(a.Host, "Resources_" + "UAW", true) == 0)
        {
            c = o.hcj().gwv().gxl(q);
        }
        else
        {
            return null;
        }

        // A key with no stored bytes gives null rather than an empty stream.
        if (c != null)
        {
            return new MemoryStream(c);
        }
        return null;
    }

    /// <summary>
    /// Request resource
    /// </summary>
    public System.IO.Stream GetResourceStream(System.Uri a)
    {
        return OpenLicenseStream(a, LicenseManager.eks());
    }
}
