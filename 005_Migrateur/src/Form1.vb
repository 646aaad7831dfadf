Option Explicit On
Imports System.IO
Imports System.Data.OleDb
''' <summary>
''' Drives the migration window. Button2 has the VisM control turn chosen herd .gsa files into
''' &lt;herd&gt;_Export.sql scripts under Chemin\Sql. Migre copies Template.mdb to a&lt;herd&gt;.dsa
''' under Chemin\Dsa and replays each checked script line by line through OLE DB. BTZip packs each
''' checked .dsa file into its own archive in the folder shown in TBrepertoireZIP. Every path is
''' built by concatenating onto Chemin, which Form1_Load sets before any handler runs, so Chemin
''' must end with a backslash. Reporter refills the two file lists after each change on disk, and
''' Extraire cuts herd numbers, table names, version and time out of strings.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Writes the message three times on the calling thread, pausing 100 ms after each.
    ''' </summary>
    Shared Sub DoWork()
        For i As Integer = 0 To 2
            Console.WriteLine("Working thread...")
            Threading.Thread.Sleep(100)
        Next
    End Sub 'DoWork
    ''' <summary>
    ''' Returns the ind-th field (1-based) of str split on SousStr, or "" when there is no such
    ''' field. The separator is appended first, so the last real field always ends at a separator.
    ''' </summary>
    Function Extraire(ByVal str As String, ByVal SousStr As String, ByVal ind As Integer)
        Dim I, K As Integer
        Dim S As Integer
        Dim Strf As String
        Dim charsep As Char
        Dim Sep() As String
        str += SousStr
        ' A single-character separator uses String.Split. For example, "123_Export.sql" with "_"
        ' and 1 becomes "123_Export.sql_", splits to {"123","Export.sql",""} and returns "123". An
        ' out-of-range ind raises inside the Try and yields "".
        If Len(SousStr) = 1 Then
            strf = str
            charsep = CType(SousStr, Char)
            Extraire = ""
            Try
                sep = strf.Split(charsep)
                Extraire = sep(ind - 1)
            Catch ex As Exception
                Extraire = ""
            End Try
        Else
            Dim indsep(100), Deb(100), Fin(100) As Integer
            S = 0
            ' Multi-character path: indsep holds the 1-based position of the last character of
            ' each match, and indsep(0) stays 0 for the start of the string. The match uses
            ' case-insensitive text comparison.
            indsep(1) = InStr(str, SousStr, CompareMethod.Text) + (Len(SousStr) - 1)
            S = 1
            Do Until indsep(S) <= 0
                S += 1
                ' The search restarts at the last character of the previous match. A failed InStr
                ' gives 0 + Len-1, which is not greater than Len-1, so indsep(S) stays 0 and the
                ' loop ends.
                K = InStr(indsep(S - 1), str, SousStr, CompareMethod.Text) + (Len(SousStr) - 1)
                If K = 0 Then Exit Do
                If K > (Len(SousStr) - 1) Then indsep(S) = K
            Loop
            ' Overwrites the unused zero slot with the string length, so S is the number of
            ' fields.
            indsep(S) = Len(str)
            Deb(0) = 0
            Fin(0) = 0
            For I = 0 To S - 1
                Deb(I) = indsep(I)
                ' Fin is the 1-based start of the next separator. Used as a 0-based index, Deb
                ' lands on the first character after a separator. Trace for "INSERT INTO Animal
                ' VALUES (1)" with "INTO " and 2: indsep = 12, 34, then Len 34, so Substring(12,
                ' 30-12-1) returns "Animal VALUES (1)".
                Fin(I) = indsep(I + 1) - (Len(SousStr) - 1)
                If I = S - 1 Then Fin(I) = Len(str) + 1
            Next I
            Extraire = ""
            ' An ind larger than the field count returns "", and ind 0 is not guarded.
            If ind <= S Then Extraire = str.Substring(Deb(ind - 1), Fin(ind - 1) - Deb(ind - 1) - 1)
        End If
    End Function
    ''' <summary>
    ''' Loads every checked SQL script into a fresh copy of the template database. The buttons and
    ''' the script list, whose checked items the loop walks, are disabled because the DoEvents calls
    ''' below let clicks reach the form mid-run.
    ''' </summary>
    Private Sub Migre()
        Me.Cursor = Cursors.WaitCursor
        Button3.Enabled = False
        Button2.Enabled = False
        BTZip.Enabled = False
        BTNavig.Enabled = False
        CheckedListBox1.Enabled = False
        Dim i As Integer
        Dim febx As Object
        Dim ligne, nomtable, nomfich As String
        Dim ocmdexecute As OleDbCommand
        Dim con As OleDbConnection
        Dim sList, sChainetable As String
        Dim ficSql As StreamReader
        For Each febx In CheckedListBox1.CheckedItems 'Boucle sur chaque .sql
            ' "123_Export.sql" gives "a123.dsa". ConstruireFichier overwrites any existing file of
            ' that name.
            nomfich = "a" & Extraire(febx.ToString, "_", 1) & ".dsa"
            ConstruireFichier(nomfich)
            For i = 0 To CLBTables.Items.Count - 1
                ProgressBar1.Value = 0
                CLBTables.SetItemChecked(i, False)
            Next 'blanchiment des checklistebox
            Label1.Text = " (" + nomfich + ")"
            ' Each herd gets its own connection to its own .dsa copy, closed after its script
            ' whether or not it failed.
            con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Chemin + "Dsa\" + nomfich + ";User ID=Admin;Password=;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
            ocmdexecute = New OleDbCommand
            con.Open()
            ocmdexecute.Connection = con
            ' All eleven tables are emptied before loading, so the database holds only what this
            ' script inserts.
            ocmdexecute.CommandText = "DELETE * FROM InfoTroupeau"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM Selecteurs"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM Velage"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM animal"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM evenement"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM Production"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM Reservoir"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM Quota"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM ActesRegie"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM Limbes"
            ocmdexecute.ExecuteNonQuery()
            ocmdexecute.CommandText = "DELETE * FROM NbrVeauAnne"
            ocmdexecute.ExecuteNonQuery()
            Try
                ' Each line of the script is one complete SQL statement executed alone. Blank
                ' lines are still sent as commands.
                ficSql = New StreamReader(Chemin + "Sql\" + febx.ToString())
                'Il faudra parcourir les lignes du fichier .sql
                ligne = ficSql.ReadLine()
                Do
                    If ligne Is Nothing Then Exit Do
                    ' Pulls the word between "INTO " and " VALUES", e.g. "Animal" from "INSERT
                    ' INTO Animal VALUES (...)". The display is updated only when this name
                    ' differs from the previous line's.
                    sChainetable = Extraire(Extraire(ligne, "INTO ", 2), " VALUES", 1)
                    If Not nomtable = sChainetable Then
                        nomtable = sChainetable

                        ' Matching is case-sensitive, and names not listed leave the display
                        ' unchanged. The progress values are fixed steps, rising in the order the
                        ' tables are expected to appear in the script.
                        Select Case nomtable
                            Case "InfoTroupeau"
                                CLBTables.SetItemChecked(0, True)
                                ProgressBar1.Value = 3
                            Case "Selecteurs"
                                CLBTables.SetItemChecked(1, True)
                                ProgressBar1.Value = 5
                            Case "Animal"
                                CLBTables.SetItemChecked(2, True)
                                ProgressBar1.Value = 7
                            Case "Evenement"
                                CLBTables.SetItemChecked(3, True)
                                ProgressBar1.Value = 20
                            Case "Velage"
                                CLBTables.SetItemChecked(4, True)
                                ProgressBar1.Value = 55
                            Case "Production"
                                CLBTables.SetItemChecked(5, True)
                                ProgressBar1.Value = 65
                            Case "Reservoir"
                                CLBTables.SetItemChecked(6, True)
                                ProgressBar1.Value = 85
                            Case "Quota"
                                CLBTables.SetItemChecked(7, True)
                                ProgressBar1.Value = 90
                            Case "Limbes"
                                CLBTables.SetItemChecked(8, True)
                                ProgressBar1.Value = 93
                            Case "NbrVeauAnne"
                                CLBTables.SetItemChecked(9, True)
                                ProgressBar1.Value = 95
                            Case "ActesRegie"
                                CLBTables.SetItemChecked(10, True)
                                ProgressBar1.Value = 97
                        End Select
                        ' Lets the checkbox and progress bar repaint during the long statement
                        ' loop.
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    ' Keeps the statement being executed so the error handler can show the exact
                    ' failing line.
                    sList = ligne
                    ocmdexecute.CommandText = ligne
                    ocmdexecute.ExecuteNonQuery()
                    ligne = ficSql.ReadLine()
                Loop
                ' Item 10 and 100 % are set only when the whole file ran without an exception.
                CLBTables.SetItemChecked(10, True)
                ProgressBar1.Value = 100
                ficSql.Close()
            Catch ex As Exception
                ' The first failing statement ends this herd's load; the rows inserted before it
                ' stay. The loop then goes on with the next checked herd.
                LbErr.Items.Add("Erreur dans le troupeau: " & Extraire(febx.ToString, "_", 1) & ".dsa.  Pour la table [" & nomtable & "] ")
                LbErr.Items.Add(ex.Message)
                LbErr.Items.Add("Ligne en Erreur: " + sList)
                LbErr.Items.Add("")
                LbErr.Visible = True
                ' Grows the form so the error list, hidden at load by the shorter height, becomes
                ' visible.
                Me.Height = 490
                Me.Cursor = Cursors.Default
                If Not ficSql Is Nothing Then ficSql.Close()
            End Try
            con.Close()
        Next
        System.Windows.Forms.Application.DoEvents()
        ' Rescans Chemin\Dsa so the right-hand list shows the newly built databases.
        Reporter(Chemin + "Dsa", "a*.dsa")
        CheckedListBox2.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Me.Cursor = Cursors.Default
        Button3.Enabled = True
        Button2.Enabled = True
        BTZip.Enabled = True
        BTNavig.Enabled = True
        CheckedListBox1.Enabled = True
        MsgBox("Opération terminée")
    End Sub
    ''' <summary>
    ''' Refills CheckedListBox1 when typefich is "*Export.sql" and CheckedListBox2 when it is
    ''' "a*.dsa", listing file names only. Any other pattern touches neither list.
    ''' </summary>
    Sub Reporter(ByVal strPath As String, ByVal typefich As String)
        Dim strFullPath, location As String
        Dim fi As FileInfo
        Dim NoOfFiles As Integer
        Dim di As New DirectoryInfo(strPath)
        If typefich = "*Export.sql" Then CheckedListBox1.Items.Clear()
        If typefich = "a*.dsa" Then CheckedListBox2.Items.Clear()
        For Each fi In di.GetFiles(typefich)
            strFullPath = fi.FullName
            If typefich = "*Export.sql" Then CheckedListBox1.Items.Add(fi.Name)
            If typefich = "a*.dsa" And fi.Name <> "Template.mdb" Then CheckedListBox2.Items.Add(fi.Name)
            NoOfFiles += 1
        Next
        If NoOfFiles > 0 Then
            location = di.FullName & vbCr & "Number of .sql files in folder: " _
                & NoOfFiles.ToString & vbCr & "Last .sql file in folder: " _
                & strFullPath
        Else
            location = "No .txt files found."
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Chemin and the archive folder come from stored settings, with the shown defaults as
        ' fallbacks.
        Chemin = CType(LireRegistre("Software\\WELRIMEX\\MIGRATEUR\\", "Chemin", "C:\Laitier32\Migrateur\"), String)
        TBrepertoireZIP.Text = CType(LireRegistre("Software\\WELRIMEX\\MIGRATEUR\\", "CheminZIP", "C:\Laitier32\Migrateur\dsa\"), String)

        ' Both data folders must exist at start. End stops the whole process at once, without
        ' closing forms.
        If Not Directory.Exists(Chemin + "dsa\") Then
            'Message puis fermeture de l'application
            MsgBox("Fermeture de l'application. " + vbCr + "Le répertoire '" + Chemin + "dsa\' n'existe pas, ou le périférique n'est pas près.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical)
            End
        End If
        If Not Directory.Exists(Chemin + "sql\") Then
            'Message puis fermeture de l'application
            MsgBox("Fermeture de l'application. " + vbCr + "Le répertoire '" + Chemin + "sql\' n'existe pas, ou le périférique n'est pas près.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical)
            End
        End If

        ' UBound greater than 0 means at least two processes share this executable's name, so this
        ' second copy quits.
        ' Mono names every other managed process mono-sgen, so CopiesDuProgramme finds them there.
        If UBound(CopiesDuProgramme()) > 0 Then
            MsgBox("L'application est déjà ouverte.")
            End
        End If
        ' Starts compact with the error list hidden; Migre enlarges the form on the first error.
        LbErr.Visible = False
        Me.Height = 400
        Reporter(Chemin + "Sql", "*Export.sql")
        Reporter(Chemin + "Dsa", "a*.dsa")
    End Sub

    ''' <summary>
    ''' Copies Template.mdb from Chemin over Chemin\Dsa\nomfich. The following Reporter call scans
    ''' Chemin itself, not Chemin\Dsa, and refills CheckedListBox2 from there until Migre rescans
    ''' Dsa at its end.
    ''' </summary>
    Private Sub ConstruireFichier(ByVal nomfich As String)
        'Création du fichier a*.dsa
        Dim ficini As FileInfo
        Dim strPath As String
        strPath = Chemin + "Template.mdb"
        ficini = New FileInfo(strPath)
        ficini.CopyTo(Chemin + "dsa\" + nomfich, True)
        Reporter(Chemin, "a*.dsa")
    End Sub

    ''' <summary>
    ''' Converts each chosen .gsa file into an SQL script through VisM1, then lists the scripts.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim troupeau As String
        Dim fichiers As OpenFileDialog = New OpenFileDialog
        Dim mess As Boolean = False
        'paramètres de la boite de dialogue
        fichiers.InitialDirectory = "C:\Laitier32\troupeau\"
        fichiers.Filter = "Fichiers troupeau Laitier (*.gsa)|*.gsa"
        fichiers.FilterIndex = 2
        fichiers.Multiselect = True
        fichiers.RestoreDirectory = True
        If fichiers.ShowDialog = DialogResult.OK Then
            'Message d'attente
            Me.Cursor = Cursors.WaitCursor
            Dim fi As New FileInfo(fichiers.FileName)
            Dim NoOfFiles As Integer
            For NoOfFiles = fichiers.FileNames.GetLowerBound(0) To fichiers.FileNames.GetUpperBound(0)
                ' The herd number is the 8 characters starting at the second character of the file
                ' name, e.g. "X12345678" gives "12345678".
                troupeau = Mid(System.IO.Path.GetFileNameWithoutExtension(fichiers.FileNames(NoOfFiles)), 2, 8)
                VisM1.Code = "s VALUE=$$io^main(""" + troupeau + """)"
                ' Setting ExecFlag to 1 runs the string in Code, and the result is read back from
                ' VALUE.
                VisM1.ExecFlag = 1
                If VisM1.VALUE = "0" Then 'Si conversion avec succès alors migration
                    Dim nomfich As String
                    nomfich = Chemin + "Sql\" + troupeau + "_Export.sql"
                    ' The conversion runs only when the io call returned "0". Its output path must
                    ' match the "*Export.sql" pattern Reporter lists.
                    VisM1.Code = "s VALUE=$$ConvertSQL^util(""" + nomfich + """)"
                    VisM1.ExecFlag = 1
                    If VisM1.VALUE <> "0" Then mess = True
                End If
                ' Called with an empty herd after every file, whether or not the conversion ran.
                VisM1.Code = "s VALUE=$$io^main("""")"
                VisM1.ExecFlag = 1
                ' mess is never reset, so the first failed conversion ends the process. Files
                ' already converted in the batch stay on disk.
                If mess Then
                    MsgBox("Erreur fatale le programme doit fermer", MsgBoxStyle.Exclamation)
                    End
                End If
            Next NoOfFiles
        End If
        Reporter(Chemin + "Sql", "*Export.sql")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CheckedListBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckedListBox1.KeyDown
        ' With no selection, SelectedItem is Nothing, which VB compares equal to "", so the key is
        ' ignored.
        If e.KeyValue = 46 And CheckedListBox1.SelectedItem <> "" Then
            If MsgBox("Voulez-vous effacer le fichier : " & CheckedListBox1.SelectedItem & " ? ", MsgBoxStyle.YesNo, "Effacer") = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                ' Deletes the script from Chemin\Sql, then relists so the deleted entry
                ' disappears.
                Dim fich As New FileInfo(Chemin + "Sql\" & CheckedListBox1.SelectedItem)
                fich.Delete()
                Reporter(Chemin + "Sql", "*Export.sql")
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Migre()
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Button4 is hidden in the designer settings, so this runs only if it is made visible.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim L As New FormMerge
        L.Show()
    End Sub

    ''' <summary>
    ''' The dialog result is not checked. A cancelled fresh dialog leaves SelectedPath empty, which
    ''' restores the previous folder.
    ''' </summary>
    Private Sub BTNavig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNavig.Click
        FolderBrowserDialog1 = New FolderBrowserDialog
        Dim Precedent As String = TBrepertoireZIP.Text
        With FolderBrowserDialog1
            .Description = _
                "Sélectionnez le répertoire où copier le fichier servant à la synchronisation de votre troupeau."
            .ShowNewFolderButton = True
            'Racine
            .RootFolder = Environment.SpecialFolder.MyComputer
            .ShowDialog()
        End With
        TBrepertoireZIP.Text = Me.FolderBrowserDialog1.SelectedPath
        If TBrepertoireZIP.Text = "" Then
            TBrepertoireZIP.Text = Precedent
        ElseIf TBrepertoireZIP.Text.Substring(Len(TBrepertoireZIP.Text) - 1) <> "\" Then
            ' The trailing backslash is needed because BTZip appends the archive name directly.
            TBrepertoireZIP.Text += "\"
        End If
        ' Saves the folder so Form1_Load restores it on the next start.
        EcrireRegistre("Software\\WELRIMEX\\MIGRATEUR\\", "CheminZIP", TBrepertoireZIP.Text)
    End Sub

    ''' <summary>
    ''' Zips each checked .dsa into its own archive, named from the herd, today's date, the current
    ''' time and the version.
    ''' </summary>
    Private Sub BTZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTZip.Click
        Dim iZipMode As Integer
        'Variable pour la récupération du numéro de version 
        Dim InfosVersion As AssemblyInfo
        Dim Lavariable As String
        Dim DirInfo As DirectoryInfo
        Dim LeFichier As String
        Dim NbFichiers As Integer
        Dim febx As Object
        'Controles des répertoires    
        If Not Directory.Exists(TBrepertoireZIP.Text) _
            Or TBrepertoireZIP.Text = "\" Or TBrepertoireZIP.Text = "" Then
            MsgBox("Le répertoire '" + TBrepertoireZIP.Text + "' n'existe pas, ou le périférique n'est pas près.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical)
            TBrepertoireZIP.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor   'Message d'attente
        'Affectation du numéro de version
        InfosVersion = New AssemblyInfo
        Lavariable = "(" & Extraire(InfosVersion.Version, ".", 1) & ")"
        Try
            DirInfo = New DirectoryInfo(Chemin + "Dsa\") 'Chemin physique des données 
            For Each febx In CheckedListBox2.CheckedItems 'Boucle sur chaque a*.dsa
                LeFichier = febx.ToString   'Copie des fichiers sous leurs nom d'origine 
                NbFichiers += 1
                AbaleZip.FilesToProcess = Chemin + "Dsa\" + LeFichier
                Dim Leheure As String
                ' Takes the second space-separated field of the current date-time string and drops
                ' its colons, e.g. "14:05:09" becomes "140509". This depends on the culture's
                ' format.
                Leheure = Replace(Extraire(Date.Now.ToString, " ", 2), ":", "")
                ' For "a123.dsa", Substring(1) drops the leading "a", giving
                ' Synchro_IN_123_<yyyy-MM-dd> 140509(2).zip in the chosen folder.
                AbaleZip.ZipFilename = TBrepertoireZIP.Text + "Synchro_IN_" _
                    + Replace(LeFichier.Substring(1), ".dsa", "") + "_" _
                    + Replace(Format(Date.Today, "yyyy-MM-dd"), ":", "") + " " + Leheure + Lavariable + ".zip"
                iZipMode = CType(AbaleZip.Zip(), Integer)
                ' A non-zero Zip result only warns, and the loop goes on with the next file.
                If iZipMode <> 0 Then MsgBox("Le fichier " + AbaleZip.ZipFilename + " n'as pas été correctement produit.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical)
            Next
            If NbFichiers = 0 Then
                MsgBox("Aucun fichier de synchronisation n'a été zippé", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical)
            Else
            End If
        Catch ex As System.Exception
            ' Any exception stops the remaining files; archives already written stay.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message + vbCr + ex.Source, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CheckedListBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckedListBox2.KeyDown
        If e.KeyValue = 46 And CheckedListBox2.SelectedItem <> "" Then
            If MsgBox("Voulez-vous effacer le fichier : " & CheckedListBox2.SelectedItem & " ? ", MsgBoxStyle.YesNo, "Effacer") = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                ' Same pattern as the script list, but deletes from Chemin\Dsa and relists that
                ' folder.
                Dim fich As New FileInfo(Chemin + "Dsa\" & CheckedListBox2.SelectedItem)
                fich.Delete()
                Reporter(Chemin + "Dsa", "a*.dsa")
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Shown modally, then disposed explicitly, since a form shown with ShowDialog is not
        ' disposed when it closes.
        Dim FEV2 As New Formapropos
        FEV2.ShowDialog(Me)
        FEV2.Dispose()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Opens the page set as HelpNamespace in the designer, the same one the F1 help strings
        ' use.
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        End
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
End Class
