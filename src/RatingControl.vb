''' <summary>
''' A row of five stars for FeedbackForm. Clicking a star sets CurrentRating (1 to 5) and raises
''' CurrentRatingChanged; the stars under the mouse are shown in the hover colours.
''' </summary>
Public Class RatingControl
    Inherits Control
    Implements System.ComponentModel.ISupportInitialize

    Public Enum eLabelType
        Text
        TextItems
    End Enum

    Public Enum eShape
        Star
    End Enum

    Public Enum eShapeNumberShow
        None
    End Enum

    Public Event CurrentRatingChanged As EventHandler

    ' Set by the designer. The label and number options are kept but not drawn: the control only
    ' has room for the stars.
    Public Property LabelAlignment As ContentAlignment
    Public Property LabelText As String
    Public Property LabelTextItems As String()
    Public Property LabelTypeHover As eLabelType
    Public Property LabelTypeText As eLabelType
    Public Property Shape As eShape
    Public Property ShapeNumberShow As eShapeNumberShow
    ''' <summary>Inner radius of a star's points; 0 means 45% of RadiusOuter.</summary>
    Public Property RadiusInner As Single
    Public Property RadiusOuter As Single = 8
    Public Property ShapeBorderFilledColor As Color = Color.Goldenrod
    Public Property ShapeBorderHoverColor As Color = Color.Goldenrod
    Public Property ShapeColorFill As Color = Color.Gold
    Public Property ShapeColorHover As Color = Color.Khaki

    Private Const StarCount As Integer = 5
    ''' <summary>
    ''' rating is the committed value, and hover is the star under the mouse or 0 when none. OnPaint
    ''' shows hover in preference to rating.
    ''' </summary>
    Private rating As Integer
    Private hover As Integer

    Public Sub New()
        ' ResizeRedraw is needed because each star's vertical centre is half the control's Height.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    ''' <summary>Number of filled stars, 0 = not rated yet.</summary>
    Public Property CurrentRating As Integer
        Get
            Return rating
        End Get
        Set(ByVal value As Integer)
            ' Assigning the current value again returns early, so neither a repaint nor
            ' CurrentRatingChanged happens.
            If value = rating Then Return
            rating = value
            Invalidate()
            RaiseEvent CurrentRatingChanged(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Both methods are empty, so designer property sets between BeginInit and EndInit take effect
    ''' at once.
    ''' </summary>
    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

    Private ReadOnly Property CellWidth As Single
        Get
            ' Each star gets a cell of twice the outer radius plus 2 px of spacing, e.g. 8 * 2 + 2
            ' = 18.
            Return RadiusOuter * 2 + 2
        End Get
    End Property

    ''' <summary>The star (1 to 5) at x, or 0 when x is past the last star.</summary>
    Private Function StarAt(ByVal x As Integer) As Integer
        ' With the default RadiusOuter of 8, CellWidth is 18, so x = 40 gives Floor(2.22) + 1 = 3,
        ' the third star; x = 95 gives 6, which is past StarCount and returns 0. A negative x also
        ' returns 0.
        Dim i As Integer = CInt(Math.Floor(x / CellWidth)) + 1
        Return If(x >= 0 AndAlso i <= StarCount, i, 0)
    End Function

    Private Function StarPoints(ByVal star As Integer) As PointF()
        ' A star's centre sits in the middle of its cell, e.g. star 1 at x = 9 and star 2 at x =
        ' 27 when CellWidth is 18.
        Dim cx As Single = (star - 0.5F) * CellWidth
        Dim cy As Single = Height / 2.0F
        ' The default inner radius is 8 * 0.45 = 3.6 when RadiusOuter is 8.
        Dim inner As Single = If(RadiusInner > 0, RadiusInner, RadiusOuter * 0.45F)
        Dim pts(9) As PointF
        ' Ten vertices alternate between the outer tips (even k) and inner notches, 36 degrees
        ' apart, starting straight up at -90 degrees.
        For k As Integer = 0 To 9
            Dim r As Single = If(k Mod 2 = 0, RadiusOuter, inner)
            Dim a As Double = -Math.PI / 2 + k * Math.PI / 5
            pts(k) = New PointF(cx + r * CSng(Math.Cos(a)), cy + r * CSng(Math.Sin(a)))
        Next
        Return pts
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Dim shown As Integer = If(hover > 0, hover, rating)
        For i As Integer = 1 To StarCount
            Dim pts As PointF() = StarPoints(i)
            If i <= shown Then
                Using b As New SolidBrush(If(hover > 0, ShapeColorHover, ShapeColorFill))
                    e.Graphics.FillPolygon(b, pts)
                End Using
            End If
            ' Stars beyond the shown count get a gray outline. Filled stars use the hover border
            ' while previewing and the filled border otherwise.
            Using p As New Pen(If(i > shown, Color.Gray, If(hover > 0, ShapeBorderHoverColor, ShapeBorderFilledColor)))
                e.Graphics.DrawPolygon(p, pts)
            End Using
        Next
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim i As Integer = StarAt(e.X)
        ' The control is repainted only when the star under the pointer changes, not on every
        ' mouse move.
        If i <> hover Then hover = i : Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        If hover <> 0 Then hover = 0 : Invalidate()
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim i As Integer = StarAt(e.X)
        ' Only a left click on a star sets the rating. Clicks past the last star give 0 and are
        ' ignored.
        If e.Button = MouseButtons.Left AndAlso i > 0 Then CurrentRating = i
    End Sub
End Class
