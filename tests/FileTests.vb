' Open, Save and Save as, each answered through the file dialog.
Public Class FileTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own fresh temporary folder
    ''' and files never clash.
    ''' </summary>
    Private ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    Private Function Magic(ByVal path As String) As String
        ' The first three bytes as ASCII are enough to tell a BM header from a GIF header.
        Return Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(path), 0, 3)
    End Function

    ' Menu > Save, which must write to the kept path without asking for a name.
    Private Sub SaveWithoutAsking(ByVal f As Form)
        ' The guard would cancel any dialog; the timer stops only after it answers, so if it is
        ' still enabled, no dialog appeared.
        Dim guard = Answer(Nothing)
        Item(f, "Save").PerformClick()
        Assert.True(guard.Enabled)
        guard.Stop()
    End Sub

    <Fact>
    Public Sub OpenMakesThePictureTheBoardAndSaveWritesBackToIt()
        Dim picture = IO.Path.Combine(folder, "picture.PNG")
        Using bm As New Bitmap(120, 90)
            Graphics.FromImage(bm).Clear(Color.Red)
            bm.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Dim f = Open()
        ' Cancelling the Open dialog must leave the dark board untouched.
        Answer(Nothing)
        Item(f, "Open...").PerformClick()
        Assert.Equal(Color.DarkSlateGray.ToArgb, Pixel(f, 50, 40).ToArgb)
        ' With type 3 and the PNG file chosen, the board takes the picture's 120 by 90 size.
        Answer(picture, 3)
        Item(f, "Open...").PerformClick()
        Assert.Equal(New Size(120, 90), Pad(f).Image.Size)
        Stroke(f, 20, 40, 80, 40)
        ' Save writes back to the opened file, so the stroke's white at y 40 and the untouched red
        ' at y 10 are both read back from it.
        SaveWithoutAsking(f)
        Using saved As New Bitmap(picture)
            Assert.Equal(Color.White.ToArgb, saved.GetPixel(50, 40).ToArgb)
            Assert.Equal(Color.Red.ToArgb, saved.GetPixel(50, 10).ToArgb)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveWithNoKeptPathAsksThenKeepsThePath()
        Dim path = IO.Path.Combine(folder, "board.bmp")
        Dim f = Open()
        ' Save with no kept path asks for a name, and type 1 writes a bitmap whose file starts
        ' with BM.
        Answer(path, 1)
        Item(f, "Save").PerformClick()
        Assert.Equal("BM", Magic(path).Substring(0, 2))
        Stroke(f, 20, 40, 80, 40)
        SaveWithoutAsking(f)
        Using saved As New Bitmap(path)
            Assert.Equal(Color.White.ToArgb, saved.GetPixel(50, 40).ToArgb)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheChosenTypeAndCancelWritesNothing()
        Dim path = IO.Path.Combine(folder, "board.gif")
        Dim f = Open()
        ' Type 2 with a .gif name writes a GIF header.
        Answer(path, 2)
        Item(f, "Save as...").PerformClick()
        Assert.Equal("GIF", Magic(path))
        Dim saved = IO.File.ReadAllBytes(path)
        Stroke(f, 20, 40, 80, 40)
        ' Cancelling Save as after a new stroke must leave the file the same, byte for byte.
        Answer(Nothing)
        Item(f, "Save as...").PerformClick()
        Assert.Equal(saved, IO.File.ReadAllBytes(path))
        f.Close()
    End Sub

End Class
