Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CLBTables As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents VisM As AxVISMLib.AxVisM
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents VisM1 As AxVISMLib.AxVisM
    Friend WithEvents LbErr As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents BTZip As System.Windows.Forms.Button
    Friend WithEvents TBrepertoireZIP As System.Windows.Forms.TextBox
    Friend WithEvents BTNavig As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents AbaleZip As AxAbaleZipLibrary.AxAbaleZip
    Friend WithEvents CheckedListBox2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CLBTables = New System.Windows.Forms.CheckedListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.VisM1 = New AxVISMLib.AxVisM
        Me.LbErr = New System.Windows.Forms.ListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.BTZip = New System.Windows.Forms.Button
        Me.TBrepertoireZIP = New System.Windows.Forms.TextBox
        Me.BTNavig = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.AbaleZip = New AxAbaleZipLibrary.AxAbaleZip
        Me.CheckedListBox2 = New System.Windows.Forms.CheckedListBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        CType(Me.VisM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbaleZip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(352, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 16)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Migrer les troupeaux sélectionnés"
        Me.Button1.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(240, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 1
        '
        'CheckedListBox1
        '
        Me.HelpProvider1.SetHelpString(Me.CheckedListBox1, "Liste des fichiers pour les troupeaux à migrer")
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 32)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.HelpProvider1.SetShowHelp(Me.CheckedListBox1, True)
        Me.CheckedListBox1.Size = New System.Drawing.Size(184, 259)
        Me.CheckedListBox1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Liste des troupeaux près à migrer"
        '
        'CLBTables
        '
        Me.CLBTables.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CLBTables.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpString(Me.CLBTables, "Indicateur de progression de la migration des tables de données.")
        Me.CLBTables.Items.AddRange(New Object() {"InfoTroupeau", "Selecteurs", "Animal", "Evenement", "Velage", "Production", "Reservoir", "Quota", "Limbes", "NbrVeauAnne", "ActesRegie"})
        Me.CLBTables.Location = New System.Drawing.Point(240, 144)
        Me.CLBTables.Name = "CLBTables"
        Me.CLBTables.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.HelpProvider1.SetShowHelp(Me.CLBTables, True)
        Me.CLBTables.Size = New System.Drawing.Size(128, 167)
        Me.CLBTables.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(216, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Tables migées pour le troupeau"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(424, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(280, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Liste des troupeaux déjà migré"
        '
        'ProgressBar1
        '
        Me.HelpProvider1.SetHelpString(Me.ProgressBar1, "Indicateur de progression de la migration.")
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 328)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.HelpProvider1.SetShowHelp(Me.ProgressBar1, True)
        Me.ProgressBar1.Size = New System.Drawing.Size(600, 24)
        Me.ProgressBar1.TabIndex = 11
        '
        'Button2
        '
        Me.HelpProvider1.SetHelpString(Me.Button2, "Bouton permettant d'ajouter des toupeaux à la liste. Sélectionnez vos troupeaux ." & _
        "gsa du répertoire c:\laitier32\treoupeau\")
        Me.Button2.Location = New System.Drawing.Point(8, 296)
        Me.Button2.Name = "Button2"
        Me.HelpProvider1.SetShowHelp(Me.Button2, True)
        Me.Button2.Size = New System.Drawing.Size(184, 24)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Ajouter un troupeau"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        '
        'VisM1
        '
        Me.VisM1.Enabled = True
        Me.VisM1.Location = New System.Drawing.Point(200, 40)
        Me.VisM1.Name = "VisM1"
        Me.VisM1.OcxState = CType(resources.GetObject("VisM1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VisM1.Size = New System.Drawing.Size(28, 28)
        Me.VisM1.TabIndex = 14
        '
        'LbErr
        '
        Me.LbErr.BackColor = System.Drawing.Color.Red
        Me.LbErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpString(Me.LbErr, "Zone des messages d'erreurs.")
        Me.LbErr.HorizontalExtent = 5000
        Me.LbErr.HorizontalScrollbar = True
        Me.LbErr.Location = New System.Drawing.Point(8, 384)
        Me.LbErr.Name = "LbErr"
        Me.HelpProvider1.SetShowHelp(Me.LbErr, True)
        Me.LbErr.Size = New System.Drawing.Size(600, 108)
        Me.LbErr.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(11, 363)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Erreur de migration"
        '
        'Button3
        '
        Me.HelpProvider1.SetHelpString(Me.Button3, "Bouton le lancement de la procedure de migration des troupeaux sélectionnés")
        Me.Button3.Location = New System.Drawing.Point(214, 35)
        Me.Button3.Name = "Button3"
        Me.HelpProvider1.SetShowHelp(Me.Button3, True)
        Me.Button3.Size = New System.Drawing.Size(192, 32)
        Me.Button3.TabIndex = 17
        Me.Button3.Text = "Migrer les troupeaux sélectionnés"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(352, 72)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(56, 24)
        Me.Button4.TabIndex = 18
        Me.Button4.Text = "Merge"
        Me.Button4.Visible = False
        '
        'BTZip
        '
        Me.HelpProvider1.SetHelpString(Me.BTZip, "Bouton de lancement de la procedure de production des fichiers de synchronisation" & _
        ".")
        Me.BTZip.Location = New System.Drawing.Point(424, 267)
        Me.BTZip.Name = "BTZip"
        Me.HelpProvider1.SetShowHelp(Me.BTZip, True)
        Me.BTZip.Size = New System.Drawing.Size(184, 24)
        Me.BTZip.TabIndex = 19
        Me.BTZip.Text = "Produire fichier synchro."
        '
        'TBrepertoireZIP
        '
        Me.HelpProvider1.SetHelpString(Me.TBrepertoireZIP, "Répertoire de destination des fichier de synchronisation.")
        Me.TBrepertoireZIP.Location = New System.Drawing.Point(424, 296)
        Me.TBrepertoireZIP.Name = "TBrepertoireZIP"
        Me.TBrepertoireZIP.ReadOnly = True
        Me.HelpProvider1.SetShowHelp(Me.TBrepertoireZIP, True)
        Me.TBrepertoireZIP.Size = New System.Drawing.Size(152, 20)
        Me.TBrepertoireZIP.TabIndex = 20
        Me.TBrepertoireZIP.Text = "C:\Laitier32\Migrateur\Dsa\"
        '
        'BTNavig
        '
        Me.BTNavig.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpString(Me.BTNavig, "Bouton permettant de modifier le répertoire de destination des fichiers de synchr" & _
        "onisation.")
        Me.BTNavig.Location = New System.Drawing.Point(584, 295)
        Me.BTNavig.Name = "BTNavig"
        Me.HelpProvider1.SetShowHelp(Me.BTNavig, True)
        Me.BTNavig.Size = New System.Drawing.Size(24, 22)
        Me.BTNavig.TabIndex = 21
        Me.BTNavig.Text = "..."
        Me.BTNavig.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'AbaleZip
        '
        Me.AbaleZip.Enabled = True
        Me.AbaleZip.Location = New System.Drawing.Point(384, 264)
        Me.AbaleZip.Name = "AbaleZip"
        Me.AbaleZip.OcxState = CType(resources.GetObject("AbaleZip.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AbaleZip.Size = New System.Drawing.Size(32, 32)
        Me.AbaleZip.TabIndex = 22
        '
        'CheckedListBox2
        '
        Me.HelpProvider1.SetHelpString(Me.CheckedListBox2, "Liste des toupeaux déjà migré. Ces fichiers sont situés dans le répertoire C:\DSAP" & _
        "roducteur\Sources\Export_GSA\Dsa\ ")
        Me.CheckedListBox2.Location = New System.Drawing.Point(424, 32)
        Me.CheckedListBox2.Name = "CheckedListBox2"
        Me.HelpProvider1.SetShowHelp(Me.CheckedListBox2, True)
        Me.CheckedListBox2.Size = New System.Drawing.Size(184, 229)
        Me.CheckedListBox2.TabIndex = 23
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem4})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        Me.MenuItem1.Text = "&Fichier"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "&Quitter"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem3})
        Me.MenuItem4.Text = "&?"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "&Aide"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "À &propos"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\Laitier32\Migrateur\migrateur.htm"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(618, 503)
        Me.Controls.Add(Me.CheckedListBox2)
        Me.Controls.Add(Me.AbaleZip)
        Me.Controls.Add(Me.BTNavig)
        Me.Controls.Add(Me.TBrepertoireZIP)
        Me.Controls.Add(Me.BTZip)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LbErr)
        Me.Controls.Add(Me.VisM1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CLBTables)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Migrateur .GSA/.DSA"
        CType(Me.VisM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbaleZip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
