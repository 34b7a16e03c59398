' Declares the controls and state fields of a form for editing a product's wiring images, impeller
' diameter, K factor, application type and product ID, as one part of a partial class; the Imports
' lets members of Class_MZProduct be named without qualification.
Imports PrilaRen.Class_MZProduct

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dialog_ProductEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls' events, and Friend
    ''' exposes the controls to other code in the same assembly.
    ''' </summary>
    Friend WithEvents CheckBox_WiringCH As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_WiringEN As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents PictureBox_WiringEN As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_WiringIDEN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ImpellerDiameter As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label_ImpellerDiameter As System.Windows.Forms.Label
    Friend WithEvents Label_ProductID As System.Windows.Forms.Label
    Friend WithEvents Label_ProductIDNo As System.Windows.Forms.Label
    Friend WithEvents ComboBox_AppType As System.Windows.Forms.ComboBox
    Friend WithEvents Label_AppType As System.Windows.Forms.Label
    Friend WithEvents TextBox_KFactor As System.Windows.Forms.TextBox
    Friend WithEvents Label_KFactor As System.Windows.Forms.Label

    ''' <summary>
    ''' Private, so only this class reads or sets it, unlike the public fields below.
    ''' </summary>
    Private m_Action As String
    Public m_OldProductInfo As ProductExtendInfo
    Public m_NewProductInfo As ProductExtendInfo
    ''' <summary>
    ''' Declared with no bounds, so it stays Nothing until assigned or ReDim'd, and callers must
    ''' check before indexing.
    ''' </summary>
    Public m_TestInfoData() As TestInfoData
End Class
