' Tests the Migrateur in two ways. Form1 and Form2 are started in the test process through
' FormDeDepart, and copies are also run as separate mono processes, driven with xdotool, wherever
' the code ends its process. Each test points Chemin and CheminZIP in the current user's registry
' at a fresh temporary folder. Dispose restores the earlier values, deleting those that were
' unset, kills the launched copies and disposes open forms. The dsa and sql symbolic links make
' the lower-case names reach Dsa and Sql, and the databases are read back with Mono.Data.Sqlite.
' The tests run one at a time, since they share the registry key, the environment and Module1's
' fields.
Imports System.Diagnostics
Imports System.IO.Compression
Imports Microsoft.Win32
Imports Migrateur

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The Migrateur as its start joins it: settings under the current user's key, Chemin on a
''' temporary folder holding Dsa, Sql (reached as dsa and sql too), Template.mdb, the zip folder
''' and the herd files that the VisM stand-in reads.
''' </summary>
Public Class MigrateurTests
    Implements IDisposable

    ''' <summary>
    ''' The registry key holding the settings that FormDeDepart and Form1 read.
    ''' </summary>
    Private Const Cle As String = "Software\WELRIMEX\MIGRATEUR"
    ''' <summary>
    ''' Ends in "/" so that concatenations such as chemin &amp; "Sql/" form paths; the program
    ''' itself appends "Dsa\" and "Sql\".
    ''' </summary>
    Private ReadOnly chemin As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "/"
    Private ReadOnly zip As String = chemin & "zip/"
    ''' <summary>
    ''' The values from before the test, Nothing when unset, so that Dispose can restore or delete
    ''' them.
    ''' </summary>
    Private ReadOnly reglages As New Dictionary(Of String, Object)
    ''' <summary>
    ''' Every copy started by Lancer; Dispose kills those still running.
    ''' </summary>
    Private ReadOnly lances As New List(Of Process)

    Public Sub New()
        For Each dossier As String In {"Dsa", "Sql", "zip", "gsa"}
            Directory.CreateDirectory(chemin & dossier)
        Next
        ' The link target is relative, so dsa points at Dsa in the same folder; deleting chemin &
        ' "dsa" later removes only the link.
        Process.Start("ln", "-s Dsa " & chemin & "dsa").WaitForExit()
        Process.Start("ln", "-s Sql " & chemin & "sql").WaitForExit()
        ' Each test gets its own copy of the template database, which one test writes a row into.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template.mdb"), chemin & "Template.mdb")
        Environment.SetEnvironmentVariable("VISM_GSA", chemin & "gsa")
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(Cle)
            For Each nom As String In {"Chemin", "CheminZIP"}
                reglages(nom) = k.GetValue(nom)
            Next
        End Using
        Regler("Chemin", chemin)
        Regler("CheminZIP", zip)
    End Sub

    ''' <summary>
    ''' Sets a setting and writes it out at once, for the programs started in their own process.
    ''' </summary>
    Private Shared Sub Regler(ByVal nom As String, ByVal valeur As String)
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(Cle)
            k.SetValue(nom, valeur)
            ' Flushed so that a copy started right afterwards in another process reads the new
            ' value.
            k.Flush()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only copies that are still running are killed, since Kill throws on a process that has
        ' exited.
        For Each p As Process In lances.Where(Function(l) Not l.HasExited)
            p.Kill()
        Next
        ' A snapshot list is taken because disposing a form removes it from OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(Cle)
            For Each reglage In reglages
                If reglage.Value Is Nothing Then k.DeleteValue(reglage.Key) Else k.SetValue(reglage.Key, reglage.Value)
            Next
        End Using
        Directory.Delete(chemin, True)
    End Sub

    Private Function Demarrer(ByVal ParamArray args() As String) As Form
        ' The same choice of form that Main makes, shown without Application.Run, so the test
        ' thread raises the events itself.
        Dim f As Form = FormDeDepart(args)
        f.Show()
        Return f
    End Function

    Private Shared Function Compter(ByVal base As String, ByVal table As String) As Long
        Using connexion As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & base)
            connexion.Open()
            Using requete As Mono.Data.Sqlite.SqliteCommand = connexion.CreateCommand()
                requete.CommandText = "SELECT COUNT(*) FROM " & table
                Return CLng(requete.ExecuteScalar())
            End Using
        End Using
    End Function

    Private Sub EcrireScript(ByVal troupeau As String, ByVal ParamArray lignes() As String)
        ' Written as <herd>_Export.sql in Sql; with no lines the script is empty.
        File.WriteAllLines(chemin & "Sql/" & troupeau & "_Export.sql", lignes)
    End Sub

    Private Shared Function Controles(ByVal parent As Control) As IEnumerable(Of Control)
        ' Each control is followed by all of its descendants, depth first, so controls nested
        ' inside dialogs are found.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controles(c)))
    End Function

    ''' <summary>
    ''' Starts the program in a process of its own, as its user does, since its End stops the
    ''' process that runs it.
    ''' </summary>
    Private Function Lancer(ByVal ParamArray args() As String) As Process
        Dim programme As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Migrateur.exe")
        ' The program path is quoted and the arguments are joined with spaces; the process is kept
        ' so that Dispose can kill it.
        lances.Add(Process.Start(New ProcessStartInfo("mono", """" & programme & """ " & String.Join(" ", args)) With {.UseShellExecute = False}))
        Return lances.Last()
    End Function

    ''' <summary>
    ''' The xdotool command that clicks the export window at (x, y) of its designed size, which
    ''' Mono scales to its font.
    ''' </summary>
    Private Shared Function ClicDansLExport(ByVal x As Integer, ByVal y As Integer) As String
        ' Two spaces after Migrateur match the export window's title, whereas the main window's
        ' title has one.
        Dim export As String = Fenetre("^Migrateur  .GSA/.DSA")
        Dim taille() As String = Xdotool("getwindowgeometry --shell " & export).Split({vbLf}, StringSplitOptions.None)
        ' The shell output lists WINDOW, X, Y, WIDTH and HEIGHT, so taille(3) is the width and
        ' taille(4) the height, scaled from 384×165. For example, a window 576 wide turns x = 150
        ' into 225.
        Return "mousemove --window " & export & " " & CInt(x * CInt(taille(3).Split("="c)(1)) / 384) & " " & CInt(y * CInt(taille(4).Split("="c)(1)) / 165) & " click 1"
    End Function

    <Fact>
    Public Sub LeDemarrageLitLesReglagesEtListeLesScriptsEtLesBases()
        ' notes.txt and b456.dsa sit beside the listed files, which shows that each list keeps
        ' only its own pattern.
        EcrireScript("123")
        File.WriteAllText(chemin & "Sql/notes.txt", "")
        File.WriteAllText(chemin & "Dsa/a123.dsa", "")
        File.WriteAllText(chemin & "Dsa/b456.dsa", "")

        Dim f1 = DirectCast(Demarrer(), Form1)

        Assert.Equal(chemin, Chemin)
        Assert.Equal(zip, f1.TBrepertoireZIP.Text)
        Assert.Equal({"123_Export.sql"}, f1.CheckedListBox1.Items.Cast(Of String)())
        Assert.Equal({"a123.dsa"}, f1.CheckedListBox2.Items.Cast(Of String)())
        Assert.False(f1.LbErr.Visible)

        ' Another pattern touches neither list.
        f1.Reporter(chemin & "Dsa", "b*.dsa")
        Assert.Equal({"123_Export.sql"}, f1.CheckedListBox1.Items.Cast(Of String)())
        Assert.Equal({"a123.dsa"}, f1.CheckedListBox2.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub UnDeuxiemeExemplaireOuUnDossierAbsentAvertitPuisTermine()
        Dim premier As Process = Lancer()
        Dim principale As String = Fenetre("^Migrateur .GSA/.DSA$")
        ' Mono runs Form1_Load, which looks for other copies, once the window is shown.
        Threading.Thread.Sleep(5000)
        ' The second copy shows a warning window titled Migrateur; Return dismisses it, that copy
        ' ends, and the first copy keeps running.
        Dim second As Process = Lancer()
        Assert.True(TermineSur(second, "key --window " & Fenetre("^Migrateur$") & " Return"))
        Assert.False(premier.HasExited)

        ' Fichier / Quitter ends the first.
        Assert.True(TermineSur(premier, "mousemove --window " & principale & " 23 8 click 1 sleep 1 mousemove --window " & principale & " 36 28 click 1"))

        ' Removes only the lower-case link, so a new copy finds its dsa folder missing, warns and
        ' ends.
        File.Delete(chemin & "dsa")
        Dim sansDsa As Process = Lancer()
        Assert.True(TermineSur(sansDsa, "key --window " & Fenetre("^Migrateur$") & " Return"))
    End Sub

    <Fact>
    Public Sub LExportDUnTroupeauSeTermineSurAnnulerUnEchecOuSansDossier()
        Dim annule As Process = Lancer("12345678")
        ' The click at (230, 143) of the designed window ends the export with nothing written to
        ' Dsa.
        Assert.True(TermineSur(annule, ClicDansLExport(230, 143)))
        Assert.Empty(Directory.GetFiles(chemin & "Dsa"))

        ' A statement that fails: its message, then the end, with no archive.
        File.WriteAllLines(chemin & "gsa/X12345678.gsa", {"Animal" & vbTab & "1001" & vbTab & "Bella"})
        Dim echec As Process = Lancer("12345678")
        ' A single click starts the export, which then waits on its message; only the Return
        ' keypress is repeated until the copy ends.
        Xdotool(ClicDansLExport(150, 143))
        Assert.True(TermineSur(echec, "key --window " & Fenetre("^Migrateur$") & " Return"))
        Assert.Empty(Directory.GetFiles(zip))

        ' OK on a herd that the server does not know: "Erreur fatale", then the end.
        Dim inconnu As Process = Lancer("99999999")
        Xdotool(ClicDansLExport(150, 143))
        Assert.True(TermineSur(inconnu, "key --window " & Fenetre("^Migrateur$") & " Return"))

        ' A CheminZIP that does not exist makes the copy warn and end at startup.
        Regler("CheminZIP", chemin & "absent/")
        Dim sansZip As Process = Lancer("12345678")
        Assert.True(TermineSur(sansZip, "key --window " & Fenetre("^Migrateur$") & " Return"))
    End Sub

    <Fact>
    Public Sub LeDemarrageChoisitLExportDUnTroupeauQuandOnLeNomme()
        ' With no argument, Form1 is returned; with a herd number, Module1's fields are built from
        ' Chemin, and "\" is appended even on this file system.
        Assert.IsType(Of Form1)(FormDeDepart({}))

        Assert.IsType(Of Form2)(FormDeDepart({"12345678"}))
        Assert.Equal({"12345678", "a12345678.dsa", chemin & "Dsa\", chemin & "Sql\", zip},
                     {notroup, LeFichier, LeRepertoireDSA, LeRepertoireSQL, LeRepertoireDuZip})
    End Sub

    <Fact>
    Public Sub ExtraireCoupeSurUnCaractereOuSurUnMot()
        ' Form1 and Form2 each have their own Extraire, so both are checked against the same
        ' cases.
        For Each extraire In New Func(Of String, String, Integer, Object)() {AddressOf New Form1().Extraire, AddressOf New Form2().Extraire}
            ' A one-character separator returns the piece asked for: piece 1 of "123_Export.sql"
            ' split on "_" is "123".
            Assert.Equal("123", extraire("123_Export.sql", "_", 1))
            ' Asking for a piece past the last one returns an empty string.
            Assert.Equal("", extraire("1.0.0.0", ".", 9))
            ' With a word as separator, 2 returns the text after it and 1 returns the text before
            ' it.
            Assert.Equal("Animal VALUES (1)", extraire("INSERT INTO Animal VALUES (1)", "INTO ", 2))
            Assert.Equal("Animal", extraire("Animal VALUES (1)", " VALUES", 1))
            ' When the separator is absent, piece 2 is empty.
            Assert.Equal("", extraire("DELETE FROM Animal", "INTO ", 2))
        Next
    End Sub

    <Fact>
    Public Sub AjouterUnTroupeauEcritSonScriptParVisM()
        File.WriteAllLines(chemin & "gsa/X12345678.gsa", {"Animal" & vbTab & "1001" & vbTab & "Bella", "InfoTroupeau" & vbTab & "12345678"})
        Dim f1 = DirectCast(Demarrer(), Form1)

        ' The open dialog is found by its type name; the path is typed into its editable combo and
        ' the button labelled Open is clicked.
        AuProchain(Of Form)(
            Sub(dialogue)
                Controles(dialogue).OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = chemin & "gsa/X12345678.gsa"
                Controles(dialogue).OfType(Of Button)().First(Function(b) b.Text.Contains("Open")).PerformClick()
            End Sub, "DialogForm")
        f1.Button2.PerformClick()

        ' InfoTroupeau comes first even though it is the second line of the gsa file; text values
        ' are quoted and numbers are not.
        Assert.Equal({"INSERT INTO InfoTroupeau VALUES (12345678)", "INSERT INTO Animal VALUES (1001, 'Bella')"},
                     File.ReadAllLines(chemin & "Sql/12345678_Export.sql"))
        Assert.Equal({"12345678_Export.sql"}, f1.CheckedListBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub MigrerRemplitUneCopieVideDuModele()
        Using connexion As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & chemin & "Template.mdb")
            connexion.Open()
            Using requete As Mono.Data.Sqlite.SqliteCommand = connexion.CreateCommand()
                ' The template gets a Quota row, yet the migrated base has none, so the base
                ' starts from an empty copy of the template.
                requete.CommandText = "INSERT INTO Quota VALUES (2025, 90)"
                requete.ExecuteNonQuery()
            End Using
        End Using
        EcrireScript("123", "INSERT INTO InfoTroupeau VALUES ('123', 'Ferme', 'Jean', '2026-12-01')",
                     "INSERT INTO Animal VALUES ('1001', 'Bella', 'HO', '2021-03-14')",
                     "INSERT INTO Animal VALUES ('1002', 'Rosie', 'HO', '2021-09-02')",
                     "INSERT INTO Evenement VALUES ('1001', '2026-02-11', 'VELA', 'Veau')")
        EcrireScript("456", "INSERT INTO InfoTroupeau VALUES ('456', 'Ferme', 'Luc', '2026-12-01')")
        Dim f1 = DirectCast(Demarrer(), Form1)
        f1.CheckedListBox1.SetItemChecked(f1.CheckedListBox1.Items.IndexOf("123_Export.sql"), True)
        Dim messages = RepondreAuxMessages(DialogResult.OK)
        ' A click on the script list mid-run, which reaches it only while the list is enabled.
        AuProchain(Of Form1)(Sub(f) If f.CheckedListBox1.Enabled Then f.CheckedListBox1.SetItemChecked(f.CheckedListBox1.Items.IndexOf("456_Export.sql"), True))

        f1.Button3.PerformClick()

        Dim base As String = chemin & "Dsa/a123.dsa"
        Assert.Equal({1L, 2L, 1L, 0L}, {Compter(base, "InfoTroupeau"), Compter(base, "Animal"), Compter(base, "Evenement"), Compter(base, "Quota")})
        Assert.Equal({0, 2, 3, 10}, f1.CLBTables.CheckedIndices.Cast(Of Integer)())
        ' The progress bar ends full.
        Assert.Equal(100, f1.ProgressBar1.Value)
        Assert.Equal({"a123.dsa"}, f1.CheckedListBox2.Items.Cast(Of String)())
        Assert.Equal({"Opération terminée"}, messages)
        Assert.False(f1.LbErr.Visible)
    End Sub

    <Fact>
    Public Sub UneLigneFautiveVaDansLaListeRougeAvecSaTable()
        EcrireScript("123", "INSERT INTO InfoTroupeau VALUES ('123', 'Ferme', 'Jean', '2026-12-01')",
                     "INSERT INTO Animal VALUES ('1001', 'Bella')",
                     "INSERT INTO Animal VALUES ('1002', 'Rosie', 'HO', '2021-09-02')")
        Dim f1 = DirectCast(Demarrer(), Form1)
        f1.CheckedListBox1.SetItemChecked(0, True)
        RepondreAuxMessages(DialogResult.OK)

        f1.Button3.PerformClick()

        Dim erreurs = f1.LbErr.Items.Cast(Of String)().ToArray()
        ' A failing statement adds four lines to the red list: the first names the herd and table,
        ' and the third quotes the line.
        Assert.Equal(4, erreurs.Length)
        Assert.Equal("Erreur dans le troupeau: 123.dsa.  Pour la table [Animal] ", erreurs(0))
        Assert.Equal("Ligne en Erreur: INSERT INTO Animal VALUES ('1001', 'Bella')", erreurs(2))
        Assert.True(f1.LbErr.Visible)
        ' The form grows to 490 to show the red list.
        Assert.Equal(490, f1.Height)
        ' Animal stays empty, so the valid row after the bad one is not kept either, while
        ' InfoTroupeau keeps its row.
        Assert.Equal({1L, 0L}, {Compter(chemin & "Dsa/a123.dsa", "InfoTroupeau"), Compter(chemin & "Dsa/a123.dsa", "Animal")})
    End Sub

    <Fact>
    Public Sub ProduireLesFichiersSynchroZippeLesBasesCochees()
        File.WriteAllText(chemin & "Dsa/a123.dsa", "base 123")
        File.WriteAllText(chemin & "Dsa/a456.dsa", "base 456")
        Dim f1 = DirectCast(Demarrer(), Form1)
        Dim messages = RepondreAuxMessages(DialogResult.OK)

        ' None checked: a message and no archive.
        f1.BTZip.PerformClick()
        ' Only a456.dsa is checked, so a123.dsa must not end up in the archive.
        f1.CheckedListBox2.SetItemChecked(f1.CheckedListBox2.Items.IndexOf("a456.dsa"), True)
        f1.BTZip.PerformClick()

        Dim archives = Directory.GetFiles(zip)
        Assert.Single(archives)
        ' The name holds the herd number without the a prefix, today's date, digits and (1).
        Assert.Matches("^Synchro_IN_456_" & Format(Today, "yyyy-MM-dd") & " [0-9]+\(1\)\.zip$", Path.GetFileName(archives(0)))
        Using archive As ZipArchive = ZipFile.OpenRead(archives(0))
            ' The entry holds the file name only, with no folder.
            Assert.Equal({"a456.dsa"}, archive.Entries.Select(Function(e) e.Name))
        End Using
        Assert.Equal({"Aucun fichier de synchronisation n'a été zippé"}, messages)

        ' A folder that is not there: a message.
        f1.TBrepertoireZIP.Text = chemin & "absent\"
        ' The message names the missing folder.
        f1.BTZip.PerformClick()
        Assert.Equal(2, messages.Count)
        Assert.Contains("absent", messages(1))
    End Sub

    <Fact>
    Public Sub ChoisirLeDossierZipLeGardeDansLesReglages()
        Dim f1 = DirectCast(Demarrer(), Form1)
        Directory.CreateDirectory(chemin & "envois")

        ' The folder dialog is answered by setting SelectedPath, then setting the shown dialog's
        ' result to OK.
        AuProchain(Of Form)(
            Sub(dialogue)
                f1.FolderBrowserDialog1.SelectedPath = chemin & "envois"
                dialogue.DialogResult = DialogResult.OK
            End Sub, "DialogForm")
        f1.BTNavig.PerformClick()

        ' A backslash is appended to the chosen path, and the path is also saved as CheminZIP in
        ' the registry.
        Assert.Equal(chemin & "envois\", f1.TBrepertoireZIP.Text)
        Assert.Equal(chemin & "envois\", LireRegistre(Cle, "CheminZIP", ""))
    End Sub

    <Theory>
    <InlineData(DialogResult.Yes, False)>
    <InlineData(DialogResult.No, True)>
    Public Sub SupprOteLeScriptOuLaBaseApresConfirmation(ByVal reponse As DialogResult, ByVal garde As Boolean)
        EcrireScript("123")
        File.WriteAllText(chemin & "Dsa/a123.dsa", "")
        Dim f1 = DirectCast(Demarrer(), Form1)
        Dim messages = RepondreAuxMessages(reponse)
        ' The key handlers are private, so they are called by reflection with a Delete key after
        ' item 0 is selected.
        Dim suppr = Sub(liste As CheckedListBox, gestionnaire As String)
                        liste.SelectedIndex = 0
                        GetType(Form1).GetMethod(gestionnaire, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1, {liste, New KeyEventArgs(Keys.Delete)})
                    End Sub

        suppr(f1.CheckedListBox1, "CheckedListBox1_KeyDown")
        suppr(f1.CheckedListBox2, "CheckedListBox2_KeyDown")

        Assert.Equal({"Voulez-vous effacer le fichier : 123_Export.sql ? ", "Voulez-vous effacer le fichier : a123.dsa ? "}, messages)
        Assert.Equal(garde, File.Exists(chemin & "Sql/123_Export.sql"))
        Assert.Equal(garde, File.Exists(chemin & "Dsa/a123.dsa"))
        ' Yes deletes the file and removes it from its list, and No keeps both, so the two lists
        ' hold 0 items or 2.
        Assert.Equal(If(garde, 2, 0), f1.CheckedListBox1.Items.Count + f1.CheckedListBox2.Items.Count)
    End Sub

    <Fact>
    Public Sub AProposMontreLeNomEtLaVersion()
        Dim f1 = DirectCast(Demarrer(), Form1)
        Dim texte As String = Nothing

        ' The about box is modal; the timer gathers its texts, then presses its AcceptButton to
        ' close it.
        AuProchain(Of Formapropos)(
            Sub(apropos)
                texte = String.Join(" ", Controles(apropos).Select(Function(c) c.Text))
                apropos.AcceptButton.PerformClick()
            End Sub)
        f1.MenuItem3.PerformClick()

        Assert.Contains("Migrateur .GSA/.DSA", texte)
        Assert.Contains(New AssemblyInfo().Version, texte)
    End Sub

    <Fact>
    Public Sub LAideOuvreLaPageParLeVisualiseur()
        Dim visualiseur As String = chemin & "visualiseur"
        ' The script writes its first argument into the page file; MONO_HELP_VIEWER makes Mono
        ' open help pages with it.
        File.WriteAllText(visualiseur, "#!/bin/sh" & vbLf & "echo ""$1"" > " & chemin & "page" & vbLf)
        Process.Start("chmod", "+x " & visualiseur).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", visualiseur)
        Dim f1 = DirectCast(Demarrer(), Form1)

        f1.MenuItem5.PerformClick()

        Dim attente As Stopwatch = Stopwatch.StartNew()
        ' The viewer starts in its own process, so the page file is polled for up to 5 s.
        While Not File.Exists(chemin & "page") AndAlso attente.ElapsedMilliseconds < 5000
            Threading.Thread.Sleep(100)
        End While
        Assert.Equal("C:/Laitier32/Migrateur/migrateur.htm", File.ReadAllText(chemin & "page").Trim())
    End Sub

    <Fact>
    Public Sub LExportDUnTroupeauFaitLaBaseEtLArchivePuisFerme()
        ' One Animal line and one Velage line, which must each become one row of a12345678.dsa.
        File.WriteAllLines(chemin & "gsa/X12345678.gsa", {"Animal" & vbTab & "1001" & vbTab & "Bella" & vbTab & "HO" & vbTab & "2021-03-14", "Velage" & vbTab & "1001" & vbTab & "2026-02-11" & vbTab & "3" & vbTab & "F"})
        Dim f2 = DirectCast(Demarrer("12345678"), Form2)
        ' Label3 shows the zip folder, and Label1 the archive name with the herd and today's date.
        Assert.Equal(zip, f2.Label3.Text)
        Assert.StartsWith("Le fichier SYNCHRO_IN_12345678 " & Format(Today, "yyyy-MM-dd"), f2.Label1.Text)

        ' Here the export disposes the form rather than ending the process, so it can run in the
        ' test process.
        f2.Button1.PerformClick()

        Assert.True(f2.IsDisposed)
        Assert.Equal({1L, 1L}, {Compter(chemin & "Dsa/a12345678.dsa", "Animal"), Compter(chemin & "Dsa/a12345678.dsa", "Velage")})
        Dim archive As String = Directory.GetFiles(zip).Single()
        Assert.StartsWith("Synchro_IN_12345678_", Path.GetFileName(archive))
        Using contenu As ZipArchive = ZipFile.OpenRead(archive)
            Assert.Equal("a12345678.dsa", contenu.Entries.Single().Name)
        End Using
    End Sub
End Class
