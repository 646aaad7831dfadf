Module Module1
    Public Sub Main()
        Try
            ' A class name of Nothing matches any window class, so only the title must match
            ' exactly.
            Dim hwnd As IntPtr = FindWindow(Nothing, "DSA-lite")
            ' PostMessage queues WM_CLOSE (&H10) and returns without waiting, and its result is
            ' ignored.
            If hwnd.ToInt32 > 0 Then postmessage(hwnd, &H10, 0, 0)
        Catch ex As Exception

        End Try
    End Sub
    ' A Declare passes its strings by reference, and Mono fails on a null one (the class name), so
    ' the class name goes as a plain ANSI string.
    Private Declare Function FindWindow Lib "coredll.dll" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Private Declare Function postmessage Lib "coredll.dll" Alias "PostMessage" (ByVal Hwnd As IntPtr, ByVal msg As Integer, ByVal wpara As Integer, ByVal lparam As Integer) As Integer
End Module
