' Draws a progress bar with its whole-number percentage centred over it. User painting lets
' OnPaint alone render the track, the filled chunk and the text.
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Windows.Forms

Public Class PercentProgressBar
    Inherits ProgressBar

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The fraction is zero when the range is empty. For example, Minimum 0, Maximum 200 and
        ' Value 50 give 0.25: a 25 px chunk in a 102 px client area and the text 25%.
        Dim fraction As Double = If(Maximum > Minimum, CDbl(Value - Minimum) / CDbl(Maximum - Minimum), 0)
        Dim chunkWidth As Integer = CInt((ClientSize.Width - 2) * fraction)
        Dim chunkBounds As New Rectangle(1, 1, chunkWidth, ClientSize.Height - 2)
        Dim pct As String = String.Format("{0}%", CInt(Fix(fraction * 100)))
        Dim flags As TextFormatFlags = TextFormatFlags.SingleLine Or
                    TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter

        ProgressBarRenderer.DrawHorizontalBar(e.Graphics, ClientRectangle)
        ProgressBarRenderer.DrawHorizontalChunks(e.Graphics, chunkBounds)
        TextRenderer.DrawText(e.Graphics, pct, Font, ClientRectangle, SystemColors.ControlText, flags)
    End Sub
End Class
