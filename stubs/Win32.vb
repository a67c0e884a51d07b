' Stand-in for the Win32 calls the code makes without a declaration (user32 FindWindow, GetAsyncKeyState, ShowScrollBar;
' kernel32 Beep): the host's answer in managed code, so they work under Mono as on Windows.
Module Win32Stellvertreter

    ' Finds only this program's own open windows by title (other processes' windows can't be seen here); else 0.
    Public Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
        For Each f As Form In Application.OpenForms
            If f.Text = lpWindowName Then Return f.Handle
        Next
        Return IntPtr.Zero
    End Function

    ' Only the mouse buttons are asked for (1 left, 2 right, 4 middle): &H8000 while held down.
    Public Function GetAsyncKeyState(ByVal vKey As Integer) As Short
        Dim Taste As MouseButtons = If(vKey = 1, MouseButtons.Left, If(vKey = 2, MouseButtons.Right, If(vKey = 4, MouseButtons.Middle, MouseButtons.None)))
        Return If(Taste <> MouseButtons.None AndAlso (Control.MouseButtons And Taste) = Taste, &H8000S, 0S)
    End Function

    ' The scroll bars of Mono's controls are not reachable by handle: nothing is changed.
    Public Function ShowScrollBar(ByVal hWnd As IntPtr, ByVal wBar As Integer, ByVal bShow As Boolean) As Boolean
        Return False
    End Function

    Public Function Beep(ByVal dwFreq As Integer, ByVal dwDuration As Integer) As Boolean
        Try
            Console.Beep(dwFreq, dwDuration)
            Return True
        Catch
            Return False
        End Try
    End Function

End Module
