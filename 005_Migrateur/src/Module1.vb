''' <summary>
''' The program's settings and the folders that Form1 and Form2 share, and the start: with a herd
''' number on the command line the one-herd export (Form2), otherwise the migration window (Form1).
''' The settings live under HKEY_CURRENT_USER\Software\WELRIMEX\MIGRATEUR.
''' </summary>
Module Module1
    Public Chemin As String
    Public notroup As String
    Public LeFichier As String
    Public LeRepertoireDSA As String
    Public LeRepertoireSQL As String
    Public LeRepertoireDuZip As String

    Public Sub Main(ByVal args() As String)
        Application.Run(FormDeDepart(args))
    End Sub

    ''' <summary>
    ''' Form2 for the herd named by the first argument, after reading the settings as Form1_Load
    ''' does; Form1 when there is no argument.
    ''' </summary>
    Public Function FormDeDepart(ByVal args() As String) As Form
        If args.Length = 0 Then Return New Form1
        Chemin = CType(LireRegistre("Software\\WELRIMEX\\MIGRATEUR\\", "Chemin", "C:\Laitier32\Migrateur\"), String)
        notroup = args(0)
        LeFichier = "a" & notroup & ".dsa"
        LeRepertoireDSA = Chemin & "Dsa\"
        LeRepertoireSQL = Chemin & "Sql\"
        LeRepertoireDuZip = CType(LireRegistre("Software\\WELRIMEX\\MIGRATEUR\\", "CheminZIP", "C:\Laitier32\Migrateur\dsa\"), String)
        Return New Form2
    End Function

    ''' <summary>
    ''' The running copies of this program, this one included. Mono names every other managed
    ''' process after the runtime (mono-sgen), so away from Windows the copies are those whose
    ''' command line names the program.
    ''' </summary>
    Public Function CopiesDuProgramme() As System.Diagnostics.Process()
        Dim nom As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then Return System.Diagnostics.Process.GetProcessesByName(nom)
        Dim copies As New System.Collections.Generic.List(Of System.Diagnostics.Process)
        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
            Try
                If Array.Exists(IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0)), Function(a) IO.Path.GetFileNameWithoutExtension(a) = nom) Then copies.Add(p)
            Catch ex As IO.IOException
                ' The process ended in the meantime.
            End Try
        Next
        Return copies.ToArray()
    End Function

    ''' <summary>
    ''' The value named nom under the key cle of the current user, or defaut when it is not set.
    ''' </summary>
    Public Function LireRegistre(ByVal cle As String, ByVal nom As String, ByVal defaut As Object) As Object
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(cle)
        If k Is Nothing Then Return defaut
        LireRegistre = k.GetValue(nom, defaut)
        k.Close()
    End Function

    Public Sub EcrireRegistre(ByVal cle As String, ByVal nom As String, ByVal valeur As Object)
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(cle)
        k.SetValue(nom, valeur)
        k.Close()
    End Sub
End Module
