' STAND-IN: a small replacement for the Ascend.Windows.Forms gradient controls, an outside control
' library that no registry serves. Only what the designers use: a panel and a caption painted with
' a vertical gradient, and a caption that acts as a button (Click, hover and active colours).
Imports System.Drawing.Drawing2D

Namespace Ascend.Windows.Forms

    ''' <summary>A container painted with a gradient from GradientHighColor (top) to GradientLowColor.</summary>
    Public Class GradientPanel
        Inherits Panel

        Private _high As Color = SystemColors.ControlLightLight
        Private _low As Color = SystemColors.Control

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property GradientHighColor As Color
            Get
                Return _high
            End Get
            Set(value As Color)
                _high = value
                Invalidate()
            End Set
        End Property

        Public Property GradientLowColor As Color
            Get
                Return _low
            End Get
            Set(value As Color)
                _low = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Gradient.Fill(e.Graphics, ClientRectangle, _high, _low)
        End Sub
    End Class

    ''' <summary>A label-like control: its Text drawn at TextAlign over a gradient.</summary>
    Public Class GradientCaption
        Inherits Control

        Private _high As Color = SystemColors.ControlLightLight
        Private _low As Color = SystemColors.Control
        Private _align As ContentAlignment = ContentAlignment.MiddleLeft

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property GradientHighColor As Color
            Get
                Return _high
            End Get
            Set(value As Color)
                _high = value
                Invalidate()
            End Set
        End Property

        Public Property GradientLowColor As Color
            Get
                Return _low
            End Get
            Set(value As Color)
                _low = value
                Invalidate()
            End Set
        End Property

        Public Property TextAlign As ContentAlignment
            Get
                Return _align
            End Get
            Set(value As ContentAlignment)
                _align = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The size a designer leaves unset: one line of bold caption text.</summary>
        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(170, 26)
            End Get
        End Property

        Protected Overridable ReadOnly Property PaintHigh As Color
            Get
                Return _high
            End Get
        End Property

        Protected Overridable ReadOnly Property PaintLow As Color
            Get
                Return _low
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Gradient.Fill(e.Graphics, ClientRectangle, PaintHigh, PaintLow)
            Dim flags As TextFormatFlags = TextFormatFlags.WordBreak
            Select Case _align
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    flags = flags Or TextFormatFlags.HorizontalCenter
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    flags = flags Or TextFormatFlags.Right
            End Select
            Select Case _align
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    flags = flags Or TextFormatFlags.VerticalCenter
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    flags = flags Or TextFormatFlags.Bottom
            End Select
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText), flags)
        End Sub
    End Class

    ''' <summary>A caption that is clicked like a button; it shows its highlight colours under the mouse
    ''' and, with StayActiveAfterClick, its active colours after a click.</summary>
    Public Class GradientNavigationButton
        Inherits GradientCaption

        Private _hover, _active As Boolean

        Public Sub New()
            Cursor = Cursors.Hand
        End Sub

        Public Property ActiveGradientHighColor As Color = SystemColors.ControlLight
        Public Property ActiveGradientLowColor As Color = SystemColors.ControlDark
        Public Property HighlightGradientHighColor As Color = SystemColors.ControlLightLight
        Public Property HighlightGradientLowColor As Color = SystemColors.ControlLight
        Public Property StayActiveAfterClick As Boolean

        Protected Overrides ReadOnly Property PaintHigh As Color
            Get
                If _active Then Return ActiveGradientHighColor
                If _hover Then Return HighlightGradientHighColor
                Return GradientHighColor
            End Get
        End Property

        Protected Overrides ReadOnly Property PaintLow As Color
            Get
                If _active Then Return ActiveGradientLowColor
                If _hover Then Return HighlightGradientLowColor
                Return GradientLowColor
            End Get
        End Property

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _hover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hover = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            _active = StayActiveAfterClick
            Invalidate()
            MyBase.OnClick(e)
        End Sub
    End Class

    Friend Module Gradient
        Sub Fill(g As Graphics, r As Rectangle, high As Color, low As Color)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using b As New LinearGradientBrush(r, high, low, LinearGradientMode.Vertical)
                g.FillRectangle(b, r)
            End Using
        End Sub
    End Module
End Namespace
