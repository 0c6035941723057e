''' <summary>
''' The main window: hosts the weighing screen on the COM port stored in the settings.
''' </summary>
Public Class Hlavni

    Friend Spicky1 As spicky

    Private Sub Hlavni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NovaVaha()
    End Sub

    ' Puts a new weighing screen on the stored port in place of the old one. A stored value that is
    ' no number gives 0, which spicky reports itself before it disposes itself; the window then keeps
    ' only its menu, where Nastavení sets the port.
    Private Sub NovaVaha()
        If Spicky1 IsNot Nothing Then Spicky1.Dispose()
        Spicky1 = New spicky(CInt(Val(Konfigurace.getKonf("ComPort"))))
        If Spicky1.IsDisposed Then Return
        Spicky1.Dock = DockStyle.Fill
        Me.Controls.Add(Spicky1)
        Spicky1.BringToFront()
    End Sub

    Private Sub NastaveniMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NastaveniMenu.Click
        Dim frm As New SetUp
        frm.ShowDialog()
        ' SetUp disposes itself on "Ulož" instead of closing, and Mono then leaves this window disabled.
        Me.Enabled = True
        NovaVaha()
    End Sub

End Class
