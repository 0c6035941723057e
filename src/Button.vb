' Nested button subclass inside tools that paints a translucent teal-to-powder-blue diagonal
' gradient over the standard button on every paint.
Partial Friend Class tools

Public Class Button
    Inherits System.Windows.Forms.Button

    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' Base painting runs first so the gradient overlays it; alphas 60 and 20 keep the
        ' underlying text visible.
        MyBase.OnPaint(pevent)
        Dim lBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim topColor As System.Drawing.Color = Color.FromArgb(60, Color.Teal)
        Dim bottomColor As System.Drawing.Color = Color.FromArgb(20, Color.PowderBlue)
        lBrush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, topColor, bottomColor, System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        pevent.Graphics.FillRectangle(lBrush, Me.ClientRectangle)
        lBrush.Dispose()
    End Sub

End Class

End Class
