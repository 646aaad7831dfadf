Imports System.Data.OleDb
Imports System.IO
''' <summary>
''' Drives one herd's export. On OK it has the legacy database write an SQL export file through the
''' VisM control, copies the Access template into the DSA folder under LeFichier, empties its tables
''' and replays the file line by line as statements. It then zips the filled database with AbaleZip
''' and closes. Form2_Load checks the three folders first and ends the program if any is missing.
''' Every step reads notroup, LeFichier, Chemin and the folder paths, which this form never changes,
''' and Extraire is the splitter used to pull table names, version and time out of strings.
''' </summary>
Public Class Form2

    ''' <summary>
    ''' Returns the ind-th field (1-based) of str split on SousStr, or an empty string when there is
    ''' no such field.
    ''' </summary>
    Public Function Extraire(ByVal str As String, ByVal SousStr As String, ByVal ind As Integer)
        Dim i As Integer
        Dim indsep(100) As Integer
        Dim deb(100) As Integer
        Dim fin(100) As Integer
        Dim nbr As Integer
        Dim pos As Integer

        Dim newstringrow As String
        Dim asubstrings() As String
        Dim delimiterchar As Char

        ' Appending the delimiter closes the last field like the others.
        str = str & SousStr
        ' A one-character delimiter goes through String.Split, which is case-sensitive; for
        ' example "a.b.c" with "." and 2 gives "b".
        If Len(SousStr) = 1 Then
            newstringrow = str
            delimiterchar = CType(SousStr, Char)
            Extraire = ""
            Try
                asubstrings = newstringrow.Split(delimiterchar)
                ' An ind of 0 or past the last field throws and is caught, giving an empty string.
                Extraire = asubstrings(ind - 1)
            Catch exc As Exception
                Extraire = ""
            End Try
        Else
            nbr = 0
            ' For longer delimiters, indsep holds the 1-based position of the last character of each
            ' match, found case-insensitively; indsep(0) stays 0 so the first field starts at the
            ' beginning of the string.
            indsep(1) = InStr(str, SousStr, CompareMethod.Text) + (Len(SousStr) - 1)

            nbr = 1
            Do Until indsep(nbr) <= 0
                nbr = nbr + 1
                ' Each search restarts at the last character of the previous match. When nothing
                ' more is found, InStr gives 0, pos becomes Len(SousStr)-1, indsep(nbr) is left at 0
                ' and the loop ends, so nbr is the match count plus one.
                pos = InStr(indsep(nbr - 1), str, SousStr, CompareMethod.Text) + (Len(SousStr) - 1)
                If pos = 0 Then Exit Do
                If pos > Len(SousStr) - 1 Then
                    indsep(nbr) = pos
                End If
            Loop
            ' This extra slot closes the final field at the end of the string.
            indsep(nbr) = Len(str)
            deb(0) = 0
            fin(0) = 0
            For i = 0 To nbr - 1
                deb(i) = indsep(i)
                ' fin(i) is the 1-based start of the next match, so the length fin-deb-1 stops
                ' just before it.
                fin(i) = indsep(i + 1) - (Len(SousStr) - 1)
                If i = nbr - 1 Then fin(i) = Len(str) + 1
            Next
            Extraire = ""
            If ind <= nbr Then
                ' Traced: Extraire("INSERT INTO Animal VALUES (1)", "INTO ", 2) appends "INTO ",
                ' finds matches ending at 12 and 34 in 34 characters, so deb(1)=12 and fin(1)=30,
                ' and Substring(12, 17) gives "Animal VALUES (1)".
                Extraire = str.Substring(deb(ind - 1), fin(ind - 1) - deb(ind - 1) - 1)
            End If
        End If

    End Function

    ''' <summary>
    ''' Overwrites any earlier file of that name with a fresh copy of Template.mdb from Chemin. A
    ''' missing template throws to the caller, which does not catch it.
    ''' </summary>
    Private Sub ConstruireFichier(ByVal nomfich As String)
        Dim Fich As FileInfo
        Dim source As String
        source = Chemin & "Template.mdb"

        Fich = New FileInfo(source)
        Fich.CopyTo(LeRepertoireDSA & nomfich, True)
    End Sub

    Private Sub FaireLeFichierSQL()
        Dim Erreur As Boolean = False
        Dim FichierSQL As String
        Try
            ' Setting Code and then ExecFlag = 1 runs the line in the legacy database and leaves
            ' its result in VALUE. Doubling the quotes keeps notroup a single string literal, and
            ' a VALUE of "0" means success.
            VisM1.Code = "s VALUE=$$io^main(""" & Replace(notroup, """", """""") & """)" '*** appel de la fonction qui se charge de construire les fichiers sql
            VisM1.ExecFlag = 1
            If VisM1.VALUE = "0" Then
                FichierSQL = Chemin & "Sql\" & notroup & "_Export.sql"
                ' The conversion runs only after a successful export, and its own VALUE replaces
                ' the first one in the check below.
                VisM1.Code = "s VALUE=$$ConvertSQL^util(""" & Replace(FichierSQL, """", """""") & """)"
                VisM1.ExecFlag = 1
            End If
            If VisM1.VALUE <> "0" Then Erreur = True
            ' The export is closed with an empty herd argument even after a failure, before the
            ' program is ended.
            VisM1.Code = "s VALUE=$$io^main("""")" ' *** Fermer les fichiers
            VisM1.ExecFlag = 1
            If Erreur = True Then
                MsgBox("Erreur fatale le programme doit fermer" & Chr(13) & _
                        "La création du fichier temporaire " & notroup & "_Export.sql est incomplète.", MsgBoxStyle.Exclamation)
                End
            End If
        Catch exc As Exception
            ' An exception ends the program too, so Button1_Click never goes on with a stale or
            ' missing file.
            MsgBox(exc.Message & " Erreur pendant la création du fichier temporaire " & notroup & "_Export.sql", MsgBoxStyle.Critical)
            End
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: the SQL file is produced before it is read, and the template copy exists
    ''' before the connection opens on it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim lig As String
        Dim lastline As String
        Dim sChainetable As String
        Dim derniertable As String
        Dim sr As StreamReader
        Dim dao As OleDbCommand
        Dim cn2 As OleDbConnection

        Cursor = Cursors.WaitCursor
        '*** TRAITEMET DU FICHIER SQL , DES QU'UN FICHIER DSA EST CREE
        '*** A partir du fichier de requete generé par le programme du laiter
        '***Traitement:
        '*Suppresion de lignes inutiles
        '*Substitution du delete par insert
        '*Ajout de la colonne compte a la table InfoTroupeau
        '*Ajout de la colonne combinee
        '*Ajout de la colonne synchro
        FaireLeFichierSQL()


        '*** CREATION DE LA BASE POUR UN TROUPEAU DONNE
        '*** A partir de la base type template.mdb
        '*on copie le fichier template.MDB.
        ConstruireFichier(LeFichier)

        '***Interrogation de la base SQL du laiter:
        '*acces au fichier sql et recuperation des requetes
        '*connexion sur la base et execution des requetes
        cn2 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & LeRepertoireDSA & LeFichier & ";" & "User ID=Admin;Password=;Jet OLEDB:Database Password=<DB_PASSWORD>")
        dao = New OleDbCommand()
        cn2.Open()
        dao.Connection = cn2

        '*** VIDER LES TABLES
        dao.CommandText = "DELETE * FROM InfoTroupeau"
        ' The copied template is emptied table by table so that only this herd's rows end up in
        ' it. These statements run outside the Try, so a failure here is not caught.
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM Selecteurs"
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM Velage"
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM animal"
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM evenement"
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM Production"
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM Reservoir"
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM Quota"
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM ActesRegie"
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM Limbes"
        dao.ExecuteNonQuery()
        dao.CommandText = "DELETE * FROM NbrVeauAnne"
        dao.ExecuteNonQuery()
        Try
            ' Each line of this file is one complete statement and is executed exactly as read.
            sr = New StreamReader(LeRepertoireSQL & notroup & "_Export.sql") ' *** fichier qui contient les requetes sql


            lig = sr.ReadLine
            While Not lig Is Nothing
                ' sChainetable is the text between "INTO " and " VALUES". A line without "INTO "
                ' yields an empty string, which compares equal to the still unset derniertable, so
                ' no progress step fires for it.
                sChainetable = Extraire(Extraire(lig, "INTO ", 2), " VALUES", 1)
                If Not derniertable = sChainetable Then
                    derniertable = sChainetable
                    ' The progress values are fixed per table and assume the file lists the tables
                    ' in this order. A name missing from this list changes derniertable but leaves
                    ' the bar and label as they were.
                    Select Case derniertable
                        Case "InfoTroupeau"
                            Label2.Text = "Table InfoTroupeau en cours de migration"
                            ProgressBar1.Value = 3
                        Case "Selecteurs"
                            Label2.Text = "Table Selecteur en cours de migration"
                            ProgressBar1.Value = 5
                        Case "Animal"
                            Label2.Text = "Table Animal en cours de migration"
                            ProgressBar1.Value = 7
                        Case "Evenement"
                            Label2.Text = "Table Evenement en cours de migration"
                            ProgressBar1.Value = 20
                        Case "Velage"
                            Label2.Text = "Table Velage en cours de migration"
                            ProgressBar1.Value = 55
                        Case "Production"
                            Label2.Text = "Table Production en cours de migration"
                            ProgressBar1.Value = 65
                        Case "Reservoir"
                            Label2.Text = "Table Reservoir en cours de migration"
                            ProgressBar1.Value = 85
                        Case "Quota"
                            Label2.Text = "Table Quota en cours de migration"
                            ProgressBar1.Value = 90
                        Case "Limbes"
                            Label2.Text = "Table Limbes en cours de migration"
                            ProgressBar1.Value = 93
                        Case "NbrVeauAnne"
                            Label2.Text = "Table NbrveauAnne en cours de migration"
                            ProgressBar1.Value = 95
                        Case "ActesRegie"
                            Label2.Text = "Table ActesRegie en cours de migration"
                            ProgressBar1.Value = 97
                    End Select
                    ' DoEvents repaints the label and bar, because the whole loop runs on the UI
                    ' thread; it also lets a click on Annuler end the program mid-export.
                    Application.DoEvents()
                End If
                ' lastline keeps the statement being run so the error message can show it.
                lastline = lig
                dao.CommandText = lig
                dao.ExecuteNonQuery()
                lig = sr.ReadLine
            End While
            ProgressBar1.Value = 100
            sr.Close()
        Catch exc As Exception
            MsgBox("Erreur dans le troupeau: " & LeFichier & "  Pour la table [" & derniertable & "] " & Chr(13) & _
                 exc.Message & Chr(13) & "Ligne en Erreur: " & lastline)
            Cursor = Cursors.Default
            ' The rest of the file is skipped, so the program ends without zipping the partly
            ' filled database.
            End
        End Try
        cn2.Close()

        '***Fin de:   TRAITEMET DU FICHIER SQL , DES QU'UN FICHIER DSA EST CREE
        '***Creation du fichier zip:
        Label2.Text = "Création du fichier zip"
        zipper()
        Close()

    End Sub

    Private Sub zipper()
        Dim r As Integer
        Dim versiongenerale As String
        Dim ass As AssemblyInfo
        Dim heure As String

        ' If either folder is missing, the method returns without zipping, and the form then
        ' closes.
        If Not Directory.Exists(LeRepertoireDSA) Then
            MsgBox("Le répertoire '" & LeRepertoireDSA & "' n'existe pas, ou le périférique n'est pas près.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Not Directory.Exists(LeRepertoireDuZip) Then
            MsgBox("Le répertoire de destination'" & LeRepertoireDuZip & "' n'existe pas, ou le périférique n'est pas près.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor()

        ass = New AssemblyInfo
        ' Only the part of the version before the first dot is used, wrapped in parentheses.
        versiongenerale = "(" & Extraire(ass.Version, ".", 1) & ")"
        Try
            AbaleZip.FilesToProcess = LeRepertoireDSA & LeFichier
            ' Takes the second space-separated field of the current time string and removes its
            ' colons, so 14:05:09 becomes 140509. This relies on the culture's format putting the
            ' time in that field.
            heure = Replace(Extraire(DateTime.Now.ToString, " ", 2), ":", "")
            ' The name drops the first character of LeFichier and its ".dsa" (case-sensitive),
            ' then appends the date, the time and the version.
            AbaleZip.ZipFilename = LeRepertoireDuZip & "Synchro_IN_" & Replace(LeFichier.Substring(1), ".dsa", "") & "_" & Replace(Format(Date.Today, "yyyy-MM-dd"), ":", "") & " " & heure & versiongenerale & ".zip"
            r = AbaleZip.Zip()
            ' Zip returns 0 on success; any other code only shows a message.
            If r <> 0 Then
                MsgBox("Le fichier " & AbaleZip.ZipFilename & " n'as pas été correctement produit.", MsgBoxStyle.Critical)
            End If
        Catch exc As Exception
            Cursor = Cursors.Default

            MsgBox(exc.Message & Chr(13) & exc.Source, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim heure, versiongenerale As String
        Dim ass As AssemblyInfo

        ' Any missing folder ends the whole program before the form appears.
        If Not Directory.Exists(LeRepertoireDSA) Then
            MsgBox("Opération annulée. " & Chr(13) & "Le répertoire '" & LeRepertoireDSA & "' n'existe pas, ou le périférique n'est pas près.", MsgBoxStyle.Critical)
            End
        End If
        If Not Directory.Exists(LeRepertoireSQL) Then
            MsgBox("Opération annulée. " & Chr(13) & "Le répertoire '" & LeRepertoireSQL & "' n'existe pas, ou le périférique n'est pas près.", MsgBoxStyle.Critical)
            End
        End If
        If Not Directory.Exists(LeRepertoireDuZip) Then
            MsgBox("Opération annulée. " & Chr(13) & "Le répertoire '" & LeRepertoireDuZip & "' n'existe pas, ou le périférique n'est pas près.", MsgBoxStyle.Critical)
            End
        End If

        ass = New AssemblyInfo
        Text = Text & "         Version:" & Extraire(ass.Version, ".", 1)
        versiongenerale = "(" & Extraire(ass.Version, ".", 1) & ")"

        heure = Replace(Extraire(DateTime.Now.ToString, " ", 2), ":", "")
        ' This name is built from notroup and the time at load, so it can differ from the one
        ' zipper builds from LeFichier when OK is pressed.
        Label1.Text = "Le fichier SYNCHRO_IN_" & notroup & " " & Replace(Format(Date.Today, "yyyy-MM-dd"), ":", "") & " " & heure & versiongenerale & ".ZIP du troupeau " & notroup & " sera placé dans le répertoire:"
        Label3.Text = LeRepertoireDuZip
    End Sub

    ''' <summary>
    ''' Annuler ends the program at once without exporting anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub
End Class
