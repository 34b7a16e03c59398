' Holds the centrifugal fan selection form's working state: a selection information object, a list
' of results, a list of fan groups and a construction mode. Also declares the LangText entries for
' the no-result message, the input prompts and the option and group captions. The constructor
' builds the designer controls, and Dispose releases designer components before the base form is
' disposed.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports MRG.Controls.UI
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.Data
Imports Drabetec.Cheetah2.ObnoNia
Imports Drabetec.Cheetah2.Tools

Partial Public Class frmFanCentrifugalSelect
    Inherits System.Windows.Forms.Form

#Region "Variables"


    Private SelectionInformation As New Drabetec.Cheetah2.ObnoNia.RALVOTROSelectionInformation
    Private ResultInformation As New List(Of Drabetec.Cheetah2.SelectionInformation.ResultInformation)
    Private FanGroups As New ArrayList
    ''' <summary>
    ''' Holds the construction mode as text, starting at "SingleFrame".
    ''' </summary>
    Private Construction As String = "SingleFrame"

#End Region

#Region "Lang Texts"

    ''' <summary>
    ''' Each LangText is built from a key equal to its field name plus a default English text.
    ''' </summary>
    Public NoResultsFound As New LangText("NoResultsFound", "Unable to find a solution to your requested criteria.")

    ''' <summary>
    ''' These prompts name the duty, temperature, altitude, service factor, plenum size and outlet
    ''' size inputs.
    ''' </summary>
    Public lblPleaseCheckDuty As New LangText("lblPleaseCheckDuty", "Please check your duty.")
    Public lblPleaseCheckTemperature As New LangText("lblPleaseCheckTemperature", "Please check your operating temperature.")
    Public lblPleaseCheckAltitude As New LangText("lblPleaseCheckAltitude", "Please check your operating altitude.")
    Public lblPleaseCheckServiceFactor As New LangText("lblPleaseCheckServiceFactor", "Please check your service factor.")
    Public lblPleaseCheckPlenumSize As New LangText("lblPleaseCheckPlenumSize", "Please supply Plenum Size values")
    Public lblPleaseCheckOutletSize As New LangText("lblPleaseCheckOutletSize", "Please supply Outlet Size values")

    Public radDischarge As New LangText("radDischarge", "Discharge")
    Public radSuction As New LangText("radSuction", "Suction")
    Public radDucted As New LangText("radDucted", "Ducted")
    Public radFree As New LangText("radFree", "Free")

    Public grpOutlet As New LangText("grpOutlet", "Outlet")
    Public grpBasis As New LangText("grpBasis", "Basis")

#End Region

    ''' <summary>
    ''' InitializeComponent runs first so the controls exist before any later use.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are disposed only when disposing is True, and only if the designer
            ' created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
