<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The drawing jobs on Form1's board.
Public Class BoardTests

    <Fact>
    Public Sub DrawInksOnlyWhileTheButtonIsDown()
        Dim f = Open()
        ' Moves with no button held must leave column 50 in the board colour across rows 30 to 50.
        Mouse(f, "OnMouseMove", 20, 40, MouseButtons.None)
        Mouse(f, "OnMouseMove", 80, 40, MouseButtons.None)
        Assert.Equal(0, Inked(f, 50, 30, 50))
        ' Stroke moves with the left button down, so the default white pen draws the line.
        Stroke(f, 20, 40, 80, 40)
        Assert.Equal(Color.White.ToArgb, Pixel(f, 50, 40).ToArgb)
        f.Close()
    End Sub

    <Fact>
    Public Sub WidthButtonsSetThePenAndReleaseEachOther()
        Dim f = Open()
        ' Tool returns the button after the click, so Pushed shows the state the form left it in.
        Assert.True(Tool(f, 2).Pushed)
        ' Clicking button 1, the pen-colour button, must leave it and the width buttons 3 and 4
        ' released.
        Assert.False(Tool(f, 1).Pushed Or Button(f, 3).Pushed Or Button(f, 4).Pushed)
        Stroke(f, 10, 40, 90, 40)
        ' A 1-pixel pen crossing column 50 inks exactly one of rows 30 to 50.
        Assert.Equal(1, Inked(f, 50, 30, 50))
        Tool(f, 4)
        Assert.False(Button(f, 2).Pushed Or Button(f, 3).Pushed)
        Stroke(f, 10, 80, 90, 80)
        ' Button 4 gives a 6-pixel pen, so six of rows 70 to 90 at column 50 are inked.
        Assert.Equal(6, Inked(f, 50, 70, 90))
        f.Close()
    End Sub

    <Fact>
    Public Sub DotsLeaveTheGapBetweenPointsEmpty()
        Dim f = Open()
        Tool(f, 5)
        ' With dots only the stroke's points are marked: column 50 in the gap stays
        ' board-coloured, while column 20, the starting point, is inked.
        Stroke(f, 20, 40, 80, 40)
        Assert.Equal(0, Inked(f, 50, 30, 50))
        Assert.NotEqual(0, Inked(f, 20, 30, 50))
        f.Close()
    End Sub

    <Fact>
    Public Sub EraserPaintsTheBoardAndGivesThePenBack()
        Dim f = Open()
        Stroke(f, 20, 40, 80, 40)
        Tool(f, 6)
        ' Button 6 turns the pen into the eraser, which paints the first line back to the board
        ' colour.
        Stroke(f, 20, 40, 80, 40)
        Assert.Equal(0, Inked(f, 50, 30, 50))
        ' A second click of button 6 gives the white pen back, so the next stroke is white again.
        Tool(f, 6)
        Stroke(f, 20, 60, 80, 60)
        Assert.Equal(Color.White.ToArgb, Pixel(f, 50, 60).ToArgb)
        f.Close()
    End Sub

    <Fact>
    Public Sub PenColourWindowSetsTheNextStrokeAndOpensAgain()
        Dim f = Open()
        Tool(f, 1)
        ' Button 1 opens exactly one colour window, and it carries the English caption.
        Dim colours = Application.OpenForms.OfType(Of Schultafel.Form5).Single()
        Assert.True(colours.Visible)
        Assert.Equal("Color", colours.Text)
        ' Clicking a colour field hides the window and makes that field's BackColor the pen
        ' colour.
        Raise(colours.Controls("Panel3"), "OnClick", EventArgs.Empty)
        Assert.False(colours.Visible)
        Stroke(f, 20, 40, 80, 40)
        Assert.Equal(colours.Controls("Panel3").BackColor.ToArgb, Pixel(f, 50, 40).ToArgb)
        ' Closing by the user is turned into a hide, so the same undisposed window opens again on
        ' the next click of button 1.
        colours.Show()
        colours.Close()
        Tool(f, 1)
        Assert.True(colours.Visible And Not colours.IsDisposed)
        colours.Hide()
        f.Close()
    End Sub

    <Fact>
    Public Sub NewWhiteBoardMovesTheCheckAndTurnsThePenBlackUntilADarkBoard()
        Dim f = Open()
        ' New > White clears the board to white and moves the check away from Darkgreen.
        Item(f, "New", "White").PerformClick()
        Assert.Equal(Color.White.ToArgb, Pixel(f, 5, 5).ToArgb)
        Assert.True(Item(f, "New", "White").Checked And Not Item(f, "New", "Darkgreen").Checked)
        Stroke(f, 20, 40, 80, 40)
        ' On a white board the pen turns black, and the Black board then turns it back to white.
        Assert.Equal(Color.Black.ToArgb, Pixel(f, 50, 40).ToArgb)
        Item(f, "New", "Black").PerformClick()
        Stroke(f, 20, 40, 80, 40)
        Assert.Equal(Color.White.ToArgb, Pixel(f, 50, 40).ToArgb)
        f.Close()
    End Sub

    <Fact>
    Public Sub PasteWithNoBitmapKeepsTheBoard()
        Dim f = Open()
        Dim board = Pad(f).Image
        ' Paste here must leave the very same Image object in place.
        Item(f, "Edit", "Paste").PerformClick()
        Assert.Same(board, Pad(f).Image)
        f.Close()
    End Sub

    <Fact>
    Public Sub ResizeTakesThePictureBoxButKeepsTheBitmapUntilNew()
        Dim f = Open()
        Dim before = Pad(f).Image.Size
        ' The PictureBox follows the form's size at once, but the bitmap keeps its old size until
        ' New makes a fresh one.
        f.Size = New Size(400, 500)
        Assert.Equal(f.Size, Pad(f).Size)
        Assert.Equal(before, Pad(f).Image.Size)
        Item(f, "New", "Black").PerformClick()
        Assert.Equal(f.Size, Pad(f).Image.Size)
        f.Close()
    End Sub

End Class
