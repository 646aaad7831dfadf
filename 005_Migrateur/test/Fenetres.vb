Imports System.Diagnostics

''' <summary>
''' Drives the windows of a program started in a process of its own, with xdotool.
''' </summary>
Module Fenetres
    Public Function Xdotool(ByVal args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim sortie As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return sortie.Trim()
        End Using
    End Function

    ''' <summary>
    ''' Repeats geste, an xdotool command for one of its windows, until the process ends (at most
    ''' 20 s, as the window may not take input at once); true when it ended.
    ''' </summary>
    Public Function TermineSur(ByVal p As Process, ByVal geste As String) As Boolean
        For essai As Integer = 1 To 20
            Xdotool(geste)
            If p.WaitForExit(1000) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The id of the last window whose title matches titre, once one is shown.
    ''' </summary>
    Public Function Fenetre(ByVal titre As String) As String
        Dim attente As Stopwatch = Stopwatch.StartNew()
        Dim ids As String = ""
        While ids = "" AndAlso attente.ElapsedMilliseconds < 20000
            Threading.Thread.Sleep(200)
            ids = Xdotool("search --onlyvisible --name """ & titre & """")
        End While
        Return ids.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Last()
    End Function
End Module
