''' <summary>
''' Shared helpers for a Windows CE program: native declarations into coredll and other libraries,
''' public module-level state used across forms, and small utilities. The routines that read or
''' write small text files in the executable's folder (Rotate.ini, color.ini, About.ini) each call
''' apath first, which also stores that folder in the shared Pfad. The language flag Sprache, set by
''' readSprache from the user's default language ID, chooses between German and English texts in
''' WeekdayNameB, msgShare and the web helpers. lesencolor loads two colors and hands them to
''' controlcolor, which needs the shared controls TX1, TX2, co, b1 to b3 and P1 to be assigned
''' beforehand.
''' </summary>
Module cerun501
    ''' <summary>
    ''' Pointer parameters are declared as Int32, so callers pass 0 for the security attributes,
    ''' environment, directory, startup info and process information.
    ''' </summary>
    Declare Function CreateProcess Lib "Coredll.dll" Alias "CreateProcessW" (ByVal lpApplicationName As String, ByVal lpCommandLine As String, ByVal lpProcessAttributes As Int32, ByVal lpThreadAttributes As Int32, ByVal bInheritHandles As Int32, ByVal dwCreationFlags As Int32, ByVal lpEnvironment As Int32, ByVal lpCurrentDirectory As Int32, ByVal lpStartupInfo As Int32, ByVal lpProcessInformation As Int32) As Int32
    Declare Sub Mouse_Event Lib "coredll.dll" Alias "mouse_event" (ByVal dwFlags As Int32, ByVal dx As Int32, ByVal dy As Int32, ByVal dwData As Int32, ByVal dwExtraInfo As Int32)
    Declare Function shellY Lib "shelly.dll" (ByVal lptstr As String) As Integer
    Declare Function SetWindowPos Lib "Coredll" (ByVal hwnd As Int32, ByVal hWndInsertAfter As Int32, ByVal x As Int32, ByVal Y As Int32, ByVal cx As Int32, ByVal cy As Int32, ByVal wFlags As Int32) As Int32
    Declare Function FindWindow Lib "Coredll" Alias "FindWindowW" (ByVal lpClassName As String, ByVal lpWindowName As String) As Int32
    Declare Function GetUserDefaultLangID Lib "Coredll" () As Int32
    Declare Function DTMFDial Lib "telvotra" (ByVal nummer As Integer) As Integer
    Declare Function GetDiskFreeSpaceExW Lib "coredll.dll" (ByVal lpDirectoryName As String, ByRef lpFreeBytesAvailableToCaller As Int32, ByRef lpTotalNumberOfBytes As Int32, ByRef lpTotalNumberOfFreeBytes As Int32) As Boolean
    Declare Function GetFileAttributes Lib "Coredll" Alias "GetFileAttributesW" (ByVal lpFileName As String) As Int32
    Public Declare Function GetFonts Lib "Font_DLL" (ByVal lpszPath As System.Text.StringBuilder, ByVal size As Integer) As Boolean
    ''' <summary>
    ''' These globals are late-bound Objects, so their types come from whatever code assigns them,
    ''' and comparisons such as Sprache = 0 or Share = False are resolved at run time.
    ''' </summary>
    Public app, exe, ver, Sprache, Sprache2, Sprache3, Share, Pfad, Power, maxcount, colory, farbe, radier As Object
    Public Const SWP_NOSIZE = &H1
    Public Const SWP_NOMOVE = &H2
    ''' <summary>
    ''' NOMOVE plus NOSIZE makes SetWindowPos ignore the zero position and size, so vorne, hinten
    ''' and most change only the Z order.
    ''' </summary>
    Public Const Flags = SWP_NOMOVE Or SWP_NOSIZE
    Public Const HWND_TOPMOST = -1
    Public Const HWND_MOST = 0
    Public Const HWND_NOTOPMOST = -2
    Public Const MOUSEEVENTF_MOVE = 1
    Public Const MOUSEEVENTF_LEFTDOWN = 2
    Public nn, nmax, imax As Integer
    Public nrx, dateix As String
    Public dropfile As String 'pic_DragDrop
    Public fName As String
    Public filter As String
    Public picold As Image
    Public pid, ansicht As Integer
    Public r1, r2, c1, OK, fHTML, cHTML As Boolean
    Public drehung As Object
    Public idx(10) As Integer
    Public co As ComboBox
    Public TX1, TX2 As TextBox
    Public colorx, color1, color2, colorz As System.Drawing.Color
    Public cR, cG, cB, dR, dG, dB As Long
    Public bx1, bx2, b1, b2, b3 As Button
    Public F1, F5, F55 As Form
    Public P1, P2, P3, P4 As PictureBox
    Public TM As Timer

    ''' <summary>
    ''' Opens the file only to read its length. For example, 5,000,000 bytes becomes 4882.8 " K",
    ''' which is still over 1000 and becomes 4.88, returned as "5 M". Exactly 1000 bytes stays "1000
    ''' B".
    ''' </summary>
    Public Function fileLen(ByVal Dateiname As String) As String
        '==== DATEI EINLESEN ===    
        On Error Resume Next
        Dim fstr5 As New IO.FileStream(Dateiname, IO.FileMode.Open, IO.FileAccess.Read)
        Dim Var5 As New IO.BinaryReader(fstr5)
        Dim z5 As Object = Var5.BaseStream.Length
        Var5.Close()
        Dim yy As Object = " B"
        If z5 > 1000 Then z5 = z5 / 1024 : yy = " K"
        If z5 > 1000 Then z5 = z5 / 1000 : yy = " M"
        Return CInt(z5) & yy
    End Function
    ''' <summary>
    ''' w uses 1 for Sunday through 7 for Saturday. Any other value leaves x unset and returns
    ''' Nothing.
    ''' </summary>
    Public Function WeekdayNameB(ByVal w As Object) As Object
        Dim x As String
        If Sprache = 0 Then
            If w = 2 Then x = "Montag"
            If w = 3 Then x = "Dienstag"
            If w = 4 Then x = "Mittwoch"
            If w = 5 Then x = "Donnerstag"
            If w = 6 Then x = "Freitag"
            If w = 7 Then x = "Samstag"
            If w = 1 Then x = "Sonntag"
        Else
            If w = 2 Then x = "Monday"
            If w = 3 Then x = "Tuesday"
            If w = 4 Then x = "Wednesday"
            If w = 5 Then x = "Thursday"
            If w = 6 Then x = "Friday"
            If w = 7 Then x = "Saturday"
            If w = 1 Then x = "Sunday"
        End If
        Return x
    End Function
    
    ''' <summary>
    ''' Hex returns unpadded uppercase digits, and lenX pads each one, so (255, 8, 0) gives
    ''' "#FF0800". A value over 255 yields more than two digits.
    ''' </summary>
    Public Function FarbeRGBtoHTML(ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer) As String
        Dim H, B, G As Object
        H = Hex(rr) : G = Hex(gg) : B = Hex(bb)
        Return "#" & lenX(H) & lenX(G) & lenX(B)
    End Function
    ''' <summary>
    ''' Only a single character is padded. Empty or longer strings pass through unchanged.
    ''' </summary>
    Public Function lenX(ByVal x As String) As String
        If Len(x) = 1 Then
            Return "0" & x
        Else
            Return x
        End If
    End Function
    ''' <summary>
    ''' A Color still at its default compares equal to Nothing and falls back to black. On a white
    ''' background, P1 is shown gray instead.
    ''' </summary>
    Public Sub controlcolor()
        If color1 = Nothing Then color1 = Color.Black
        If color2 = Nothing Then color2 = Color.Black
        TX1.BackColor = color1 : TX2.BackColor = color1 : co.BackColor = color1
        b1.BackColor = color1 : b2.BackColor = color1 : b3.BackColor = color1
        P1.BackColor = color1
        If color1 = Color.White Then P1.BackColor = Color.Gray
        TX1.ForeColor = color2 : TX2.ForeColor = color2 : co.ForeColor = color2
        b1.ForeColor = color2 : b2.ForeColor = color2 : b3.ForeColor = color2
    End Sub
    ''' <summary>
    ''' color.ini holds six lines of RGB integers, first the background color and then the text
    ''' color, followed by a line read as the Boolean cHTML. The values are also kept as Longs in
    ''' cR..dB.
    ''' </summary>
    Public Sub lesencolor()
        On Error Resume Next
        Pfad = apath()
        Dim Da2 As Object = Pfad & "color.ini"
        Dim re2 As IO.StreamReader = IO.File.OpenText(Da2)
        Dim s1, s2, s3, s4, s5, s6 As Object
        s1 = re2.ReadLine : s2 = re2.ReadLine : s3 = re2.ReadLine
        s4 = re2.ReadLine : s5 = re2.ReadLine : s6 = re2.ReadLine
        cHTML = re2.ReadLine
        re2.Close()
        cR = CLng(s1) : cG = CLng(s2) : cB = CLng(s3)
        dR = CLng(s4) : dG = CLng(s5) : dB = CLng(s6)
        color1 = Color.FromArgb(CInt(s1), CInt(s2), CInt(s3))
        color2 = Color.FromArgb(CInt(s4), CInt(s5), CInt(s6))
        ' Runs last so the controls pick up the colors just loaded.
        controlcolor()
    End Sub
    ''' <summary>
    ''' Numbers are not zero-padded, so 5 March 2004 becomes "2004/3/5".
    ''' </summary>
    Public Function ConvertSQLDate(ByVal ueStr As Object) As Object
        Return DatePart("yyyy", ueStr) & "/" _
        & DatePart("m", ueStr) & "/" _
        & DatePart("d", ueStr)
    End Function
    ''' <summary>
    ''' Shows the notice only when Share is True. A Sprache value other than 0 or 1 leaves txt as
    ''' Nothing.
    ''' </summary>
    Public Sub msgShare()
        If Share = False Then Exit Sub
        Dim txt As Object
        If Sprache = 0 Then
            txt = "Dies ist eine Demoversion, es sind nicht alle Funktionen verfügbar. Es werden nur 3 Datensätze angezeigt. "
        End If
        If Sprache = 1 Then txt = "This is a Demo version. Not all functions are available. It show only 3 records."
        MsgBox(txt, MsgBoxStyle.Information, "Demo...")
    End Sub
    ''' <summary>
    ''' Returns the text after the last backslash found, so "\Temp\pic.jpg" gives "pic.jpg". The
    ''' final character is never examined, so "\a\b\" gives "b\". A path with no backslash returns
    ''' Nothing.
    ''' </summary>
    Public Function datei12(ByVal dateipfad As Object) As Object
        On Error Resume Next
        Dim a, i As Object
        For i = 1 To Len(dateipfad) - 1
            If Mid(dateipfad, i, 1) = "\" Then
                a = Mid(dateipfad, i + 1, Len(dateipfad))
            End If
        Next
        If a = " " Then a = ""
        Return a
    End Function
    ''' <summary>
    ''' Scans backward for the last dot and returns the lowercased extension, so "Bild.JPG" gives
    ''' "jpg". Without a dot, the result stays Nothing.
    ''' </summary>
    Public Function datei3(ByVal dateipfad As String) As String
        On Error Resume Next
        Dim a As String
        Dim i As Object
        For i = Len(dateipfad) - 1 To 1 Step -1
            If Mid(dateipfad, i, 1) = "." Then
                a = LCase(Mid(dateipfad, i + 1, Len(dateipfad)))
                Exit For
            End If
        Next
        If a = " " Then a = ""
        Return a
    End Function
    ''' <summary>
    ''' Returns True when MenuBarHeight under HKCU\ControlPanel\Sip is above 26, and False at 26 or
    ''' below.
    ''' </summary>
    Public Function vga() As Object
        On Error Resume Next
        Dim reg2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("ControlPanel\Sip", False)
        Dim value2 As Object = reg2.GetValue("MenuBarHeight")
        reg2.Close()
        If value2 > 26 Then Return True 'vorhanden
        If value2 <= 26 Then Return False 'nicht vorhanden
    End Function
    ''' <summary>
    ''' True only when the working area is wider than it is tall: 320x240 gives 1.33, which is True,
    ''' while a square screen gives False.
    ''' </summary>
    Public Function quer() As Object
        Dim sw, sh As Object
        sw = Screen.PrimaryScreen.WorkingArea.Width
        sh = Screen.PrimaryScreen.WorkingArea.Height
        Dim xx, aa As Object
        aa = sw / sh
        If aa < 1 Then xx = False
        If aa = 1 Then xx = False
        If aa > 1 Then xx = True
        Return xx
    End Function
    ''' <summary>
    ''' Passes "cplmain.cpl,Option1,Option2" as the command line of ctlpnl.exe.
    ''' </summary>
    Public Sub ControlPanel(ByVal Option1 As Object, ByVal Option2 As Object)
        Shellx("ctlpnl.exe", "cplmain.cpl," & Option1 & "," & Option2)
    End Sub
    ''' <summary>
    ''' Counterpart of speichern: reads the first line of Rotate.ini into drehung.
    ''' </summary>
    Public Sub lesen()
        On Error Resume Next
        Pfad = apath()
        Dim re As IO.StreamReader
        Dim Da As Object = Pfad & "Rotate.ini"
        re = IO.File.OpenText(Da)
        drehung = re.ReadLine()
        re.Close()
    End Sub
    Sub speichern()
        On Error Resume Next
        Pfad = apath()
        Dim sw As IO.StreamWriter
        Dim Da As Object = Pfad & "Rotate.ini"
        ' CreateText replaces any existing Rotate.ini, so only the current drehung is kept.
        sw = IO.File.CreateText(Da)
        sw.WriteLine(drehung)
        sw.Flush() : sw.Close()
    End Sub
    Public Sub Sleep(ByVal zeit As Object)
        System.Threading.Thread.Sleep(CInt(zeit))
    End Sub
    ''' <summary>
    ''' The low byte of the language ID is the primary language. A value of 7 selects Sprache 0, the
    ''' German texts, and any other value selects 1. Sprache2 keeps that byte and Sprache3 keeps the
    ''' full ID.
    ''' </summary>
    Public Sub readSprache()
        On Error Resume Next
        Dim value As Object = (GetUserDefaultLangID() And 255)
        If value = 7 Then Sprache = 0 Else Sprache = 1
        Sprache2 = (GetUserDefaultLangID() And 255)
        Sprache3 = (GetUserDefaultLangID())
    End Sub
    ''' <summary>
    ''' Returns the executing assembly's folder with a trailing backslash and also stores it in
    ''' Pfad, so callers can append file names directly.
    ''' </summary>
    Public Function apath() As Object
        Dim M6 As Object = IO.Path.GetDirectoryName([System].Reflection.Assembly.GetExecutingAssembly.Location)
        Dim v As Object
        If Mid(M6, Len(M6)) <> "\" Then
            v = M6 & "\"
        Else
            v = M6
        End If
        Pfad = v
        Return v
    End Function
    ''' <summary>
    ''' Returns CreateProcess's result, which is nonzero on success. Because no process information
    ''' is requested, no handles come back to the caller.
    ''' </summary>
    Public Function Shellx(ByVal Dateiname As String, ByVal optionx As String) As Object
        ' Start WM Program
        On Error Resume Next
        Shellx = CreateProcess(Dateiname, optionx, 0, 0, 0, 0, 0, 0, 0, 0)
    End Function
    ''' <summary>
    ''' Sends a mouse-move event with zero distance, so an input event occurs without moving the
    ''' pointer.
    ''' </summary>
    Public Sub noOff()
        Mouse_Event(MOUSEEVENTF_MOVE, 0, 0, 0, 0)
    End Sub
    ''' <summary>
    ''' Only the hourglass state sets WaitCursor. Every other value restores the default cursor.
    ''' </summary>
    Public Sub mouse(ByVal strState As Object)
        On Error Resume Next
        If strState = CursorState.CursorStateHourGlass Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Else
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' About.ini must be written before about.exe starts. Its lines are the name with "[Demo]" or
    ''' "[Full]", then ver with the executable's creation date, then a blank line. This depends on
    ''' app, exe and ver being set.
    ''' </summary>
    Public Sub Programminfo()
        On Error Resume Next
        Dim M6 As Object = apath()
        Dim s60y, s61y As Object
        s61y = ver & " Time: " & FormatDateTime(System.IO.File.GetCreationTime(M6 & exe), DateFormat.ShortDate)
        If Share = True Then
            s60y = app & " [Demo]"
        Else
            s60y = app & " [Full]"
        End If
        Dim Dab As Object = M6 & "About.ini"
        Dim fn6y As IO.StreamWriter = System.IO.File.CreateText(Dab)
        fn6y.WriteLine(s60y)
        fn6y.WriteLine(s61y)
        fn6y.WriteLine("")
        fn6y.Flush()
        fn6y.Close()
        Shellx(M6 & "about.exe", "")
    End Sub
    ''' <summary>
    ''' Chooses the German or English page by Sprache and appends app as the query string.
    ''' </summary>
    Public Sub mailTorvirel()
        If Sprache = 0 Then
            openInternet("http://www.vendor.example/asp/emailppc.aspx?" & app)
        Else
            openInternet("http://www.vendor.example/asp/en/emailppc.aspx?" & app)
        End If
    End Sub
    Public Sub wwwTorvirel()
        If Sprache = 0 Then
            openInternet("http://www.vendor.example")
        Else
            openInternet("http://www.vendor.example/asp/en")
        End If

    End Sub
    ''' <summary>
    ''' The URL is passed as the command line of iexplore.exe.
    ''' </summary>
    Public Sub openInternet(ByVal URL As String)
        Shellx("iexplore.exe", URL)
    End Sub
    ''' <summary>
    ''' Finds the window by a fixed class name and the form's caption, so the form's Text must be
    ''' unique among such windows. HWND_TOPMOST keeps it above other windows.
    ''' </summary>
    Public Sub vorne(ByVal Form As Control)
        On Error Resume Next
        Dim hwnd As Object = FindWindow("#NETCF_AGL_BASE_", Form.Text)
        SetWindowPos(hwnd, HWND_TOPMOST, 0, 0, 0, 0, Flags)
    End Sub
    ''' <summary>
    ''' HWND_NOTOPMOST removes the topmost status set by vorne.
    ''' </summary>
    Public Sub hinten(ByVal Form As Form)
        On Error Resume Next
        Dim hwnd As Object = FindWindow("#NETCF_AGL_BASE_", Form.Text)
        SetWindowPos(hwnd, HWND_NOTOPMOST, 0, 0, 0, 0, Flags)
    End Sub
    ''' <summary>
    ''' HWND_MOST is 0, which raises the window to the top of the Z order without making it topmost.
    ''' </summary>
    Public Sub most(ByVal Form As Form)
        On Error Resume Next
        Dim hwnd As Object = FindWindow("#NETCF_AGL_BASE_", Form.Text)
        SetWindowPos(hwnd, HWND_MOST, 0, 0, 0, 0, Flags)
    End Sub
    ''' <summary>
    ''' Checks run in order and later matches overwrite earlier ones. For example, 4.21 gives 2004,
    ''' 5.1 gives 2005, and 5.2 gives 2006. Versions below 3.0, or 3.x with x not 0, return 0.
    ''' </summary>
    Public Function VersionOS() As Integer
        Dim ver As Object = System.Environment.OSVersion.Version.Major
        Dim ver2 As Object = System.Environment.OSVersion.Version.Minor
        Dim Version2 As Integer = 0
        If ver = 3 And ver2 = 0 Then Version2 = 2002
        If ver >= 4 And ver2 >= 0 Then Version2 = 2003
        If ver >= 4 And ver2 >= 20 Then Version2 = 2004
        If ver >= 5 And ver2 >= 0 Then Version2 = 2005
        If ver >= 5 And ver2 >= 2 Then Version2 = 2006
        Return Version2
    End Function
End Module
