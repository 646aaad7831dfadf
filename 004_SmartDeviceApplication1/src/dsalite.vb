Option Explicit On 
''' <summary>
''' Loads a herd file of per-cow records into three grids bound to DataTables, and keeps a log of
''' entered exam codes in entre.txt. dsalite_Load reads the herd file header, the animal names into
''' ComboBox1 and each animal's byte offset into liste, and keeps the file open in sr. Choosing an
''' animal or a filter runs ajuste, which seeks to that offset and fills the lactation grid, the
''' event grid and the summary labels. initialiseentre loads macros, date choices and the existing
''' log into DataGrid3; Button1 appends an entry, while btnDel and btnModif rewrite the whole log
''' from the grid, and each then copies the log to every folder listed in StorageCardPath.txt. The
''' field code carries text between the entry controls and the exam dialogs, and must be empty
''' before Button1 builds a new entry.
''' </summary>
Public Class dsalite

    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New dsalite())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Lactation rows for DataGrid1, in columns c1 to c15, refilled by ajuste.
    ''' </summary>
    Dim mytable As New DataTable("myTable")
    ''' <summary>
    ''' Event rows for DataGrid2: date, code and information.
    ''' </summary>
    Dim mytablecode As New DataTable("myTablecode")
    ''' <summary>
    ''' Log rows for DataGrid3: date, animal and the entered code string, kept in step with
    ''' entre.txt.
    ''' </summary>
    Public mytableentre As New DataTable("myTableentre")
    ''' <summary>
    ''' Byte offset of each animal's record in the herd file, in the same order as the ComboBox1
    ''' items.
    ''' </summary>
    Dim liste(1) As Integer
    ''' <summary>
    ''' Herd file stream, opened in dsalite_Load and closed only by Menufermer, so ajuste can seek in
    ''' it at any time.
    ''' </summary>
    Dim sr As System.IO.FileStream
    Dim myColumn As DataColumn
    Dim mycol As DataGridTextBoxColumn
    Dim mystyle As DataGridTableStyle
    Dim mystylecode As DataGridTableStyle
    Dim mystyleentre As DataGridTableStyle
    ''' <summary>
    ''' Prefix for every data file: the install folder, or no folder when troupeau.txt is found in
    ''' the working folder.
    ''' </summary>
    Public repertoire As String
    ''' <summary>
    ''' Folder read from StorageCardPath.txt by CopierFichier, or found by FindPath.
    ''' </summary>
    Public Path As String
    Public frmEXR As New frmEXR
    Public frmEXM As New frmEXM


    ''' <summary>
    ''' Builds everything in a fixed order: reads the herd file index, defines the three tables and
    ''' their grid styles, then calls initialiseentre, which adds rows to mytableentre and so needs
    ''' its columns to exist first.
    ''' </summary>
    Private Sub dsalite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim entree(100) As Byte
        Dim a, i, w, x, z As Integer
        Dim g As String
        repertoire = "\program files\dsalite\"
        lstAnimal.Visible = False

        ' A troupeau.txt in the working folder wins, and then every data file is opened by
        ' relative name.
        If System.IO.File.Exists("troupeau.txt") Then repertoire = ""

        ' Opened read-write and left open in sr for the life of the form; ajuste seeks in it each
        ' time an animal is shown.
        sr = New System.IO.FileStream(repertoire & "troupeau.txt", IO.FileMode.Open, IO.FileAccess.ReadWrite)
        ' The first 14 bytes are a header, shown in Label10 as the first 6 characters, a space,
        ' then the next 8.
        sr.Read(entree, 0, 14)

        g = ""
        For a = 0 To 5
            g = g & Chr(entree(a))
        Next
        g = g & " "
        For a = 6 To 13
            g = g & Chr(entree(a))
        Next
        Label10.Text = g

        ' The animal count is two bytes, low byte first: bytes 0x10 then 0x02 give 16 + 2*256 =
        ' 528 animals.
        i = sr.ReadByte
        w = i + 256 * sr.ReadByte
        x = w
        ' liste gets one slot per animal plus spare; x keeps the count because the name loop uses
        ' up w.
        ReDim liste(w + 1)
        ' Each name is one length byte followed by that many characters, added to ComboBox1 in
        ' file order, so an item index matches its liste slot.
        Do While w > 0
            i = sr.ReadByte
            sr.Read(entree, 0, i)
            g = ""
            For z = 0 To i - 1
                g = g & Chr(entree(z))
            Next z
            ComboBox1.Items.Add(g)
            w = w - 1
        Loop

        w = x
        z = 0
        ' After the names come one 3-byte offset per animal, low byte first: bytes 0x34, 0x12,
        ' 0x01 give 52 + 18*256 + 1*65536 = 70196, the position ajuste seeks to.
        Do While w > 0
            i = sr.ReadByte
            a = sr.ReadByte
            x = sr.ReadByte
            liste(z) = i + a * 256 + x * 256 * 256
            z = z + 1
            w = w - 1
        Loop

        'crée le tableau de données du dsa-lite
        For i = 1 To 15
            ' Columns c1 to c15 hold the lactation fields; the first seven allow 15 characters and
            ' those from c8 on allow 5.
            myColumn = New DataColumn
            myColumn.DataType = Type.GetType("System.String")
            myColumn.AllowDBNull = False
            myColumn.ColumnName = "c" & i.ToString
            myColumn.Caption = "cx" & i.ToString
            If i < 8 Then
                myColumn.MaxLength = 15
            Else
                myColumn.MaxLength = 5
            End If
            myColumn.DefaultValue = " "
            'Add the Column to the DataColumnCollection.
            mytable.Columns.Add(myColumn)
        Next i
        DataGrid1.DataSource = mytable

        ' Turning off AllowNew on the bound view hides the grid's blank new-row line, so rows come
        ' only from ajuste.
        Dim myCurrencyManager As CurrencyManager = CType(Me.BindingContext(mytable), CurrencyManager)
        Dim MyView As DataView = CType(myCurrencyManager.List, DataView)
        MyView.AllowNew = False

        'rend le datagrid plus joli
        mystyle = New DataGridTableStyle
        mystyle.MappingName = "myTable"     'binding entre le datatable et le datagridtablestyle
        For i = 1 To 15
            'Lact,CSS,P_305,Gras,Prot,n,Repro,Fv,Rp,Me,Ma,DC,A,Bo,Ky
            mycol = New DataGridTextBoxColumn
            mycol.MappingName = "c" & i.ToString
            If i = 1 Then mycol.HeaderText = "Lact"
            If i = 2 Then mycol.HeaderText = "CSS"
            If i = 3 Then mycol.HeaderText = "P_305"
            If i = 4 Then mycol.HeaderText = "Gras"
            If i = 5 Then mycol.HeaderText = "Prot"
            If i = 6 Then mycol.HeaderText = "n"
            If i = 7 Then mycol.HeaderText = "Repro"
            If i = 8 Then mycol.HeaderText = "Fv"
            If i = 9 Then mycol.HeaderText = "Rp"
            If i = 10 Then mycol.HeaderText = "Me"
            If i = 11 Then mycol.HeaderText = "Ma"
            If i = 12 Then mycol.HeaderText = "DC"
            If i = 13 Then mycol.HeaderText = "A"
            If i = 14 Then mycol.HeaderText = "Bo"
            If i = 15 Then mycol.HeaderText = "Ky"
            If i > 7 Then
                mycol.Width = 20
            ElseIf i = 1 Then
                mycol.Width = 35
            ElseIf i = 3 Then
                mycol.Width = 40
            ElseIf i = 4 Or i = 5 Then
                mycol.Width = 30
            ElseIf i = 6 Then
                mycol.Width = 25
            Else
                mycol.Width = 50
            End If
            mystyle.GridColumnStyles.Add(mycol)
        Next
        ' Clearing first drops the style set up in InitializeComponent, so only this one, keyed to
        ' the table name, applies to DataGrid1.
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(mystyle)

        'crée le tableau de données du code
        For i = 1 To 3
            ' Event table: cc1 date and cc2 code take up to 15 characters, cc3 information up to
            ' 250.
            myColumn = New DataColumn
            myColumn.DataType = Type.GetType("System.String")
            myColumn.AllowDBNull = False
            myColumn.ColumnName = "cc" & i.ToString
            myColumn.Caption = "cx" & i.ToString
            If i < 3 Then
                myColumn.MaxLength = 15
            Else
                myColumn.MaxLength = 250
            End If
            myColumn.DefaultValue = " "
            'Add the Column to the DataColumnCollection.
            mytablecode.Columns.Add(myColumn)
        Next i
        DataGrid2.DataSource = mytablecode
        'empeche d' ajouter des rangees dans le datagrid2
        myCurrencyManager = CType(Me.BindingContext(mytablecode), CurrencyManager)
        MyView = CType(myCurrencyManager.List, DataView)
        MyView.AllowNew = False

        'rend le datagrid plus joli
        mystylecode = New DataGridTableStyle
        mystylecode.MappingName = "myTablecode"     'binding entre le datatable et le datagridtablestyle
        For i = 1 To 15
            'date,code,info
            mycol = New DataGridTextBoxColumn
            mycol.MappingName = "cc" & i.ToString
            If i = 1 Then mycol.HeaderText = "Date"
            If i = 2 Then mycol.HeaderText = "Code"
            If i = 3 Then mycol.HeaderText = "Information"
            If i = 1 Then
                mycol.Width = 70
            ElseIf i = 2 Then
                mycol.Width = 40
            Else
                mycol.Width = 300
            End If
            mystylecode.GridColumnStyles.Add(mycol)
        Next
        DataGrid2.TableStyles.Clear()
        DataGrid2.TableStyles.Add(mystylecode)

        'crée le tableau de données du dsa-lite (SAISIE)
        For i = 1 To 3
            ' Log table: ce1 date and ce2 animal take up to 15 characters, ce3 the entered code
            ' string up to 250.
            myColumn = New DataColumn
            myColumn.DataType = Type.GetType("System.String")
            myColumn.AllowDBNull = False
            myColumn.ColumnName = "ce" & i.ToString
            myColumn.Caption = "cx" & i.ToString
            If i < 3 Then
                myColumn.MaxLength = 15
            Else
                myColumn.MaxLength = 250
            End If
            myColumn.DefaultValue = " "
            'Add the Column to the DataColumnCollection.
            mytableentre.Columns.Add(myColumn)
        Next i
        DataGrid3.DataSource = mytableentre
        myCurrencyManager = CType(Me.BindingContext(mytableentre), CurrencyManager)
        MyView = CType(myCurrencyManager.List, DataView)
        MyView.AllowNew = False

        'rend le datagrid plus joli
        mystyleentre = New DataGridTableStyle
        mystyleentre.MappingName = "myTableentre"     'binding entre le datatable et le datagridtablestyle
        For i = 1 To 15
            'date,animal,examimen
            mycol = New DataGridTextBoxColumn
            mycol.MappingName = "ce" & i.ToString
            If i = 1 Then mycol.HeaderText = "Date"
            If i = 2 Then mycol.HeaderText = "Animal"
            If i = 3 Then mycol.HeaderText = "Code"
            If i = 1 Then
                mycol.Width = 70
            ElseIf i = 2 Then
                mycol.Width = 40
            Else
                mycol.Width = 300
            End If
            mystyleentre.GridColumnStyles.Add(mycol)
        Next
        DataGrid3.TableStyles.Clear()
        DataGrid3.TableStyles.Add(mystyleentre)


        ' Row headers are hidden so the grids show only the data columns.
        DataGrid1.RowHeadersVisible = False
        DataGrid2.RowHeadersVisible = False
        DataGrid3.RowHeadersVisible = False
        txtMacro.Height = 20 : txtMacro.Width = 210 'ajuste sa taille

        initialiseentre()
        ' Button1 appends pieces to code, so it has to start empty.
        code = ""

        ' Both entry boxes share CheckChar, which turns a typed ':' or ',' into the code
        ' separators.
        AddHandler TextBox1.KeyPress, New KeyPressEventHandler(AddressOf CheckChar)
        AddHandler txtMacro.KeyPress, New KeyPressEventHandler(AddressOf CheckChar)
    End Sub
    ''' <summary>
    ''' Prepares the entry panel: the macro list and the date and gestation choices, then reloads
    ''' the saved log from entre.txt into DataGrid3, and makes sure a storage card path file exists.
    ''' </summary>
    Private Sub initialiseentre()
        Dim i, x, lng, p1, pos As Integer
        Dim r As System.IO.StreamReader
        Dim theDataRow As DataRow
        Dim data(256) As Byte
        Dim journee As DateTime
        Dim sr2 As System.IO.FileStream

        'charge le fichier de macro
        r = New System.IO.StreamReader(repertoire & "macro.txt")
        ' macro.txt supplies up to 30 ComboBox7 choices after a leading blank; in VB a string
        ' equals Nothing when it is empty, so both blank lines and end of file are skipped.
        code = r.ReadLine
        ComboBox7.Items.Add("")
        For x = 1 To 30
            If code <> Nothing Then ComboBox7.Items.Add(code)
            code = r.ReadLine
        Next
        r.Close()

        TextBox1.Text = ""

        'initialisation du datagrid3
        journee = Today
        'charge les dates de -30 jours à +10 jours
        For i = -30 To 10
            ' 41 dates, from 30 days ago to 10 days ahead, written day/month/year without leading
            ' zeros; index 30 is today, which is why callers reset the combo to 30.
            journee = Today.AddDays(i)
            ComboBox2.Items.Add(journee.Day.ToString & "/" & journee.Month.ToString & "/" & journee.Year.ToString)
        Next
        ComboBox2.SelectedIndex = 30

        'le reste des combos
        ComboBox4.Items.Add("") : ComboBox4.Items.Add("NGST") : ComboBox4.Items.Add("GST")
        ' ComboBox4 offers blank, NGST, GST, then 24 to 80; Button1 writes a number as GEST|n.
        For i = 24 To 80
            ComboBox4.Items.Add(i.ToString)
        Next i

        'contenu du Datagrid3 kon va creer après
        mytableentre.Clear()
        ' A blank first row with an empty date; the delete and modify rewrites skip rows whose
        ' date is empty, so this row is never saved.
        theDataRow = mytableentre.NewRow()
        For i = 1 To 3
            theDataRow("Ce" & i.ToString) = ""
        Next
        mytableentre.Rows.Add(theDataRow)

        'Charge le "fichier" dans le datagrid3
        ReDim data(256)
        ' OpenOrCreate lets a first run start with an empty log; ReadByte then returns -1 and the
        ' loop is skipped.
        sr2 = New System.IO.FileStream(repertoire & "entre.txt", IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
        sr2.Seek(0, IO.SeekOrigin.Begin)
        lng = sr2.ReadByte
        ' Each entry is one length byte followed by date\animal\code; a zero byte or end of file
        ' ends the list.
        Do While lng > 0
            sr2.Read(data, 0, lng)
            code = ""
            For x = 0 To lng - 1
                code = code & Chr(data(x))
            Next
            ' Only the first two backslashes split fields, so the code part keeps its own: the
            ' line D\A\GST\COND|3\ gives Ce1 "D", Ce2 "A" and Ce3 "GST\COND|3\".
            pos = InStr(1, code, "\")
            theDataRow = mytableentre.NewRow()
            theDataRow("Ce1") = Mid(code, 1, pos - 1)
            code = Mid(code, pos + 1, 1000)
            pos = InStr(1, code, "\")
            theDataRow("Ce2") = Mid(code, 1, pos - 1)
            theDataRow("Ce3") = Mid(code, pos + 1, 1000)
            mytableentre.Rows.Add(theDataRow)
            lng = sr2.ReadByte
        Loop
        sr2.Close()
        ' The blank row guarantees at least one row, so the last row is always selected here.
        p1 = mytableentre.Rows.Count - 1
        ' Mono's DataGrid sets a current cell only once it has a handle, which DataGrid3 in the
        ' hidden Panel2 lacks, and shows the first row added to its empty list once bound again.
        DataGrid3.DataSource = Nothing : DataGrid3.DataSource = mytableentre
        Dim poignee As IntPtr = Panel2.Handle : poignee = DataGrid3.Handle
        If p1 > -1 Then DataGrid3.CurrentRowIndex = p1 : DataGrid3.Select(DataGrid3.CurrentRowIndex)


        ' When the check finds no path file, FindPath writes one, so CopierFichier has a folder
        ' list to read.
        If System.IO.File.Exists(repertoire & "StorageCardPath.txt") Then
        Else
            FindPath()
        End If


    End Sub

    ''' <summary>
    ''' Moves the current cell back to column 0 and selects the whole row, so a tap on any cell
    ''' picks the row.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        DataGrid1.Enabled = False   'rend inaccessible le datagrid1 pour arreter l'evenement
        DataGrid1.CurrentCell = New DataGridCell(DataGrid1.CurrentRowIndex, 0)
        DataGrid1.Select(DataGrid1.CurrentRowIndex)
        DataGrid1.Enabled = True    'fini, le reactive
    End Sub
    Private Sub DataGrid2_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        DataGrid2.Enabled = False   'rend inaccessible le datagrid2 pour arreter l'evenement
        DataGrid2.CurrentCell = New DataGridCell(DataGrid2.CurrentRowIndex, 0)
        DataGrid2.Select(DataGrid2.CurrentRowIndex)
        DataGrid2.Enabled = True    'fini, le reactive
    End Sub

    ''' <summary>
    ''' Releases the herd file kept open since dsalite_Load, then closes the form.
    ''' </summary>
    Private Sub Menufermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menufermer.Click
        sr.Close()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows the animal chosen in ComboBox1: seeks to its offset and reads, in order, the lactation
    ''' lines, the event lines and six summary strings, each prefixed by a one-byte length. The
    ''' sender sets the event filter: MenuFRepro and MenuFMamm keep only their listed codes, and any
    ''' other sender keeps all.
    ''' </summary>
    Private Sub ajuste(ByVal sender As Object)
        Dim ligne, pos, fin, cont, lng, c As Integer
        Dim r As DataRow
        Dim g As String
        Dim data(256) As Byte
        Dim animal As Integer

        animal = ComboBox1.SelectedIndex
        ' Index -1 means no animal is chosen yet, so there is nothing to show.
        If animal < 0 Then Exit Sub
        animal = liste(animal)
        sr.Seek(animal, IO.SeekOrigin.Begin)        'rend le curseur au debut

        ' Both grids are emptied before refilling, so switching animals or filters never mixes
        ' records.
        ' Mono's DataGrid breaks on a first row added to its empty list while bound, so each grid
        ' is filled unbound.
        DataGrid1.DataSource = Nothing
        mytable.Rows.Clear()
        mytablecode.Clear()

        'remplis les données dsalite ds myTable
        lng = sr.ReadByte
        ' Lactation lines run until a zero length byte.
        ligne = 0
        Do While lng > 0
            sr.Read(data, 0, lng)
            g = ""
            For c = 0 To lng - 1
                g = g & Chr(data(c))
            Next c
            ' Text before the first backslash is skipped; each following field ends at the next
            ' backslash.
            pos = InStr(1, g, "\")
            r = mytable.NewRow()
            ' Columns 2 and 7 take two fields joined by three spaces, so a line needs 17 fields
            ' after the first: for k\2\x\y\… C1 gets "2" and C2 gets "x   y".
            For cont = 1 To 15
                ' animal is reused here as the index of the next backslash.
                animal = InStr(pos + 1, g, "\")
                r("C" & cont.ToString) = Mid(g, pos + 1, animal - (pos + 1))
                pos = animal
                If cont = 2 Or cont = 7 Then
                    animal = InStr(pos + 1, g, "\")
                    r("C" & cont.ToString) = r("C" & cont.ToString) + "   " + Mid(g, pos + 1, animal - (pos + 1))
                    pos = animal
                End If
            Next
            mytable.Rows.Add(r)
            ligne = ligne + 1
            lng = sr.ReadByte
        Loop
        DataGrid1.DataSource = mytable
        If ligne > 0 Then DataGrid1.CurrentRowIndex = ligne - 1 : DataGrid1.Select(DataGrid1.CurrentRowIndex)

        'remplis les données de codes ds myTable
        DataGrid2.DataSource = Nothing
        ligne = 0
        ' Event lines start right after the lactation terminator and also end on a zero length
        ' byte.
        lng = sr.ReadByte
        Do While lng > 0
            sr.Read(data, 0, lng)
            g = ""
            For c = 0 To lng - 1
                g = g & Chr(data(c))
            Next c
            ' A leading backslash lets the same split work: D\VELA\note becomes \D\VELA\note,
            ' giving Cc1 "D", Cc2 "VELA" and Cc3 "note".
            g = "\" & g
            pos = InStr(1, g, "\")
            r = mytablecode.NewRow()
            For cont = 1 To 2
                animal = InStr(pos + 1, g, "\")
                r("Cc" & cont.ToString) = Mid(g, pos + 1, animal - (pos + 1))
                pos = animal
            Next
            animal = InStr(pos + 1, g, "\")
            ' Everything after the code, up to 250 characters and including any further
            ' backslashes, becomes the information.
            r("Cc3") = Mid(g, pos + 1, 250)
            lng = sr.ReadByte
            ligne = ligne + 1
            ' fin stays 1 unless a filter menu made the call, so MenuFTous and ComboBox1 show
            ' every event.
            fin = 1
            ' The reproduction filter keeps only the seven codes below; any other row is dropped
            ' before being added, and ligne is taken back so the selection below lands on the last
            ' kept row.
            If sender Is Me.MenuFRepro Then
                fin = 0
                If r("Cc2") = "NAIS" Then fin = 1
                If r("Cc2") = "VELA" Then fin = 1
                If r("Cc2") = "SAIL" Then fin = 1
                If r("Cc2") = "SAILF" Then fin = 1
                If r("Cc2") = "CHIN" Then fin = 1
                If r("Cc2") = "EXR" Then fin = 1
                If r("Cc2") = "GST" Then fin = 1
                If fin = 0 Then
                    r.Delete()
                    ligne = ligne - 1
                End If
            End If
            ' Same scheme for MenuFMamm, with its own six codes.
            If sender Is Me.MenuFMamm Then
                fin = 0
                If r("Cc2") = "NAIS" Then fin = 1
                If r("Cc2") = "VELA" Then fin = 1
                If r("Cc2") = "MAMM" Then fin = 1
                If r("Cc2") = "TT" Then fin = 1
                If r("Cc2") = "STE" Then fin = 1
                If r("Cc2") = "EXM" Then fin = 1
                If fin = 0 Then
                    r.Delete()
                    ligne = ligne - 1
                End If
            End If


            If fin = 1 Then mytablecode.Rows.Add(r)

        Loop
        DataGrid2.DataSource = mytablecode
        If ligne > 0 Then DataGrid2.CurrentRowIndex = ligne - 1 : DataGrid2.Select(DataGrid2.CurrentRowIndex)


        ' Six length-prefixed strings follow the event terminator, shown in Label2, Label1
        ' (twice), Label4, Label3 and Label5.
        lng = sr.ReadByte
        sr.Read(data, 0, lng)
        g = ""
        For c = 0 To lng - 1
            g = g & Chr(data(c))
        Next c
        Label2.Text = "Examen: " + g

        ' Label1 shows the Age value unless the next string is non-empty, in which case JEL
        ' replaces it; an empty value leaves the earlier text.
        lng = sr.ReadByte
        sr.Read(data, 0, lng)
        g = ""
        For c = 0 To lng - 1
            g = g & Chr(data(c))
        Next c
        If g <> "" Then Label1.Text = "Age: " + g

        lng = sr.ReadByte
        sr.Read(data, 0, lng)
        g = ""
        For c = 0 To lng - 1
            g = g & Chr(data(c))
        Next c
        If g <> "" Then Label1.Text = "JEL: " + g


        lng = sr.ReadByte
        sr.Read(data, 0, lng)
        g = ""
        For c = 0 To lng - 1
            g = g & Chr(data(c))
        Next c
        Label4.Text = "CHAL: " + g

        lng = sr.ReadByte
        sr.Read(data, 0, lng)
        g = ""
        For c = 0 To lng - 1
            g = g & Chr(data(c))
        Next c
        Label3.Text = "JDS: " + g

        lng = sr.ReadByte
        sr.Read(data, 0, lng)
        g = ""
        For c = 0 To lng - 1
            g = g & Chr(data(c))
        Next c
        Label5.Text = "CCS: " + g

        ' Resets the header; the filter menu handlers set their own text after this returns.
        DataGrid2.TableStyles(0).GridColumnStyles(2).HeaderText = "Information "
        ' Mono's DataGrid does not repaint its header when HeaderText changes. The repaint comes
        ' after the caller returns, so it also shows a filter menu's own header.
        DataGrid2.Invalidate()



    End Sub

    ''' <summary>
    ''' Toggles the entry panel Panel2 over the grids, and the menu text names the other view.
    ''' Opening it resets the date to today (index 30) and the COND and GEST choices to blank.
    ''' </summary>
    Private Sub MenuEntre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntre.Click
        If MenuEntre.Text = "Dossier" Then
            MenuEntre.Text = "Entrer"
            Panel2.Visible = False
        Else
            MenuEntre.Text = "Dossier"
            Panel2.Visible = True
            ComboBox2.SelectedIndex = 30
            ComboBox3.SelectedIndex = 0
            ComboBox4.SelectedIndex = 0
            If System.IO.File.Exists(repertoire & "StorageCardPath.txt") Then
            Else
                FindPath()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Toggles Panel1, which covers DataGrid1 at the same size and holds the summary labels filled
    ''' by ajuste.
    ''' </summary>
    Private Sub MenuProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuProd.Click
        If MenuProd.Text = "Production" Then
            MenuProd.Text = "Examen"
            Panel1.Visible = False
        Else
            MenuProd.Text = "Production"
            Panel1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' No filter: ajuste keeps every event when the sender is not a filter menu.
    ''' </summary>
    Private Sub MenuFTous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFTous.Click
        'populer myTable
        ajuste(sender)
        DataGrid2.TableStyles(0).GridColumnStyles(2).HeaderText = "Information "

    End Sub

    Private Sub MenuFMamm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFMamm.Click
        'populer myTable
        ajuste(sender)
        ' Set after ajuste, so that method's own header reset does not overwrite it.
        DataGrid2.TableStyles(0).GridColumnStyles(2).HeaderText = "Information Mammite"

    End Sub

    Private Sub MenuFRepro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFRepro.Click
        'populer myTable
        ajuste(sender)
        DataGrid2.TableStyles(0).GridColumnStyles(2).HeaderText = "Information Repro"

    End Sub
    ''' <summary>
    ''' Builds one log entry from the entry controls, shows it in DataGrid3 and appends it to
    ''' entre.txt as a length byte plus date\animal\code, then resets the controls and copies the
    ''' log out. Nothing is written while code is still empty.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Append opens entre.txt at its end and creates it if absent; it is closed at the end
        ' whether or not an entry is written.
        Dim dm As New IO.FileStream(repertoire & "entre.txt", IO.FileMode.Append)
        Dim a, b As Integer
        Dim data(256) As Byte
        Dim smp As DataRow

        If ComboBox1.Text <> "" Then
            If TextBox1.Text <> "" Then
                ' Free text gets a closing backslash unless it already ends with one, as a code
                ' from EXM or put back by Modifier does; when it is blank, code keeps its prior
                ' value, which is empty after load and after each entry.
                code = TextBox1.Text
                If Not code.EndsWith("\") Then code = code & "\"
            End If

            'population des données du côte gauche (hors ComboBox7)
            If ComboBox4.Text = "NGST" Then
                code = code & "NGST\"
            ElseIf ComboBox4.Text = "GST" Then
                code = code & "GST\"
            Else
                If ComboBox4.Text <> "" Then code = code & "GEST|" & ComboBox4.Text & "\"
            End If
            ' Pieces are appended in a fixed order: with blank text, GEST 45 and COND 3, code
            ' becomes GEST|45\COND|3\.
            If ComboBox3.Text <> "" Then code = code & "COND|" & ComboBox3.Text & "\"
            If ComboBox5.Text <> "" Then code = code & "EXR\OG|" & ComboBox5.Text & "\"
            If ComboBox6.Text <> "" Then code = code & "EXR\OD|" & ComboBox6.Text & "\"
            ' The macro text is appended as typed, with no closing backslash added.
            If txtMacro.Text <> "" Then code = code & txtMacro.Text                    'la macro entrée


        End If
        ' entre.txt keeps each line's length in one byte, so a longer entry is refused and stays in
        ' the controls to be shortened.
        If Len(ComboBox2.Text & "\" & ComboBox1.Text & "\" & code) > 255 Then
            MsgBox("L'entrée dépasse 255 caractères", MsgBoxStyle.OkOnly)
            code = ""
        End If
        If code <> "" Then
            'population de la datagrid3 pour l'affichage entrée
            smp = mytableentre.NewRow()
            smp("Ce1") = ComboBox2.Text
            smp("Ce2") = ComboBox1.Text
            smp("Ce3") = code
            ' The file line puts date and animal in front, matching the three-way split in
            ' initialiseentre.
            code = ComboBox2.Text + "\" + ComboBox1.Text + "\" + code
            ' Mono's DataGrid breaks on a first row added to its empty list while bound.
            DataGrid3.DataSource = Nothing
            mytableentre.Rows.Add(smp)
            DataGrid3.DataSource = mytableentre

            'données à rentrer ds le fichier entre.txt
            data(1) = code.Length
            For b = 2 To code.Length + 1
                data(b) = Asc(Mid(code, b - 1, 1))
            Next
            ' Index 0 is unused; writing from 1 sends the length byte and then the characters.
            dm.Write(data, 1, code.Length + 1)          'l'entree ds le fichier data
            ComboBox2.SelectedIndex = 30 'initialise les combobox
            ComboBox3.SelectedIndex = 0
            ComboBox4.SelectedIndex = 0
            ComboBox5.SelectedIndex = 0
            ComboBox6.SelectedIndex = 0
            ComboBox7.SelectedIndex = 0
            txtMacro.Text = ""
            TextBox1.Text = ""
            code = ""

            ' The entry must reach entre.txt before the file is copied.
            dm.Close()
            CopierFichier()
        End If
        dm.Close()

        a = mytableentre.Rows.Count - 1
        If a > -1 Then DataGrid3.CurrentRowIndex = a : DataGrid3.Select(DataGrid3.CurrentRowIndex)


    End Sub
    Private Sub DataGrid3_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid3.CurrentCellChanged
        DataGrid3.Enabled = False   'rend inaccessible le datagrid3 pour arreter l'evenement
        DataGrid3.CurrentCell = New DataGridCell(DataGrid3.CurrentRowIndex, 0)
        DataGrid3.Select(DataGrid3.CurrentRowIndex)
        DataGrid3.Enabled = True    'fini, le reactive
    End Sub

    ''' <summary>
    ''' Removes the selected DataGrid3 row, then rewrites entre.txt from every remaining row in the
    ''' same length-prefixed format, so the file mirrors the grid.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Dim temp As String
        Dim cv As IO.FileStream
        Dim ok, d As Integer
        Dim data(256) As Byte

        If mytableentre.Rows.Count > 0 Then             ' ON EFFACE LE DATAROW
            mytableentre.Rows.RemoveAt(DataGrid3.CurrentCell.RowNumber)
            ' Mono's DataGrid keeps its current and first shown rows past the end when the last row
            ' goes: bound again, it is put back on the list's position.
            DataGrid3.DataSource = Nothing : DataGrid3.DataSource = mytableentre
            If mytableentre.Rows.Count > 0 Then DataGrid3.CurrentRowIndex = Me.BindingContext(mytableentre).Position
        Else
            MsgBox("Il n'y a aucune donnée à effacer", MsgBoxStyle.OkOnly)
        End If


        cv = New IO.FileStream(repertoire & "entre.txt", IO.FileMode.Create, IO.FileAccess.Write)

        'reecrit le fichier dans le fichier d'entrée
        'vider le fichier avant l'ecriture
        For ok = 0 To mytableentre.Rows.Count - 1
            ' Rows with an empty date, such as the blank first row from initialiseentre, are not
            ' saved.
            If DataGrid3.Item(ok, 0) <> "" Then
                temp = DataGrid3.Item(ok, 0) & "\"          'heure
                temp = temp & DataGrid3.Item(ok, 1) & "\"   'examen
                temp = temp & DataGrid3.Item(ok, 2)         'macro

                ' Same encoding as Button1: one length byte at index 1, characters from index 2.
                data(1) = temp.Length()
                For d = 2 To temp.Length + 1
                    data(d) = Asc(Mid(temp, d - 1, 1))
                Next
                cv.Write(data, 1, temp.Length + 1)
            End If
        Next
        cv.Close()
        CopierFichier()
    End Sub
    ''' <summary>
    ''' Copies entre.txt into each folder listed one per line in StorageCardPath.txt, overwriting
    ''' any copy there; a failed copy shows a message and the loop goes on to the next line.
    ''' </summary>
    Sub CopierFichier()

        Dim f As System.IO.StreamReader
        Dim exp As Exception
        f = New System.IO.StreamReader(repertoire & "StorageCardPath.txt")
        Path = f.ReadLine
        Do While (Path IsNot Nothing)
            Try             ' copy the file
                System.IO.File.Copy(repertoire & "entre.txt", Path & "\entre.txt", True)
            Catch exp
                MsgBox("Path not found", MsgBoxStyle.OkOnly)
            End Try

            Path = f.ReadLine
        Loop
        f.Close()

    End Sub
    ''' <summary>
    ''' Scans the root folder for entries that have both the Directory and Temporary attributes and
    ''' writes the full name of the last one found to StorageCardPath.txt; with no match it writes
    ''' an empty line.
    ''' </summary>
    Private Sub FindPath()
        Dim di As New System.IO.DirectoryInfo("\")
        Dim att As System.IO.FileAttributes
        Dim k As System.IO.FileSystemInfo
        att = IO.FileAttributes.Directory Or IO.FileAttributes.Temporary
        Dim st As System.IO.StreamWriter = New System.IO.StreamWriter(repertoire & "StorageCardPath.txt")

        Path = ""
        For Each k In di.GetFileSystemInfos()
            ' Both bits must be set: masking with att and comparing the result to att rejects
            ' entries that have only one of them.
            If (att = (k.Attributes And att)) Then Path = k.FullName.ToString
        Next
        st.WriteLine(Path)
        st.Close()
    End Sub

    ''' <summary>
    ''' Picking a macro copies it into txtMacro; the blank first item clears the box.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        txtMacro.Text = ComboBox7.Text
    End Sub
    ''' <summary>
    ''' Replaces a typed ':' with | and a typed ',' with \ at the caret of TextBox1 or txtMacro, and
    ''' marks the key handled so the original character is not inserted. With text AB and caret 1,
    ''' ',' yields A\B and moves the caret to 2, just after the separator.
    ''' </summary>
    Public Sub CheckChar(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim index As Integer
        Dim LeString As String
        Dim RestOfString As String
        Dim lng As Integer

        If sender Is TextBox1 Then
            Try
                If e.KeyChar = ":"c Then
                    e.Handled = True
                    index = TextBox1.SelectionStart
                    LeString = TextBox1.Text
                    lng = Len(LeString)
                    ' Mid from 1 for index characters is the text before the caret; Mid from index
                    ' + 1 is the rest.
                    RestOfString = Mid(LeString, 1, index)
                    index = index + 1
                    LeString = Mid(LeString, index, lng)
                    LeString = RestOfString + "|" + LeString
                    TextBox1.Text = LeString
                    TextBox1.SelectionStart = index
                End If
                If e.KeyChar = ","c Then             'finition d'un code detail
                    e.Handled = True
                    index = TextBox1.SelectionStart
                    LeString = TextBox1.Text
                    lng = Len(LeString)
                    RestOfString = Mid(LeString, 1, index)
                    index = index + 1
                    LeString = Mid(LeString, index, lng)
                    LeString = RestOfString + "\" + LeString
                    TextBox1.Text = LeString
                    TextBox1.SelectionStart = index
                End If

            Catch exp As Exception
            End Try
        End If


        'texte dans le textbox de macro
        If sender Is txtMacro Then
            Try
                If e.KeyChar = ":"c Then
                    e.Handled = True
                    index = txtMacro.SelectionStart
                    LeString = txtMacro.Text
                    lng = Len(LeString)
                    RestOfString = Mid(LeString, 1, index)
                    index = index + 1
                    LeString = Mid(LeString, index, lng)
                    LeString = RestOfString + "|" + LeString
                    txtMacro.Text = LeString
                    txtMacro.SelectionStart = index
                End If
                If e.KeyChar = ","c Then             'finition d'un code detail
                    e.Handled = True
                    index = txtMacro.SelectionStart
                    LeString = txtMacro.Text
                    lng = Len(LeString)
                    RestOfString = Mid(LeString, 1, index)
                    index = index + 1
                    LeString = Mid(LeString, index, lng)
                    LeString = RestOfString + "\" + LeString
                    txtMacro.Text = LeString
                    txtMacro.SelectionStart = index
                End If

            Catch exp As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Sets animal and dat from the chosen animal and date, then shows the frmEXR field instance;
    ''' on OK, TextBox1 takes the current value of code.
    ''' </summary>
    Private Sub btnEXR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXR.Click
        animal = ComboBox1.Text
        dat = ComboBox2.Text
        Dim x As DialogResult = frmEXR.ShowDialog()
        If x = DialogResult.OK Then
            TextBox1.Text = code
        End If

    End Sub

    ''' <summary>
    ''' Same flow as btnEXR, using the frmEXM field instance.
    ''' </summary>
    Private Sub btnEXM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXM.Click
        animal = ComboBox1.Text
        dat = ComboBox2.Text
        Dim x As DialogResult = frmEXM.ShowDialog()
        If x = DialogResult.OK Then
            TextBox1.Text = code
        End If

    End Sub

    ''' <summary>
    ''' Moves the selected log row back into the entry controls (column 1 to ComboBox1, column 2 to
    ''' TextBox1) and removes it from the grid and from entre.txt; pressing Ok saves it again as a
    ''' new last row. The date is not restored, so ComboBox2 keeps its current choice.
    ''' </summary>
    Private Sub btnModif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModif.Click
        Dim temp As String
        Dim cv As IO.FileStream
        Dim ok, d, b As Integer
        Dim data(256) As Byte

        If mytableentre.Rows.Count > 0 Then             ' ON EFFACE LE DATAROW
            b = DataGrid3.CurrentCell.RowNumber
            ComboBox1.Text = DataGrid3.Item(b, 1)
            TextBox1.Text = DataGrid3.Item(b, 2)
            mytableentre.Rows.RemoveAt(DataGrid3.CurrentCell.RowNumber)
            ' Mono's DataGrid keeps its current and first shown rows past the end when the last row
            ' goes: bound again, it is put back on the list's position.
            DataGrid3.DataSource = Nothing : DataGrid3.DataSource = mytableentre
            If mytableentre.Rows.Count > 0 Then DataGrid3.CurrentRowIndex = Me.BindingContext(mytableentre).Position
        Else
            MsgBox("Il n'y a aucune donnée à modifier", MsgBoxStyle.OkOnly)
        End If


        ' This rewrite matches btnDel, so the file lacks the row until Ok is pressed.
        cv = New IO.FileStream(repertoire & "entre.txt", IO.FileMode.Create, IO.FileAccess.Write)

        'reecrit le fichier dans le fichier d'entrée
        'vider le fichier avant l'ecriture
        For ok = 0 To mytableentre.Rows.Count - 1
            If DataGrid3.Item(ok, 0) <> "" Then
                temp = DataGrid3.Item(ok, 0) & "\"          'heure
                temp = temp & DataGrid3.Item(ok, 1) & "\"   'examen
                temp = temp & DataGrid3.Item(ok, 2)         'macro

                data(1) = temp.Length()
                For d = 2 To temp.Length + 1
                    data(d) = Asc(Mid(temp, d - 1, 1))
                Next
                cv.Write(data, 1, temp.Length + 1)
            End If
        Next
        cv.Close()

        CopierFichier()

    End Sub

    Private Sub ComboBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
    End Sub

    ''' <summary>
    ''' Lists in lstAnimal every ComboBox1 name that starts with the typed text; an empty box clears
    ''' the list, and the list is shown in either case.
    ''' </summary>
    Private Sub txtAnimal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnimal.TextChanged
        Dim spt As Integer
        Dim total As Integer
        Dim t As String

        lstAnimal.Items.Clear() 'initialise la liste box
        If txtAnimal.Text = "" Then
            'aucune entree
        Else

            total = ComboBox1.Items.Count
            ' spt starts at 0 as a fresh local, so every item is tested.
            While spt < total
                t = ComboBox1.Items.Item(spt)
                If t.StartsWith(txtAnimal.Text) Then
                    'remplisage de la liste box
                    lstAnimal.Items.Add(t)
                End If
                spt = spt + 1
            End While

        End If
        lstAnimal.Visible = True

    End Sub

    ''' <summary>
    ''' The record loads first; setting txtAnimal then refills and shows lstAnimal, so the list is
    ''' hidden last.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ajuste(sender)
        txtAnimal.Text = ComboBox1.Text
        lstAnimal.Visible = False
    End Sub

    Private Sub ComboBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus
        lstAnimal.Visible = False
    End Sub

    ''' <summary>
    ''' Setting txtAnimal runs txtAnimal_TextChanged, which shows the list again, so it is hidden
    ''' afterwards; the picked name is then selected in ComboBox1, whose handler loads its record.
    ''' </summary>
    Private Sub lstAnimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAnimal.SelectedIndexChanged
        txtAnimal.Text = lstAnimal.SelectedItem
        ComboBox1.SelectedItem = txtAnimal.Text
        lstAnimal.Visible = False
    End Sub
End Class
