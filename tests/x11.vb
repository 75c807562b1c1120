Imports System.Runtime.InteropServices

''' <summary>
''' Finds a program's window on the X display and asks it to close, as a window manager's close
''' button does (a WM_DELETE_WINDOW client message).
''' </summary>
Module x11
    ''' <summary>
    ''' 192 bytes is the size of Xlib's XEvent union on 64-bit builds, so XSendEvent can copy a full
    ''' event from this structure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Size:=192)>
    Private Structure client_message
        ''' <summary>
        ''' The fields follow XClientMessageEvent in order; sequential layout pads each int before
        ''' an IntPtr, as C does.
        ''' </summary>
        Public type As Integer
        Public serial As IntPtr
        Public send_event As Integer
        Public display As IntPtr
        Public window As IntPtr
        Public message_type As IntPtr
        Public format As Integer
        ''' <summary>
        ''' Sits where the first long of the message data goes.
        ''' </summary>
        Public protocol As IntPtr
    End Structure

    <DllImport("libX11.so.6")>
    Private Function XOpenDisplay(name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Function XInternAtom(display As IntPtr, name As String, only_if_exists As Boolean) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Function XSendEvent(display As IntPtr, window As IntPtr, propagate As Boolean, mask As IntPtr, ByRef message As client_message) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Function XCloseDisplay(display As IntPtr) As Integer
    End Function

    ''' <summary>The window whose title starts with title, or 0 when none shows within seconds.</summary>
    Function window_of(title As String, seconds As Integer) As Long
        ' Polls four times a second, so 30 seconds means 120 searches.
        For tries As Integer = 1 To seconds * 4
            Dim search As New ProcessStartInfo("xdotool", "search --onlyvisible --name """ & title & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Dim found As String = Process.Start(search).StandardOutput.ReadToEnd().Trim()
            ' xdotool prints one window id per line; the first one is used.
            If found <> "" Then Return CLng(found.Split(vbLf)(0))
            Threading.Thread.Sleep(250)
        Next
        Return 0
    End Function

    Sub close_window(window As Long)
        ' A null name opens the display named by the DISPLAY environment variable.
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' Type 33 is ClientMessage; format 32 marks the data as longs, which carry the
        ' WM_DELETE_WINDOW atom.
        Dim message As New client_message With {.type = 33, .window = New IntPtr(window), .format = 32,
                                                 .message_type = XInternAtom(display, "WM_PROTOCOLS", False),
                                                 .protocol = XInternAtom(display, "WM_DELETE_WINDOW", False)}
        ' With an empty event mask and no propagation, X delivers the event to the client that
        ' created the window.
        XSendEvent(display, New IntPtr(window), False, IntPtr.Zero, message)
        ' Closing the display flushes Xlib's output buffer, which is what actually sends the
        ' event.
        XCloseDisplay(display)
    End Sub
End Module
