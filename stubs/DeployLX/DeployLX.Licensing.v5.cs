// Stand-in for the DeployLX licensing library (written from its callers in 002_devDept): only the
// types and members 002 calls. It grants no licence: every activation and validation fails.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System.Xml;
using System.IO;

namespace DeployLX.Licensing.v5
{
    public partial class ActivationHandle
    {
        public bool geh() {  return default(bool); }
        public void gek() { }
        public dynamic gel() {  return global::Nothing.Value; }
    }

    public partial class ActivationLimit : Limit
    {
        public static string gsg(global::DeployLX.Licensing.v5.ActivationLimit activationLimit, global::HostInfo a) {  return default(string); }
        public bool gst() {  return default(bool); }
        public bool gsn() {  return default(bool); }
        public global::DeployLX.Licensing.v5.ActivationHandle gsg(object p0, bool p1, global::DeployLX.Licensing.v5.ActivationProfile p2, global::System.EventHandler p3) {  return default(global::DeployLX.Licensing.v5.ActivationHandle); }
        public dynamic GetInfoUrl() {  return global::Nothing.Value; }
        public global::DeployLX.Licensing.v5.ActivationProfileCollection GetProfiles() {  return default(global::DeployLX.Licensing.v5.ActivationProfileCollection); }
        public dynamic GetSecureLicense() {  return global::Nothing.Value; }
        public dynamic GetFloatingProfiles() {  return global::Nothing.Value; }
        public bool GetAllowBrowser() {  return default(bool); }
        public bool GetAllowDesktop() {  return default(bool); }
        public bool IsSatisfied(object p0) {  return default(bool); }
        public int GetUnlockCooldown() {  return default(int); }
        public bool GetOnlyDesktop() {  return default(bool); }
        public dynamic GetLimitsFromCollection(string p0) {  return global::Nothing.Value; }
        public bool GetAllowFinalAttempt() {  return default(bool); }
        public global::adr gsg(object context, bool p1, global::DeployLX.Licensing.v5.DeactivationPhase phase, global::System.EventHandler completed) { return null; }
        public static string gsg(dynamic p0, bool p1, global::DeployLX.Licensing.v5.DeactivationPhase checkPermission, object onDeactivationCompleted) {  return default(string); }
    }

    public partial class ActivationMessage
    {
        public ActivationMessage() { }
        public ActivationMessage(object p0, object p1, object p2, global::DeployLX.Licensing.v5.ValidationRecordCollection c, bool p4) {  }
    }

    public partial class ActivationProfile
    {
        public string GetComputerName() {  return default(string); }
    }

    public partial class ActivationProfileCollection : List<ActivationProfile>
    {
    }

    public partial class BufferedPanel : Panel
    {
    }

    public partial class BufferedPictureBox : PictureBox
    {
        public void guk(bool p0) { }
    }

    public enum DeactivationPhase
    {
        CheckPermission,
        Commit,
    }

    public partial class DropShadow
    {
    }

    public enum ErrorSeverity
    {
        Normal,
        Low,
        High,
    }

    public partial class GraphicsHelper
    {
    }

    public partial interface ITextHolder
    {
    }

    public partial class LicenseCodeTextBox : TextBox
    {
        public void gwb(string sharedValue) { }
        public void hab(string sharedMask) { }
        public void gzw(bool p0) { }
        public void gzw(object p0) { }
    }

    public partial class LicenseDetails
    {
        public dynamic fkk() {  return global::Nothing.Value; }
        public dynamic fkm() {  return global::Nothing.Value; }
        public dynamic fkl() {  return global::Nothing.Value; }
        public dynamic fkq() {  return global::Nothing.Value; }
        public dynamic fkj() {  return global::Nothing.Value; }
    }

    public partial class LicenseRequest
    {
        public LicenseRequest(string instanceId) {  }
        public bool ShowUserInterface;
        public dynamic Values = global::Nothing.Value;
        public bool HasUserData;
        public string[] SerialNumbers;
        public LicenseRequest() {  }
    }

    public partial class Limit
    {
        protected virtual bool ReadXml(XmlReader reader) { return default(bool); }
        protected virtual bool WriteXml(XmlWriter writer, XmlSerializationContext data) { return default(bool); }
        protected internal virtual void ResetLimit() { }
        public virtual string GetDisplayName() { return default(string); }
        public virtual string GetTypeName() { return default(string); }
        public virtual string GetStatus() { return default(string); }
        public virtual IList<string> GetAllStatuses() { return default(IList<string>); }
        public virtual ValidationResult Validate(HostInfo host) { return default(ValidationResult); }
        public virtual string GetTitle() { return default(string); }
        public virtual string GetCategory() { return default(string); }
        public virtual string GetName() { return default(string); }
        public virtual System.Collections.Generic.IList<string> GetAliases() { return default(System.Collections.Generic.IList<string>); }
        public virtual ValidationResult ValidateLicense(HostInfo profile) { return default(ValidationResult); }
        public virtual ValidationResult __n304e2d0fca2abfd682f5ae0b(HostInfo profile) { return default(ValidationResult); }
        protected virtual bool WriteLimitData(System.Xml.XmlWriter writer, XmlSerializationContext context) { return default(bool); }
        protected virtual bool ReadLimitData(System.Xml.XmlReader reader) { return default(bool); }
        public virtual string DisplayName() { return default(string); }
        public virtual string XmlRootName() { return default(string); }
        public virtual string Description() { return default(string); }
        protected virtual bool WriteXmlContent(System.Xml.XmlWriter xml, XmlSerializationContext method) { return default(bool); }
        protected virtual bool ReadXmlContent(System.Xml.XmlReader xml) { return default(bool); }
        protected internal virtual void ResetState() { }
        public virtual DeployLX.Licensing.v5.ValidationResult ValidateRequired(HostInfo context) { return default(DeployLX.Licensing.v5.ValidationResult); }
        public virtual DeployLX.Licensing.v5.ValidationResult Resolve(HostInfo context) { return default(DeployLX.Licensing.v5.ValidationResult); }
        protected virtual void RemapLimits(System.Collections.Generic.IDictionary<DeployLX.Licensing.v5.Limit, DeployLX.Licensing.v5.Limit> copies) { }
        public virtual string __n03ca541c33c884c78cd99a73() { return default(string); }
        public virtual string __n086c8e7b542d5fe7057e0f3c() { return default(string); }
        public virtual ValidationResult __n3d2ed6116096ee9fb013045b( HostInfo host ) { return default(ValidationResult); }
        public virtual ShowState __ne906bc1e43db79c4370ed509( HostInfo host ) { return default(ShowState); }
        protected virtual bool __n77da7c99c8db842997cd7a43( XmlReader reader ) { return default(bool); }
        protected virtual bool __n77da7c99c8db842997cd7a43( XmlWriter writer, XmlSerializationContext context ) { return default(bool); }
        internal protected virtual void __n0555d0e3bd43dc230e82b47f() { }
        public dynamic GetSecureLicense() {  return global::Nothing.Value; }
        public void CheckReadOnly() { }
        public void NotifyChange(object p0) { }
        public void NotifyChange(object sender, object p1, global::ChangeEventArgs e) { }
        public void CheckPermission(object signingPermission) { }
        public bool ReadDependents(global::System.Xml.XmlReader xml) {  return default(bool); }
        public dynamic gxy() {  return global::Nothing.Value; }
        public bool gye(global::System.Xml.XmlReader reader) {  return default(bool); }
        public void OnChanged(object sender, string p1, global::ChangeEventArgs e) { }
        public void OnChanging() { }
        public void OnChanged(string p0) { }
        public bool ReadLimitedDataTypesXml(global::System.Xml.XmlReader reader) {  return default(bool); }
        public void gxs(object sender, object p1, global::ChangeEventArgs e) { }
        public dynamic yy = global::Nothing.Value;
        public bool gxu(global::System.Xml.XmlReader reader) {  return default(bool); }
        public dynamic sk = global::Nothing.Value;
        public void gxs(object hbq) { }
    }

    public partial class LimitForm : Form
    {
        public LimitForm() { }
        protected internal virtual void CreateButtons() { }
        protected internal virtual void OnActiveChanged(bool visible) { }
        public LimitForm(global::DeployLX.Licensing.v5.ActivationLimit activationLimit) {  }
        public dynamic aqp() {  return global::Nothing.Value; }
        public dynamic aqo() {  return global::Nothing.Value; }
        public bool aqq() {  return default(bool); }
        public global::System.Windows.Forms.Button aqm(string p0, int p1) {  return default(global::System.Windows.Forms.Button); }
        public void aqm(global::DeployLX.Licensing.v5.TriBool p0, global::System.Windows.Forms.Control[] p1) { }
        public global::System.Windows.Forms.Button aqm(string p0) {  return default(global::System.Windows.Forms.Button); }
        public void aqn() { }
        public global::LicenseContext aqh;
        public void aqm(global::DeployLX.Licensing.v5.ActivationMessage p0, global::OutcomeCallback p1) { }
        public bool aqk;
        public global::System.Windows.Forms.Button aqm(global::PanelResult retry) {  return default(global::System.Windows.Forms.Button); }
        public dynamic GetContext() { return null; }
    }

    public partial class MathHelper
    {
        public static byte avs(int r) {  return default(byte); }
        public static dynamic avu(int p0) {  return global::Nothing.Value; }
    }

    public partial class OSRecordCollection : List<dynamic>
    {
        public void hki(object onIncludedChanged) { }
        public void gzm(global::yy record) { }
        public void __n0555d0e3bd43dc230e82b47f() { }
    }

    public partial class PathValidator
    {
        public static void cbe(string text, string p1) { }
        public static void cbe(string value, bool p1) { }
        public static void cbf(object p0, bool p1) { }
    }

    public partial class SecureLicense
    {
        public static dynamic SigningPermission = global::Nothing.Value;
        public dynamic hcr() {  return global::Nothing.Value; }
        public dynamic hcj() {  return global::Nothing.Value; }
        public dynamic hcl() {  return global::Nothing.Value; }
        public static dynamic hbq = global::Nothing.Value;
        public bool IsActivated;
        public bool IsInDesignTimeMode;
        public string SerialNumber;
        public string UserName;
        public string Organization;
        public dynamic TimeLimit = global::Nothing.Value;
        public dynamic Storage = global::Nothing.Value;
        public global::System.Collections.Generic.List<global::DeployLX.Licensing.v5.Limit> FeatureLimits = new global::System.Collections.Generic.List<global::DeployLX.Licensing.v5.Limit>();
        public dynamic FeatureCodes = global::Nothing.Value;
        public dynamic SpecialData = global::Nothing.Value;
        public void Dispose() { }
        public bool IsTrial() {  return default(bool); }
    }

    public partial class SecureLicenseCollection
    {
    }

    public partial class ShadowLabel : Label
    {
        public void hhb(string[] p0) { }
        public void hhb(global::System.Drawing.Point p0) { }
        public void SetThemeColor(params string[] p0) { }
        public void SetThemeFont(object title) { }
        public void hhb(string medium) { }
    }

    public enum ShowFormOption
    {
        Always,
        Never,
        AfterExpires,
        BeforeExpires,
        FirstTimeAndExpires,
    }

    public enum ShowState
    {
        HardFail,
        Expired,
        Valid,
        Invalid,
    }

    public partial class SkinnedButton : Button
    {
        public void hgb(bool p0) { }
        public void SetAccent(bool p0) { }
    }

    public partial class SkinnedPanel : Panel
    {
        public void guj(bool p0) { }
        public void SetPopup(bool p0) { }
    }

    public partial class StringCollection : List<string>
    {
        public void AddChangeHandler(global::ChangeHandler p0) { }
        public void Write(global::System.Xml.XmlWriter xml, object p1, object p2, object p3) { }
        public void Read(global::System.Xml.XmlReader xml, object p1, object p2, object p3, bool p4) { }
        public void ResetState() { }
        public void AddItem(string p0) { }
        public global::ChangeHandler Changed;
        public bool ReadXml(global::System.Xml.XmlReader reader, object p1, string p2, string p3, bool p4) {  return default(bool); }
        public void WriteXml(global::System.Xml.XmlWriter writer, object p1, string p2, string p3) { }
        public void Dispose() { }
    }

    public partial class SubscriptionLimit : Limit
    {
    }

    public static class ThemeFont
    {
        public const string Medium = "Medium";
        public const string Large = "Large";
        public const string Title = "Title";
        public const string Bold = "Bold";
    }

    public partial class ThemeLabel : ShadowLabel
    {
        public string hhh() {  return default(string); }
        public void hhb(object bold) { }
    }

    public partial class TimedLimit : Limit
    {
    }

    public partial struct TriBool
    {
        public TriBoolValue Value;
        public static implicit operator TriBool(TriBoolValue value) { return new TriBool { Value = value }; }
    }

    public enum TriBoolValue
    {
        Default,
        Yes,
        No,
    }

    public partial class UpgradeLimit : Limit
    {
        public dynamic hif() {  return global::Nothing.Value; }
        public string hid() {  return default(string); }
        public bool hig(object p0, string text) {  return default(bool); }
    }

    public partial class UpgradeResolver
    {
        public dynamic bue() {  return global::Nothing.Value; }
        public global::DeployLX.Licensing.v5.UpgradeLimit btx(object p0, global::DeployLX.Licensing.v5.SecureLicense license, string text) {  return default(global::DeployLX.Licensing.v5.UpgradeLimit); }
    }

    public partial class UriCollection : List<string>
    {
        public void hki(global::ChangeHandler p0) { }
        public void __n0555d0e3bd43dc230e82b47f() { }
        public void hik(bool p0) { }
        public void hik(string strUri) { }
    }

    public partial class ValidationRecord
    {
        public ValidationRecord() { }
        internal ValidationRecord(object p0, global::ProductLicense p1, object p2, object normal) {  }
        public dynamic hje() {  return global::Nothing.Value; }
    }

    public partial class ValidationRecordCollection
    {
        public ValidationRecordCollection(global::DeployLX.Licensing.v5.ValidationRecord[] p0) {  }
        public string hji(object p0) {  return default(string); }
        public ValidationRecordCollection() {  }
    }

    public partial class ValidationRequest
    {
        public ValidationRequest() { }
        public ValidationRequest(object p0, object p1, object p2) {  }
        public bool clh() {  return default(bool); }
    }

    public enum ValidationResult
    {
        Valid,
        Invalid,
        Retry,
        Canceled,
    }

    public partial class ValidationRuleBase
    {
        public virtual string DisplayName() { return default(string); }
        public virtual bool IsRequired() { return default(bool); }
        public virtual string Kind() { return default(string); }
        public virtual DeployLX.Licensing.v5.ValidationResult Validate(HostInfo context) { return default(DeployLX.Licensing.v5.ValidationResult); }
        public virtual ShowState ResolveShowState(HostInfo context) { return default(ShowState); }
        protected virtual bool ShouldShowForm(HostInfo context) { return default(bool); }
        protected virtual bool ReadXml(XmlReader reader) { return default(bool); }
        protected virtual bool WriteXml(XmlWriter writer, XmlSerializationContext context) { return default(bool); }
        protected virtual ap CreatePanel(string name, HostInfo context) { return default(ap); }
        public void gxs() { }
        public void gxs(object p0) { }
        public bool cuh(global::HostInfo context) {  return default(bool); }
        public dynamic __ne6811d4e4b931cda85daede1(global::HostInfo context, object p1) {  return global::Nothing.Value; }
        public bool __nddff1094360109d373bc1d34() {  return default(bool); }
        public void gxt(object p0, bool p1, object sharedOrUser) { }
        public bool gxs(object p0, bool p1, object sharedOrUser) {  return default(bool); }
        public bool gye(global::System.Xml.XmlReader reader) {  return default(bool); }
        public dynamic __n66bbc55c9feb2b4668a0702c() {  return global::Nothing.Value; }
        public dynamic gxy() {  return global::Nothing.Value; }
    }

    public enum VirtualizationKind
    {
        Error,
    }

    public partial class ap : Form
    {
        public ap() { }
        protected internal virtual void RefreshLogo(HostInfo a) { }
        protected internal virtual void StartMarquee() { }
        protected internal virtual void OnActivatedChanged(bool a) { }
        protected internal virtual void BuildButtons() { }
        protected internal virtual void ApplyStyle() { }
        public ap(global::DeployLX.Licensing.v5.Limit p0) {  }
        public bool aqk;
        public global::DeployLX.Licensing.v5.ActivationLimit aqp() {  return default(global::DeployLX.Licensing.v5.ActivationLimit); }
        internal global::System.Windows.Forms.Button aqm(string p0) {  return default(global::System.Windows.Forms.Button); }
        public global::LicenseContext aqh;
        internal global::System.Drawing.Color aqm(global::System.Drawing.Color black, string p1, string[] p2) {  return default(global::System.Drawing.Color); }
        internal dynamic aqm(string p0, string p1, object p2) {  return global::Nothing.Value; }
        internal void aqm(object p0, global::DeployLX.Licensing.v5.SkinnedPanel errorPanel, global::System.Windows.Forms.ProgressBar progressBar, global::DeployLX.Licensing.v5.ShadowLabel validatingLabel, global::DeployLX.Licensing.v5.SkinnedButton deactivateButton) { }
        public void aqn() { }
        internal void aqm(string p0, string p1, global::System.Windows.Forms.MessageBoxButtons oK, global::System.Windows.Forms.MessageBoxIcon asterisk) { }
        internal void aqm(object p0, global::DeployLX.Licensing.v5.SkinnedPanel errorPanel, global::System.Windows.Forms.ProgressBar progressBar, global::DeployLX.Licensing.v5.ShadowLabel validatingLabel) { }
        public dynamic aqo() {  return global::Nothing.Value; }
        internal void aqm(global::DeployLX.Licensing.v5.ap p0, global::at p1) { }
        public global::System.Windows.Forms.Button aqm(global::PanelResult failure) {  return default(global::System.Windows.Forms.Button); }
    }

    public partial class va
    {
    }

}
