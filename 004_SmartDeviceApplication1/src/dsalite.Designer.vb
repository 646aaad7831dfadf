Partial Class dsalite
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents MenuProd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFiltre As System.Windows.Forms.MenuItem
    Friend WithEvents Menufermer As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DataGrid3 As System.Windows.Forms.DataGrid
    Friend WithEvents lstAnimal As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuFTous As System.Windows.Forms.MenuItem
    Friend WithEvents txtAnimal As System.Windows.Forms.TextBox
    Friend WithEvents MenuFRepro As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFMamm As System.Windows.Forms.MenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnEXL As System.Windows.Forms.Button
    Friend WithEvents btnEXM As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnEXR As System.Windows.Forms.Button
    Friend WithEvents txtMacro As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGrid
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuEntre As System.Windows.Forms.MenuItem
    Friend WithEvents btnModif As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuProd = New System.Windows.Forms.MenuItem
        Me.MenuFiltre = New System.Windows.Forms.MenuItem
        Me.MenuFTous = New System.Windows.Forms.MenuItem
        Me.MenuFRepro = New System.Windows.Forms.MenuItem
        Me.MenuFMamm = New System.Windows.Forms.MenuItem
        Me.MenuEntre = New System.Windows.Forms.MenuItem
        Me.Menufermer = New System.Windows.Forms.MenuItem
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnEXL = New System.Windows.Forms.Button
        Me.btnEXM = New System.Windows.Forms.Button
        Me.btnEXR = New System.Windows.Forms.Button
        Me.btnModif = New System.Windows.Forms.Button
        Me.txtMacro = New System.Windows.Forms.TextBox
        Me.btnDel = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.DataGrid3 = New System.Windows.Forms.DataGrid
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.lstAnimal = New System.Windows.Forms.ListBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.DataGrid2 = New System.Windows.Forms.DataGrid
        Me.txtAnimal = New System.Windows.Forms.TextBox
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuProd)
        Me.MainMenu1.MenuItems.Add(Me.MenuFiltre)
        Me.MainMenu1.MenuItems.Add(Me.MenuEntre)
        Me.MainMenu1.MenuItems.Add(Me.Menufermer)
        '
        'MenuProd
        '
        Me.MenuProd.Text = "Examen"
        '
        'MenuFiltre
        '
        Me.MenuFiltre.MenuItems.Add(Me.MenuFTous)
        Me.MenuFiltre.MenuItems.Add(Me.MenuFRepro)
        Me.MenuFiltre.MenuItems.Add(Me.MenuFMamm)
        Me.MenuFiltre.Text = "Filtre"
        '
        'MenuFTous
        '
        Me.MenuFTous.Text = "Tous"
        '
        'MenuFRepro
        '
        Me.MenuFRepro.Text = "Reproduction"
        '
        'MenuFMamm
        '
        Me.MenuFMamm.Text = "Mammite"
        '
        'MenuEntre
        '
        Me.MenuEntre.Text = "Entrer"
        '
        'Menufermer
        '
        Me.Menufermer.Text = "Fermer"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(136, 0)
        Me.ComboBox1.Size = New System.Drawing.Size(104, 21)
        '
        'DataGrid1
        '
        Me.DataGrid1.Location = New System.Drawing.Point(0, 24)
        Me.DataGrid1.Size = New System.Drawing.Size(240, 88)
        Me.DataGrid1.TableStyles.Add(Me.DataGridTableStyle1)
        Me.DataGrid1.Text = "DataGrid1"
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.MappingName = "mytable"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Size = New System.Drawing.Size(240, 88)
        Me.Panel1.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 48)
        Me.Label5.Size = New System.Drawing.Size(233, 16)
        Me.Label5.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(120, 8)
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 28)
        Me.Label3.Size = New System.Drawing.Size(184, 16)
        Me.Label3.Text = "Label3"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 68)
        Me.Label2.Size = New System.Drawing.Size(216, 16)
        Me.Label2.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.Text = "Label1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnEXL)
        Me.Panel2.Controls.Add(Me.btnEXM)
        Me.Panel2.Controls.Add(Me.btnEXR)
        Me.Panel2.Controls.Add(Me.btnModif)
        Me.Panel2.Controls.Add(Me.txtMacro)
        Me.Panel2.Controls.Add(Me.btnDel)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.ComboBox7)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.ComboBox6)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.ComboBox5)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.ComboBox4)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.DataGrid3)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Size = New System.Drawing.Size(240, 248)
        Me.Panel2.Visible = False
        '
        'btnEXL
        '
        ' The six buttons of Panel2 are 22 px high, not 16: Mono draws no caption on a 16 px button.
        Me.btnEXL.Location = New System.Drawing.Point(184, 152)
        Me.btnEXL.Size = New System.Drawing.Size(40, 22)
        Me.btnEXL.Text = "EXL"
        '
        'btnEXM
        '
        Me.btnEXM.Location = New System.Drawing.Point(100, 152)
        Me.btnEXM.Size = New System.Drawing.Size(40, 22)
        Me.btnEXM.Text = "EXM"
        '
        'btnEXR
        '
        Me.btnEXR.Location = New System.Drawing.Point(16, 152)
        Me.btnEXR.Size = New System.Drawing.Size(40, 22)
        Me.btnEXR.Text = "EXR"
        '
        'btnModif
        '
        Me.btnModif.Location = New System.Drawing.Point(96, 128)
        Me.btnModif.Size = New System.Drawing.Size(64, 22)
        Me.btnModif.Text = "Modifier"
        '
        'txtMacro
        '
        Me.txtMacro.Location = New System.Drawing.Point(8, 96)
        Me.txtMacro.Size = New System.Drawing.Size(210, 20)
        Me.txtMacro.Text = ""
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(8, 128)
        Me.btnDel.Size = New System.Drawing.Size(64, 22)
        Me.btnDel.Text = "Effacer"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(8, 64)
        Me.TextBox1.Size = New System.Drawing.Size(224, 20)
        Me.TextBox1.Text = ""
        '
        'ComboBox7
        '
        Me.ComboBox7.Location = New System.Drawing.Point(8, 96)
        Me.ComboBox7.Size = New System.Drawing.Size(224, 21)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(192, 128)
        Me.Button1.Size = New System.Drawing.Size(32, 22)
        Me.Button1.Text = "Ok"
        '
        'ComboBox6
        '
        Me.ComboBox6.Items.Add("")
        Me.ComboBox6.Items.Add("S")
        Me.ComboBox6.Items.Add("F1")
        Me.ComboBox6.Items.Add("F2")
        Me.ComboBox6.Items.Add("CH1")
        Me.ComboBox6.Items.Add("CH2")
        Me.ComboBox6.Items.Add("CH3")
        Me.ComboBox6.Items.Add("CL1")
        Me.ComboBox6.Items.Add("CL2")
        Me.ComboBox6.Items.Add("CL3")
        Me.ComboBox6.Items.Add("Ky")
        Me.ComboBox6.Location = New System.Drawing.Point(192, 32)
        Me.ComboBox6.Size = New System.Drawing.Size(40, 21)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(168, 35)
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.Text = "OD"
        '
        'ComboBox5
        '
        Me.ComboBox5.Items.Add("")
        Me.ComboBox5.Items.Add("S")
        Me.ComboBox5.Items.Add("F1")
        Me.ComboBox5.Items.Add("F2")
        Me.ComboBox5.Items.Add("CH1")
        Me.ComboBox5.Items.Add("CH2")
        Me.ComboBox5.Items.Add("CH3")
        Me.ComboBox5.Items.Add("CL1")
        Me.ComboBox5.Items.Add("CL2")
        Me.ComboBox5.Items.Add("CL3")
        Me.ComboBox5.Items.Add("Ky")
        Me.ComboBox5.Location = New System.Drawing.Point(128, 32)
        Me.ComboBox5.Size = New System.Drawing.Size(40, 21)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(104, 35)
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.Text = "OG"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(48, 32)
        Me.ComboBox4.Size = New System.Drawing.Size(48, 21)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 35)
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.Text = "GEST:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(120, 8)
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.Text = "COND:"
        '
        'ComboBox3
        '
        Me.ComboBox3.Items.Add("")
        Me.ComboBox3.Items.Add("1")
        Me.ComboBox3.Items.Add("1.25")
        Me.ComboBox3.Items.Add("1.5")
        Me.ComboBox3.Items.Add("1.75")
        Me.ComboBox3.Items.Add("2")
        Me.ComboBox3.Items.Add("2.25")
        Me.ComboBox3.Items.Add("2.5")
        Me.ComboBox3.Items.Add("2.75")
        Me.ComboBox3.Items.Add("3")
        Me.ComboBox3.Items.Add("3.25")
        Me.ComboBox3.Items.Add("3.5")
        Me.ComboBox3.Items.Add("3.75")
        Me.ComboBox3.Items.Add("4")
        Me.ComboBox3.Items.Add("4.25")
        Me.ComboBox3.Items.Add("4.5")
        Me.ComboBox3.Items.Add("4.75")
        Me.ComboBox3.Items.Add("5")
        Me.ComboBox3.Location = New System.Drawing.Point(168, 8)
        Me.ComboBox3.Size = New System.Drawing.Size(64, 21)
        '
        'DataGrid3
        '
        Me.DataGrid3.Location = New System.Drawing.Point(0, 176)
        Me.DataGrid3.Size = New System.Drawing.Size(240, 72)
        Me.DataGrid3.Text = "DataGrid3"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(8, 8)
        Me.ComboBox2.Size = New System.Drawing.Size(88, 21)
        '
        'lstAnimal
        '
        Me.lstAnimal.Location = New System.Drawing.Point(136, 16)
        Me.lstAnimal.Size = New System.Drawing.Size(88, 54)
        '
        'Label10
        '
        Me.Label10.Size = New System.Drawing.Size(120, 16)
        Me.Label10.Text = "Label10"
        '
        'DataGrid2
        '
        Me.DataGrid2.Location = New System.Drawing.Point(0, 112)
        Me.DataGrid2.Size = New System.Drawing.Size(240, 160)
        Me.DataGrid2.Text = "DataGrid2"
        '
        'txtAnimal
        '
        Me.txtAnimal.Location = New System.Drawing.Point(136, 0)
        Me.txtAnimal.Size = New System.Drawing.Size(88, 20)
        Me.txtAnimal.Text = ""
        '
        'dsalite
        '
        Me.ClientSize = New System.Drawing.Size(234, 273)
        Me.Controls.Add(Me.lstAnimal)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.DataGrid2)
        Me.Controls.Add(Me.txtAnimal)
        Me.Controls.Add(Me.ComboBox1)
        Me.Menu = Me.MainMenu1
        Me.Text = "Dsa-lite"

    End Sub

End Class
