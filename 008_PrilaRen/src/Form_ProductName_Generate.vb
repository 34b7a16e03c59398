' Declares part of a Windows Forms dialog: the controls it exposes as Friend WithEvents fields, a
' field for the product's extended info, a constructor and the disposal override. The constructor
' runs InitializeComponent first, and Dispose releases the components container before handing off
' to the base form.
Imports System.Diagnostics
Imports System.Windows.Forms
Imports PrilaRen.Form_Help


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_ProductName_Generate
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class bind to these controls' events through Handles
    ''' clauses, and Friend exposes the controls to other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label_OutletSize_EC As System.Windows.Forms.Label
    Friend WithEvents RadioButton_Inner_AC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Outer_AC As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_ExtCode As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_InnerRotor As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_RS485 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Define As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_PFC As System.Windows.Forms.CheckBox
    Friend WithEvents Button_ViewRuler As System.Windows.Forms.Button
    Friend WithEvents CheckBox_RelayOut As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Fire As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_FF As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Fault As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' 记录产品的描述
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_ProductInfo As Class_MZProduct.ProductExtendInfo

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose call, not during finalization,
            ' and only if it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes sure the base form still cleans up even if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
