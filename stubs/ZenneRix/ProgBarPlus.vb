' Stand-in for the ZenneRix ProgBarPlus progress bar control, written for this project: a plain
' Windows Forms control with the members that fLicense's designer sets. It draws a bar filled to
' Value (out of 100) with the BarColorBlend colours, or BarColorSolid, on BarColorSolidB. The
' files name the classes as ZenneRix.ProgBarPlus, ZenneRix.cBlendItems and ZenneRix.cFocalPoints,
' so they live in namespace ZenneRix.

Namespace ZenneRix

    Public Class ProgBarPlus
        Inherits System.Windows.Forms.Control

        Public Enum eBarStyle
            Blend
        End Enum

        Public Enum eBarType
            Linear
        End Enum

        Private Const MaximumValue As Integer = 100
        Private _value As Integer

        Public Sub New()
            MyBase.New()
            SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or
                     System.Windows.Forms.ControlStyles.UserPaint Or
                     System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or
                     System.Windows.Forms.ControlStyles.ResizeRedraw, True)
        End Sub

        ''' <summary>Colours and their positions (0 to 1) along the bar for the Blend fill.</summary>
        Public Property BarColorBlend As New cBlendItems()
        Public Property BarColorSolid As System.Drawing.Color = System.Drawing.Color.Blue
        ''' <summary>The colour of the empty part of the bar.</summary>
        Public Property BarColorSolidB As System.Drawing.Color = System.Drawing.Color.White
        Public Property BarLengthValue As Short
        Public Property BarPadding As System.Windows.Forms.Padding
        Public Property BarStyleFill As eBarStyle
        Public Property BarStyleLinear As System.Drawing.Drawing2D.LinearGradientMode
        Public Property BarStyleTexture As System.Drawing.Image
        Public Property BarType As eBarType
        Public Property BorderWidth As Short
        Public ReadOnly Property Corners As New cCorners()
        Public Property CylonInterval As Short
        Public Property CylonMove As Single
        Public Property CylonRun As Boolean
        Public Property FocalPoints As New cFocalPoints()
        Public Property ShapeTextFont As System.Drawing.Font

        ''' <summary>Progress from 0 to 100; the bar is redrawn when it changes.</summary>
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = Math.Max(0, Math.Min(MaximumValue, value))
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            Dim g = e.Graphics
            Using back As New System.Drawing.SolidBrush(BarColorSolidB)
                g.FillRectangle(back, ClientRectangle)
            End Using

            Dim border As Integer = Math.Max(0, CInt(BorderWidth))
            Dim area As New System.Drawing.Rectangle(
                BarPadding.Left + border, BarPadding.Top + border,
                Width - BarPadding.Horizontal - 2 * border, Height - BarPadding.Vertical - 2 * border)
            Dim filled As Integer = CInt(area.Width * CLng(_value) \ MaximumValue)
            If area.Width > 0 AndAlso area.Height > 0 AndAlso filled > 0 Then
                Dim bar As New System.Drawing.Rectangle(area.X, area.Y, filled, area.Height)
                Using brush = MakeBarBrush(area)
                    g.FillRectangle(brush, bar)
                End Using
            End If

            If border > 0 Then
                Using pen As New System.Drawing.Pen(BarColorSolid, border)
                    Dim half As Integer = border \ 2
                    g.DrawRectangle(pen, half, half, Width - border, Height - border)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>A gradient over the whole bar area from the blend items, or the solid colour.</summary>
        Private Function MakeBarBrush(area As System.Drawing.Rectangle) As System.Drawing.Brush
            Dim colors = BarColorBlend?.iColor
            Dim points = BarColorBlend?.iPoint
            If BarStyleFill = eBarStyle.Blend AndAlso colors IsNot Nothing AndAlso points IsNot Nothing AndAlso
               colors.Length >= 2 AndAlso colors.Length = points.Length Then
                Dim brush As New System.Drawing.Drawing2D.LinearGradientBrush(area, colors(0), colors(colors.Length - 1), BarStyleLinear)
                Dim blend As New System.Drawing.Drawing2D.ColorBlend(colors.Length)
                blend.Colors = colors
                blend.Positions = points
                brush.InterpolationColors = blend
                Return brush
            End If
            Return New System.Drawing.SolidBrush(BarColorSolid)
        End Function
    End Class

    ''' <summary>Colours of a blended bar and where each sits along it (0 to 1).</summary>
    Public Class cBlendItems
        Public Property iColor As System.Drawing.Color() = {}
        Public Property iPoint As Single() = {}
    End Class

    ''' <summary>Centre and focus scales of a path gradient; kept as set.</summary>
    Public Class cFocalPoints
        Public Property CenterPoint As System.Drawing.PointF
        Public Property FocusScales As System.Drawing.PointF
    End Class

    ''' <summary>Corner radii of the bar; All sets the four at once. Kept as set.</summary>
    Public Class cCorners
        Public Property UpperLeft As Short
        Public Property UpperRight As Short
        Public Property LowerLeft As Short
        Public Property LowerRight As Short

        Public Property All As Short
            Get
                Return UpperLeft
            End Get
            Set(value As Short)
                UpperLeft = value
                UpperRight = value
                LowerLeft = value
                LowerRight = value
            End Set
        End Property
    End Class

End Namespace
