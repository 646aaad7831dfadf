''' <summary>
''' fermeture and DSA-lite as their users run them, each in a process of its own, DSA-lite on its
''' shipped herd and macro files.
''' </summary>
Public Class FermetureTests
    Implements IDisposable

    ''' <summary>
    ''' A random temp folder for each test instance; it becomes both programs' working directory, so
    ''' the copied herd and macro files stay separate.
    ''' </summary>
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private dsa As Process

    Public Sub New()
        Directory.CreateDirectory(dossier)
        For Each fichier As String In {"troupeau.txt", "macro.txt"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, fichier), Path.Combine(dossier, fichier))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' DSA-lite is killed only if it is still running, for example when fermeture did not close
        ' it, so the process does not outlive the test.
        If dsa IsNot Nothing AndAlso Not dsa.HasExited Then dsa.Kill()
        Directory.Delete(dossier, True)
    End Sub

    Private Function Lancer(ByVal programme As String) As Process
        ' Runs the program under mono from the test's output folder, with its path quoted; no
        ' shell is involved, so the returned process is the program itself.
        Return Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, programme) & """") With {.UseShellExecute = False, .WorkingDirectory = dossier})
    End Function

    <Fact>
    Public Sub FermetureFermeDsaLite()
        dsa = Lancer("SmartDeviceApplication1.exe")
        ' Waits for a visible window titled exactly Dsa-lite before fermeture starts, so there is
        ' something to close.
        Fenetre("^Dsa-lite$")

        Assert.True(Lancer("fermeture.exe").WaitForExit(10000))

        Assert.True(dsa.WaitForExit(10000))
        Assert.Equal(0, dsa.ExitCode)
    End Sub

    <Fact>
    Public Sub SansDsaLiteFermetureSeTermineAussitot()
        Dim fermeture As Process = Lancer("fermeture.exe")

        Assert.True(fermeture.WaitForExit(5000))
        Assert.Equal(0, fermeture.ExitCode)
    End Sub
End Class
