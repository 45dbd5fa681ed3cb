''' <summary>
''' Declares the native keybd_event call from coredll.dll, which synthesizes key presses.
''' </summary>
Public Class keyboard
    Public Declare Sub keybd_event Lib "coredll.dll" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Int32, ByVal dwExtraInfo As Int32)
End Class
