''' <summary>
''' Form whose GroupBox1 Enter and Load handlers are empty, so these events do nothing.
''' </summary>
Public Class Nastaveni

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Nastaveni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
End Class
