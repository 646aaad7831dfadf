Public Class frmEXM

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim avant As String = code

        ' Each checked quarter and severity adds its token plus a "\" separator; the designer puts
        ' the quarters and the severities in separate panels, so at most one of each is added,
        ' quarter first.
        If rbQ1.Checked = True Then
            code = code + "Q1" + "\"
        End If
        If rbQ2.Checked = True Then
            code = code + "Q2" + "\"
        End If
        If rbQ3.Checked = True Then
            code = code + "Q3" + "\"
        End If
        If rbQ4.Checked = True Then
            code = code + "Q4" + "\"
        End If
        If rbMam1.Checked = True Then
            code = code + "MAM1" + "\"
        End If
        If rbMam2.Checked = True Then
            code = code + "MAM2" + "\"
        End If
        If rbMam3.Checked = True Then
            code = code + "MAM3" + "\"

        End If
        ' The radio buttons are cleared only after both groups have been read, so the next entry
        ' starts blank.
        rbQ1.Checked = False
        rbQ2.Checked = False
        rbQ3.Checked = False
        rbQ4.Checked = False
        rbMam1.Checked = False
        rbMam2.Checked = False
        rbMam3.Checked = False
        ' MAMM follows only a quarter or severity chosen in this click, not text left in code by
        ' an earlier one, and gets its own separator: Q2 with MAM1 gives "Q2\MAM1\MAMM\".
        If code <> avant Then
            code = code + "MAMM" + "\"
        End If
        ' The CMT block is skipped only when all four quarters are blank.
        If (cboCMT1.Text = "" = True) And (cboCMT2.Text = "" = True) And (cboCMT3.Text = "" = True) And (cboCMT4.Text = "" = True) Then
        Else
            code = code + "CMT" + "|"
            ' Index 5 is "Lait anormal", written as "M". Index -1 (no selection) is below 5, so
            ' its Text is used. Choosing N, 1, blank, Lait anormal gives "CMT|N;1;;M\".
            If cboCMT1.SelectedIndex < 5 Then
                code = code + cboCMT1.Text + ";"
            Else
                code = code + ("M") + ";"
            End If
            If cboCMT2.SelectedIndex < 5 Then
                code = code + cboCMT2.Text + ";"
            Else
                code = code + ("M") + ";"
            End If
            If cboCMT3.SelectedIndex < 5 Then
                code = code + cboCMT3.Text + ";"
            Else
                code = code + ("M") + ";"
            End If
            If cboCMT4.SelectedIndex < 5 Then
                code = code + cboCMT4.Text + "\"
            Else
                code = code + ("M") + "\"
            End If
            cboCMT1.SelectedIndex = 0
            cboCMT2.SelectedIndex = 0
            cboCMT3.SelectedIndex = 0
            cboCMT4.SelectedIndex = 0
        End If
        ' Some drugs write a group and a name; PEN, PRED and TETR write a group only. Any other
        ' text adds nothing.
        Select Case cboTrait.Text
            Case "17900"
                code = code + "INFM" + "|" + "17900"
            Case "Anafen"
                code = code + "ANAL" + "|" + "Anafen"
            Case "Banamine"
                code = code + "ANAL" + "|" + "Banamine"
            Case "Cefalak"
                code = code + "INFM" + "|" + "Cefalak"
            Case "Excenel"
                code = code + "CEPH" + "|" + "Excenel"
            Case "Penicilline"
                code = code + "PEN"
            Case "Predef"
                code = code + "PRED"
            Case "Prednisolone"
                code = code + "PRED"
            Case "Pirsue"
                code = code + "INFM" + "|" + "Pirsue"
            Case "Tetracycline"
                code = code + "TETR"
        End Select
        ' With no dose, a "\" closes the treatment only if one was chosen. A dose is appended even
        ' when no treatment is chosen.
        If cboDose.Text = "" Then
            If cboTrait.Text <> "" Then
                code = code + "\"
            End If
        Else
            code = code + ";" + cboDose.Text + "\"

        End If
        If cboNJ.Text <> "" Then
            code = code + "X" + "|" + cboNJ.Text + "\"
        End If
        If cboFre.Text <> "" Then
            ' Only the three listed frequencies map to SID, BID or TID; other text adds nothing.
            Select Case cboFre.Text
                Case "1 fois par jour"
                    code = code + "SID" + "\"
                Case "2 fois par jour"
                    code = code + "BID" + "\"
                Case "3 fois par jour"
                    code = code + "TID" + "\"
            End Select
        End If
        ' Index 0 is the blank item in every list, which readies the form for the next entry.
        cboTrait.SelectedIndex = 0
        cboDose.SelectedIndex = 0
        cboNJ.SelectedIndex = 0
        cboFre.SelectedIndex = 0
    End Sub
    Private Sub frmEXM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        code = ""
        lblAnimal.Text = animal
        lblDate.Text = dat
        ' Because the OK button carries DialogResult.OK, pressing it after this handler runs
        ' returns OK to a caller that shows the form as a dialog.
        btnOK.DialogResult = DialogResult.OK
        ' Mono's ShowDialog keeps the DialogResult of the last showing, so after an OK a close by
        ' Annuler would count as OK too; .NET starts each showing at None.
        DialogResult = DialogResult.None
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
