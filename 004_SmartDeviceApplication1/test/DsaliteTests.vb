' Tests the DSA-lite form inside the test process. Each test builds a temporary working folder
' holding a binary herd file, a macro file, a StorageCardPath.txt that names a card subfolder, and
' a binary log. It then shows dsalite and fires its controls, menus and buttons directly. Chaine,
' Fiche and EcrireTroupeau write the length-prefixed ASCII layout that the form reads, and Colonne
' reads a grid's bound DataTable back. The constructor changes the process-wide current directory,
' so the assembly disables parallel tests and Dispose restores that directory. Modal dialogs are
' answered by the AuProchain and RepondreAuxMessages timers, which must be armed before the click
' that opens the dialog.
Imports SmartDeviceApplication1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' DSA-lite started as the program starts it, on a working folder holding a herd file, a macro
''' file, a log and StorageCardPath.txt written here; its handlers are fired and its grids, labels
''' and files read back.
''' </summary>
Public Class DsaliteTests
    Implements IDisposable

    ''' <summary>
    ''' A random folder under the temp path, fresh for each test instance, which becomes the working
    ''' directory that dsalite reads its files from.
    ''' </summary>
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The folder named in StorageCardPath.txt; saving or deleting a log entry also writes a copy
    ''' of entre.txt here, as the checks against carte show.
    ''' </summary>
    Private ReadOnly carte As String = Path.Combine(dossier, "carte")
    ''' <summary>
    ''' Captured before the constructor changes it, so that Dispose can put the process-wide current
    ''' directory back.
    ''' </summary>
    Private ReadOnly dossierPrecedent As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' Today's date with no zero padding, day first, in the form the date list and the log use: 9
    ''' January 2026 gives "9/1/2026".
    ''' </summary>
    Private ReadOnly aujourdhui As String = Today.Day & "/" & Today.Month & "/" & Today.Year
    ''' <summary>
    ''' Stays Nothing until Demarrer runs, so Dispose closes the form only in tests that started it.
    ''' </summary>
    Private dsa As dsalite

    Public Sub New()
        Directory.CreateDirectory(carte)
        ' dsalite opens its files by relative name, so this makes it read the files written below;
        ' it is also why the tests must not run in parallel.
        Directory.SetCurrentDirectory(dossier)
        ' There are three animals. 1001 has one lactation, five events and a full summary; 1002
        ' has no lactation, one event and an empty third summary string; 2001 is all empty. The
        ' prefixes 10 and 20 let the search test match two of the three names.
        EcrireTroupeau(
            {"1001", "1002", "2001"},
            {Fiche({"L\1\120\95\8450\3.95\3.20\305\85\2\1\0\0\0\0\0\0\0\"},
                   {"3/1/2026\VELA\Veau femelle", "4/2/2026\PESE\610 kg", "5/3/2026\SAIL\7HO1234", "6/4/2026\MAMM\Q2", "7/5/2026\TT\Q2 Cefalak"},
                   {"GST 28/5/2026", "5 ans", "310", "3/4/2026", "45", "145"}),
             Fiche({}, {"1/1/2026\NAIS\Femelle"}, {"EXR 4/11/2026", "2 ans", "", "4/11/2026", "", ""}),
             Fiche({}, {}, {"", "", "", "", "", ""})})
        ' The blank line is included because the startup test expects the macro list to hold an
        ' empty entry first, followed by the three macros.
        File.WriteAllLines("macro.txt", {"GST\", "", "NGST\", "TT|Q1\"})
        ' The first line of this file is the card folder; the startup test checks that it is still
        ' there afterwards.
        File.WriteAllText("StorageCardPath.txt", carte & vbCrLf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the form through its own menu handler, which releases troupeau.txt before the
        ' folder is deleted; it is skipped when a test has already disposed the form.
        If dsa IsNot Nothing AndAlso Not dsa.IsDisposed Then dsa.Menufermer.PerformClick()
        Directory.SetCurrentDirectory(dossierPrecedent)
        Directory.Delete(dossier, True)
    End Sub

    Private Shared Function Chaine(ByVal texte As String) As Byte()
        ' A single length byte comes first, so a string longer than 255 characters makes CByte
        ' throw an overflow. For example, "1001" becomes 4 followed by the four ASCII codes.
        Dim octets As New List(Of Byte) From {CByte(texte.Length)}
        octets.AddRange(Text.Encoding.ASCII.GetBytes(texte))
        Return octets.ToArray()
    End Function

    ''' <summary>
    ''' One animal's record: its lactation lines, a 0, its event lines, a 0, six summary strings.
    ''' </summary>
    Private Shared Function Fiche(ByVal lactations() As String, ByVal evenements() As String, ByVal sommaire() As String) As Byte()
        ' Each list ends with a 0 byte, which is also a zero length, so an empty list is a single
        ' 0. Animal 2001's record is therefore two zeros followed by six more zeros for its six
        ' empty strings.
        Dim octets As New List(Of Byte)
        For Each l As String In lactations : octets.AddRange(Chaine(l)) : Next
        octets.Add(0)
        For Each e As String In evenements : octets.AddRange(Chaine(e)) : Next
        octets.Add(0)
        For Each r As String In sommaire : octets.AddRange(Chaine(r)) : Next
        Return octets.ToArray()
    End Function

    ''' <summary>
    ''' troupeau.txt: the 14-byte header, the count low byte first, the names, one 3-byte offset an
    ''' animal, then the records.
    ''' </summary>
    Private Shared Sub EcrireTroupeau(ByVal noms() As String, ByVal fiches()() As Byte)
        ' A 14-byte ASCII header; the startup test expects Label10 to show its first six
        ' characters, a space, then the rest.
        Dim octets As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("12345620261215"))
        ' The animal count is two bytes, low byte first, so 3 is written as 3 then 0; a herd
        ' larger than 255 would overflow CByte.
        octets.Add(CByte(noms.Length)) : octets.Add(0)
        For Each n As String In noms : octets.AddRange(Chaine(n)) : Next
        ' Offsets are absolute file positions. The first record starts after the header, the
        ' count, the names and the offset table itself: 14 + 2 + 3×5 + 3×3 = 40 for the three
        ' four-character names.
        Dim position As Integer = octets.Count + 3 * noms.Length
        For Each f As Byte() In fiches
            ' Each offset is 24 bits, low byte first, so 40 is written as 40, 0, 0; the next
            ' offset adds the previous record's length.
            octets.AddRange({CByte(position And 255), CByte((position >> 8) And 255), CByte(position >> 16)})
            position += f.Length
        Next
        ' Records follow in the same order as the names, so offset i points at animal i's record.
        For Each f As Byte() In fiches : octets.AddRange(f) : Next
        File.WriteAllBytes("troupeau.txt", octets.ToArray())
    End Sub

    Private Sub Demarrer(ByVal ParamArray journal() As String)
        Dim octets As New List(Of Byte)
        For Each entree As String In journal : octets.AddRange(Chaine(entree)) : Next
        ' The log is the same length-prefixed strings with no count, so Demarrer with no entries
        ' writes an empty entre.txt.
        File.WriteAllBytes("entre.txt", octets.ToArray())
        ' The form is created only after every file is written, because its startup reads all of
        ' them.
        dsa = New dsalite()
        dsa.Show()
    End Sub

    Private Shared Function Colonne(ByVal grille As DataGrid, ByVal nom As String) As String()
        ' The grids are bound to DataTables, and the column names passed in (c1, cc2, ce3 and so
        ' on) are those the form gives its tables.
        Dim table As DataTable = CType(grille.DataSource, DataTable)
        Dim valeurs As New List(Of String)
        For Each ligne As DataRow In table.Rows : valeurs.Add(CStr(ligne(nom))) : Next
        Return valeurs.ToArray()
    End Function

    <Fact>
    Public Sub LeDemarrageChargeLeTroupeauLesMacrosLesDatesEtLeJournal()
        ' A single log entry; the log grid then shows a blank first row and this entry below it.
        Demarrer("1/12/2026\1002\GST\")

        Assert.Equal("123456 20261215", dsa.Label10.Text)
        Assert.Equal({"1001", "1002", "2001"}, dsa.ComboBox1.Items.Cast(Of String)())
        Assert.Equal({"", "GST\", "NGST\", "TT|Q1\"}, dsa.ComboBox7.Items.Cast(Of String)())
        Assert.Equal(41, dsa.ComboBox2.Items.Count)
        Assert.Equal(aujourdhui, dsa.ComboBox2.Text)
        Assert.Equal({"", "NGST", "GST", "24"}, dsa.ComboBox4.Items.Cast(Of String)().Take(4))
        Assert.Equal({"", "1/12/2026"}, Colonne(dsa.DataGrid3, "ce1"))
        Assert.Equal({"", "GST\"}, Colonne(dsa.DataGrid3, "ce3"))
        ' The log grid's cursor is placed on its last row, which is row 1 after the blank row 0.
        Assert.Equal(1, dsa.DataGrid3.CurrentRowIndex)
        Assert.Equal(carte, File.ReadAllLines("StorageCardPath.txt")(0))
    End Sub

    <Fact>
    Public Sub SansStorageCardPathFindPathEnEcritUn()
        File.Delete("StorageCardPath.txt")

        ' With StorageCardPath.txt deleted, startup writes a new one.
        Demarrer()

        Assert.True(File.Exists("StorageCardPath.txt"))
    End Sub

    <Fact>
    Public Sub ChoisirUnAnimalRemplitLesGrillesEtLeResume()
        Demarrer()

        ' Setting SelectedIndex raises the selection handler at once, so the grids and labels are
        ' already filled when the asserts run.
        dsa.ComboBox1.SelectedIndex = 0

        Assert.Equal({"1"}, Colonne(dsa.DataGrid1, "c1"))
        ' One cell joins two lactation fields with three spaces: the third and fourth
        ' backslash-separated fields, 120 and 95, give "120   95", just as 85 and 2 give "85   2".
        Assert.Equal({"120   95"}, Colonne(dsa.DataGrid1, "c2"))
        Assert.Equal({"85   2"}, Colonne(dsa.DataGrid1, "c7"))
        Assert.Equal({"0"}, Colonne(dsa.DataGrid1, "c15"))
        Assert.Equal({"VELA", "PESE", "SAIL", "MAMM", "TT"}, Colonne(dsa.DataGrid2, "cc2"))
        Assert.Equal("Q2 Cefalak", Colonne(dsa.DataGrid2, "cc3")(4))
        ' The event grid's cursor is on the last of the five events, at index 4.
        Assert.Equal(4, dsa.DataGrid2.CurrentRowIndex)
        ' The labels take the first summary string and the third to sixth strings; with a JEL
        ' present, the age string "5 ans" is not shown.
        Assert.Equal({"Examen: GST 28/5/2026", "JEL: 310", "CHAL: 3/4/2026", "JDS: 45", "CCS: 145"},
                     {dsa.Label2.Text, dsa.Label1.Text, dsa.Label4.Text, dsa.Label3.Text, dsa.Label5.Text})

        ' Without a JEL the age stays; an animal with no lactation empties the first grid.
        dsa.ComboBox1.SelectedIndex = 1

        ' Animal 1002's third summary string is empty, so Label1 shows the age from its second
        ' string instead.
        Assert.Equal("Age: 2 ans", dsa.Label1.Text)
        Assert.Empty(Colonne(dsa.DataGrid1, "c1"))
        Assert.Equal({"NAIS"}, Colonne(dsa.DataGrid2, "cc2"))
    End Sub

    <Fact>
    Public Sub LesFiltresGardentLeursCodesEtNommentLaColonne()
        Demarrer()
        dsa.ComboBox1.SelectedIndex = 0
        ' Evaluated only when called, so each assert reads the header that the last filter set.
        Dim entete = Function() dsa.DataGrid2.TableStyles(0).GridColumnStyles(2).HeaderText

        dsa.MenuFRepro.PerformClick()
        ' The repro filter keeps VELA and SAIL, and the mammite filter keeps VELA, MAMM and TT, so
        ' calvings appear under both filters.
        Assert.Equal({"VELA", "SAIL"}, Colonne(dsa.DataGrid2, "cc2"))
        Assert.Equal("Information Repro", entete())

        dsa.MenuFMamm.PerformClick()
        Assert.Equal({"VELA", "MAMM", "TT"}, Colonne(dsa.DataGrid2, "cc2"))
        Assert.Equal("Information Mammite", entete())

        dsa.MenuFTous.PerformClick()
        Assert.Equal(5, Colonne(dsa.DataGrid2, "cc2").Length)
        ' Under the all filter, the header keeps its trailing space with nothing after it.
        Assert.Equal("Information ", entete())
    End Sub

    <Fact>
    Public Sub ChercherUnAnimalListeLesNomsQuiCommencentParLeTexte()
        Demarrer()

        ' Setting Text raises TextChanged, which lists the names that start with "10", so 2001 is
        ' left out.
        dsa.txtAnimal.Text = "10"
        Assert.Equal({"1001", "1002"}, dsa.lstAnimal.Items.Cast(Of String)())
        Assert.True(dsa.lstAnimal.Visible)

        ' Picking from the list fills the text box, hides the list and selects the animal in
        ' ComboBox1, which loads that animal's events.
        dsa.lstAnimal.SelectedIndex = 1
        Assert.Equal("1002", dsa.txtAnimal.Text)
        Assert.False(dsa.lstAnimal.Visible)
        Assert.Equal("1002", dsa.ComboBox1.SelectedItem)
        Assert.Equal({"NAIS"}, Colonne(dsa.DataGrid2, "cc2"))

        ' An empty search text empties the list rather than listing every name.
        dsa.txtAnimal.Text = ""
        Assert.Empty(dsa.lstAnimal.Items)
    End Sub

    <Fact>
    Public Sub LesMenusBasculentLeResumeEtLaSaisie()
        Demarrer()

        ' Each click toggles Panel1, and the menu caption changes to the name of the other view.
        dsa.MenuProd.PerformClick()
        Assert.True(dsa.Panel1.Visible)
        Assert.Equal("Production", dsa.MenuProd.Text)
        dsa.MenuProd.PerformClick()
        Assert.False(dsa.Panel1.Visible)
        Assert.Equal("Examen", dsa.MenuProd.Text)

        ' Moves the date away from today, so the next check shows that opening the entry panel
        ' puts today's date back.
        dsa.ComboBox2.SelectedIndex = 0
        dsa.MenuEntre.PerformClick()
        Assert.True(dsa.Panel2.Visible)
        Assert.Equal("Dossier", dsa.MenuEntre.Text)
        Assert.Equal(aujourdhui, dsa.ComboBox2.Text)
        dsa.MenuEntre.PerformClick()
        Assert.False(dsa.Panel2.Visible)
        Assert.Equal("Entrer", dsa.MenuEntre.Text)
    End Sub

    ''' <summary>
    ''' NGST and GST are written as they are, and a number is written as GEST|n; the other combo
    ''' values and the macro text follow in a fixed order, each piece ending in a backslash.
    ''' </summary>
    <Theory>
    <InlineData("NGST", "VACC\NGST\COND|3\EXR\OG|F1\EXR\OD|CL2\TT|Q1\")>
    <InlineData("GST", "VACC\GST\COND|3\EXR\OG|F1\EXR\OD|CL2\TT|Q1\")>
    <InlineData("45", "VACC\GEST|45\COND|3\EXR\OG|F1\EXR\OD|CL2\TT|Q1\")>
    Public Sub OkAjouteLEntreeAuJournalEtLaCopie(ByVal gestation As String, ByVal attendu As String)
        Demarrer("1/12/2026\1002\GST\")
        ' The entry panel is opened first; animal index 0 is 1001.
        dsa.MenuEntre.PerformClick()
        dsa.ComboBox1.SelectedIndex = 0
        dsa.TextBox1.Text = "VACC"
        dsa.ComboBox4.SelectedItem = gestation
        dsa.ComboBox3.SelectedItem = "3"
        dsa.ComboBox5.SelectedItem = "F1"
        dsa.ComboBox6.SelectedItem = "CL2"
        dsa.txtMacro.Text = "TT|Q1\"

        dsa.Button1.PerformClick()

        ' The new row is at index 2, after the blank row and the entry loaded at startup, and the
        ' cursor moves to it.
        Assert.Equal(attendu, Colonne(dsa.DataGrid3, "ce3")(2))
        Assert.Equal(2, dsa.DataGrid3.CurrentRowIndex)
        ' The expected log holds the startup entry, then "date\animal\code" with today's date,
        ' each length-prefixed; the card copy must hold the same bytes.
        Dim journal As New List(Of Byte)(Chaine("1/12/2026\1002\GST\"))
        journal.AddRange(Chaine(aujourdhui & "\1001\" & attendu))
        Assert.Equal(journal.ToArray(), File.ReadAllBytes("entre.txt"))
        Assert.Equal(journal.ToArray(), File.ReadAllBytes(Path.Combine(carte, "entre.txt")))
        ' After a save, both the free text field and the macro field are cleared.
        Assert.Equal({"", ""}, {dsa.TextBox1.Text, dsa.txtMacro.Text})
    End Sub

    <Fact>
    Public Sub SansAnimalSansSaisieOuTropLongRienNEstEcrit()
        Demarrer("1/12/2026\1002\GST\")
        dsa.MenuEntre.PerformClick()

        ' The first click has text but no animal, and the second has an animal but no text;
        ' neither writes anything.
        dsa.TextBox1.Text = "VACC"
        dsa.Button1.PerformClick()
        dsa.ComboBox1.SelectedIndex = 0
        dsa.TextBox1.Text = ""
        dsa.Button1.PerformClick()
        ' Longer than the log's length byte allows: a message, and the text stays to be shortened.
        Dim messages = RepondreAuxMessages(DialogResult.OK)
        ' With today's date and "\1001\" added, 245 characters give at least 245 + 6 + 8 = 259,
        ' past what one length byte can hold.
        dsa.TextBox1.Text = New String("A"c, 245)
        dsa.Button1.PerformClick()

        Assert.Equal({"L'entrée dépasse 255 caractères"}, messages)
        Assert.Equal(245, dsa.TextBox1.Text.Length)
        Assert.Equal(2, Colonne(dsa.DataGrid3, "ce3").Length)
        Assert.Equal(Chaine("1/12/2026\1002\GST\"), File.ReadAllBytes("entre.txt"))
        ' No card copy exists, because one is made only when the log is written.
        Assert.False(File.Exists(Path.Combine(carte, "entre.txt")))
    End Sub

    <Fact>
    Public Sub EffacerReecritLeJournalSansLaLigneChoisie()
        Demarrer("1/12/2026\1002\GST\", "2/12/2026\1001\TT|Q1\")
        dsa.MenuEntre.PerformClick()

        ' Deletes the current row, which after startup is the last entry; the log and its card
        ' copy are rewritten without it.
        dsa.btnDel.PerformClick()

        Assert.Equal({"", "1/12/2026"}, Colonne(dsa.DataGrid3, "ce1"))
        Assert.Equal(Chaine("1/12/2026\1002\GST\"), File.ReadAllBytes("entre.txt"))
        Assert.Equal(Chaine("1/12/2026\1002\GST\"), File.ReadAllBytes(Path.Combine(carte, "entre.txt")))

        ' The blank first row is never saved, and once it is gone too the log is empty.
        dsa.btnDel.PerformClick()
        dsa.btnDel.PerformClick()
        Assert.Empty(File.ReadAllBytes("entre.txt"))
    End Sub

    <Fact>
    Public Sub ModifierRemetLEntreeDansLaSaisieEtLOteDuJournal()
        Demarrer("1/12/2026\1002\GST\", "2/12/2026\1001\TT|Q1\")
        dsa.MenuEntre.PerformClick()

        ' Moves the current row's animal and code back into the entry controls, and takes the row
        ' out of both the grid and the log, so the grid goes from three rows to two.
        dsa.btnModif.PerformClick()

        Assert.Equal({"1001", "TT|Q1\"}, {dsa.ComboBox1.Text, dsa.TextBox1.Text})
        Assert.Equal(Chaine("1/12/2026\1002\GST\"), File.ReadAllBytes("entre.txt"))
        Assert.Equal(2, Colonne(dsa.DataGrid3, "ce1").Length)

        ' Saved again, the code keeps its one closing backslash.
        dsa.Button1.PerformClick()
        ' The entry is saved again under today's date, not its original 2/12/2026.
        Assert.Equal(Chaine("1/12/2026\1002\GST\").Concat(Chaine(aujourdhui & "\1001\TT|Q1\")), File.ReadAllBytes("entre.txt"))
    End Sub

    <Fact>
    Public Sub DeuxPointsEtVirguleDeviennentLesSeparateursAuCurseur()
        Demarrer()
        ' Calls the KeyPress handler directly with a built event; Handled reports whether the key
        ' was replaced.
        Dim touche = Function(boite As TextBox, caractere As Char)
                         Dim e As New KeyPressEventArgs(caractere)
                         dsa.CheckChar(boite, e)
                         Return e.Handled
                     End Function

        ' With the caret after "A", a comma inserts a backslash there and moves the caret past it,
        ' to 2.
        dsa.TextBox1.Text = "AB" : dsa.TextBox1.SelectionStart = 1
        Assert.True(touche(dsa.TextBox1, ","c))
        Assert.Equal("A\B", dsa.TextBox1.Text)
        Assert.Equal(2, dsa.TextBox1.SelectionStart)

        dsa.txtMacro.Text = "TTQ1" : dsa.txtMacro.SelectionStart = 2
        ' A colon at position 2 becomes a pipe: "TT" + "|" + "Q1".
        Assert.True(touche(dsa.txtMacro, ":"c))
        Assert.Equal("TT|Q1", dsa.txtMacro.Text)

        ' Any other key is left unhandled and the handler inserts nothing; the key itself is not
        ' typed, since the event is not sent to the control.
        Assert.False(touche(dsa.TextBox1, "x"c))
        Assert.Equal("A\B", dsa.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ChoisirUneMacroLaCopieDansLaSaisie()
        Demarrer()

        ' The macro at index 3 is copied as it is, and index 0, the blank entry, empties the
        ' field.
        dsa.ComboBox7.SelectedIndex = 3
        Assert.Equal("TT|Q1\", dsa.txtMacro.Text)
        dsa.ComboBox7.SelectedIndex = 0
        Assert.Equal("", dsa.txtMacro.Text)
    End Sub

    <Fact>
    Public Sub LExamenEXRDonneSonCodeALaSaisie()
        Demarrer()
        dsa.MenuEntre.PerformClick()
        dsa.ComboBox1.SelectedIndex = 0

        ' Armed before btnEXR because the dialog is modal; the timer ticks inside its modal loop
        ' and presses OK.
        AuProchain(Of frmEXR)(
            Sub(f)
                ' The dialog shows the animal and date that dsalite left in Module1.animal and
                ' Module1.dat.
                Assert.Equal({"1001", aujourdhui}, {f.lblAnimal.Text, f.lblDate.Text})
                f.chkChal.Checked = True
                f.cboETG.SelectedIndex = 1
                f.chk1Enf.Checked = True
                f.cbo6Chal.SelectedIndex = 5
                f.btnOK.PerformClick()
            End Sub)
        dsa.btnEXR.PerformClick()

        ' The dialog's code ends in EXR with no closing backslash, and it lands in TextBox1.
        Assert.Equal("CHAL\VULV|ENFLÉ\C|5\EXR", dsa.TextBox1.Text)
        ' dsalite keeps a single frmEXR and reuses it, and OK resets its choices for the next
        ' exam.
        Assert.False(dsa.frmEXR.chkChal.Checked)
    End Sub

    <Fact>
    Public Sub AnnulerEXRRemetLesChoixAZeroEtFerme()
        Demarrer()
        dsa.MenuEntre.PerformClick()
        ' An earlier OK on the same dialog must not make Annuler count as OK.
        AuProchain(Of frmEXR)(Sub(f) f.btnOK.PerformClick())
        dsa.btnEXR.PerformClick()
        dsa.TextBox1.Text = "VACC"

        AuProchain(Of frmEXR)(
            Sub(f)
                f.chkChal.Checked = True
                f.rbGst.Checked = True
                f.btnAnnuler.PerformClick()
            End Sub)
        dsa.btnEXR.PerformClick()

        Assert.Equal("VACC", dsa.TextBox1.Text)
        ' Annuler hides the dialog without disposing it and clears its choices, so rbGst is off
        ' and cboGstJr is disabled again.
        Assert.False(dsa.frmEXR.Visible)
        Assert.False(dsa.frmEXR.chkChal.Checked)
        Assert.False(dsa.frmEXR.rbGst.Checked)
        Assert.False(dsa.frmEXR.cboGstJr.Enabled)
    End Sub

    <Fact>
    Public Sub LaGestationEtLEchoSuiventLeursRegles()
        ' Used on its own, without dsalite; its OK writes straight into Module1.code.
        Dim f As New frmEXR()
        f.Show()

        ' Gestante: days, horn and twins with their echo are written.
        f.TabControl1.SelectedIndex = 2
        f.rbGst.Checked = True
        Assert.True(f.cboGstJr.Enabled)
        f.cboGstJr.SelectedItem = "45"
        f.chkGstCG.Checked = True
        f.chkJU.Checked = True
        f.cboGstEchoJU.SelectedItem = "MA"
        f.btnOK.PerformClick()
        Assert.Equal("GST\GEST|45\CG\JU\ECHO|MA\EXR", Module1.code)

        ' Non gestante clears and locks the details; the echo alone still marks gestante.
        Module1.code = ""
        f.rbGst.Checked = True : f.chkJU.Checked = True
        ' rbNGST clears rbGst, and disables and clears details such as chkJU, so only NGST\EXR is
        ' written.
        f.rbNGST.Checked = True
        Assert.False(f.rbGst.Checked)
        Assert.False(f.chkJU.Enabled)
        f.btnOK.PerformClick()
        Assert.Equal("NGST\EXR", Module1.code)

        Module1.code = ""
        ' Choosing an echo value checks rbGst by itself, and the result is GST\ECHO|FE\EXR.
        f.cboGstEcho.SelectedIndex = 1
        Assert.True(f.rbGst.Checked)
        f.btnOK.PerformClick()
        Assert.Equal("GST\ECHO|FE\EXR", Module1.code)

        ' The section picker shows the chosen section's panel alone.
        f.TabControl1.SelectedIndex = 1
        ' Index 4 shows only pnlETG4.
        f.cboETG.SelectedIndex = 4
        Assert.Equal({False, False, False, True, False, False},
                     {f.pnlETG1.Visible, f.pnlETG2.Visible, f.pnlETG3.Visible, f.pnlETG4.Visible, f.pnlETG5.Visible, f.pnlETG6.Visible})
        ' Closed here, since it was shown without a modal loop.
        f.Close()
    End Sub

    <Fact>
    Public Sub LExamenEXMDonneSonCodeALaSaisie()
        Demarrer()
        dsa.MenuEntre.PerformClick()
        dsa.ComboBox1.SelectedIndex = 0

        ' The quarter and the mammite level come first, then MAMM, then the CMT values joined by
        ' semicolons: "Lait anormal" is written as M and the unset third value is left empty.
        AuProchain(Of frmEXM)(
            Sub(f)
                f.rbQ2.Checked = True
                f.rbMam1.Checked = True
                f.cboCMT1.SelectedItem = "N"
                f.cboCMT2.SelectedItem = "1"
                f.cboCMT4.SelectedItem = "Lait anormal"
                f.btnOK.PerformClick()
            End Sub)
        dsa.btnEXM.PerformClick()

        Assert.Equal("Q2\MAM1\MAMM\CMT|N;1;;M\", dsa.TextBox1.Text)
        ' Saved as it is, since the code already ends with a backslash.
        dsa.Button1.PerformClick()
        Assert.Equal("Q2\MAM1\MAMM\CMT|N;1;;M\", Colonne(dsa.DataGrid3, "ce3").Last())

        dsa.TextBox1.Text = "VACC"
        ' Button2 closes the dialog without a result, so TextBox1 keeps VACC.
        AuProchain(Of frmEXM)(Sub(f) f.Button2.PerformClick())
        dsa.btnEXM.PerformClick()
        Assert.Equal("VACC", dsa.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub LeTraitementLaDoseLesJoursEtLaFrequenceSuiventLeursRegles()
        Dim f As New frmEXM()
        f.Show()

        f.cboTrait.SelectedItem = "Anafen"
        f.cboDose.SelectedItem = "5CC"
        f.cboNJ.SelectedItem = "3"
        f.cboFre.SelectedItem = "2 fois par jour"
        f.btnOK.PerformClick()
        ' Anafen is written under its group as ANAL|drug;dose, three days as X|3, and twice a day
        ' as BID.
        Assert.Equal("ANAL|Anafen;5CC\X|3\BID\", Module1.code)

        ' A drug written as a group only, and without a dose its closing separator.
        Module1.code = ""
        f.cboTrait.SelectedItem = "Penicilline"
        f.btnOK.PerformClick()
        Assert.Equal("PEN\", Module1.code)

        ' A second click keeps the first one's text, and MAMM follows its own quarter alone.
        Module1.code = ""
        f.rbQ1.Checked = True : f.rbMam2.Checked = True
        f.btnOK.PerformClick()
        f.cboTrait.SelectedItem = "Penicilline"
        f.btnOK.PerformClick()
        ' Trace: the first OK writes "Q1\MAM2\MAMM\", and the second appends "PEN\".
        Assert.Equal("Q1\MAM2\MAMM\PEN\", Module1.code)
        f.Close()
    End Sub

    <Fact>
    Public Sub FermerLibereLeTroupeauEtFermeLaFenetre()
        Demarrer()

        ' The menu handler disposes the form.
        dsa.Menufermer.PerformClick()

        Assert.True(dsa.IsDisposed)
        ' Opening with FileShare.None succeeds only if no other handle is open on troupeau.txt;
        ' the empty Using body closes it again at once.
        Using troupeau As New FileStream("troupeau.txt", FileMode.Open, FileAccess.ReadWrite, FileShare.None)
        End Using
    End Sub
End Class
