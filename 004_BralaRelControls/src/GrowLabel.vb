''' <summary>
''' Label that keeps its width and sets its height to fit its text, wrapped at that width.
''' </summary>
Public Class GrowLabel
    Inherits System.Windows.Forms.Label

    Public Sub New()
        Me.AutoSize = False
    End Sub

    Private Sub ResizeLabel()
        Dim TextSize As Size = TextRenderer.MeasureText(Me.Text, Me.Font, New Size(Me.Width, Integer.MaxValue), TextFormatFlags.WordBreak)
        ' Setting the same height again raises no further resize, so this does not loop.
        Me.Height = TextSize.Height + Me.Padding.Vertical
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        MyBase.OnTextChanged(e)
        ResizeLabel()
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        ResizeLabel()
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        ResizeLabel()
    End Sub

End Class
