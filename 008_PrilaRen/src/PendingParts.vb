' Compile placeholders for parts that other issues bring in (see README, "008_PrilaRen"):
' the PDF library behind Class_SPecPDF (PDFsharp stand-in), the Excel interop types of
' Class_Function.ReadExcel (NPOI stand-in) and the product editor's lost layout. They only
' declare what the code names; every call says that the part is not there yet.

Namespace PDFLIB
    Public Enum CharSet
        Latin1 = 1
        Chinese = 2
    End Enum
    Public Enum TextBox
        ShrinkToFit = 1
    End Enum
    Public Enum TextAlign
        Left = 0
        Right = 2
    End Enum
    Public Enum ImageAlign
        Mode_Align_Left = 0
        Mode_Align_Center = 1
    End Enum
    Public Enum ImageScale
        Mode_Scale_ShrinkOnly = 1
    End Enum
    Public Enum Origin
        TopLeft = 1
    End Enum

    Public Class PDFLibrary
        Public Sub New()
            Throw New NotSupportedException("PDF output is not available yet: the PDF library stand-in is still to come.")
        End Sub
        Public Function NewDocument(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function NewPage(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function SelectPage(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function PageCount(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function PageWidth(ParamArray a() As Object) As Double
            Return 0
        End Function
        Public Function PageHeight(ParamArray a() As Object) As Double
            Return 0
        End Function
        Public Function SetPageSize(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function SetOrigin(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function SetInformation(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function AddSubsettedFont(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function SetTextSize(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function SetTextColor(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function SetFillColor(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function SetTextAlign(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function FitTextBox(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function GetTextWidth(ParamArray a() As Object) As Double
            Return 0
        End Function
        Public Function GetTextHeight(ParamArray a() As Object) As Double
            Return 0
        End Function
        Public Function DrawBox(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function DrawLine(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function AddImageFromFile(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function ImageWidth(ParamArray a() As Object) As Double
            Return 0
        End Function
        Public Function ImageHeight(ParamArray a() As Object) As Double
            Return 0
        End Function
        Public Function FitImage(ParamArray a() As Object) As Integer
            Return 0
        End Function
        Public Function SaveToFile(ParamArray a() As Object) As Integer
            Return 0
        End Function
    End Class
End Namespace

Namespace Global.Microsoft.Office.Interop.Excel
    ' Excel runs through COM (CreateObject) only; these interfaces type its objects.
    Public Interface Application
        ReadOnly Property Workbooks As Object
        Property Visible As Boolean
        Sub Quit()
    End Interface
    Public Interface Workbook
        ReadOnly Property Worksheets As Object
        Sub Close(Optional ByVal SaveChanges As Object = Nothing)
    End Interface
    Public Interface Worksheet
        ReadOnly Property UsedRange As Object
        ReadOnly Property Cells As Object
        Function Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
    End Interface
    Public Interface Range
    End Interface
End Namespace

Partial Class Dialog_ProductEdit
    Private Sub InitializeComponent()
        Throw New NotSupportedException("The product editor's layout is not rebuilt yet.")
    End Sub
End Class

' Admin screens not rebuilt yet (the admin issue).
Public Class Form_ViewMemo
    Inherits Form
    Public Sub New(ByVal ProductName As String)
        Throw New NotSupportedException("The memo viewer is not rebuilt yet.")
    End Sub
End Class

Public Class Form_ViewGraph
    Inherits Form
    Public m_GraphFile As String
    Public m_GraphDesc As String
    Public Sub New()
        Throw New NotSupportedException("The graph viewer is not rebuilt yet.")
    End Sub
End Class

Public Class Dialog_TypeSet
    Inherits Form
    Public m_TypeName As String
    Public Sub New()
        Throw New NotSupportedException("The spec type dialog is not rebuilt yet.")
    End Sub
End Class
