<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AbaleZip As AxAbaleZipLibrary.AxAbaleZip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents VisM1 As AxVISMLib.AxVisM
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form2))
        Me.Button1 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.AbaleZip = New AxAbaleZipLibrary.AxAbaleZip
        Me.Label2 = New System.Windows.Forms.Label
        Me.VisM1 = New AxVISMLib.AxVisM
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        CType(Me.AbaleZip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VisM1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(114, 131)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 24)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "OK"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(11, 112)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(352, 8)
        Me.ProgressBar1.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 32)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Le fichier SYNCHRO_IN pour le toupeau "" & notroup & "" sera placé dans le réperto" & _
            "ire:"
        '
        'AbaleZip
        '
        Me.AbaleZip.Enabled = True
        Me.AbaleZip.Location = New System.Drawing.Point(336, 128)
        Me.AbaleZip.Name = "AbaleZip"
        Me.AbaleZip.OcxState = CType(resources.GetObject("AbaleZip.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AbaleZip.Size = New System.Drawing.Size(32, 32)
        Me.AbaleZip.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(14, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(312, 15)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Avancement de la migration"
        '
        'VisM1
        '
        Me.VisM1.Enabled = True
        Me.VisM1.Location = New System.Drawing.Point(296, 128)
        Me.VisM1.Name = "VisM1"
        Me.VisM1.OcxState = CType(resources.GetObject("VisM1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VisM1.Size = New System.Drawing.Size(28, 28)
        Me.VisM1.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(344, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "C:\laiter32\Migrateur\Dsa\"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(194, 131)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 24)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "Annuler"
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 165)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.VisM1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AbaleZip)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Migrateur  .GSA/.DSA"
        CType(Me.AbaleZip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VisM1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
