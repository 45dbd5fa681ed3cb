Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Sprache 0 keeps the German texts set in the designer; any other value switches to English.
        If Sprache = 0 Then Exit Sub

        Me.Text = "Symbols"
        Label1.Text = "1  Pen color"
        Label2.Text = "2  Line 1 pixel"
        Label3.Text = "3  Line 3 pixels"
        Label4.Text = "4  Line 6 pixels"
        Label5.Text = "5  Dots"
        Label6.Text = "6  Eraser"

    End Sub

End Class
