''' <summary>
''' An image button: NormalImage, HoverImage while the mouse is over it and DownImage while pressed.
''' Text is drawn in TextColor over the image area at TextAlignment inside TextPadding. With a
''' TextLeftIndent the image area is that wide and Description is written to its right; AutoHeight
''' then makes the button tall enough for the description, never lower than MinimumHeight.
''' </summary>
Public Class HoverButton
    Inherits Control

    Private _NormalImage, _HoverImage, _DownImage As Image
    Private _SizeMode As PictureBoxSizeMode = PictureBoxSizeMode.Normal
    Private _TextAlignment As ContentAlignment = ContentAlignment.MiddleCenter
    Private _TextPadding As Padding
    Private _TextColor As Color = Color.Black
    Private _TextLeftIndent As Integer
    Private _Description As String = ""
    Private _AutoHeight As Boolean
    Private _MinimumHeight As Integer
    Private hovering, pressed As Boolean

    Public Sub New()
        ' UserPaint with AllPaintingInWmPaint and OptimizedDoubleBuffer lets OnPaint draw
        ' everything into one buffer without flicker. ResizeRedraw repaints on every size change,
        ' because ImageArea and DescriptionArea follow Width and Height.
        ' SupportsTransparentBackColor must be on before BackColor is set to Transparent, or
        ' WinForms rejects that colour.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
        Cursor = Cursors.Hand
    End Sub

    Public Property NormalImage() As Image
        Get
            Return _NormalImage
        End Get
        Set(ByVal value As Image)
            _NormalImage = value
            ' Only the normal image feeds the AutoHeight calculation, so this setter refits the
            ' height while the hover and down setters just repaint.
            FitHeight()
        End Set
    End Property

    Public Property HoverImage() As Image
        Get
            Return _HoverImage
        End Get
        Set(ByVal value As Image)
            _HoverImage = value
            Invalidate()
        End Set
    End Property

    Public Property DownImage() As Image
        Get
            Return _DownImage
        End Get
        Set(ByVal value As Image)
            _DownImage = value
            Invalidate()
        End Set
    End Property

    Public Property SizeMode() As PictureBoxSizeMode
        Get
            Return _SizeMode
        End Get
        Set(ByVal value As PictureBoxSizeMode)
            _SizeMode = value
            Invalidate()
        End Set
    End Property

    Public Property TextAlignment() As ContentAlignment
        Get
            Return _TextAlignment
        End Get
        Set(ByVal value As ContentAlignment)
            _TextAlignment = value
            Invalidate()
        End Set
    End Property

    Public Property TextPadding() As Padding
        Get
            Return _TextPadding
        End Get
        Set(ByVal value As Padding)
            _TextPadding = value
            Invalidate()
        End Set
    End Property

    Public Property TextColor() As Color
        Get
            Return _TextColor
        End Get
        Set(ByVal value As Color)
            _TextColor = value
            Invalidate()
        End Set
    End Property

    Public Property TextLeftIndent() As Integer
        Get
            Return _TextLeftIndent
        End Get
        Set(ByVal value As Integer)
            _TextLeftIndent = value
            FitHeight()
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            ' Storing "" for Nothing lets FitHeight and OnPaint compare with "" and measure the
            ' text without null checks.
            _Description = If(value, "")
            FitHeight()
        End Set
    End Property

    Public Property AutoHeight() As Boolean
        Get
            Return _AutoHeight
        End Get
        Set(ByVal value As Boolean)
            _AutoHeight = value
            FitHeight()
        End Set
    End Property

    Public Property MinimumHeight() As Integer
        Get
            Return _MinimumHeight
        End Get
        Set(ByVal value As Integer)
            _MinimumHeight = value
            FitHeight()
        End Set
    End Property

    Private ReadOnly Property ImageArea() As Rectangle
        Get
            ' A positive indent that is wider than the control is clamped, so indent 150 on a
            ' 100-wide button gives a 100-wide image area; zero or a negative indent uses the full
            ' width.
            Return New Rectangle(0, 0, If(_TextLeftIndent > 0, Math.Min(_TextLeftIndent, Width), Width), Height)
        End Get
    End Property

    Private ReadOnly Property DescriptionArea() As Rectangle
        Get
            ' With Width 300 and indent 120 this gives x 120, width 180; it shrinks to zero width
            ' rather than going negative when the indent exceeds the width.
            Return New Rectangle(_TextLeftIndent, 0, Math.Max(0, Width - _TextLeftIndent), Height)
        End Get
    End Property

    ''' <summary>With AutoHeight, makes the button as tall as its image or its wrapped description.</summary>
    Private Sub FitHeight()
        If _AutoHeight Then
            ' The height is the largest of MinimumHeight, the normal image's height and the
            ' wrapped description plus 4 px. For example, minimum 40, image 32 and text measuring
            ' 45 give 49.
            Dim h As Integer = _MinimumHeight
            If _NormalImage IsNot Nothing Then h = Math.Max(h, _NormalImage.Height)
            If _Description <> "" And _TextLeftIndent > 0 Then
                ' The width is held at least 1 so WordBreak has a column to wrap in; the unbounded
                ' height lets every line count.
                Dim textSize As Size = TextRenderer.MeasureText(_Description, Font, New Size(Math.Max(1, DescriptionArea.Width), Integer.MaxValue), TextFormatFlags.WordBreak)
                h = Math.Max(h, textSize.Height + 4)
            End If
            ' Setting Height raises OnResize, which calls FitHeight again. The width is unchanged,
            ' so that pass computes the same height and the chain stops.
            Height = h
        End If
        Invalidate()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ' A new width rewraps the description, so the height must follow. Without an indent the
        ' height depends only on the image and the minimum, which a resize does not change.
        If _AutoHeight AndAlso _TextLeftIndent > 0 Then FitHeight()
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        hovering = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        hovering = False
        ' Clearing pressed here stops the button staying drawn down when the mouse is dragged off
        ' it and released elsewhere.
        pressed = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' Only the left button shows the down image, but every button still repaints and passes
        ' the event on.
        If e.Button = MouseButtons.Left Then pressed = True
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        pressed = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Pressed wins over hovering, and a state without its own image falls back. Pressed with
        ' no DownImage while hovering shows HoverImage; with neither, NormalImage.
        Dim img As Image = _NormalImage
        If pressed AndAlso _DownImage IsNot Nothing Then
            img = _DownImage
        ElseIf hovering AndAlso _HoverImage IsNot Nothing Then
            img = _HoverImage
        End If

        Dim area As Rectangle = ImageArea
        If img IsNot Nothing Then
            e.Graphics.DrawImage(img, ImageBounds(img.Size, area))
        Else
            ' Without images the button is drawn as a plain raised box, pressed while held down.
            ControlPaint.DrawButton(e.Graphics, area, If(pressed, ButtonState.Pushed, ButtonState.Normal))
        End If

        ' The text box is the image area shrunk by the padding, clamped at zero. A 100×40 area
        ' with padding 10 on all sides gives (10,10,80,20).
        Dim textBox As New Rectangle(area.X + _TextPadding.Left, area.Y + _TextPadding.Top, _
                                     Math.Max(0, area.Width - _TextPadding.Horizontal), Math.Max(0, area.Height - _TextPadding.Vertical))
        ' Over the plain drawn box the text uses ForeColor; TextColor applies only on top of an
        ' image.
        TextRenderer.DrawText(e.Graphics, Text, Font, textBox, If(img Is Nothing, ForeColor, _TextColor), AlignmentFlags(_TextAlignment) Or TextFormatFlags.WordBreak)

        If _Description <> "" And _TextLeftIndent > 0 Then
            TextRenderer.DrawText(e.Graphics, _Description, Font, DescriptionArea, ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End If
    End Sub

    ''' <summary>
    ''' Normal and AutoSize reach Case Else: natural size at the top-left, clipped by the area.
    ''' CenterImage gives negative offsets for an image larger than the area, so the overflow is
    ''' clipped evenly on both sides.
    ''' </summary>
    Private Function ImageBounds(ByVal image As Size, ByVal area As Rectangle) As Rectangle
        Select Case _SizeMode
            Case PictureBoxSizeMode.StretchImage
                Return area
            Case PictureBoxSizeMode.CenterImage
                Return New Rectangle(area.X + (area.Width - image.Width) \ 2, area.Y + (area.Height - image.Height) \ 2, image.Width, image.Height)
            Case PictureBoxSizeMode.Zoom
                ' Zoom keeps the aspect ratio by using the smaller ratio. An area of 100×40 and an
                ' image of 50×50 give k 0.8, a 40×40 image at x 30, y 0.
                Dim k As Double = Math.Min(area.Width / image.Width, area.Height / image.Height)
                Dim w As Integer = CInt(image.Width * k), h As Integer = CInt(image.Height * k)
                Return New Rectangle(area.X + (area.Width - w) \ 2, area.Y + (area.Height - h) \ 2, w, h)
            Case Else
                Return New Rectangle(area.Location, image)
        End Select
    End Function

    ''' <summary>
    ''' The row of the alignment chooses the vertical flag and the column chooses the horizontal
    ''' one. Left adds nothing because TextFormatFlags.Left is zero, so MiddleRight becomes
    ''' VerticalCenter Or Right.
    ''' </summary>
    Private Shared Function AlignmentFlags(ByVal alignment As ContentAlignment) As TextFormatFlags
        Dim flags As TextFormatFlags
        Select Case alignment
            Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                flags = TextFormatFlags.Top
            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                flags = TextFormatFlags.Bottom
            Case Else
                flags = TextFormatFlags.VerticalCenter
        End Select
        Select Case alignment
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                flags = flags Or TextFormatFlags.HorizontalCenter
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                flags = flags Or TextFormatFlags.Right
        End Select
        Return flags
    End Function
End Class
