/*
 * Holds a license entitlement with an edition, a WPF level, a list of server URIs and optional
 * two-step (temporary) settings, and decides whether it is valid. ValidateLicense calls
 * ValidateCore, which records this license on the host under a key ending in "_DX" and then either
 * checks the servers through ValidateAgainstServers or, when two-step use is allowed, accepts an
 * unexpired temporary tag offline and schedules a background recheck at most once per calendar
 * day. The status field records the outcome as one of the three codes in statusCodes and is tested
 * through gxy().gyk. ReadXml and WriteXml store the settings as attributes plus child uri
 * elements, leaving out default values on write.
 */
using System;
using System.Collections.Generic;
using System.Xml;

/// <summary>
/// Entitlement class that allows use of control.
/// </summary>
internal sealed class ProductLicense : db, vc
{
    /// <summary>
    /// Licensing servers.
    /// </summary>
    private readonly DeployLX.Licensing.v5.UriCollection serverUris;

    /// <summary>
    /// Permission to use control in WPF applications.
    /// </summary>  
    private int wpfLevel;

    /// <summary>
    /// Edition of the control.
    /// </summary>
    private int edition;

    /// <summary>
    /// Permission to use two-step licensing.
    /// </summary>
    private bool tempAllowed;

    /// <summary>
    /// Tag of the two-step license.
    /// </summary>
    private string tempTag;

    /// <summary>
    /// Every assignment to status in this class uses one of these three codes, so status is either
    /// null or one of them.
    /// </summary>
    private static readonly List<string> statusCodes;

    /// <summary>
    /// Null until the first validation; GetCurrentStatus reports the third code while it is null.
    /// </summary>
    private string status;

    /// <summary>
    /// Time the two-step license expires.
    /// </summary>
    private System.DateTime tempExpiry = System.DateTime.MinValue;

    /// <summary>
    /// Validity of the two-step license in hours.
    /// </summary>
    private int tempHours = 24;

    public sealed class ValidationScope
    {
        public ValidationScope() { }
    }


    public ProductLicense()
    {
        this.serverUris = new DeployLX.Licensing.v5.UriCollection();

        // Any change to the server list goes to OnServerUrisChanged, which calls gxs with the name
        // "tempExpPerish".
        this.serverUris.hki(new ChangeHandler(this.OnServerUrisChanged));
    }

    static ProductLicense()
    {
        // The codes are used by position: the first is assigned when validation succeeds, the
        // second at the start of validation and when a server failure counts toward idless, the
        // third after other server failures and as the default for a null status.
        statusCodes = new System.Collections.Generic.List<string>
        {                
            StringLookup.fiz(1484086557),                
            StringLookup.fiz(1484086530),                
            StringLookup.fiz(1484086577)
        };
    }

    /// <summary>
    /// Edition of the control.
    /// </summary> 
    public int GetSeatCount()
    {
        return this.edition;
    }

    /// <summary>
    /// Edition of the control.
    /// </summary> 
    public void SetSeatCount(int value)
    {
        // As in every setter here, gxs() runs on each call before the comparison, while the named
        // gxs call ("IsWPF" here) runs only when the stored value actually changes, so setting the
        // same value twice raises it once.
        this.gxs();

        if (this.edition != value)
        {
            this.edition = value;
            this.gxs("IsWPF");
        }
    }

    /// <summary>
    /// Time when the two-step license expires.
    /// </summary>
    public System.DateTime GetLastCheckDate()
    {
        return this.tempExpiry;
    }

    /// <summary>
    /// Time when the two-step license expires.
    /// </summary>
    public void SetLastCheckDate(System.DateTime value)
    {
        this.gxs();

        if (this.tempExpiry != value)
        {
            this.tempExpiry = value;
            this.gxs("TempExpSaved");
        }
    }

    /// <summary>
    /// Validity in hours (for two-step licensing).
    /// </summary>
    public int GetGraceHours()
    {
        return this.tempHours;
    }

    /// <summary>
    /// Validity in hours (for two-step licensing).
    /// </summary>
    public void SetGraceHours(int value)
    {
        this.gxs();

        if (this.tempHours != value)
        {
            this.tempHours = value;
            this.gxs("TempExpHours");
        }
    }

    [System.Runtime.CompilerServices.SpecialName]
    public override string GetLicenseName()
    {
        return ResourceHelper.gdk(StringLookup.fiz(1484086763), new object[0]);
    }

    [System.Runtime.CompilerServices.SpecialName]
    public override System.Collections.Generic.IList<string> GetStatusCodes()
    {
        return statusCodes;
    }

    [System.Runtime.CompilerServices.SpecialName]
    public override string GetCurrentStatus()
    {
        // The field is read once into a local so the null test and the returned value come from
        // the same read.
        var current = this.status;
        if (current == null)
            return StringLookup.fiz(1484086577);
        return current;
    }

    /// <summary>
    /// Permission for using two-step licensing.
    /// </summary>
    public bool IsActivated()
    {
        return this.tempAllowed;
    }

    /// <summary>
    /// Permission for using two-step licensing.
    /// </summary>
    public void SetActivated(bool value)
    {
        this.gxs();

        if (this.tempAllowed != value)
        {
            this.tempAllowed = value;
            this.gxs("TempAllow");
        }
    }

    [System.Runtime.CompilerServices.SpecialName]
    public override string GetFeatureName() { return "Velsadex"; }

    /// <summary>
    /// Permission to use control in WPF applications.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public int GetGracePeriod() { return this.wpfLevel; }

    /// <summary>
    /// Permission to use control in WPF applications.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public void SetGracePeriod(int value)
    {
        this.gxs();

        if (this.wpfLevel != value)
        {
            this.wpfLevel = value;
            this.gxs("Edition");
        }
    }

    /// <summary>
    /// Servers where license reside.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public DeployLX.Licensing.v5.UriCollection GetServerUris()
    {
        return this.serverUris;
    }

    /// <summary>
    /// Tag of the two-step license.
    /// </summary>
    public string GetSerialNumber()
    {
        return this.tempTag;
    }

    /// <summary>
    /// Tag of the two-step license.
    /// </summary>
    public void SetSerialNumber(string a)
    {
        this.gxs();

        if (this.tempTag != a)
        {
            this.tempTag = a;
            this.gxs("TempTag");
        }
    }

    protected internal override void Refresh()
    {
        base.Refresh();
        this.serverUris.__n0555d0e3bd43dc230e82b47f();
    }

    /// <summary>
    /// Test entitlement against the licensing servers.
    /// </summary>
    /// <param name="a">Information about the current host.</param>
    /// <param name="b">Whether failures are reported.</param>
    public DeployLX.Licensing.v5.ValidationResult Validate(HostInfo a, bool b)
    {
        return this.ValidateAgainstServers(a, b, null);
    }

    /// <summary>
    /// Wraps ValidateAgainstServers in an adr with the given host, report flag and completion
    /// handler c, passing null as the extra argument array; ValidateCore builds one with
    /// OnBackgroundValidationCompleted as handler.
    /// </summary>
    public adr CreateValidationRequest(HostInfo a, bool b, System.EventHandler c)
    {
        return new adr(new zz(this.ValidateAgainstServers), a, b, null, c);
    }

    /// <summary>
    /// Succeeds only when two-step use is allowed and a tag is given; otherwise nothing changes and
    /// false is returned.
    /// </summary>
    public bool Activate(string a, ILicenseInfo b)
    {
        this.gxs();

        if (!this.tempAllowed || a == null)
        {
            return false;
        }

        // Expiry is counted from b's expiry date, or from UTC now when b is null, plus tempHours;
        // e.g. with the default 24 hours and no b, a call at 10:00 UTC expires at 10:00 UTC the
        // next day. The setters are used so their change notifications fire.
        System.DateTime p2 = (b == null) ? System.DateTime.UtcNow : b.GetExpiryDate();
        this.SetLastCheckDate(p2.AddHours(this.tempHours));
        this.SetSerialNumber(a);
        return true;
    }

    public bool ActivateWithKey(string a)
    {
        return this.Activate(a, null);
    }

    /// <summary>
    /// If this license is already stored on the host under gxx()+"_DX" and status is set, the
    /// answer comes from status alone, without contacting servers: valid when it is the first code
    /// or gyk accepts it, otherwise invalid.
    /// </summary>
    protected internal override DeployLX.Licensing.v5.ValidationResult ValidateCore(HostInfo a)
    {
        bool p2 = true;
        bool offline = false;

        if (a.bys()[this.gxx() + "_DX"] != null && this.status != null)
        {
            if (!(this.status == StringLookup.fiz(1484086557) || this.gxy().gyk(this.status)))
            {
                return DeployLX.Licensing.v5.ValidationResult.Invalid;
            }
            return DeployLX.Licensing.v5.ValidationResult.Valid;
        }

        // The license registers itself before any checking, so later calls for the same host take
        // the stored path above.
        a.bys()[this.gxx() + "_DX"] = this;

        // Status starts at the second code; online success, offline acceptance and server failures
        // each change it afterwards.
        this.status = StringLookup.fiz(1484086530);
        // Without two-step permission the outcome is the online check's result.
        if (!this.tempAllowed)
        {
            DeployLX.Licensing.v5.ValidationResult p3 = this.ValidateOnline(a);

            if (p3 == DeployLX.Licensing.v5.ValidationResult.Valid && this.gxy().gyk(this.status))
            {
                return DeployLX.Licensing.v5.ValidationResult.Valid;
            }
            return p3;
        }
        else
        {
            // A stored tag whose expiry lies after the host time a.bzu() and for which ph.djt(tag,
            // ph.dju(), false) returns 0 lets validation skip the servers, with status set to the
            // first code.
            if (this.tempTag != null && this.tempExpiry > a.bzu() && ph.djt(this.tempTag, ph.dju(), false) == 0)
            {
                p2 = false;
                offline = true;
                this.status = StringLookup.fiz(1484086557);
            }

            if (p2)
            {
                // Retry is passed straight up; any other result sets offline to whether the
                // servers returned Valid, so such a Valid is returned below even if gyk would
                // reject the status.
                DeployLX.Licensing.v5.ValidationResult p4 = this.ValidateOnline(a);
                if (p4 == DeployLX.Licensing.v5.ValidationResult.Retry)
                    return p4;
                offline = p4 == DeployLX.Licensing.v5.ValidationResult.Valid;

            }
            else
            {
                // On the offline path, the date of the last background check, stored as ticks
                // under the looked-up key in ConfigScope.SharedOrUser, decides whether another is
                // due: none stored, or one stored on an earlier local calendar day, starts one.
                object date = this.gxs(StringLookup.fiz(1484086395), null, ConfigScope.SharedOrUser);
                if (
                    date == null ||
                    new System.DateTime((long)date).Date < System.DateTime.Now.Date
                    )
                {
                    // The "_wd" flag on this store lets the background request be created only
                    // once, even if validation runs again before the completion handler saves the
                    // date.
                    if (this.__n8746b5fd5dd4f05390586cb6().hdi()[this.gxx() + "_wd"] == null)
                    {
                        this.__n8746b5fd5dd4f05390586cb6().hdi()[this.gxx() + "_wd"] = true;
                        this.CreateValidationRequest(a, false, new System.EventHandler(this.OnBackgroundValidationCompleted));
                    }
                }
            }

            // Offline is false here only after a non-Valid online result; the license is then
            // still valid when gyk accepts the current status.
            if (!offline && !this.gxy().gyk(this.status))
            {
                return DeployLX.Licensing.v5.ValidationResult.Invalid;
            }

            return DeployLX.Licensing.v5.ValidationResult.Valid;
        }
    }

    /// <summary>
    /// Any result of ValidateCore other than Valid, including Retry, is returned unchanged.
    /// </summary>
    protected override DeployLX.Licensing.v5.ValidationResult ValidateLicense(HostInfo a)
    {
        DeployLX.Licensing.v5.ValidationResult vr1 = this.ValidateCore(a);
        if (vr1 != DeployLX.Licensing.v5.ValidationResult.Valid)
        {
            return vr1;
        }

        return DeployLX.Licensing.v5.ValidationResult.Valid;
    }

    /// <summary>
    /// Validate runs ValidateAgainstServers with failure reporting on; only a Valid outcome changes
    /// status here, to the first code.
    /// </summary>
    private DeployLX.Licensing.v5.ValidationResult ValidateOnline(HostInfo a)
    {
        var vr = this.Validate(a, true);
        if (vr == DeployLX.Licensing.v5.ValidationResult.Retry)
        {
            return vr;
        }

        if (vr == DeployLX.Licensing.v5.ValidationResult.Valid)
        {
            this.status = StringLookup.fiz(1484086557);
        }

        return vr;
    }

    /// <summary>
    /// Returns false when the base read fails, a uri element has no value attribute, or gxu rejects
    /// a method element; otherwise the reader ends up past this element.
    /// </summary>
    protected override bool ReadXml(XmlReader a)
    {
        if (!base.ReadXml(a))
        {
            return false;
        }
        // The server list is cleared on every successful base read, including for an empty
        // element, so earlier URIs are dropped on reload.
        this.serverUris.Clear();

        var strAttribute = a.GetAttribute("edition");
        if (strAttribute != null)
        {
            // A missing edition or wpf attribute resets the value to 0, which is also the value
            // WriteXml leaves out.
            this.edition = DiagnosticsFormatter.dxx(strAttribute);
        }
        else
        {
            this.edition = 0;
        }

        strAttribute = a.GetAttribute("wpf");
        if (strAttribute != null)
        {
            this.wpfLevel = DiagnosticsFormatter.dxx(strAttribute);
        }
        else
        {
            this.wpfLevel = 0;
        }

        // Only the exact text "True" enables two-step use; when it is off, the temporary hours,
        // expiry and tag keep their previous values.
        this.tempAllowed = a.GetAttribute("tempAllow") == "True";
        if (this.tempAllowed)
        {
            strAttribute = a.GetAttribute("tempHours");
            if (strAttribute != null)
            {
                this.tempHours = DiagnosticsFormatter.dxx(strAttribute);
            }
            else
            {
                // 24 is the same default that WriteXml leaves out, so a round trip keeps the
                // value.
                this.tempHours = 24;
            }

            strAttribute = a.GetAttribute("tempExp");
            if (strAttribute != null)
            {
                tempExpiry = DiagnosticsFormatter.dxw(strAttribute);
            }
            else
            {
                tempExpiry = System.DateTime.MinValue;
            }

            this.tempTag = a.GetAttribute("tempTag");
        }

        // An empty element has no children; reading past it ends the element with an empty server
        // list.
        if (a.IsEmptyElement)
        {
            a.Read();
            return true;
        }

        // The URI additions below are bracketed by hik(false) and hik(true).
        this.serverUris.hik(false);

        a.Read();

        // Start elements are handled by name and unknown ones skipped whole; the first node that
        // is not a start element is read past and ends the loop.
        while (!a.EOF)
        {
            if (a.IsStartElement())
            {
                switch (a.Name)
                {
                    case "uri":
                        var strUri = a.GetAttribute("value");

                        if (strUri == null)
                        {
                            return false;
                        }

                        this.serverUris.hik(strUri);

                        a.Read();
                        break;
                    case "method":
                        if (!this.gxu(a))
                            return false;
                        break;
                    default:
                        a.Skip();
                        break;
                }
            }
            else
            {
                a.Read();
                break;
            }
        }

        this.serverUris.hik(true);

        return true;
    }

    /// <summary>
    /// Writes only non-default values: edition when not 0, the two-step attributes only when
    /// allowed (hours when not 24, tag when set, expiry when not MinValue), wpf when above 0, then
    /// one uri child per server. The base result is not checked and true is returned.
    /// </summary>
    protected override bool WriteXml(XmlWriter xmlWriter, XmlSerializationContext a)
    {
        base.WriteXml(xmlWriter, a);

        if (this.edition != 0)
        {
            xmlWriter.WriteAttributeString("edition", this.edition.ToString());
        }

        if (this.tempAllowed)
        {
            xmlWriter.WriteAttributeString("tempAllow", "True");
            if (this.tempHours != 24)
            {
                xmlWriter.WriteAttributeString("tempHours", this.tempHours.ToString());
            }
            if (this.tempTag != null)
            {
                xmlWriter.WriteAttributeString("tempTag", this.tempTag);
            }
            if (this.tempExpiry != System.DateTime.MinValue)
            {
                xmlWriter.WriteAttributeString("tempExp", DiagnosticsFormatter.dxo(tempExpiry));
            }
        }

        if (this.wpfLevel > 0)
        {
            xmlWriter.WriteAttributeString("wpf", this.wpfLevel.ToString());
        }

        foreach (string strUri in this.serverUris)
        {
            xmlWriter.WriteStartElement("uri");
            xmlWriter.WriteAttributeString("value", strUri);
            xmlWriter.WriteEndElement();
        }

        return true;
    }

    private void OnServerUrisChanged(object a, ChangeEventArgs b)
    {
        this.gxs(a, "tempExpPerish", b);
    }

    /// <summary>
    /// Saves local now as ticks under the key ValidateCore reads, so a background check runs at
    /// most once per calendar day.
    /// </summary>
    private void OnBackgroundValidationCompleted(object a, System.EventArgs b)
    {
        this.gxs(StringLookup.fiz(1484086395), System.DateTime.Now.Ticks);
    }

    /// <summary>
    /// Asks each server URI in turn through a.byk; the first response whose hew() is true decides:
    /// Retry when hez() is true, Valid when hey() is null, otherwise the outcome for the returned
    /// data. If every server falls through, failures are reported through a.byk(vr) when p2 is set,
    /// status becomes the second code if any failure counted toward idless and the third otherwise,
    /// and Invalid is returned.
    /// </summary>
    private DeployLX.Licensing.v5.ValidationResult ValidateAgainstServers(HostInfo a, bool p2, object[] p3)
    {
        DeployLX.Licensing.v5.ValidationResult r;
        var vr = new DeployLX.Licensing.v5.ValidationRecord(StringLookup.fiz(1484086420), this, null, DeployLX.Licensing.v5.ErrorSeverity.Normal);
        // With no servers configured the result is Invalid at once and status keeps its current
        // value.
        if (this.serverUris.Count == 0)
        {
            vr.hje().hji(StringLookup.fiz(1484063737), this, null, DeployLX.Licensing.v5.ErrorSeverity.Low);
            return DeployLX.Licensing.v5.ValidationResult.Invalid;
        }

        try
        {
            bool idless = false;

            foreach (string uri in this.serverUris)
            {
                var ligs = a.byk(StringLookup.fiz(1484086453), uri, this, null, null, false);
                if (ligs.hew())
                {
                    if (ligs.hez())
                    {
                        return DeployLX.Licensing.v5.ValidationResult.Retry;
                    }
                    else if (ligs.hey() == null)
                    {
                        return DeployLX.Licensing.v5.ValidationResult.Valid;
                    }
                    else
                    {
                        // When the response holds a ProductLicense for gxw(), its temporary expiry
                        // and tag are copied while holding LicenseManager.ekj; the result is Valid
                        // unless a.bzc then reports something other than xr.None, in which case
                        // a.byk decides from the response.
                        var license = ligs.hey().hcl().gyl(gxw()) as ProductLicense;
                        if (license != null)
                        {
                            lock (LicenseManager.ekj)
                            {
                                this.tempExpiry = license.tempExpiry;
                                this.tempTag = license.tempTag;

                                this.__n8746b5fd5dd4f05390586cb6().hby(ligs.hey().hce());

                                if (a.bzc(this.__n8746b5fd5dd4f05390586cb6()) != xr.None)
                                {
                                    return a.byk(ligs.hey().hcj(), ligs.hey().hck());
                                }
                            }
                            return DeployLX.Licensing.v5.ValidationResult.Valid;
                        }

                        return a.byk(ligs.hey().hcj(), ligs.hey().hck());
                    }
                }
                else
                {
                    bool stmp_UseHandshake = false;
                    bool stmp_FixFailureOnHandshake = false;

                    // ex is the failure as nb, or null when there is none or it is another type.
                    var ex = ligs.hex() as nb;

                    if (ligs.hex() != null)
                    {
                        // A failure counts as handshake-related when its nb code equals the
                        // looked-up string or its inner exception is a WebException; it counts
                        // toward idless only when it is not handshake-related and either wraps a
                        // SoapException or is an nb with no inner exception.
                        if (ex != null && ex.dav() == StringLookup.fiz(1484086458))
                        {
                            stmp_UseHandshake = true;
                        }
                        else
                        {
                            if (ligs.hex().InnerException is System.Net.WebException)
                            {
                                stmp_UseHandshake = true;
                            }

                            if (
                                ligs.hex().InnerException is System.Web.Services.Protocols.SoapException ||
                                (ligs.hex() is nb && ligs.hex().InnerException == null)
                                )
                            {
                                stmp_FixFailureOnHandshake = true;
                            }
                        }
                    }

                    if (!stmp_UseHandshake & stmp_FixFailureOnHandshake)
                    {
                        // Once set, idless stays true for the rest of the loop, so one such server
                        // is enough.
                        idless = true;
                    }

                    if (p2)
                    {
                        // The generic message with the exception is used when the failure is not
                        // an nb or a.bzf().bml() is true; otherwise the nb's own dav() text is
                        // used without the exception.
                        if (ex == null || a.bzf().bml())
                        {
                            vr.hje().hji(StringLookup.fiz(1484063304), this, ligs.hex(), DeployLX.Licensing.v5.ErrorSeverity.High, uri);
                        }
                        else
                        {
                            vr.hje().hji(ex.dav(), this, null, DeployLX.Licensing.v5.ErrorSeverity.High, uri);
                        }
                    }
                }
            }
            if (p2)
            {
                a.byk(vr);
            }

            this.status = idless ? StringLookup.fiz(1484086530) : StringLookup.fiz(1484086577);

            r = DeployLX.Licensing.v5.ValidationResult.Invalid;
        }
        catch (System.Threading.ThreadAbortException ex)
        {
            // A thread abort is recorded at low severity with Invalid as result; the runtime
            // raises the abort again when this block ends unless it is reset.
            vr.hje().hji(StringLookup.fiz(1484063338), this, ex, DeployLX.Licensing.v5.ErrorSeverity.Low);
            r = DeployLX.Licensing.v5.ValidationResult.Invalid;
        }

        return r;
    }
}
