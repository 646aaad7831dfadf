Partial Class frmEXM
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabMamm As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents rbMam3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMam2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMam1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents rbQ4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbQ3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbQ2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbQ1 As System.Windows.Forms.RadioButton
    Friend WithEvents TabTraite As System.Windows.Forms.TabPage
    Friend WithEvents TabCMT As System.Windows.Forms.TabPage
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboCMT4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCMT3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCMT2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCMT1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblAnimal As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents cboTrait As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDose As System.Windows.Forms.ComboBox
    Friend WithEvents cboNJ As System.Windows.Forms.ComboBox
    Friend WithEvents cboFre As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Text = "frmEXM"

        Label10 = New System.Windows.Forms.Label
        Label10.Parent = Me
        ' Label10 and Label1 are 18 px high, not 16: Mono draws no text taller than its label.
        Label10.Bounds = New System.Drawing.Rectangle(8, 8, 120, 18)
        Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular)
        Label10.Text = "Date de l'évènement"

        Label1 = New System.Windows.Forms.Label
        Label1.Parent = Me
        Label1.Bounds = New System.Drawing.Rectangle(8, 32, 56, 18)
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular)
        Label1.Text = "Animal"

        lblDate = New System.Windows.Forms.Label
        lblDate.Parent = Me
        lblDate.Bounds = New System.Drawing.Rectangle(144, 8, 72, 16)
        lblDate.Text = "Label1"

        lblAnimal = New System.Windows.Forms.Label
        lblAnimal.Parent = Me
        lblAnimal.Bounds = New System.Drawing.Rectangle(144, 32, 72, 16)

        btnOK = New System.Windows.Forms.Button
        btnOK.Parent = Me
        btnOK.Bounds = New System.Drawing.Rectangle(144, 216, 56, 24)
        btnOK.Text = "OK"

        Button2 = New System.Windows.Forms.Button
        Button2.Parent = Me
        Button2.Bounds = New System.Drawing.Rectangle(40, 216, 56, 24)
        Button2.Text = "Annuler"

        Panel4 = New System.Windows.Forms.Panel
        Panel4.Parent = Me
        Panel4.Bounds = New System.Drawing.Rectangle(0, 48, 240, 152)

        TabControl2 = New System.Windows.Forms.TabControl
        TabControl2.Parent = Panel4
        TabControl2.Size = New System.Drawing.Size(240, 152)
        TabControl2.SelectedIndex = 0

        TabMamm = New System.Windows.Forms.TabPage
        TabMamm.Parent = TabControl2
        TabMamm.Bounds = New System.Drawing.Rectangle(4, 4, 232, 126)
        TabMamm.Text = "Mammite"

        TabTraite = New System.Windows.Forms.TabPage
        TabTraite.Parent = TabControl2
        TabTraite.Bounds = New System.Drawing.Rectangle(4, 4, 232, 126)
        TabTraite.Text = "Traitement"

        TabCMT = New System.Windows.Forms.TabPage
        TabCMT.Parent = TabControl2
        TabCMT.Bounds = New System.Drawing.Rectangle(4, 4, 232, 126)
        TabCMT.Text = "CMT"

        Panel5 = New System.Windows.Forms.Panel
        Panel5.Parent = TabMamm
        Panel5.Size = New System.Drawing.Size(224, 32)

        rbQ1 = New System.Windows.Forms.RadioButton
        rbQ1.Parent = Panel5
        rbQ1.Bounds = New System.Drawing.Rectangle(16, 8, 40, 16)
        rbQ1.Text = "Q1"

        rbQ2 = New System.Windows.Forms.RadioButton
        rbQ2.Parent = Panel5
        rbQ2.Bounds = New System.Drawing.Rectangle(64, 8, 40, 16)
        rbQ2.Text = "Q2"

        rbQ3 = New System.Windows.Forms.RadioButton
        rbQ3.Parent = Panel5
        rbQ3.Bounds = New System.Drawing.Rectangle(120, 8, 40, 16)
        rbQ3.Text = "Q3"

        rbQ4 = New System.Windows.Forms.RadioButton
        rbQ4.Parent = Panel5
        rbQ4.Bounds = New System.Drawing.Rectangle(168, 8, 40, 16)
        rbQ4.Text = "Q4"

        Panel6 = New System.Windows.Forms.Panel
        Panel6.Parent = TabMamm
        Panel6.Bounds = New System.Drawing.Rectangle(8, 32, 232, 72)

        rbMam1 = New System.Windows.Forms.RadioButton
        rbMam1.Parent = Panel6
        rbMam1.Bounds = New System.Drawing.Rectangle(0, 8, 200, 16)
        rbMam1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular)
        rbMam1.Text = "Lait anormal"

        rbMam2 = New System.Windows.Forms.RadioButton
        rbMam2.Parent = Panel6
        rbMam2.Bounds = New System.Drawing.Rectangle(0, 32, 200, 16)
        rbMam2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular)
        rbMam2.Text = "Lait anormal + quartier enflé"

        rbMam3 = New System.Windows.Forms.RadioButton
        rbMam3.Parent = Panel6
        rbMam3.Bounds = New System.Drawing.Rectangle(0, 56, 232, 16)
        rbMam3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        rbMam3.Text = "Lait anormal + quartier enflé + vache malade"

        Label2 = New System.Windows.Forms.Label
        Label2.Parent = TabTraite
        Label2.Bounds = New System.Drawing.Rectangle(8, 48, 72, 16)
        Label2.Text = "Dosage"

        Label3 = New System.Windows.Forms.Label
        Label3.Parent = TabTraite
        Label3.Bounds = New System.Drawing.Rectangle(8, 72, 72, 16)
        Label3.Text = "Fréquence"

        Label4 = New System.Windows.Forms.Label
        Label4.Parent = TabTraite
        Label4.Bounds = New System.Drawing.Rectangle(8, 96, 88, 16)
        Label4.Text = "Nombre de jour"

        cboTrait = New System.Windows.Forms.ComboBox
        cboTrait.Parent = TabTraite
        cboTrait.Bounds = New System.Drawing.Rectangle(64, 16, 136, 21)
        cboTrait.Items.Add("")
        cboTrait.Items.Add("17900")
        cboTrait.Items.Add("Anafen")
        cboTrait.Items.Add("Banamine")
        cboTrait.Items.Add("Cefalak")
        cboTrait.Items.Add("Excenel")
        cboTrait.Items.Add("Penicilline")
        cboTrait.Items.Add("Predef")
        cboTrait.Items.Add("Prednisolone")
        cboTrait.Items.Add("Pirsue")
        cboTrait.Items.Add("Tetracycline")

        cboDose = New System.Windows.Forms.ComboBox
        cboDose.Parent = TabTraite
        cboDose.Bounds = New System.Drawing.Rectangle(112, 48, 64, 21)
        cboDose.Items.Add("")
        cboDose.Items.Add("1CC")
        cboDose.Items.Add("2CC")
        cboDose.Items.Add("3CC")
        cboDose.Items.Add("4CC")
        cboDose.Items.Add("5CC")
        cboDose.Items.Add("10CC")
        cboDose.Items.Add("15CC")
        cboDose.Items.Add("20CC")
        cboDose.Items.Add("25CC")
        cboDose.Items.Add("30CC")
        cboDose.Items.Add("35CC")
        cboDose.Items.Add("40CC")

        cboFre = New System.Windows.Forms.ComboBox
        cboFre.Parent = TabTraite
        cboFre.Bounds = New System.Drawing.Rectangle(112, 72, 96, 21)
        cboFre.Items.Add("")
        cboFre.Items.Add("1 fois par jour")
        cboFre.Items.Add("2 fois par jour")
        cboFre.Items.Add("3 fois par jour")

        cboNJ = New System.Windows.Forms.ComboBox
        cboNJ.Parent = TabTraite
        cboNJ.Bounds = New System.Drawing.Rectangle(112, 96, 56, 21)
        cboNJ.Items.Add("")
        cboNJ.Items.Add("1")
        cboNJ.Items.Add("2")
        cboNJ.Items.Add("3")
        cboNJ.Items.Add("4")
        cboNJ.Items.Add("5")
        cboNJ.Items.Add("6")
        cboNJ.Items.Add("7")
        cboNJ.Items.Add("8")
        cboNJ.Items.Add("9")
        cboNJ.Items.Add("10")
        cboNJ.Items.Add("11")
        cboNJ.Items.Add("12")

        Label25 = New System.Windows.Forms.Label
        Label25.Parent = TabCMT
        Label25.Bounds = New System.Drawing.Rectangle(96, 8, 80, 16)
        Label25.Text = "Diagnostique"

        Label26 = New System.Windows.Forms.Label
        Label26.Parent = TabCMT
        Label26.Bounds = New System.Drawing.Rectangle(32, 24, 24, 16)
        Label26.Text = "Q1"

        Label27 = New System.Windows.Forms.Label
        Label27.Parent = TabCMT
        Label27.Bounds = New System.Drawing.Rectangle(32, 48, 24, 16)
        Label27.Text = "Q2"

        Label28 = New System.Windows.Forms.Label
        Label28.Parent = TabCMT
        Label28.Bounds = New System.Drawing.Rectangle(32, 72, 24, 20)
        Label28.Text = "Q3"

        Label29 = New System.Windows.Forms.Label
        Label29.Parent = TabCMT
        Label29.Bounds = New System.Drawing.Rectangle(32, 96, 24, 20)
        Label29.Text = "Q4"

        cboCMT1 = New System.Windows.Forms.ComboBox
        cboCMT1.Parent = TabCMT
        cboCMT1.Bounds = New System.Drawing.Rectangle(80, 24, 96, 21)
        cboCMT1.Items.Add("")
        cboCMT1.Items.Add("N")
        cboCMT1.Items.Add("1")
        cboCMT1.Items.Add("2")
        cboCMT1.Items.Add("3")
        cboCMT1.Items.Add("Lait anormal")

        cboCMT2 = New System.Windows.Forms.ComboBox
        cboCMT2.Parent = TabCMT
        cboCMT2.Bounds = New System.Drawing.Rectangle(80, 48, 96, 21)
        cboCMT2.Items.Add("")
        cboCMT2.Items.Add("N")
        cboCMT2.Items.Add("1")
        cboCMT2.Items.Add("2")
        cboCMT2.Items.Add("3")
        cboCMT2.Items.Add("Lait anormal")

        cboCMT3 = New System.Windows.Forms.ComboBox
        cboCMT3.Parent = TabCMT
        cboCMT3.Bounds = New System.Drawing.Rectangle(80, 72, 96, 21)
        cboCMT3.Items.Add("")
        cboCMT3.Items.Add("N")
        cboCMT3.Items.Add("1")
        cboCMT3.Items.Add("2")
        cboCMT3.Items.Add("3")
        cboCMT3.Items.Add("Lait anormal")

        cboCMT4 = New System.Windows.Forms.ComboBox
        cboCMT4.Parent = TabCMT
        cboCMT4.Bounds = New System.Drawing.Rectangle(80, 96, 96, 21)
        cboCMT4.Items.Add("")
        cboCMT4.Items.Add("N")
        cboCMT4.Items.Add("1")
        cboCMT4.Items.Add("2")
        cboCMT4.Items.Add("3")
        cboCMT4.Items.Add("Lait anormal")

    End Sub

End Class
