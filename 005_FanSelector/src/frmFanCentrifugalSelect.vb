Imports Drabetec.Cheetah2.ObnoNia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFanCentrifugalSelect
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares the form's controls as WithEvents fields, which lets event handlers in the partial
    ''' class attach with Handles clauses; assigning a new object to such a field moves those
    ''' handlers to it. Inputs are mostly DevExpress CalcEdit numeric editors for sound distance,
    ''' outlet dimensions and plenum dimensions, placed in GroupControls with plain Label controls
    ''' beside them. Results are laid out through TreeList columns, and a ContextMenuStrip adds a
    ''' menu item for the grid. Two private fields, MinStyle and Category, keep state for the
    ''' selection algorithm.
    ''' </summary>
    Friend WithEvents txtSoundDistance As DevExpress.XtraEditors.CalcEdit
    ''' <summary>
    ''' These are TreeListColumn objects, so they define columns of a DevExpress TreeList rather
    ''' than holding values themselves.
    ''' </summary>
    Friend WithEvents colSFP As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colWOV_Usage As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents grpOutletSize As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpPlenumSize As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblOutletX As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtOutletWidth As DevExpress.XtraEditors.CalcEdit
    ''' <summary>
    ''' Referenced by this exact spelling. Renaming it means updating every use in the form
    ''' together.
    ''' </summary>
    Friend WithEvents lblOutetLenghWidthNote As System.Windows.Forms.Label
    Friend WithEvents txtOutletLength As DevExpress.XtraEditors.CalcEdit
    ''' <summary>
    ''' Round and rectangular outlets are separate CheckEdit controls, so each keeps its own checked
    ''' state.
    ''' </summary>
    Friend WithEvents chkOutletRectangular As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkOutletRound As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblOutletMM As System.Windows.Forms.Label
    Friend WithEvents txtOutletDiameter As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblPlenumMM3 As System.Windows.Forms.Label
    Friend WithEvents lblPlenumMM2 As System.Windows.Forms.Label
    Friend WithEvents lblPlenumMM1 As System.Windows.Forms.Label
    Friend WithEvents lblPlenumL As System.Windows.Forms.Label
    Friend WithEvents lblPlenumH As System.Windows.Forms.Label
    Friend WithEvents lblPlenumW As System.Windows.Forms.Label
    ''' <summary>
    ''' Plenum length, height and width each get their own CalcEdit, matched by the L, H and W
    ''' labels.
    ''' </summary>
    Friend WithEvents txtPlenumLength As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents txtPlenumHeight As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents txtPlenumWidth As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblOutletMM2 As System.Windows.Forms.Label
    Friend WithEvents picPlenum As System.Windows.Forms.PictureBox
    Friend WithEvents lblOutsideOperatingRange As DevExpress.XtraEditors.LabelControl
    Friend WithEvents colHz As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colPoles As DevExpress.XtraTreeList.Columns.TreeListColumn
    ''' <summary>
    ''' A DevExpress CheckButton stays pressed or released, so it holds an on/off state rather than
    ''' firing a one-off click.
    ''' </summary>
    Friend WithEvents btnTriFrame As DevExpress.XtraEditors.CheckButton
    Friend WithEvents colErP As DevExpress.XtraTreeList.Columns.TreeListColumn
    ''' <summary>
    ''' The strip holds the ErP debug menu item declared below it.
    ''' </summary>
    Friend WithEvents ContextMenuStripGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowErPDebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem


    'Attribute used by the selection algorithm
    '-----------------------------------------
    Private MinStyle As String


    ''' <summary>
    ''' An Integer field starts at 0, so 0 also means "not yet set" unless code assigns a category
    ''' before it is read.
    ''' </summary>
    Private Category As Integer

    'Plenum Size


End Class
