Partial Class frmEXR
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAnimal As System.Windows.Forms.Label
    Friend WithEvents chk1Enf As System.Windows.Forms.CheckBox
    Friend WithEvents chk1Hyp As System.Windows.Forms.CheckBox
    Friend WithEvents chkFosse As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblAnimal = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabObs = New System.Windows.Forms.TabPage
        Me.chkChal = New System.Windows.Forms.CheckBox
        Me.chkECMU = New System.Windows.Forms.CheckBox
        Me.chkECPU = New System.Windows.Forms.CheckBox
        Me.chkNympho = New System.Windows.Forms.CheckBox
        Me.chkSPO = New System.Windows.Forms.CheckBox
        Me.TabETG = New System.Windows.Forms.TabPage
        Me.pnlETG1 = New System.Windows.Forms.Panel
        Me.chk1Lac = New System.Windows.Forms.CheckBox
        Me.chk1Enf = New System.Windows.Forms.CheckBox
        Me.chk1Hyp = New System.Windows.Forms.CheckBox
        Me.pnlETG2 = New System.Windows.Forms.Panel
        Me.chkCas = New System.Windows.Forms.CheckBox
        Me.chk2Lac = New System.Windows.Forms.CheckBox
        Me.chk2Nod = New System.Windows.Forms.CheckBox
        Me.chk2Pneu = New System.Windows.Forms.CheckBox
        Me.chk2Uro = New System.Windows.Forms.CheckBox
        Me.chk2Vagi = New System.Windows.Forms.CheckBox
        Me.pnlETG3 = New System.Windows.Forms.Panel
        Me.cbo3Vagi = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chk3hyper = New System.Windows.Forms.CheckBox
        Me.chk3Rig = New System.Windows.Forms.CheckBox
        Me.chk3Rel = New System.Windows.Forms.CheckBox
        Me.pnlETG4 = New System.Windows.Forms.Panel
        Me.cbo4CD = New System.Windows.Forms.ComboBox
        Me.cbo4CG = New System.Windows.Forms.ComboBox
        Me.chk4Echo = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chk4Ton = New System.Windows.Forms.CheckBox
        Me.chk4Oed = New System.Windows.Forms.CheckBox
        Me.chk4Flas = New System.Windows.Forms.CheckBox
        Me.pnlETG5 = New System.Windows.Forms.Panel
        Me.chk5Stat = New System.Windows.Forms.CheckBox
        Me.chk5Echo = New System.Windows.Forms.CheckBox
        Me.cbo5OGK = New System.Windows.Forms.ComboBox
        Me.cbo5OGF = New System.Windows.Forms.ComboBox
        Me.cbo5ODK = New System.Windows.Forms.ComboBox
        Me.cbo5ODF = New System.Windows.Forms.ComboBox
        Me.cbo5CLOD = New System.Windows.Forms.ComboBox
        Me.cbo5CHOD = New System.Windows.Forms.ComboBox
        Me.cbo5CHOG = New System.Windows.Forms.ComboBox
        Me.cbo5CLOG = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.pnlETG6 = New System.Windows.Forms.Panel
        Me.cbo6Chal = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TabGest = New System.Windows.Forms.TabPage
        Me.cboGstJr = New System.Windows.Forms.ComboBox
        Me.cboGstEchoJU = New System.Windows.Forms.ComboBox
        Me.cboGstEcho = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkGstCD = New System.Windows.Forms.CheckBox
        Me.chkGstCG = New System.Windows.Forms.CheckBox
        Me.chkJU = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.rbNGST = New System.Windows.Forms.RadioButton
        Me.rbGst = New System.Windows.Forms.RadioButton
        Me.TabDic = New System.Windows.Forms.TabPage
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboEXRDic = New System.Windows.Forms.ComboBox
        Me.cboETG = New System.Windows.Forms.ComboBox
        Me.chkFosse = New System.Windows.Forms.CheckBox
        '
        'Label10
        '
        ' Label10 and Label1 are 18 px high, not 16: Mono draws no text taller than its label.
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(8, 16)
        Me.Label10.Size = New System.Drawing.Size(128, 18)
        Me.Label10.Text = "Date de l'évènement"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(152, 16)
        Me.Label1.Size = New System.Drawing.Size(72, 18)
        Me.Label1.Text = "Animal"
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(0, 40)
        Me.lblDate.Size = New System.Drawing.Size(64, 16)
        '
        'lblAnimal
        '
        Me.lblAnimal.Location = New System.Drawing.Point(168, 40)
        Me.lblAnimal.Size = New System.Drawing.Size(64, 16)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(160, 232)
        Me.btnOK.Size = New System.Drawing.Size(48, 24)
        Me.btnOK.Text = "OK"
        '
        'btnAnnuler
        '
        Me.btnAnnuler.Location = New System.Drawing.Point(40, 232)
        Me.btnAnnuler.Size = New System.Drawing.Size(56, 24)
        Me.btnAnnuler.Text = "Annuler"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(0, 64)
        Me.Panel1.Size = New System.Drawing.Size(240, 152)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabObs)
        Me.TabControl1.Controls.Add(Me.TabETG)
        Me.TabControl1.Controls.Add(Me.TabGest)
        Me.TabControl1.Controls.Add(Me.TabDic)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(234, 152)
        '
        'TabObs
        '
        Me.TabObs.Controls.Add(Me.chkSPO)
        Me.TabObs.Controls.Add(Me.chkFosse)
        Me.TabObs.Controls.Add(Me.chkChal)
        Me.TabObs.Controls.Add(Me.chkECMU)
        Me.TabObs.Controls.Add(Me.chkECPU)
        Me.TabObs.Controls.Add(Me.chkNympho)
        Me.TabObs.Location = New System.Drawing.Point(4, 4)
        Me.TabObs.Size = New System.Drawing.Size(226, 126)
        Me.TabObs.Text = "Observation"
        '
        'chkChal
        '
        Me.chkChal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.chkChal.Location = New System.Drawing.Point(2, 8)
        Me.chkChal.Size = New System.Drawing.Size(72, 24)
        Me.chkChal.Text = "Chaleur"
        '
        'chkECMU
        '
        Me.chkECMU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.chkECMU.Location = New System.Drawing.Point(112, 8)
        Me.chkECMU.Size = New System.Drawing.Size(120, 24)
        Me.chkECMU.Text = "Écoulement mucus"
        '
        'chkECPU
        '
        Me.chkECPU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.chkECPU.Location = New System.Drawing.Point(112, 48)
        Me.chkECPU.Size = New System.Drawing.Size(128, 24)
        Me.chkECPU.Text = "Écoulement purulent"
        '
        'chkNympho
        '
        Me.chkNympho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.chkNympho.Location = New System.Drawing.Point(112, 88)
        Me.chkNympho.Size = New System.Drawing.Size(104, 24)
        Me.chkNympho.Text = "Nymphomanie"
        '
        'chkSPO
        '
        Me.chkSPO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.chkSPO.Location = New System.Drawing.Point(2, 48)
        Me.chkSPO.Size = New System.Drawing.Size(56, 24)
        Me.chkSPO.Text = "Sang"
        '
        'TabETG
        '
        Me.TabETG.Controls.Add(Me.pnlETG1)
        Me.TabETG.Controls.Add(Me.pnlETG2)
        Me.TabETG.Controls.Add(Me.pnlETG3)
        Me.TabETG.Controls.Add(Me.pnlETG4)
        Me.TabETG.Controls.Add(Me.pnlETG5)
        Me.TabETG.Controls.Add(Me.pnlETG6)
        Me.TabETG.Location = New System.Drawing.Point(4, 4)
        Me.TabETG.Size = New System.Drawing.Size(226, 126)
        Me.TabETG.Text = "Examen "
        '
        'pnlETG1
        '
        Me.pnlETG1.Controls.Add(Me.chk1Lac)
        Me.pnlETG1.Controls.Add(Me.chk1Enf)
        Me.pnlETG1.Controls.Add(Me.chk1Hyp)
        Me.pnlETG1.Size = New System.Drawing.Size(235, 128)
        Me.pnlETG1.Visible = False
        '
        'chk1Lac
        '
        Me.chk1Lac.Location = New System.Drawing.Point(64, 96)
        Me.chk1Lac.Text = "Lacération"
        '
        'chk1Enf
        '
        Me.chk1Enf.Location = New System.Drawing.Point(64, 16)
        Me.chk1Enf.Text = "Enflée"
        '
        'chk1Hyp
        '
        Me.chk1Hyp.Location = New System.Drawing.Point(64, 56)
        Me.chk1Hyp.Text = "Hyperémie"
        '
        'pnlETG2
        '
        Me.pnlETG2.Controls.Add(Me.chkCas)
        Me.pnlETG2.Controls.Add(Me.chk2Lac)
        Me.pnlETG2.Controls.Add(Me.chk2Nod)
        Me.pnlETG2.Controls.Add(Me.chk2Pneu)
        Me.pnlETG2.Controls.Add(Me.chk2Uro)
        Me.pnlETG2.Controls.Add(Me.chk2Vagi)
        Me.pnlETG2.Location = New System.Drawing.Point(0, 32)
        Me.pnlETG2.Size = New System.Drawing.Size(235, 95)
        Me.pnlETG2.Visible = False
        '
        'chkCas
        '
        Me.chkCas.Location = New System.Drawing.Point(8, 16)
        Me.chkCas.Size = New System.Drawing.Size(96, 16)
        Me.chkCas.Text = "Caslick"
        '
        'chk2Lac
        '
        Me.chk2Lac.Location = New System.Drawing.Point(8, 40)
        Me.chk2Lac.Size = New System.Drawing.Size(80, 16)
        Me.chk2Lac.Text = "Lacération"
        '
        'chk2Nod
        '
        Me.chk2Nod.Location = New System.Drawing.Point(8, 64)
        Me.chk2Nod.Size = New System.Drawing.Size(80, 16)
        Me.chk2Nod.Text = "Nodule"
        '
        'chk2Pneu
        '
        Me.chk2Pneu.Location = New System.Drawing.Point(120, 16)
        Me.chk2Pneu.Size = New System.Drawing.Size(104, 16)
        Me.chk2Pneu.Text = "Pneumovagin"
        '
        'chk2Uro
        '
        Me.chk2Uro.Location = New System.Drawing.Point(120, 40)
        Me.chk2Uro.Size = New System.Drawing.Size(80, 16)
        Me.chk2Uro.Text = "Urovagin"
        '
        'chk2Vagi
        '
        Me.chk2Vagi.Location = New System.Drawing.Point(120, 64)
        Me.chk2Vagi.Size = New System.Drawing.Size(80, 16)
        Me.chk2Vagi.Text = "Vaginite"
        '
        'pnlETG3
        '
        Me.pnlETG3.Controls.Add(Me.cbo3Vagi)
        Me.pnlETG3.Controls.Add(Me.Label11)
        Me.pnlETG3.Controls.Add(Me.chk3hyper)
        Me.pnlETG3.Controls.Add(Me.chk3Rig)
        Me.pnlETG3.Controls.Add(Me.chk3Rel)
        Me.pnlETG3.Location = New System.Drawing.Point(0, 32)
        Me.pnlETG3.Size = New System.Drawing.Size(235, 95)
        Me.pnlETG3.Visible = False
        '
        'cbo3Vagi
        '
        Me.cbo3Vagi.Items.Add("")
        Me.cbo3Vagi.Items.Add("Sang")
        Me.cbo3Vagi.Items.Add("Débris")
        Me.cbo3Vagi.Items.Add("Pus")
        Me.cbo3Vagi.Items.Add("Aucun")
        Me.cbo3Vagi.Location = New System.Drawing.Point(128, 48)
        Me.cbo3Vagi.Size = New System.Drawing.Size(96, 21)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(136, 16)
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.Text = "Vaginoscopie"
        '
        'chk3hyper
        '
        Me.chk3hyper.Location = New System.Drawing.Point(8, 72)
        Me.chk3hyper.Text = "Hyperplasique"
        '
        'chk3Rig
        '
        Me.chk3Rig.Location = New System.Drawing.Point(8, 37)
        Me.chk3Rig.Text = "Rigide"
        '
        'chk3Rel
        '
        Me.chk3Rel.Location = New System.Drawing.Point(8, 8)
        Me.chk3Rel.Text = "Relaché"
        '
        'pnlETG4
        '
        Me.pnlETG4.Controls.Add(Me.cbo4CD)
        Me.pnlETG4.Controls.Add(Me.cbo4CG)
        Me.pnlETG4.Controls.Add(Me.chk4Echo)
        Me.pnlETG4.Controls.Add(Me.Label13)
        Me.pnlETG4.Controls.Add(Me.Label12)
        Me.pnlETG4.Controls.Add(Me.chk4Ton)
        Me.pnlETG4.Controls.Add(Me.chk4Oed)
        Me.pnlETG4.Controls.Add(Me.chk4Flas)
        Me.pnlETG4.Location = New System.Drawing.Point(0, 32)
        Me.pnlETG4.Size = New System.Drawing.Size(235, 95)
        Me.pnlETG4.Visible = False
        '
        'cbo4CD
        '
        Me.cbo4CD.Items.Add("")
        Me.cbo4CD.Items.Add("1")
        Me.cbo4CD.Items.Add("2")
        Me.cbo4CD.Items.Add("3")
        Me.cbo4CD.Location = New System.Drawing.Point(104, 56)
        Me.cbo4CD.Size = New System.Drawing.Size(40, 21)
        '
        'cbo4CG
        '
        Me.cbo4CG.Items.Add("")
        Me.cbo4CG.Items.Add("1")
        Me.cbo4CG.Items.Add("2")
        Me.cbo4CG.Items.Add("3")
        Me.cbo4CG.Location = New System.Drawing.Point(32, 56)
        Me.cbo4CG.Size = New System.Drawing.Size(40, 21)
        '
        'chk4Echo
        '
        Me.chk4Echo.Location = New System.Drawing.Point(152, 56)
        Me.chk4Echo.Size = New System.Drawing.Size(64, 20)
        Me.chk4Echo.Text = "Écho"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(80, 56)
        Me.Label13.Size = New System.Drawing.Size(24, 20)
        Me.Label13.Text = "CD"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 56)
        Me.Label12.Size = New System.Drawing.Size(24, 20)
        Me.Label12.Text = "CG"
        '
        'chk4Ton
        '
        Me.chk4Ton.Location = New System.Drawing.Point(152, 16)
        Me.chk4Ton.Size = New System.Drawing.Size(80, 20)
        Me.chk4Ton.Text = "Tonus"
        '
        'chk4Oed
        '
        Me.chk4Oed.Location = New System.Drawing.Point(80, 16)
        Me.chk4Oed.Size = New System.Drawing.Size(72, 20)
        Me.chk4Oed.Text = "Oedeme"
        '
        'chk4Flas
        '
        Me.chk4Flas.Location = New System.Drawing.Point(8, 16)
        Me.chk4Flas.Size = New System.Drawing.Size(80, 20)
        Me.chk4Flas.Text = "Flasque"
        '
        'pnlETG5
        '
        Me.pnlETG5.Controls.Add(Me.chk5Stat)
        Me.pnlETG5.Controls.Add(Me.chk5Echo)
        Me.pnlETG5.Controls.Add(Me.cbo5OGK)
        Me.pnlETG5.Controls.Add(Me.cbo5OGF)
        Me.pnlETG5.Controls.Add(Me.cbo5ODK)
        Me.pnlETG5.Controls.Add(Me.cbo5ODF)
        Me.pnlETG5.Controls.Add(Me.cbo5CLOD)
        Me.pnlETG5.Controls.Add(Me.cbo5CHOD)
        Me.pnlETG5.Controls.Add(Me.cbo5CHOG)
        Me.pnlETG5.Controls.Add(Me.cbo5CLOG)
        Me.pnlETG5.Controls.Add(Me.Label19)
        Me.pnlETG5.Controls.Add(Me.Label18)
        Me.pnlETG5.Controls.Add(Me.Label17)
        Me.pnlETG5.Controls.Add(Me.Label16)
        Me.pnlETG5.Controls.Add(Me.Label15)
        Me.pnlETG5.Controls.Add(Me.Label14)
        Me.pnlETG5.Location = New System.Drawing.Point(0, 32)
        Me.pnlETG5.Size = New System.Drawing.Size(235, 95)
        Me.pnlETG5.Visible = False
        '
        'chk5Stat
        '
        Me.chk5Stat.Location = New System.Drawing.Point(136, 72)
        Me.chk5Stat.Size = New System.Drawing.Size(64, 16)
        Me.chk5Stat.Text = "Statique"
        '
        'chk5Echo
        '
        Me.chk5Echo.Location = New System.Drawing.Point(24, 72)
        Me.chk5Echo.Size = New System.Drawing.Size(88, 16)
        Me.chk5Echo.Text = "Échographie"
        '
        'cbo5OGK
        '
        Me.cbo5OGK.Items.Add("")
        Me.cbo5OGK.Items.Add("Foll")
        Me.cbo5OGK.Items.Add("Lut")
        Me.cbo5OGK.Items.Add("2")
        Me.cbo5OGK.Items.Add("3")
        Me.cbo5OGK.Location = New System.Drawing.Point(184, 24)
        Me.cbo5OGK.Size = New System.Drawing.Size(40, 21)
        '
        'cbo5OGF
        '
        Me.cbo5OGF.Items.Add("")
        Me.cbo5OGF.Items.Add("1")
        Me.cbo5OGF.Items.Add("2")
        Me.cbo5OGF.Items.Add("3")
        Me.cbo5OGF.Location = New System.Drawing.Point(136, 24)
        Me.cbo5OGF.Size = New System.Drawing.Size(40, 21)
        '
        'cbo5ODK
        '
        Me.cbo5ODK.Items.Add("")
        Me.cbo5ODK.Items.Add("Foll")
        Me.cbo5ODK.Items.Add("Lut")
        Me.cbo5ODK.Items.Add("2")
        Me.cbo5ODK.Items.Add("3")
        Me.cbo5ODK.Location = New System.Drawing.Point(184, 48)
        Me.cbo5ODK.Size = New System.Drawing.Size(40, 21)
        '
        'cbo5ODF
        '
        Me.cbo5ODF.Items.Add("")
        Me.cbo5ODF.Items.Add("1")
        Me.cbo5ODF.Items.Add("2")
        Me.cbo5ODF.Items.Add("3")
        Me.cbo5ODF.Location = New System.Drawing.Point(136, 48)
        Me.cbo5ODF.Size = New System.Drawing.Size(40, 21)
        '
        'cbo5CLOD
        '
        Me.cbo5CLOD.Items.Add("")
        Me.cbo5CLOD.Items.Add("1")
        Me.cbo5CLOD.Items.Add("2")
        Me.cbo5CLOD.Items.Add("3")
        Me.cbo5CLOD.Items.Add("K")
        Me.cbo5CLOD.Location = New System.Drawing.Point(40, 48)
        Me.cbo5CLOD.Size = New System.Drawing.Size(40, 21)
        '
        'cbo5CHOD
        '
        Me.cbo5CHOD.Items.Add("")
        Me.cbo5CHOD.Items.Add("1")
        Me.cbo5CHOD.Items.Add("2")
        Me.cbo5CHOD.Items.Add("3")
        Me.cbo5CHOD.Items.Add("K")
        Me.cbo5CHOD.Location = New System.Drawing.Point(88, 48)
        Me.cbo5CHOD.Size = New System.Drawing.Size(40, 21)
        '
        'cbo5CHOG
        '
        Me.cbo5CHOG.Items.Add("")
        Me.cbo5CHOG.Items.Add("1")
        Me.cbo5CHOG.Items.Add("2")
        Me.cbo5CHOG.Items.Add("3")
        Me.cbo5CHOG.Items.Add("K")
        Me.cbo5CHOG.Location = New System.Drawing.Point(88, 24)
        Me.cbo5CHOG.Size = New System.Drawing.Size(40, 21)
        '
        'cbo5CLOG
        '
        Me.cbo5CLOG.Items.Add("")
        Me.cbo5CLOG.Items.Add("1")
        Me.cbo5CLOG.Items.Add("2")
        Me.cbo5CLOG.Items.Add("3")
        Me.cbo5CLOG.Items.Add("K")
        Me.cbo5CLOG.Location = New System.Drawing.Point(40, 24)
        Me.cbo5CLOG.Size = New System.Drawing.Size(40, 21)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 32)
        Me.Label19.Size = New System.Drawing.Size(32, 16)
        Me.Label19.Text = "OG"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 56)
        Me.Label18.Size = New System.Drawing.Size(32, 16)
        Me.Label18.Text = "OD"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(184, 8)
        Me.Label17.Size = New System.Drawing.Size(32, 16)
        Me.Label17.Text = "Kyste"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(96, 8)
        Me.Label16.Size = New System.Drawing.Size(32, 16)
        Me.Label16.Text = "CH"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(136, 8)
        Me.Label15.Size = New System.Drawing.Size(48, 16)
        Me.Label15.Text = "Follicule"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(48, 8)
        Me.Label14.Size = New System.Drawing.Size(32, 16)
        Me.Label14.Text = "CL"
        '
        'pnlETG6
        '
        Me.pnlETG6.Controls.Add(Me.cbo6Chal)
        Me.pnlETG6.Controls.Add(Me.Label21)
        Me.pnlETG6.Controls.Add(Me.Label20)
        Me.pnlETG6.Location = New System.Drawing.Point(0, 32)
        Me.pnlETG6.Size = New System.Drawing.Size(235, 95)
        Me.pnlETG6.Visible = False
        '
        'cbo6Chal
        '
        Me.cbo6Chal.Location = New System.Drawing.Point(96, 32)
        Me.cbo6Chal.Size = New System.Drawing.Size(56, 21)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(168, 40)
        Me.Label21.Size = New System.Drawing.Size(40, 16)
        Me.Label21.Text = "jours"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(16, 40)
        Me.Label20.Size = New System.Drawing.Size(72, 20)
        Me.Label20.Text = "Chaleur dans"
        '
        'TabGest
        '
        Me.TabGest.Controls.Add(Me.cboGstJr)
        Me.TabGest.Controls.Add(Me.cboGstEchoJU)
        Me.TabGest.Controls.Add(Me.cboGstEcho)
        Me.TabGest.Controls.Add(Me.Label23)
        Me.TabGest.Controls.Add(Me.chkGstCD)
        Me.TabGest.Controls.Add(Me.chkGstCG)
        Me.TabGest.Controls.Add(Me.chkJU)
        Me.TabGest.Controls.Add(Me.Label22)
        Me.TabGest.Controls.Add(Me.rbNGST)
        Me.TabGest.Controls.Add(Me.rbGst)
        Me.TabGest.Location = New System.Drawing.Point(4, 4)
        Me.TabGest.Size = New System.Drawing.Size(226, 126)
        Me.TabGest.Text = "Gestation"
        '
        'cboGstJr
        '
        Me.cboGstJr.Location = New System.Drawing.Point(32, 32)
        Me.cboGstJr.Size = New System.Drawing.Size(40, 21)
        '
        'cboGstEchoJU
        '
        Me.cboGstEchoJU.Items.Add("")
        Me.cboGstEchoJU.Items.Add("FE")
        Me.cboGstEchoJU.Items.Add("MA")
        Me.cboGstEchoJU.Items.Add("FL+")
        Me.cboGstEchoJU.Items.Add("FL-")
        Me.cboGstEchoJU.Items.Add("M3")
        Me.cboGstEchoJU.Items.Add("M4")
        Me.cboGstEchoJU.Items.Add("F3")
        Me.cboGstEchoJU.Items.Add("F4")
        Me.cboGstEchoJU.Items.Add("HB+")
        Me.cboGstEchoJU.Items.Add("HB-")
        Me.cboGstEchoJU.Items.Add("Débris")
        Me.cboGstEchoJU.Items.Add("Echo")
        Me.cboGstEchoJU.Location = New System.Drawing.Point(128, 96)
        Me.cboGstEchoJU.Size = New System.Drawing.Size(72, 21)
        Me.cboGstEchoJU.Visible = False
        '
        'cboGstEcho
        '
        Me.cboGstEcho.Items.Add("")
        Me.cboGstEcho.Items.Add("FE")
        Me.cboGstEcho.Items.Add("MA")
        Me.cboGstEcho.Items.Add("FL+")
        Me.cboGstEcho.Items.Add("FL-")
        Me.cboGstEcho.Items.Add("M3")
        Me.cboGstEcho.Items.Add("M4")
        Me.cboGstEcho.Items.Add("F3")
        Me.cboGstEcho.Items.Add("F4")
        Me.cboGstEcho.Items.Add("HB+")
        Me.cboGstEcho.Items.Add("HB-")
        Me.cboGstEcho.Items.Add("Débris")
        Me.cboGstEcho.Items.Add("Echo")
        Me.cboGstEcho.Location = New System.Drawing.Point(128, 72)
        Me.cboGstEcho.Size = New System.Drawing.Size(72, 21)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(144, 48)
        Me.Label23.Size = New System.Drawing.Size(56, 20)
        Me.Label23.Text = "Echo"
        '
        'chkGstCD
        '
        Me.chkGstCD.Enabled = False
        Me.chkGstCD.Location = New System.Drawing.Point(184, 16)
        Me.chkGstCD.Size = New System.Drawing.Size(40, 20)
        Me.chkGstCD.Text = "CD"
        '
        'chkGstCG
        '
        Me.chkGstCG.Enabled = False
        Me.chkGstCG.Location = New System.Drawing.Point(136, 16)
        Me.chkGstCG.Size = New System.Drawing.Size(40, 20)
        Me.chkGstCG.Text = "CG"
        '
        'chkJU
        '
        Me.chkJU.Enabled = False
        Me.chkJU.Location = New System.Drawing.Point(40, 64)
        Me.chkJU.Size = New System.Drawing.Size(72, 16)
        Me.chkJU.Text = "Jumeaux"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(80, 40)
        Me.Label22.Size = New System.Drawing.Size(32, 20)
        Me.Label22.Text = "jours"
        '
        'rbNGST
        '
        Me.rbNGST.Location = New System.Drawing.Point(16, 96)
        Me.rbNGST.Text = "Non gestante"
        '
        'rbGst
        '
        Me.rbGst.Location = New System.Drawing.Point(16, 8)
        Me.rbGst.Text = "Gestante"
        '
        'TabDic
        '
        Me.TabDic.Controls.Add(Me.Label24)
        Me.TabDic.Controls.Add(Me.cboEXRDic)
        Me.TabDic.Location = New System.Drawing.Point(4, 4)
        Me.TabDic.Size = New System.Drawing.Size(226, 126)
        Me.TabDic.Text = "Dic"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(64, 24)
        Me.Label24.Size = New System.Drawing.Size(104, 16)
        Me.Label24.Text = "Dictionnaire"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboEXRDic
        '
        Me.cboEXRDic.Items.Add("")
        Me.cboEXRDic.Items.Add("Adherence")
        Me.cboEXRDic.Items.Add("Aplasie_segmentaire")
        Me.cboEXRDic.Items.Add("Chaleur")
        Me.cboEXRDic.Items.Add("Chaleur_prevue_dans ")
        Me.cboEXRDic.Items.Add("Cystorelin")
        Me.cboEXRDic.Items.Add("Delivrence_manuelle")
        Me.cboEXRDic.Items.Add("Ecoulement_mucus")
        Me.cboEXRDic.Items.Add("Ecoulement_purulent")
        Me.cboEXRDic.Items.Add("Endometrite")
        Me.cboEXRDic.Items.Add("Estrumate")
        Me.cboEXRDic.Items.Add("Factrel")
        Me.cboEXRDic.Items.Add("FreeMartin")
        Me.cboEXRDic.Items.Add("Gestante")
        Me.cboEXRDic.Items.Add("Gestante_de")
        Me.cboEXRDic.Items.Add("Infusion_uterine")
        Me.cboEXRDic.Items.Add("Kyste_ovarien")
        Me.cboEXRDic.Items.Add("Lutalyse")
        Me.cboEXRDic.Items.Add("Metrite_aigue")
        Me.cboEXRDic.Items.Add("Metrite_chronique")
        Me.cboEXRDic.Items.Add("Non_gestante")
        Me.cboEXRDic.Items.Add("Pneumovagin")
        Me.cboEXRDic.Items.Add("Prete_a_saillir")
        Me.cboEXRDic.Items.Add("Prolapsus_uterin")
        Me.cboEXRDic.Items.Add("Pyrometre")
        Me.cboEXRDic.Items.Add("Retention_placentaire")
        Me.cboEXRDic.Items.Add("Sang")
        Me.cboEXRDic.Items.Add("Urovagin")
        Me.cboEXRDic.Items.Add("Vaginite")
        Me.cboEXRDic.Items.Add("Vulvovaginite")
        Me.cboEXRDic.Location = New System.Drawing.Point(40, 56)
        Me.cboEXRDic.Size = New System.Drawing.Size(160, 21)
        '
        'cboETG
        '
        Me.cboETG.Items.Add("")
        Me.cboETG.Items.Add("Vulve")
        Me.cboETG.Items.Add("Vagin")
        Me.cboETG.Items.Add("Col")
        Me.cboETG.Items.Add("Utérus")
        Me.cboETG.Items.Add("Ovaires")
        Me.cboETG.Items.Add("Chaleur prévu")
        Me.cboETG.Location = New System.Drawing.Point(64, 40)
        Me.cboETG.Size = New System.Drawing.Size(100, 21)
        '
        'chkFosse
        '
        Me.chkFosse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.chkFosse.Location = New System.Drawing.Point(2, 88)
        Me.chkFosse.Size = New System.Drawing.Size(110, 20)
        Me.chkFosse.Text = "Fosse ovulatoire"
        '
        'frmEXR
        '
        Me.ClientSize = New System.Drawing.Size(234, 270)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblAnimal)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cboETG)
        Me.Text = "frmEXR"

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabObs As System.Windows.Forms.TabPage
    Friend WithEvents chkNympho As System.Windows.Forms.CheckBox
    Friend WithEvents chkSPO As System.Windows.Forms.CheckBox
    Friend WithEvents Dsalite As System.Windows.Forms.Form
    Friend WithEvents chkECMU As System.Windows.Forms.CheckBox
    Friend WithEvents chkECPU As System.Windows.Forms.CheckBox
    Friend WithEvents chkChal As System.Windows.Forms.CheckBox
    Friend WithEvents TabETG As System.Windows.Forms.TabPage
    Friend WithEvents pnlETG2 As System.Windows.Forms.Panel
    Friend WithEvents chkCas As System.Windows.Forms.CheckBox
    Friend WithEvents chk2Lac As System.Windows.Forms.CheckBox
    Friend WithEvents chk2Nod As System.Windows.Forms.CheckBox
    Friend WithEvents chk2Pneu As System.Windows.Forms.CheckBox
    Friend WithEvents chk2Uro As System.Windows.Forms.CheckBox
    Friend WithEvents chk2Vagi As System.Windows.Forms.CheckBox
    Friend WithEvents pnlETG6 As System.Windows.Forms.Panel
    Friend WithEvents cbo6Chal As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pnlETG4 As System.Windows.Forms.Panel
    Friend WithEvents cbo4CD As System.Windows.Forms.ComboBox
    Friend WithEvents cbo4CG As System.Windows.Forms.ComboBox
    Friend WithEvents chk4Echo As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chk4Ton As System.Windows.Forms.CheckBox
    Friend WithEvents chk4Oed As System.Windows.Forms.CheckBox
    Friend WithEvents chk4Flas As System.Windows.Forms.CheckBox
    Friend WithEvents pnlETG5 As System.Windows.Forms.Panel
    Friend WithEvents chk5Stat As System.Windows.Forms.CheckBox
    Friend WithEvents chk5Echo As System.Windows.Forms.CheckBox
    Friend WithEvents cbo5OGK As System.Windows.Forms.ComboBox
    Friend WithEvents cbo5OGF As System.Windows.Forms.ComboBox
    Friend WithEvents cbo5ODK As System.Windows.Forms.ComboBox
    Friend WithEvents cbo5ODF As System.Windows.Forms.ComboBox
    Friend WithEvents cbo5CLOD As System.Windows.Forms.ComboBox
    Friend WithEvents cbo5CHOD As System.Windows.Forms.ComboBox
    Friend WithEvents cbo5CHOG As System.Windows.Forms.ComboBox
    Friend WithEvents cbo5CLOG As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlETG3 As System.Windows.Forms.Panel
    Friend WithEvents cbo3Vagi As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chk3hyper As System.Windows.Forms.CheckBox
    Friend WithEvents chk3Rig As System.Windows.Forms.CheckBox
    Friend WithEvents chk3Rel As System.Windows.Forms.CheckBox
    Friend WithEvents pnlETG1 As System.Windows.Forms.Panel
    Friend WithEvents chk1Lac As System.Windows.Forms.CheckBox
    Friend WithEvents cboETG As System.Windows.Forms.ComboBox
    Friend WithEvents TabGest As System.Windows.Forms.TabPage
    Friend WithEvents cboGstJr As System.Windows.Forms.ComboBox
    Friend WithEvents cboGstEchoJU As System.Windows.Forms.ComboBox
    Friend WithEvents cboGstEcho As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkGstCD As System.Windows.Forms.CheckBox
    Friend WithEvents chkGstCG As System.Windows.Forms.CheckBox
    Friend WithEvents chkJU As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents rbNGST As System.Windows.Forms.RadioButton
    Friend WithEvents rbGst As System.Windows.Forms.RadioButton
    Friend WithEvents TabDic As System.Windows.Forms.TabPage
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboEXRDic As System.Windows.Forms.ComboBox

End Class
