Imports System.Reflection

' Drives Form1 as a user does: mouse events on the board and the toolbar, menu clicks, and
' answers to the modal file dialogs given from outside them by a timer.
Module Board

    Public Function Open() As Schultafel.Form1
        Dim f As New Schultafel.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Function Pad(ByVal f As Form) As PictureBox
        Return f.Controls("PictureBox1")
    End Function

    Public Function Pixel(ByVal f As Form, ByVal x As Integer, ByVal y As Integer) As Color
        Return CType(Pad(f).Image, Bitmap).GetPixel(x, y)
    End Function

    ' The menu item reached through the English texts, starting below "Menu".
    Public Function Item(ByVal f As Form, ParamArray path() As String) As MenuItem
        Dim m = f.Menu.MenuItems(0)
        For Each caption In path
            m = m.MenuItems.Cast(Of MenuItem).Single(Function(x) x.Text = caption)
        Next
        Return m
    End Function

    Public Function Button(ByVal f As Form, ByVal n As Integer) As ToolBarButton
        Return CType(f.Controls("ToolBar1"), ToolBar).Buttons(n - 1)
    End Function

    Public Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Public Sub Mouse(ByVal f As Form, ByVal name As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal b As MouseButtons = MouseButtons.Left)
        Raise(Pad(f), name, New MouseEventArgs(b, 0, x, y, 0))
    End Sub

    Public Sub Stroke(ByVal f As Form, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Mouse(f, "OnMouseMove", x1, y1)
        Mouse(f, "OnMouseMove", x2, y2)
        Mouse(f, "OnMouseUp", x2, y2)
    End Sub

    ' Clicks toolbar button n (1 to 6) with the mouse.
    Public Function Tool(ByVal f As Form, ByVal n As Integer) As ToolBarButton
        Dim r = Button(f, n).Rectangle
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + 3, r.Y + 3, 0)
        Raise(f.Controls("ToolBar1"), "OnMouseDown", e)
        Raise(f.Controls("ToolBar1"), "OnMouseUp", e)
        Return Button(f, n)
    End Function

    ' Rows of column x, from y1 to y2, that are not the colour of the board.
    Public Function Inked(ByVal f As Form, ByVal x As Integer, ByVal y1 As Integer, ByVal y2 As Integer) As Integer
        Dim n = 0
        For y = y1 To y2
            If Pixel(f, x, y).ToArgb <> Color.DarkSlateGray.ToArgb Then n += 1
        Next
        Return n
    End Function

    ' Answers the next modal dialog: picks file type typeIndex (0-based) and fileName, or cancels
    ' when fileName is Nothing. The timer stops once it has answered.
    Public Function Answer(ByVal fileName As String, Optional ByVal typeIndex As Integer = -1) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               Dim boxes = d.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType Is GetType(ComboBox))
                               Dim types = boxes.First(Function(c) c.Items.Count > 0)
                               If typeIndex >= 0 Then types.SelectedIndex = typeIndex
                               If fileName IsNot Nothing Then boxes.First(Function(c) c IsNot types).Text = fileName
                               Dim buttons = d.Controls.OfType(Of Button)()
                               buttons.First(Function(b) (b.Text = "Cancel") = (fileName Is Nothing) AndAlso b.Text <> "Help").PerformClick()
                           End Sub
        t.Start()
        Return t
    End Function

End Module
