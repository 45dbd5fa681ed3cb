''' <summary>
''' A drawing board: PictureBox1 holds a bitmap, and gg is a Graphics on that bitmap that every
''' stroke draws through. Mouse moves with a button down join the current point to the previous one
''' (oldx/oldy), and mouse up ends the stroke. The toolbar sets the pen width, dotted drawing and
''' erasing. The colour menus set farbe and call neu, which makes a fresh filled bitmap. Open and
''' Paste swap in another bitmap, and Save writes the image to the path kept in dropfile or asks for
''' one. Whenever PictureBox1.Image is replaced, gg must be rebuilt from the new bitmap, or strokes
''' land on the old one.
''' </summary>
Public Class Form1
    Public gg As Graphics
    Public penx As New Pen(System.Drawing.Color.White)
    ''' <summary>
    ''' Declared without a type, so both are Object; 0 in oldx marks that no stroke is in progress.
    ''' </summary>
    Public oldx, oldy

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' If any step below fails, it is skipped and the rest still runs.
        On Error Resume Next

        app = "Schultafel"
        exe = "schultafel.exe"
        ver = "1.3"

        ' The language is set first, before anything else is shown.
        initsprache()

        ' display sizes PictureBox1 before neu builds a bitmap of that size, so this order
        ' matters.
        Call display()
        farbe = 2
        neu()
        colorx = Color.White
        ' F5 keeps Form5's default instance, so toolbar image 0 reopens the same window each time.
        F5 = Form5
    End Sub

    ''' <summary>
    ''' Switches the form and menu texts to English unless readSprache leaves Sprache at 0; in that
    ''' case the designer texts stay.
    ''' </summary>
    Sub initsprache()

        On Error Resume Next

        Call readSprache()
        If Sprache = 0 Then Exit Sub


        Me.Text = "Black Board"
        app = "Black Board"

        MenuItem1.Text = "Menu"

        MenuItem6.Text = "New"
        MenuItem7.Text = "Black"
        MenuItem8.Text = "Darkgreen"
        MenuItem13.Text = "Darkblue"
        MenuItem20.Text = "White"

        MenuItem14.Text = "Open..."
        MenuItem3.Text = "Save"
        MenuItem4.Text = "Save as..."

        MenuItem9.Text = "Edit"
        MenuItem15.Text = "Copy"
        MenuItem2.Text = "Paste"

        MenuItem10.Text = "Help"
        MenuItem12.Text = "Exit"

        MenuItem21.Text = "Symbols"

        MenuItem19.Text = "Copy Screen"


    End Sub


    ''' <summary>
    ''' Only the picture box and, on vga, the toolbar icon size change; the bitmap is not rebuilt,
    ''' so its size stays as set by the last neu, open or paste.
    ''' </summary>
    Sub display()

        On Error Resume Next

        PictureBox1.Width = Me.Width
        PictureBox1.Height = Me.Height

        If vga() = True Then

            Dim s As New Size
            s.Width = 32
            s.Height = 32
            ImageList1.ImageSize = s

        End If

    End Sub
    ''' <summary>
    ''' Wipes the board. It builds a new bitmap at the picture box size, points gg at it and fills
    ''' it with the colour chosen by farbe (1 to 4). It also resets the pen to solid width 3 and
    ''' clears dropfile, so the next Save asks for a file name.
    ''' </summary>
    Public Sub neu()

        On Error Resume Next

        Dim bm As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        PictureBox1.Image = bm
        gg = Graphics.FromImage(bm)
        Dim farbx As System.Drawing.Color


        If farbe = 1 Then
            farbx = Color.Black
        End If
        If farbe = 2 Then
            farbx = Color.DarkSlateGray
        End If
        If farbe = 3 Then
            farbx = Color.FromArgb(32, 32, 50)
        End If
        ' On the white board the pen is switched to black, or strokes would be invisible; on a
        ' dark board a black pen goes back to white for the same reason.
        If farbe = 4 Then
            farbx = Color.White
            colorx = Color.Black
        End If
        ' Example: leaving the white board (farbe 4, pen black) for the black one (farbe 1) turns
        ' the pen back to white.
        If farbe <> 4 And colorx = Color.Black Then colorx = Color.White

        Dim hintergrund As New SolidBrush(farbx)
        gg.FillRectangle(hintergrund, 0, 0, PictureBox1.Width, PictureBox1.Height)
        penx.DashStyle = Drawing2D.DashStyle.Solid

        penx.Width = 3
        ' Width 3 is button 3's, so the toolbar shows it pushed again.
        ToolBar1.Buttons.Item(1).Pushed = False
        ToolBar1.Buttons.Item(2).Pushed = True
        ToolBar1.Buttons.Item(3).Pushed = False
        dropfile = ""

    End Sub

    ''' <summary>
    ''' While toolbar button 5 is pushed, the pen colour becomes the board colour, so strokes erase.
    ''' The real pen colour waits in colorz and comes back on the first move after the button is
    ''' released.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        On Error Resume Next

        If ToolBar1.Buttons.Item(5).Pushed = True Then

            ' The pen colour is saved only on the first erasing move; later moves would otherwise
            ' save the board colour over it.
            If colorz = Nothing Then
                colorz = colorx
            End If

            If farbe = 1 Then colorx = Color.Black
            If farbe = 2 Then colorx = Color.DarkSlateGray
            If farbe = 3 Then colorx = Color.FromArgb(32, 32, 50)
            If farbe = 4 Then colorx = Color.White

        Else
            If colorz <> Nothing Then
                colorx = colorz
            End If
            colorz = Nothing
        End If

        ' Only a move with a mouse button down draws.
        If e.Button = MouseButtons.None Then Exit Sub

        ' A stroke starts 2 pixels off, so its first segment is not zero-length: a press at
        ' (100,50) draws from (100,50) to (102,52).
        If oldx = 0 Then
            oldx = e.X + 2
            oldy = e.Y + 2
        End If

        ' With button 4 pushed, each move leaves a separate 1x1 dashed ellipse instead of a joined
        ' line.
        If ToolBar1.Buttons.Item(4).Pushed = False Then

            penx.DashStyle = Drawing2D.DashStyle.Solid
            penx.Color = colorx


            gg.DrawLine(penx, e.X, e.Y, CInt(oldx), CInt(oldy))
        Else
            penx.DashStyle = Drawing2D.DashStyle.Dash
            penx.Color = colorx


            gg.DrawEllipse(penx, e.X, e.Y, 1, 1)
        End If

        ' The next move draws its segment from this point.
        oldx = e.X
        oldy = e.Y
        ' Drawing through gg changes only the bitmap; Refresh makes the picture box show it.
        PictureBox1.Refresh()

    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

        ' Without this reset, the next stroke would be joined to the end of the last one.
        oldx = 0
        oldy = 0


    End Sub


    ''' <summary>
    ''' Matches the click by the button's ImageIndex, but sets Pushed by button position, so image
    ''' indexes 1 to 3 must stay on buttons 1 to 3. Those three act as one radio group for pen
    ''' widths 1, 3 and 6.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        On Error Resume Next

        Dim aa
        aa = e.Button.ImageIndex

        Select Case aa

            Case 0

                F5.Show()

            Case 1
                ToolBar1.Buttons.Item(2).Pushed = False
                ToolBar1.Buttons.Item(3).Pushed = False

            Case 2
                ToolBar1.Buttons.Item(1).Pushed = False
                ToolBar1.Buttons.Item(3).Pushed = False

            Case 3
                ToolBar1.Buttons.Item(1).Pushed = False
                ToolBar1.Buttons.Item(2).Pushed = False


            Case 4

        End Select

        If aa = 1 Then penx.Width = 1
        If aa = 2 Then penx.Width = 3
        If aa = 3 Then penx.Width = 6


    End Sub


    ''' <summary>
    ''' Each of the four board-colour items checks itself, unchecks the other three and calls neu
    ''' with its farbe, so choosing any colour erases the drawing.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        MenuItem7.Checked = True
        MenuItem8.Checked = False
        MenuItem13.Checked = False
        MenuItem20.Checked = False
        PictureBox1.Refresh()
        farbe = 1
        neu()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        MenuItem7.Checked = False
        MenuItem8.Checked = True
        MenuItem13.Checked = False
        MenuItem20.Checked = False
        PictureBox1.Refresh()
        farbe = 2
        neu()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        MenuItem7.Checked = False
        MenuItem8.Checked = False
        MenuItem13.Checked = True
        MenuItem20.Checked = False
        PictureBox1.Refresh()
        farbe = 3
        neu()
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        MenuItem7.Checked = False
        MenuItem8.Checked = False
        MenuItem13.Checked = False
        MenuItem20.Checked = True
        PictureBox1.Refresh()
        farbe = 4
        neu()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A loaded picture becomes the board: gg is pointed at it so drawing goes on, and dropfile
    ''' keeps its path so Save writes back to the same file.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click

        On Error Resume Next

        Dim datei As String

        ' Below 2005 only a plain bmp dialog is used; otherwise the picture picker offers four
        ' formats. A cancelled dialog loads nothing.
        If VersionOS() < 2005 Then
            OpenFileDialog1.Filter = "bmp|*.bmp"
            OpenFileDialog1.InitialDirectory = "\my documents"
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            datei = OpenFileDialog1.FileName
        Else
            Dim d As New Microsoft.WindowsMobile.Forms.SelectPictureDialog()
            d.Filter = "jpg|*.jpg|bmp|*.bmp|gif|*.gif|png|*.png"
            ' The dialog's result is not checked; only its FileName decides whether anything
            ' loads.
            d.ShowDialog()
            datei = d.FileName
        End If


        If datei <> "" Then
            Me.Refresh()
            ' The loaded bitmap keeps its own size, which can differ from the picture box size.
            Dim bm = New Bitmap(datei)
            If bm Is Nothing Then Exit Sub
            PictureBox1.Image = bm
            gg = Graphics.FromImage(bm)
            dropfile = datei

        End If



    End Sub


    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        speichernunter()

    End Sub

    ''' <summary>
    ''' Asks for a path and saves in the format picked by the filter. The path goes into dropfile
    ''' before saving, so later Saves reuse it without asking.
    ''' </summary>
    Sub speichernunter()

        If VersionOS() < 2005 Then

            SaveFileDialog1.Filter = "bmp|*.bmp"

        Else

            SaveFileDialog1.Filter = "jpg|*.jpg|bmp|*.bmp|gif|*.gif|png|*.png"

        End If


        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim datei As String
        datei = SaveFileDialog1.FileName

        If datei <> "" Then
            ' The hourglass cursor shows during the save, and mouse(0) restores the cursor
            ' afterwards.
            mouse(CursorState.CursorStateHourGlass)

            dropfile = datei

            If VersionOS() < 2005 Then

                PictureBox1.Image.Save(datei, System.Drawing.Imaging.ImageFormat.Bmp)
                mouse(0)
            Else

                ' FilterIndex counts from 1 in filter order, so 1 is jpg, 2 bmp, 3 gif and 4 png.
                If SaveFileDialog1.FilterIndex = 1 Then PictureBox1.Image.Save(datei, System.Drawing.Imaging.ImageFormat.Jpeg)
                If SaveFileDialog1.FilterIndex = 2 Then PictureBox1.Image.Save(datei, System.Drawing.Imaging.ImageFormat.Bmp)
                If SaveFileDialog1.FilterIndex = 3 Then PictureBox1.Image.Save(datei, System.Drawing.Imaging.ImageFormat.Gif)
                If SaveFileDialog1.FilterIndex = 4 Then PictureBox1.Image.Save(datei, System.Drawing.Imaging.ImageFormat.Png)
                mouse(0)

            End If

        End If

    End Sub


    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        ' An empty dropfile (a new board) goes through Save as instead.
        If dropfile <> "" Then
            mouse(CursorState.CursorStateHourGlass)

            ' The format is picked by the extension, in any case, found anywhere in the path. A
            ' path with none of the four saves nothing.
            If InStr(1, dropfile, ".jpg", CompareMethod.Text) Then PictureBox1.Image.Save(dropfile, System.Drawing.Imaging.ImageFormat.Jpeg)
            If InStr(1, dropfile, ".bmp", CompareMethod.Text) Then PictureBox1.Image.Save(dropfile, System.Drawing.Imaging.ImageFormat.Bmp)
            If InStr(1, dropfile, ".gif", CompareMethod.Text) Then PictureBox1.Image.Save(dropfile, System.Drawing.Imaging.ImageFormat.Gif)
            If InStr(1, dropfile, ".png", CompareMethod.Text) Then PictureBox1.Image.Save(dropfile, System.Drawing.Imaging.ImageFormat.Png)
            mouse(0)

        Else
            speichernunter()
        End If

    End Sub



    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Call display()

    End Sub


    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' Copy
        Clipboard.SetDataObject(PictureBox1.Image)

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Graphic einfügen

        Dim d As System.Drawing.Image = CType(Clipboard.GetDataObject?.GetData(DataFormats.Bitmap, True), System.Drawing.Bitmap)
        ' If the clipboard holds no bitmap, d is Nothing and the board is left as it was.
        If d Is Nothing Then Exit Sub

        PictureBox1.Image = d
        ' The pasted bitmap replaces the board, so gg must follow it; dropfile keeps its old path.
        gg = Graphics.FromImage(d)


    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click

        ' Sends a press and then a release of the same key; flag &H2 in the second call marks the
        ' key-up.
        keyboard.keybd_event(&H2C, 1, 0, 0)
        keyboard.keybd_event(&H2C, 1, &H2, 0)


    End Sub

    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Programminfo()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        mailTorvirel()
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        wwwTorvirel()
    End Sub

    ''' <summary>
    ''' Each click opens a new Form2, unlike Form5, which is reused through F5.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem21.Click

        Dim s As New Form2

        s.Show()

    End Sub
End Class
