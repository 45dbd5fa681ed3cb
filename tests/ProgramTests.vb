' The program as it starts through My.Application, and its Help windows.
Public Class ProgramTests

    ' Runs the program's own start and hands its main form to job once the message loop is up.
    Private Sub RunProgram(ByVal job As Action(Of Form))
        ' The generated application class is created through reflection with non-public access, so
        ' the program starts exactly as it does on its own.
        Dim app As ApplicationServices.WindowsFormsApplicationBase = Activator.CreateInstance(GetType(Schultafel.Form1).Assembly.GetType("Schultafel.My.MyApplication"), True)
        ' app.Run blocks in the message loop, so this timer hands the form over once the loop is
        ' running; it stops first so that job runs only once.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               job(Application.OpenForms.OfType(Of Schultafel.Form1).Last())
                           End Sub
        t.Start()
        app.Run(New String() {})
    End Sub

    <Fact>
    Public Sub StartShowsTheDarkgreenBoardAndExitEndsTheProgram()
        Dim shown As Form = Nothing
        Dim board As Bitmap = Nothing
        Dim darkgreen, pushed As Boolean
        RunProgram(Sub(f)
                       shown = f
                       ' Everything is captured inside job because the asserts run only after Run
                       ' returns, when the form is already disposed.
                       board = Pad(f).Image.Clone()
                       darkgreen = Item(f, "New", "Darkgreen").Checked
                       pushed = Button(f, 3).Pushed
                       ' The colour window is left open, so Exit must end the program even while
                       ' that window is shown.
                       Tool(f, 1)
                       Item(f, "Exit").PerformClick()
                   End Sub)
        Assert.IsType(Of Schultafel.Form1)(shown)
        Assert.True(shown.IsDisposed)
        Assert.True(darkgreen And pushed)
        Assert.Equal(shown.Size, board.Size)
        ' Start-up defaults: Darkgreen checked, width button 3 pushed, a DarkSlateGray board the
        ' size of the form, and a white pen 3 pixels wide.
        Assert.Equal(Color.DarkSlateGray.ToArgb, board.GetPixel(100, 100).ToArgb)
        Assert.Equal(Color.White, CType(shown, Schultafel.Form1).penx.Color)
        Assert.Equal(3.0!, CType(shown, Schultafel.Form1).penx.Width)
    End Sub

    <Fact>
    Public Sub SymbolsNamesTheSixButtons()
        Dim f = Open()
        Item(f, "Help", "Symbols").PerformClick()
        Dim symbols = Application.OpenForms.OfType(Of Schultafel.Form2).Single()
        ' Sorting the controls by Top reads the labels in their on-screen order.
        Dim names = String.Join("|", symbols.Controls.Cast(Of Control).OrderBy(Function(c) c.Top).Select(Function(c) c.Text))
        Assert.Equal("1  Pen color|2  Line 1 pixel|3  Line 3 pixels|4  Line 6 pixels|5  Dots|6  Eraser", names)
        symbols.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub InfoWritesAboutIniBesideTheProgram()
        Dim folder = IO.Path.GetDirectoryName(GetType(Schultafel.Form1).Assembly.Location)
        Dim about = IO.Path.Combine(folder, "About.ini")
        ' Deleting About.ini first means the test checks a file that Info has just written.
        IO.File.Delete(about)
        Dim f = Open()
        Item(f, "Help", "Info").PerformClick()
        ' The expected second line holds the program file's creation time as a short date.
        Dim built = FormatDateTime(IO.File.GetCreationTime(IO.Path.Combine(folder, "schultafel.exe")), DateFormat.ShortDate)
        Assert.Equal({"Black Board [Full]", "1.3 Time: " & built, ""}, IO.File.ReadAllLines(about))
        f.Close()
    End Sub

End Class
