''' <summary>
''' The about box: the program's name and version, and OK.
''' </summary>
Public Class Formapropos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The box is built in code: a label with the name and the version read from AssemblyInfo, and
    ''' a button whose DialogResult closes the box when it is shown modally.
    ''' </summary>
    Public Sub New()
        Dim LabelNom As New Label
        Dim BtnOK As New Button
        LabelNom.Location = New Point(16, 16)
        LabelNom.Size = New Size(256, 32)
        LabelNom.Text = "Migrateur .GSA/.DSA" & vbCrLf & "Version " & New AssemblyInfo().Version
        BtnOK.Location = New Point(104, 64)
        BtnOK.Text = "OK"
        BtnOK.DialogResult = DialogResult.OK
        ' Enter presses OK, and the tests reach the button through AcceptButton.
        Me.AcceptButton = BtnOK
        Me.ClientSize = New Size(288, 100)
        Me.Controls.Add(LabelNom)
        Me.Controls.Add(BtnOK)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "À propos"
    End Sub
End Class
