' Stand-in for Windows' user32 keybd_event, which cannot be had here: it sends the key to the
' X display through the XTest extension, so that it reaches the focused window as a real key would.
Public Module Module_user32

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (ByVal display As IntPtr, ByVal keysym As IntPtr) As Byte
    Private Declare Function XFlush Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
    Private Declare Function XTestFakeKeyEvent Lib "libXtst.so.6" (ByVal display As IntPtr, ByVal keycode As Integer, ByVal isPress As Integer, ByVal delay As IntPtr) As Integer

    Private Display As IntPtr = IntPtr.Zero

    ' Virtual-key code to X keysym: digits as they are, letters lower case, and the keys the POS keypad sends.
    Private Function VkToKeysym(ByVal vk As Integer) As Integer
        Select Case vk
            Case &H30 To &H39 : Return vk
            Case &H41 To &H5A : Return vk + 32
            Case 27 : Return &HFF1B
            Case 8 : Return &HFF08
            Case 13 : Return &HFF0D
            Case 110 : Return &H2E
        End Select
        Return vk
    End Function

    Public Sub keybd_event(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
        If Display = IntPtr.Zero Then Display = XOpenDisplay(IntPtr.Zero)
        If Display = IntPtr.Zero Then Exit Sub
        Dim keycode = XKeysymToKeycode(Display, New IntPtr(VkToKeysym(bVk)))
        If keycode = 0 Then Exit Sub
        XTestFakeKeyEvent(Display, keycode, If((dwFlags And 2) = 0, 1, 0), IntPtr.Zero)
        XFlush(Display)
    End Sub

End Module
