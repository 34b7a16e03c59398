// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace (global) with only the members those callers use. The CAD kernel,
// renderer and FEM solver parts are plain stand-ins that let the code run; they compute nothing.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Velsadex.Fem;
using StepTranslator;
using Point = System.Drawing.Point;
using Entity = devDept.Velsadex.Entities.Entity;
using Attribute = System.Attribute;
using Region = devDept.Velsadex.Entities.Region;
using Surface = devDept.Velsadex.Entities.Surface;
using System.Xml;
using System.ComponentModel;
using DeployLX.Licensing.v5;
using Label = System.Windows.Forms.Label;
using System.IO;
using System.Runtime.Serialization;
using System.Xml.Linq;

public partial class AdaptiveContext
{
    public AdaptiveContext() { }
    public AdaptiveContext(uint symbolCount, bool p1) {  }
    public void Update(uint[] frequencies) { }
    public dynamic DecodeTable = global::Nothing.Value;
    public dynamic TableShift = global::Nothing.Value;
    public dynamic CumulativeFrequencies = global::Nothing.Value;
    public uint LastSymbol;
    public uint SymbolCount;
    public dynamic Frequencies = global::Nothing.Value;
    public dynamic UpdateCountdown = global::Nothing.Value;
    public void Update() { }
}

public partial class BaseDialog : Form
{
    public BaseDialog() { }
    protected internal virtual void BindContext(HostInfo context) { }
    protected internal virtual void InitializePage() { }
    protected internal virtual void OnEnterPage(bool hasDouble) { }
    protected internal virtual void ApplyFonts() { }
    protected internal virtual void HandleKeyDown(object sender, System.Windows.Forms.KeyEventArgs e) { }
    protected internal virtual void HookEvents() { }
    protected internal virtual void RefreshContent(HostInfo a) { }
    protected internal virtual void OnActivated(HostInfo host) { }
    protected internal virtual void AddDialogButtons() { }
    protected internal virtual void OnGotFocus(bool activated) { }
    protected internal virtual void OnGotFocus() { }
    protected internal virtual void OnThemeChanged() { }
    public BaseDialog(global::DeployLX.Licensing.v5.ActivationLimit limit) {  }
    public BaseDialog(global::DeployLX.Licensing.v5.Limit p0) {  }
    public dynamic bqj = global::Nothing.Value;
    public dynamic bqi = global::Nothing.Value;
    public void bqr(string p0) { }
    public dynamic aqm(string p0) {  return global::Nothing.Value; }
    public void aqs() { }
    public dynamic aqp() {  return global::Nothing.Value; }
    public global::System.Drawing.Color aqm(global::System.Drawing.Color white, object large, string[] p2) {  return default(global::System.Drawing.Color); }
    public dynamic panelBlank = global::Nothing.Value;
    public dynamic panelContent = global::Nothing.Value;
    public dynamic aqo() {  return global::Nothing.Value; }
    public global::LicenseContext aqh;
    public global::DeployLX.Licensing.v5.ActivationLimit GetLimit() {  return default(global::DeployLX.Licensing.v5.ActivationLimit); }
    public void SetInfoLink(object p0) { }
    public dynamic GetForm() {  return global::Nothing.Value; }
    public global::System.Windows.Forms.Button GetButton(object p0) {  return default(global::System.Windows.Forms.Button); }
    public void SetNextEnabled(bool p0) { }
    public void InitMultiCulturalSupport() { }
    public bool enableMessageBoxes;
    public void ShowMessage(object p0, object p1, global::System.Windows.Forms.MessageBoxButtons oK, global::System.Windows.Forms.MessageBoxIcon asterisk) { }
    public void Complete(object success) { }
    public void ShowPage(object p0, global::OutcomeCallback p1, bool p2) { }
    public void ShowPage(object p0, global::OutcomeCallback p1) { }
    public static void ShowPage(object p0, object p1) { }
    public void ShowExceededDetails() { }
    public void bqs(object p0) { }
    public global::System.Windows.Forms.Button aqm(object p0, int p1) {  return default(global::System.Windows.Forms.Button); }
    public void aqm(object p0, object p1, global::System.Windows.Forms.MessageBoxButtons oK, global::System.Windows.Forms.MessageBoxIcon hand) { }
    public dynamic aqm(global::PanelResult success) {  return global::Nothing.Value; }
    public LimitForm Form;
}

public partial class BinaryBuffer
{
    public byte[] axq;
    public byte[] Data;
    public dynamic Values = global::Nothing.Value;
    public ushort[] axj = new ushort[4];
}

public partial class BitWriter
{
    public global::AdaptiveContext ezy(uint p0) {  return default(global::AdaptiveContext); }
    public void ezy(global::AdaptiveContext changesModel, uint[] p1) { }
    public void ezy(global::AdaptiveContext changesModel, uint lastsym) { }
    public void ezy(global::AdaptiveContext rLowModel, byte p1) { }
}

public partial class ByteWriter
{
}

public partial class ChangeEventArgs : EventArgs
{
    public ChangeEventArgs() { }
    public dynamic GetAction() {  return global::Nothing.Value; }
    public dynamic GetElement() {  return global::Nothing.Value; }
    public ChangeEventArgs(global::System.ComponentModel.CollectionChangeAction add, global::System.Collections.DictionaryEntry p1) {  }
    public ChangeEventArgs(global::System.ComponentModel.CollectionChangeAction remove, object p1) {  }
    public void SetAction(global::System.ComponentModel.CollectionChangeAction refresh) { }
}

public delegate void ChangeHandler(object sender, ChangeEventArgs e);

public partial class ChunkHeader
{
}

public partial class ColorPredictor
{
    public virtual bool InitializeModels(BinaryBuffer cnt0) { return default(bool); }
    public virtual bool EncodeColor(BinaryBuffer cnt0) { return default(bool); }
}

public partial class ComponentBase
{
    public ComponentBase() { }
    public int dsc;
    public int dsg() {  return default(int); }
    public ComponentBase(double x, double y) {  }
    public double GetX() {  return default(double); }
    public double GetY() {  return default(double); }
}

public enum ConfigScope
{
    SharedOrUser,
}

public partial class Coordinate
{
}

public partial class CurveEntity2 : StepEntity
{
    public CurveEntity2() { }
    public string cna() {  return default(string); }
    public CurveEntity2(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    public int ConvertWriteString() {  return default(int); }
    public int WriteEntity() {  return default(int); }
}

public partial class DiagnosticsFormatter
{
    public static dynamic ExpandUrl(object p0, global::HostInfo context) {  return global::Nothing.Value; }
    public static dynamic ParseInt(string request_quantity) {  return global::Nothing.Value; }
    public static bool IsFormatted(string value) {  return default(bool); }
    public static dynamic Format(string value, object p1) {  return global::Nothing.Value; }
    public static bool dxp(object p0) {  return default(bool); }
    public static global::Microsoft.Win32.RegistryKey dxo(string reg, bool p1) {  return default(global::Microsoft.Win32.RegistryKey); }
    public static dynamic dxo(object p0, global::HostInfo host) {  return global::Nothing.Value; }
    public static dynamic dxo(string p0, global::DeployLX.Licensing.v5.ValidationRecordCollection p1, global::HostInfo licenseInformation) {  return global::Nothing.Value; }
    public static void dxo(string address, out string p1, out string password) { p1 = default(string); password = default(string); }
    public static int dxx(string strAttribute) {  return default(int); }
    public static global::System.DateTime dxw(string strAttribute) {  return default(global::System.DateTime); }
    public static string dxo(global::System.DateTime tempExpiry) {  return default(string); }
    public static dynamic dxo(string domainName, string address, string userName, string password) {  return global::Nothing.Value; }
}

public partial class DoubleBytesWriter
{
}

public partial interface EdgeLink
{
}

public partial class EdgeLinkPair
{
}

public partial class EntityBase
{
    public int cqe;
}

public partial class EntityComparerBase : IComparer<Entity>
{
    public EntityComparerBase() { }
    public virtual int Compare(Entity x, Entity y) { return default(int); }
    public EntityComparerBase(global::devDept.Geometry.Point3D cameraAxis, global::devDept.Velsadex.LayerList layers, global::System.Collections.Generic.IDictionary<string, global::devDept.Graphics.Material> materials) {  }
    public global::devDept.Velsadex.LayerList Layers;
    public int dee(global::devDept.Velsadex.Entities.Entity x, global::devDept.Velsadex.Entities.Entity y, global::System.Drawing.Color xc, global::System.Drawing.Color yc) {  return default(int); }
    public global::System.Collections.Generic.IDictionary<string, global::devDept.Graphics.Material> Materials;
}

public partial class ErrorLog
{
    public static void fyv(global::System.Exception exc) { }
    public static void Append(global::System.Exception e) { }
}

public partial class ExtraEntity
{
    public dynamic Entries = global::Nothing.Value;
    public int bqb;
}

public partial struct ExtraEntry
{
    public global::Record Group;
    public dynamic Position;
    public global::ExtraEntity gaf;
}

public partial class GpsTimeField
{
}

public partial class HandlerBase
{
    public HandlerBase() { }
    public HandlerBase(global::Model model, bool p1) {  }
}

public partial class HostInfo
{
    public global::DeployLX.Licensing.v5.LicenseDetails bzg() {  return default(global::DeployLX.Licensing.v5.LicenseDetails); }
    internal void Raise(object p0, global::CompositeLimit p1, object[] p2) { }
    public global::System.ComponentModel.LicenseUsageMode UsageMode;
    public global::System.Type bze() {  return default(global::System.Type); }
    public object bzd() {  return null; }
    public dynamic bzi() {  return global::Nothing.Value; }
    public static global::HostInfo bzt() {  return default(global::HostInfo); }
    public global::DeployLX.Licensing.v5.SecureLicense bzl() {  return default(global::DeployLX.Licensing.v5.SecureLicense); }
    public static dynamic GetCurrent() {  return global::Nothing.Value; }
    public dynamic bzf() {  return global::Nothing.Value; }
    public dynamic bzy() {  return global::Nothing.Value; }
    public bool byr() {  return default(bool); }
    public void byw(bool p0) { }
    public bool byx() {  return default(bool); }
    public dynamic bys() {  return global::Nothing.Value; }
    public global::System.DateTime bzu() {  return default(global::System.DateTime); }
    public dynamic bzc(object p0) {  return global::Nothing.Value; }
    public string bzk() { return string.Empty; }
    internal string byk(object item) { return string.Empty; }
    internal ValidationResult byk(string key, Limit limit) { return ValidationResult.Invalid; }
    internal ValidationResult byk(string key, object rule, object[] args) { return ValidationResult.Invalid; }
    internal dynamic byk(string key, string uri, object license, object p3, object p4, bool p5) { return null; }
    public ValidationRecord bzj() { return null; }
    public void byk(global::DeployLX.Licensing.v5.ValidationRecord vr) { }
}

public partial interface IChangeNotifier
{
    void AddListChangedHandler(ListChangedHandler value);
    void RemoveListChangedHandler(ListChangedHandler value);
    void MakeReadOnly();
}

public partial interface ICollectionResolver
{
}

public partial interface IDoubleSource
{
}

public partial interface IFileHandler
{
}

public partial interface ILicenseInfo
{
    dynamic GetExpiryDate();
}

public partial interface ILicenseState
{
    void GetCounts(object p0, out int min, out int max, out int value);
    dynamic GetKeyFor(object p0);
    bool IsActivated();
}

public partial interface IModelFormat
{
}

public partial interface IOwnerAssignable
{
    void AssignOwner(global::HostInfo context, int _requestQuantity);
}

public partial interface IXRefSettable
{
    void SetXRefName(string name);
}

public partial class IgesEntity
{
    public virtual void WriteParameters(Dictionary<string, int> p1) { }
    internal virtual void ReadParameters(string parameters, List<IgesEntity> p2) { }
    internal virtual Entity BuildEntity(List<IgesEntity> list, Dictionary<string, Block> p1, bool isBlock) { return default(Entity); }
    public virtual void AddSubEntities(ref int count_) { }
    public virtual void WriteFields(Dictionary<string,int> indexes_) { }
    internal virtual void ReadFields(string line_,List<IgesEntity> bodyIntegerPointers_) { }
    internal virtual Entity CreateEntity(List<IgesEntity> wpath, Dictionary<string, Block> readStruct, bool modifier) { return default(Entity); }
    public virtual void AssignIds(ref int identStart) { }
    public virtual void WriteText(Dictionary<string, int> blockIds) { }
    internal virtual void ReadText(string text, List<IgesEntity> entities) { }
    internal virtual void ReadFromIges(string a, List<IgesEntity> b) { }
    internal virtual void ParseFields(string line, List<IgesEntity> entities) { }
    internal virtual Entity Build( List<IgesEntity> a, Dictionary<string, Block> b, bool c) { return default(Entity); }
    public virtual void AssignDirectoryPointers(ref int pDir) { }
    internal virtual void __nd14c62869dd840d956c0a53a( string parameters, List<IgesEntity> entities ) { }
    public virtual void WriteMatrix(Dictionary<string, int> blockIds) { }
    internal virtual void ReadMatrix(string parameters, List<IgesEntity> entities) { }
    internal virtual Entity BuildSurface(List<IgesEntity> entities, Dictionary<string, Block> blocks, bool flag) { return default(Entity); }
    public int eru;
    public string erv;
    public IgesEntity(int entityIndex, int p1, int p2, int p3, bool p4, bool p5, int parameterIndex) {  }
    public void AddParameter(bool p0, char p1) { }
    internal global::devDept.Geometry.Transformation bqh() {  return default(global::devDept.Geometry.Transformation); }
    public int esa;
    public void esg(bool p0) { }
    public int erp;
    public global::devDept.Geometry.AnalyticSurf aqd(global::System.Collections.Generic.List<global::IgesEntity> entities, global::devDept.Velsadex.Entities.ICurve[] curves) {  return default(global::devDept.Geometry.AnalyticSurf); }
    public global::devDept.Geometry.AnalyticSurf aoe(global::System.Collections.Generic.List<global::IgesEntity> entities, global::devDept.Velsadex.Entities.ICurve[] curves) {  return default(global::devDept.Geometry.AnalyticSurf); }
    public dynamic ern = global::Nothing.Value;
    public int TypeNumber;
    public dynamic TypeName = global::Nothing.Value;
    public void AppendField(int p0, char p1) { }
    public void AppendField(bool isClosed, char p1) { }
    public void AppendField(double p0, char p1) { }
    public void AppendField(string curveName, char p1) { }
    public static string[] SplitFields(string arrayOfStrings) {  return default(string[]); }
    public int TransformationPointer;
    public dynamic GetTransformation() {  return global::Nothing.Value; }
    public int ers;
    public int EntityType;
    public string Label;
    public int FormNumber;
    public void AssignIndex(ref int count_) { }
    public dynamic SubEntities = global::Nothing.Value;
    public void WriteParameter(int _geoSurfaceLocationIndex, char p1) { }
    public void WriteParameter(double _geoSurfaceRadius, char p1) { }
    public static string[] SplitParameters(string line_) {  return default(string[]); }
    public void ResolvePointer(int _geoSurfaceLocationIndex, global::System.Collections.Generic.List<global::IgesEntity> bodyIntegerPointers_) { }
    public dynamic Accuracy = global::Nothing.Value;
    public string EntityLabel;
    public void WriteValue(int p0, char p1) { }
    public void WriteValue(bool closedU, char p1) { }
    public void WriteValue(double p0, char p1) { }
    internal global::Placement bqh(out double scale) { scale = default(double);  return default(global::Placement); }
    public int entityType;
    public dynamic entityName = global::Nothing.Value;
    public void writStr(int surfaceIndex, char p1) { }
    public void AssignParameterPointer(ref int pDir) { }
    public void SetStatus(string p0) { }
    public dynamic childEntities = global::Nothing.Value;
    public void MarkAsReferenced(int surfaceIndex, global::System.Collections.Generic.List<global::IgesEntity> entities) { }
    public dynamic Children = global::Nothing.Value;
    public void AdvanceId(ref int newId) { }
    public int formNumber;
    public string DecodeString(string text) {  return default(string); }
    public dynamic SequenceNumber = global::Nothing.Value;
    public void ResolveReference(int id, global::System.Collections.Generic.List<global::IgesEntity> igesEntities) { }
    public void ParseParams(string p0, global::System.Collections.Generic.List<global::IgesEntity> igesEntities) { }
    public bool Visible { get; set; }
    public int ColorDefinition;
    public bool BlankStatus;
    public int Level;
    public global::devDept.Velsadex.Entities.Entity Convert(global::System.Collections.Generic.List<global::IgesEntity> igesEntities, object blocks, bool doSimplify) {  return default(global::devDept.Velsadex.Entities.Entity); }
    public int GetData() {  return default(int); }
    public bool Dependent;
    public IgesEntity() {  }
    internal virtual Entity __nd14c62869dd840d956c0a53a( List<IgesEntity> entities, Dictionary<string, Block> blocks, bool flag ) { return default(Entity); }
}

public partial class IndexedEntityBase
{
    public IndexedEntityBase() { }
    public IndexedEntityBase(object indexPair) {  }
    public static IndexedEntityBase oh;
    public object IndexPair;
}

public partial class LasHeader
{
}

public partial class LicenseContext
{
    public global::HostInfo eov() { return null; }
    public global::System.Drawing.Font epb() {  return default(global::System.Drawing.Font); }
    public global::System.Windows.Forms.Button CancelButton;
    public global::System.Windows.Forms.Button AcceptButton;
    public Font eox() { return SystemFonts.DefaultFont; }
}

public partial class LicenseManager
{
    public static void ekm(global::km check) { }
    public static void ekm(global::DeployLX.Licensing.v5.ValidationRequest request) { }
    public static global::HostInfo eks() {  return default(global::HostInfo); }
    public static void DesignerDefaultActivate() { }
    public static readonly object ekj = new object();
    /// <summary>No licence is granted: the stand-in refuses every activation (there is no licence server here).</summary>
    public static global::DeployLX.Licensing.v5.SecureLicense ActivateLicense(object instance, global::System.Type type, global::DeployLX.Licensing.v5.LicenseRequest request) { throw new global::System.ComponentModel.LicenseException(type, instance, "No licence is granted (licensing stand-in)."); }
    /// <summary>Nothing is activated, so nothing is deactivated.</summary>
    public static bool Deactivate(global::DeployLX.Licensing.v5.SecureLicense license, object p1, global::System.Type p2, object p3) { return false; }
}

public partial class ListChangedEventArgs : EventArgs
{
    public ListChangedEventArgs() { }
    public ListChangedEventArgs(string name, object sender, object action, object element) { }
}

public delegate void ListChangedHandler(object sender, ListChangedEventArgs e);

public partial class LogEntry
{
}

public partial class Logger
{
    public static dynamic GetInstance() {  return global::Nothing.Value; }
    public static dynamic Instance = global::Nothing.Value;
}

public partial struct MeasuredValue
{
    public double Amount;
    public int Steps;
}

public partial class Mesh2
{
}

public partial class MessageView : Control
{
    public string GetMessage() {  return default(string); }
    /// <summary>
    /// Dock is a plain field here that hides Control.Dock. Setting it only stores the value: unlike
    /// the Windows Forms property, it neither docks the control nor makes its parent lay out again.
    /// </summary>
    public global::System.Windows.Forms.DockStyle Dock;
    /// <summary>
    /// This hides Control.BringToFront with an empty body, so the control's z-order never changes.
    /// In Windows Forms the call moves the control to the front of its parent's controls.
    /// </summary>
    public void BringToFront() { }
    public void SetMessage(object p0) { }
    /// <summary>
    /// Handle hides Control.Handle and holds a placeholder value instead of a window handle.
    /// Reading it never creates the control's window, unlike Windows Forms, where reading Handle
    /// creates the window if it does not exist yet.
    /// </summary>
    public dynamic Handle = global::Nothing.Value;
}

public partial class Model
{
    public dynamic fnm = global::Nothing.Value;
    public dynamic Faces = global::Nothing.Value;
    public dynamic Nodes = global::Nothing.Value;
}

public partial class ModelFiles
{
}

public partial class ModelFormatBase
{
}

public partial class NativeMethods
{
    public static int atp(int p0) {  return default(int); }
    public static void SendMessage(object handle, uint p1, global::System.IntPtr zero, global::System.IntPtr p3) { }
}

public partial class Node2 : ComponentBase
{
    public int dsc;
    public int Index;
}

public delegate void OutcomeCallback(PanelResult result);

public enum PanelResult
{
    Failure,
    Success,
    Cancel,
    Retry,
    Incomplete,
    Closed,
}

public enum ParseState
{
    Unparsed,
    Parsed,
    Resolved,
    ParseValue,
    ResolveReferences,
    Done,
    Initial,
    Linking,
    Unsolved,
    Solved,
    da_sistemare,
    da_trovare,
    risolto,
    UNKNOWN,
    SOLVING,
    SOLVED,
    Unresolved,
    ListParsed,
    Resolving,
    None,
    Solving,
    ReadIndices,
    ResolveEntities,
    hnh,
    hni,
    hnj,
    Empty,
    Identified,
    hug,
    hui,
    huj,
    STEPTagNotElaborated,
    STEPTagSemiCompleted,
    STEPTagCompleted,
    idRetrieval,
    linkSet,
    solve,
}

public partial class Point10Field
{
}

public partial class Point10Writer
{
}

public partial class RangeCheck
{
    public static void dtg(global::System.Uri a, string p1) { }
    public static void dtg(global::DeployLX.Licensing.v5.SecureLicense license, object p1) { }
    public static void dtg(global::DeployLX.Licensing.v5.UpgradeResolver resolver, object p1) { }
    public static void dtg(string text, object p1) { }
    public static void NotNull(string prefix, string p1) { }
    public static void NotNull(global::System.Xml.XmlWriter writer, string p1) { }
    public static void NotNull(global::System.Xml.XmlReader reader, string p1) { }
    public static void dth(int value, int p1, object p2) { }
}

public partial class ReadOnlyCollectionException : Exception
{
    public ReadOnlyCollectionException() { }
    public ReadOnlyCollectionException(object p0, object[] p1) {  }
    public ReadOnlyCollectionException(string p0) {  }
}

public partial class ReportWriter
{
    public ReportWriter() { }
}

public partial class ResourceResolverBase
{
}

public partial class RgbNirWriter
{
}

public partial class RgbWriter
{
}

public partial class SettingsBase
{
}

public partial class SettingsData
{
    public int bfj;
    public bool bfg;
    public string bfk;
    public dynamic bfh = global::Nothing.Value;
    public dynamic bfi = global::Nothing.Value;
}

public partial class Solid2
{
}

public partial class StepCurveItem : StepEntity
{
    public StepCurveItem() { }
    public global::StepTranslator.StepEntity fde;
    public StepCurveItem(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    public dynamic curve = global::Nothing.Value;
    public global::StepTranslator.Trimmed_Curve Parent_Curve;
    public dynamic Transition = global::Nothing.Value;
}

public partial class StepEntity2 : StepEntity
{
    public StepEntity2() { }
    public StepEntity2(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
}

public partial class StepRecord
{
    public StepRecord() { }
    public int asl;
    public string ask;
    public global::System.Collections.Generic.List<global::StepRecord> Children = new global::System.Collections.Generic.List<global::StepRecord>();
    public string GetString(int p0) {  return default(string); }
    public void asr(string line) { }
    public int ass(int p0, int p1) {  return default(int); }
    public void GetIdList(int p0, ref global::System.Collections.Generic.List<int> entityIds) { }
    public void GetRealList(int p0, ref global::System.Collections.Generic.List<double> values) { }
    public double GetRealListItem(int p0, int p1) {  return default(double); }
    public StepRecord(string name) {  }
    public void ass(string line) { }
}

public partial class StepRepresentation : StepEntity
{
    public StepRepresentation() { }
    public StepRepresentation(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    internal global::System.Collections.Generic.List<global::AxisPlacementEntity> Items = new global::System.Collections.Generic.List<global::AxisPlacementEntity>();
    public int Id;
    public string Label;
    public global::StepTranslator.StepEntity ContextEntity;
    public global::System.Collections.Generic.List<global::StepTranslator.StepEntity> eqz = new global::System.Collections.Generic.List<global::StepTranslator.StepEntity>();
    public global::System.Collections.Generic.List<global::StepTranslator.StepSurfaceModel> SurfaceModels = new global::System.Collections.Generic.List<global::StepTranslator.StepSurfaceModel>();
    public global::System.Collections.Generic.List<global::StepTranslator.StepSolidWithVoids> SolidsWithVoids = new global::System.Collections.Generic.List<global::StepTranslator.StepSolidWithVoids>();
    internal global::System.Collections.Generic.List<global::AxisPlacementEntity> erj = new global::System.Collections.Generic.List<global::AxisPlacementEntity>();
    public global::System.Collections.Generic.List<global::StepTranslator.FaceBrep> FaceBreps = new global::System.Collections.Generic.List<global::StepTranslator.FaceBrep>();
    public global::StepTranslator.StepSurfaceModel erb;
}

public partial class StepShellModel : StepEntity
{
    public StepShellModel() { }
    public StepShellModel(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    public int Id;
    public string Label;
    public global::StepTranslator.StepEntity ContextEntity;
    internal global::System.Collections.Generic.List<global::StepShellBasedSurfaceModel> bes = new global::System.Collections.Generic.List<global::StepShellBasedSurfaceModel>();
}

public partial class StepTextParser
{
    public static void NextToken(ref string valStr, ref string strData) { }
    public static void FormatLoops(global::System.Collections.Generic.List<global::System.Collections.Generic.List<int>> lXIDY, ref string tmpdata) { }
    public static string LineEnd;
    public static void ReadToken(ref string cutStr, ref string tmpString) { }
    public static void cvk(ref string list, ref string token) { }
    public static void FormatList(global::System.Collections.Generic.List<int> tempKnotC, ref string tempSp) { }
    public static void FormatList(global::System.Collections.Generic.List<double> tempKnot, ref string tempSp) { }
    public static void FormatList(global::System.Collections.Generic.List<global::System.Collections.Generic.List<int>> pointsId, ref string lineelem) { }
    public static void cvk(ref string name) { }
    public static string cvk(string nums) {  return default(string); }
    public static void ReadStringArgument(ref string remaining, ref string text) { }
    public static void Split_1(ref string tmp1, ref string line) { }
    public static void toWrite(global::System.Collections.Generic.List<int> idPoints, ref string value_cs) { }
    public static bool cvi;
    public static string EntityEnd;
    public static void WriteList(global::System.Collections.Generic.List<global::System.Collections.Generic.List<int>> pointIds, ref string listText) { }
    public static void WriteList(global::System.Collections.Generic.List<int> uMultiplicityValues, ref string uMultiplicityText) { }
    public static void WriteList(global::System.Collections.Generic.List<double> uKnotValues, ref string uKnotText) { }
    public static string EntityTerminator;
    public static string ListSeparator;
    public static double Tolerance;
    public static void GetPar(ref string s, ref string s1) { }
    public static void SplitNext(ref string values2, ref string valOut) { }
}

public partial class StreamBase
{
    public virtual bool TryWriteHeader(BinaryBuffer buffer) { return default(bool); }
}

public partial interface XRefNamed
{
    string XRefName { get; }
}

public enum XmlSerializationContext
{
    Signing,
    Roaming,
}

public enum aau
{
    OnBoundary,
    AlmostOnBoundary,
    Outside,
    CollinearWithTriangle,
}

public partial class aax : ap
{
    public aax() { }
    public aax(object p0, object p1, string text, global::DeployLX.Licensing.v5.ValidationRecordCollection p3, bool p4) {  }
}

public partial class adn
{
}

public partial class adr
{
    public adr() { }
    public dynamic gel() {  return global::Nothing.Value; }
    public adr(global::zz p0, global::HostInfo a, bool b, object p3, global::System.EventHandler c) {  }
}

public partial class adu
{
}

public partial class at
{
    public at() { }
    public at(object onPanelClosed) {  }
}

public partial class db
{
    public virtual string GetLicenseName() { return default(string); }
    public virtual System.Collections.Generic.IList<string> GetStatusCodes() { return default(System.Collections.Generic.IList<string>); }
    public virtual string GetCurrentStatus() { return default(string); }
    public virtual string GetFeatureName() { return default(string); }
    protected internal virtual void Refresh() { }
    protected internal virtual DeployLX.Licensing.v5.ValidationResult ValidateCore(HostInfo a) { return default(DeployLX.Licensing.v5.ValidationResult); }
    protected virtual DeployLX.Licensing.v5.ValidationResult ValidateLicense(HostInfo a) { return default(DeployLX.Licensing.v5.ValidationResult); }
    protected virtual bool ReadXml(XmlReader a) { return default(bool); }
    protected virtual bool WriteXml(XmlWriter xmlWriter, XmlSerializationContext a) { return default(bool); }
    public object gxs() { return null; }
    public object gxs(string p0) { return null; }
    public string gxx() {  return default(string); }
    public dynamic gxy() {  return global::Nothing.Value; }
    public dynamic ph = global::Nothing.Value;
    public object gxs(object a, string p1, global::ChangeEventArgs b) {  return null; }
    public dynamic __n8746b5fd5dd4f05390586cb6() {  return global::Nothing.Value; }
    public bool gxu(global::System.Xml.XmlReader a) {  return default(bool); }
    public object gxs(object p0, long ticks) { return null; }
    public dynamic gxw() {  return global::Nothing.Value; }
    public dynamic xr = global::Nothing.Value;
    public object gxs(string p0, object p1, global::ConfigScope sharedOrUser) { return null; }
}

public partial class eg : IDisposable
{
    public void Dispose() { }
}

public partial class ep
{
}

public partial class hz : StepEntity
{
    public hz() { }
    public hz(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
}

public partial class km
{
    public km() { }
    public km(object p0, object p1, object p2) {  }
    public bool clh() {  return default(bool); }
}

public partial class nb
{
    public dynamic dav() {  return global::Nothing.Value; }
}

public partial class nz
{
    public nz() { }
    public bool Sense;
    public nz(int p0, int ptro, int p2, bool sense) {  }
    public dynamic Type = global::Nothing.Value;
    public dynamic EdgeListPointer = global::Nothing.Value;
    public dynamic EdgeIndex = global::Nothing.Value;
}

public partial class o
{
    public global::o Next;
    public global::o Previous;
}

public partial class sw : ap
{
    public sw() { }
    public sw(bool p0, object p1) {  }
}

public partial class tm
{
}

public partial interface vc
{
}

public partial class xf : ap
{
    public xf() { }
    internal xf(global::ShowFormRule p0) {  }
}

public partial class yy
{
    public static global::yy fcz() {  return default(global::yy); }
    public bool fct(global::yy excluded) {  return default(bool); }
    public bool fct(global::System.Xml.XmlReader reader) {  return default(bool); }
    public bool fct(global::System.Xml.XmlWriter writer) {  return default(bool); }
}

public partial class zp : StepEntity
{
    public zp() { }
    public zp(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
}

public partial class zz
{
    public zz() { }
    public zz(object validateAgainstServers) {  }
}

partial class ConicEntity
{
    public enum xo
    {
        Ellipse,
        Hyperbola,
        Parabola,
        Unknown,
    }
}

