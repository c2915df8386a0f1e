''' <summary>
''' Panel that paints its background as a gradient from BackColor to BackColor2 inside a border of
''' BorderColor and BorderWidth, with corners rounded by Curvature pixels. GradientMode None paints
''' BackColor alone.
''' </summary>
Public Class CustomPanel
    Inherits System.Windows.Forms.Panel

    Private _BackColor2 As Color = Color.White
    Private _BorderColor As Color = Color.Black
    Private _BorderWidth As Integer = 1
    Private _Curvature As Integer
    Private _GradientMode As LinearGradientMode = LinearGradientMode.None

    Public Sub New()
        Me.ResizeRedraw = True
    End Sub

    Public Property BackColor2() As Color
        Get
            Return _BackColor2
        End Get
        Set(ByVal value As Color)
            _BackColor2 = value
            Invalidate()
        End Set
    End Property

    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            Invalidate()
        End Set
    End Property

    Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal value As Integer)
            _BorderWidth = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Radius of the rounded corners in pixels; 0 gives square corners.
    ''' </summary>
    Public Property Curvature() As Integer
        Get
            Return _Curvature
        End Get
        Set(ByVal value As Integer)
            _Curvature = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The first four values match System.Drawing.Drawing2D.LinearGradientMode, so a designer that
    ''' assigns that enum gets the same direction.
    ''' </summary>
    Public Property GradientMode() As LinearGradientMode
        Get
            Return _GradientMode
        End Get
        Set(ByVal value As LinearGradientMode)
            _GradientMode = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The corners outside the rounded outline show the parent's colour.
        e.Graphics.Clear(Parent.BackColor)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim Bounds As New Rectangle(0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        Bounds.Inflate(-(_BorderWidth \ 2), -(_BorderWidth \ 2))
        If Bounds.Width <= 0 Or Bounds.Height <= 0 Then Exit Sub

        Using Outline As New Drawing2D.GraphicsPath
            If _Curvature > 0 Then
                Dim Diameter As Integer = _Curvature * 2
                Outline.AddArc(Bounds.X, Bounds.Y, Diameter, Diameter, 180, 90)
                Outline.AddArc(Bounds.Right - Diameter, Bounds.Y, Diameter, Diameter, 270, 90)
                Outline.AddArc(Bounds.Right - Diameter, Bounds.Bottom - Diameter, Diameter, Diameter, 0, 90)
                Outline.AddArc(Bounds.X, Bounds.Bottom - Diameter, Diameter, Diameter, 90, 90)
                Outline.CloseFigure()
            Else
                Outline.AddRectangle(Bounds)
            End If

            Dim Fill As Brush
            If _GradientMode = LinearGradientMode.None Then
                Fill = New SolidBrush(BackColor)
            Else
                Fill = New Drawing2D.LinearGradientBrush(ClientRectangle, BackColor, _BackColor2, CType(_GradientMode, Drawing2D.LinearGradientMode))
            End If
            e.Graphics.FillPath(Fill, Outline)
            Fill.Dispose()

            If _BorderWidth > 0 Then
                Using BorderPen As New Pen(_BorderColor, _BorderWidth)
                    e.Graphics.DrawPath(BorderPen, Outline)
                End Using
            End If
        End Using
    End Sub

End Class
