' Fills a printed fan drawing report just before it prints, by looking up a drawing image and a
' list of dimension key/value pairs from database tables. DrawingCriteria turns the fan's type,
' motor position, bearing load, arrangement and handing into the string codes and support angle
' that both lookups take. PopulateDimensions runs the drawing lookup first, then the dimensions
' lookup, and rebuilds the two-row dimensions table with one column per returned pair through
' AddDimsColumn. DrawingCriteria is Friend Shared, so it can be called without a report instance.
Imports System.Drawing.Printing
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Public Class rptDrawing

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Passes the fan to the base constructor before the designer components are built;
    ''' PopulateDimensions later reads the fan through myFan.
    ''' </summary>
    Public Sub New(ByVal Fan As RALVOTROFan)
        MyBase.New(Fan)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs each time the report prints, so the image and the dimensions table are rebuilt from the
    ''' fan's current data on every render.
    ''' </summary>
    Private Sub rptDrawing_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        PopulateDimensions()
    End Sub

    Private Sub PopulateDimensions()
        ' "-" is the code for any criterion that DrawingCriteria leaves unset, and -1 is the
        ' support id when no handing applies.
        Dim FanPosition As String = "-"
        Dim Load As String = "-"
        Dim Arrangement As String = "-"
        Dim Handing As String = "-"
        Dim Category As String = "-"

        Dim SupportId As Integer = -1

        ' The criteria arrive by reference, so the defaults above survive wherever DrawingCriteria
        ' has no case that matches.
        DrawingCriteria(myFan, FanPosition, Load, Arrangement, Handing, Category, SupportId)

        Using DrawingAdapter As New dbRALVOTROTableAdapters.tDrawingTableAdapter
            Using DrawingData As New dbRALVOTRO.tDrawingDataTable
                DrawingAdapter.FillByCriteria(DrawingData, myFan.FanGroupId, Category, myFan.Diameter, Handing, FanPosition, Arrangement)
                ' Only the first matching drawing row is used; if no row matches, or its file is
                ' not in the Drawings folder under the application base directory, the image URL
                ' is left as it was.
                If DrawingData.Rows.Count > 0 Then
                    If System.IO.File.Exists(String.Format(System.AppDomain.CurrentDomain.BaseDirectory & "Drawings\{0}", DrawingData(0).fDrawing)) Then
                        imgDrawing.ImageUrl = String.Format(System.AppDomain.CurrentDomain.BaseDirectory & "/Drawings/{0}", DrawingData(0).fDrawing)
                    End If
                End If
            End Using
        End Using

        ' Propeller fans carry their category in the arrangement code, so group "RCD-B" queries
        ' dimensions with category "BELT" in place of the "-" that DrawingCriteria set.
        If myFan.FanType = Constants.FanType.Propeller Then Category = Arrangement

        Using DimensionsAdapter As New dbRALVOTROTableAdapters.tDimensionsTableAdapter
            Using DimensionsData As New dbRALVOTRO.tDimensionsDataTable
                DimensionsAdapter.FillByCriteria(DimensionsData, Category, myFan.Diameter, myFan.Motors.ActiveMotor.FrameSize, FanPosition, Load, myFan.FanDimensionId, SupportId, Arrangement)
                tblDims.BeginInit()
                ' Each row starts with one placeholder cell from the designer. All cells, including
                ' any added by an earlier run, are removed so only looked-up dimensions are shown.
                ' This assumes both rows exist.
                tblDims.Rows(0).Cells.Clear()
                tblDims.Rows(1).Cells.Clear()
                tblDims.WidthF = 2697
                For index = 0 To DimensionsData.Count - 1
                    ' Gives one column per dimension row, in the order the adapter returns them,
                    ' with every "$" removed from the key, so "$A" is shown as "A".
                    AddDimsColumn(DimensionsData(index).fKey.Replace("$", ""), DimensionsData(index).fValue)
                Next
                tblDims.EndInit()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The criteria of the fan's drawing (tDrawing) and dimensions (tDimensions) lookups; the
    ''' technical screen's drawing tab takes the same.
    ''' </summary>
    Friend Shared Sub DrawingCriteria(ByVal myFan As RALVOTROFan, ByRef FanPosition As String, ByRef Load As String, ByRef Arrangement As String, ByRef Handing As String, ByRef Category As String, ByRef SupportId As Integer)
        Dim Info As RALVOTROSelectionInformation = myFan.SelectionInformation
        ' Fan types outside the four listed keep the criteria passed in, apart from the group
        ' overrides after this Select.
        Select Case myFan.FanType
            Case Constants.FanType.Centrifugal, Constants.FanType.Axial, Constants.FanType.CentriaxFan
                ' Positions other than these three leave FanPosition at the caller's value.
                Select Case Info.Position
                    Case Constants.MotorPosition.BottomLeft : FanPosition = "-"
                    Case Constants.MotorPosition.LeftExtension : FanPosition = "W"
                    Case Constants.MotorPosition.RightExtension : FanPosition = "Z"
                End Select
                ' Load is coded only for direct drive; any other drive type keeps the caller's
                ' value, which is "-" when called from PopulateDimensions.
                If myFan.SelectionInformation.DriveType = Constants.DriveType.Direct Then
                    Select Case Info.Bearing
                        Case Constants.BearingLoad.Light : Load = "L"
                        Case Constants.BearingLoad.Medium : Load = "M"
                        Case Constants.BearingLoad.Heavy : Load = "H"
                        Case Constants.BearingLoad.NA : Load = "X"
                    End Select
                End If
                Select Case Info.Arrangement
                    Case Constants.FanArrangement.Bare : Arrangement = "BARE"
                    Case Constants.FanArrangement.Set : Arrangement = "SET"
                End Select
                ' SupportId holds only the angle, so CW90 and CCW90 both give 90; the direction is
                ' kept in Handing alone.
                Select Case Info.Handing
                    Case Constants.FanHanding.CounterClockwise90 : Handing = "CCW90" : SupportId = 90
                    Case Constants.FanHanding.CounterClockwise180 : Handing = "CCW180" : SupportId = 180
                    Case Constants.FanHanding.CounterClockwise270 : Handing = "CCW270" : SupportId = 270
                    Case Constants.FanHanding.CounterClockwise360 : Handing = "CCW360" : SupportId = 360
                    Case Constants.FanHanding.Clockwise90 : Handing = "CW90" : SupportId = 90
                    Case Constants.FanHanding.Clockwise180 : Handing = "CW180" : SupportId = 180
                    Case Constants.FanHanding.Clockwise270 : Handing = "CW270" : SupportId = 270
                    Case Constants.FanHanding.Clockwise360 : Handing = "CW360" : SupportId = 360
                End Select
                Category = myFan.FanStyle
            Case Constants.FanType.Propeller
                Category = "-"
                Handing = "-"
                FanPosition = "-"
                SupportId = -1
                ' Any group id not listed here falls to "LONG".
                Select Case myFan.FanGroupId
                    Case "RCD-B" : Arrangement = "BELT"
                    Case "RCD-D" : Arrangement = "DIRECT"
                    Case "RDA" : Arrangement = "ROOF"
                    Case "APN" : Arrangement = "PLATE"
                    Case Else : Arrangement = "LONG"
                End Select
        End Select
        ' This runs after the type switch, so these two groups always get DIRECT and NONE,
        ' whatever their fan type set.
        If myFan.FanGroupId = "BPHM" Or myFan.FanGroupId = "BPHV" Then
            Arrangement = "DIRECT"
            Handing = "NONE"
        End If
        If myFan.FanGroupId = "CBP" Then
            Arrangement = "SET" 'This should be permanently hidden... do not think it is actually possible to get this...
        End If
    End Sub

    ''' <summary>
    ''' Adds one column: the key cell goes in row 0 with side borders only, and the value cell goes
    ''' in row 1 with a top border as well, so a line separates each key from its value. A Nothing
    ''' key or value leaves its cell text empty.
    ''' </summary>
    Private Sub AddDimsColumn(ByVal key As String, ByVal value As String)
        Dim Cell As New XRTableCell
        If (Not key Is Nothing) Then Cell.Text = key
        Cell.Borders = BorderSide.Left + BorderSide.Right
        tblDims.Rows(0).Cells.Add(Cell)

        Cell = New XRTableCell
        If (Not value Is Nothing) Then Cell.Text = value
        Cell.Borders = BorderSide.Left + BorderSide.Top + BorderSide.Right
        tblDims.Rows(1).Cells.Add(Cell)
    End Sub

End Class
