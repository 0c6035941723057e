''' <summary>
''' Settings form that fills three fields from Konfigurace's firma, adresa and ComPort values on
''' load, paints a translucent gradient background, and writes the fields back when Button1 is
''' clicked. It closes itself only when every save reports success.
''' </summary>
Public Class SetUp

    Private Sub SetUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cFIRMA.Text = Konfigurace.getKonf("firma").Trim
        cADRESA.Text = Konfigurace.getKonf("adresa").Trim
        ' CInt throws if the stored ComPort text is not numeric, which stops the load handler.
        comport.Value = CInt(Konfigurace.getKonf("ComPort").Trim)

    End Sub
    Private Sub SetUp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim lBrush As System.Drawing.Drawing2D.LinearGradientBrush
        ' Alphas 80 and 40 make this background stronger than the tools.Button overlay.
        Dim topColor As System.Drawing.Color = Color.FromArgb(80, Color.Teal)
        Dim bottomColor As System.Drawing.Color = Color.FromArgb(40, Color.PowderBlue)
        lBrush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, topColor, bottomColor, System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        e.Graphics.FillRectangle(lBrush, Me.ClientRectangle)
        lBrush.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
    Private Sub sAutoSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub



    ''' <summary>
    ''' Both this and Button1_Click handle Button1.Click; the other one is empty.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' And does not short-circuit, so all three setKonf calls run even after one returns False.
        ' Dispose happens only when all three succeed.
        If (Konfigurace.setKonf("firma", cFIRMA.Text) And Konfigurace.setKonf("adresa", cADRESA.Text) And Konfigurace.setKonf("ComPort", CStr(comport.Value))) Then
            Me.Dispose()
        End If
    End Sub

End Class
