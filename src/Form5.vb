Public Class Form5

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Sprache 0 keeps the German caption set in the designer.
        If Sprache = 0 Then Exit Sub
        Me.Text = "Color"
    End Sub

    Private Sub Panel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click, Panel2.Click, Panel3.Click, Panel4.Click, Panel5.Click, Panel6.Click
        ' The chosen field's colour is the pen colour of the next stroke on the board.
        colorx = sender.BackColor
        Me.Hide()
    End Sub

    Private Sub Form5_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Form1 keeps this one window in F5, so closing it from the title bar only hides it.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
    End Sub

End Class
