''' <summary>
''' Examination form: the tabs and the section picker collect findings, btnOK's handler turns them
''' into the shared value code, and both buttons reset every input to blank. The form reads animal
''' and dat only to display them.
''' </summary>
Public Class frmEXR

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Prepares the form on load: clears code, shows the animal and date, hides the section picker,
    ''' opens the first tab and fills the two numeric lists.
    ''' </summary>
    Private Sub frmEXR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Later code only appends to code, so clearing it here keeps a previous exam's tokens out
        ' of this one.
        code = ""
        lblAnimal.Text = animal
        lblDate.Text = dat
        cboETG.Visible = False
        TabControl1.SelectedIndex = 0
        ' Makes OK return DialogResult.OK to whoever shows the form, while btnOK_Click still
        ' builds code from the inputs.
        btnOK.DialogResult = DialogResult.OK
        ' Mono's ShowDialog keeps the DialogResult of the last showing, so after an OK a close by
        ' Annuler would count as OK too; .NET starts each showing at None.
        DialogResult = DialogResult.None

        ' A blank first entry lets SelectedIndex = 0 mean "no value" in the reset code. The list
        ' then holds 1 to 21, so index n is day n.
        cbo6Chal.Items.Add("")
        For x As Integer = 1 To 21
            cbo6Chal.Items.Add(x.ToString)
        Next

        ' Same blank-first pattern: 28 to 80 gives 53 values after the blank, so index 1 is 28 and
        ' index 53 is 80.
        cboGstJr.Items.Add("")
        For X As Integer = 28 To 80 Step 1
            cboGstJr.Items.Add(X.ToString)
        Next
    End Sub

    ''' <summary>
    ''' Builds code by walking the sections in a fixed order and appending one backslash-terminated
    ''' token per chosen finding. Checkboxes add a bare token. Combo boxes add a prefix, a pipe and
    ''' the chosen text, but only when the text is not blank. Example: with only Chaleur, vulva
    ''' Enflée and heat in 5 days chosen, code becomes "CHAL\VULV|ENFLÉ\C|5\EXR".
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Observation
        If chkChal.Checked = True Then
            code = code & "CHAL" & "\"
        End If
        If chkECMU.Checked = True Then
            code = code & "ECMU" & "\"
        End If
        If chkECPU.Checked = True Then
            code = code & "ECPU" & "\"
        End If
        If chkFosse.Checked = True Then
            code = code & "FOV" & "\"
        End If
        If chkNympho.Checked = True Then
            code = code & "NYMP" & "\"
        End If
        If chkSPO.Checked = True Then
            code = code & "SPO" & "\"
        End If
        ' Each section is cleared only after its tokens are appended; reading must come first or
        ' the choices would be lost.
        chkChal.Checked = False
        chkECMU.Checked = False
        chkECPU.Checked = False
        chkFosse.Checked = False
        chkNympho.Checked = False
        chkSPO.Checked = False

        'Vulve
        If chk1Enf.Checked = True Then
            code = code & "VULV|ENFLÉ" & "\"
        End If
        If chk1Lac.Checked = True Then
            code = code & "VULV|LACÉRATION" & "\"
        End If
        If chk1Hyp.Checked = True Then
            code = code & "VULV|HYPERÉMIE" & "\"
        End If
        chk1Enf.Checked = False
        chk1Lac.Checked = False
        chk1Hyp.Checked = False

        'Vagin
        If chkCas.Checked = True Then
            ' Caslick writes the bare token CASL, without the V| prefix that the other vagina
            ' findings use.
            code = code & "CASL" & "\"
        End If
        If chk2Lac.Checked = True Then
            code = code & "V|LACÉRATION" & "\"
        End If
        If chk2Nod.Checked = True Then
            code = code & "V|NODULE" & "\"
        End If
        If chk2Pneu.Checked = True Then
            code = code & "V|PNEUMOVAGIN" & "\"
        End If
        If chk2Uro.Checked = True Then
            code = code & "V|UROVAGIN" & "\"
        End If
        If chk2Vagi.Checked = True Then
            code = code & "V|VAGINITE" & "\"
        End If
        chkCas.Checked = False
        chk2Lac.Checked = False
        chk2Nod.Checked = False
        chk2Pneu.Checked = False
        chk2Uro.Checked = False
        chk2Vagi.Checked = False

        'Col
        If chk3Rel.Checked = True Then
            code = code & "COL|RELACHÉ" & "\"
        End If
        If chk3Rig.Checked = True Then
            code = code & "COL|RIGIDE" & "\"
        End If
        If chk3hyper.Checked = True Then
            code = code & "COL|HYPERPLASIQUE" & "\"
        End If
        ' A vaginoscopy choice adds, for example, "COL|VGSC;Pus\", where a semicolon separates the
        ' label from the value instead of a pipe.
        If cbo3Vagi.Text <> "" Then
            code = code & "COL|VGSC;" & cbo3Vagi.Text & "\"
        End If
        chk3Rel.Checked = False
        chk3Rig.Checked = False
        chk3hyper.Checked = False
        ' Index 0 is the blank entry, so this returns the list to "no value".
        cbo3Vagi.SelectedIndex = 0

        'Utérus
        If chk4Flas.Checked = True Then
            code = code & "FLAC" & "\"
        End If
        If chk4Oed.Checked = True Then
            code = code & "ODM" & "\"
        End If
        If chk4Ton.Checked = True Then
            code = code & "T" & "\"
        End If
        ' The uterus Écho box and chk5Echo in the ovary section write the same ECHO token, so the
        ' token alone does not show which section it came from.
        If chk4Echo.Checked = True Then
            code = code & "ECHO" & "\"
        End If
        If cbo4CG.Text <> "" Then
            code = code & "CG|" & cbo4CG.Text & "\"
        End If
        If cbo4CD.Text <> "" Then
            code = code & "CD|" & cbo4CD.Text & "\"
        End If
        chk4Flas.Checked = False
        chk4Oed.Checked = False
        chk4Ton.Checked = False
        chk4Echo.Checked = False
        cbo4CG.SelectedIndex = 0
        cbo4CD.SelectedIndex = 0

        'Ovaires
        If chk5Echo.Checked = True Then
            code = code & "ECHO" & "\"
        End If
        If chk5Stat.Checked = True Then
            code = code & "S" & "\"
        End If
        If cbo5CLOG.Text <> "" Then
            ' Each ovary value writes the side as its own token before the measurement. For
            ' example, "2" on the left CL list gives "OG\CL|2\". The cyst lists add a KO token
            ' first, for example "KO\OD\KY|Lut\".
            code = code & "OG" & "\" & "CL|" & cbo5CLOG.Text & "\"
        End If
        If cbo5CLOD.Text <> "" Then
            code = code & "OD" & "\" & "CL|" & cbo5CLOD.Text & "\"
        End If
        If cbo5CHOG.Text <> "" Then
            code = code & "OG" & "\" & "CH|" & cbo5CHOG.Text & "\"
        End If
        If cbo5CHOD.Text <> "" Then
            code = code & "OD" & "\" & "CH|" & cbo5CHOD.Text & "\"
        End If
        If cbo5OGF.Text <> "" Then
            code = code & "OG" & "\" & "F|" & cbo5OGF.Text & "\"
        End If
        If cbo5ODF.Text <> "" Then
            code = code & "OD" & "\" & "F|" & cbo5ODF.Text & "\"
        End If
        If cbo5OGK.Text <> "" Then
            code = code & "KO" & "\" & "OG" & "\KY|" & cbo5OGK.Text & "\"
        End If
        If cbo5ODK.Text <> "" Then
            code = code & "KO" & "\" & "OD" & "\KY|" & cbo5ODK.Text & "\"
        End If
        chk5Echo.Checked = False
        chk5Stat.Checked = False
        cbo5CLOG.SelectedIndex = 0
        cbo5CLOD.SelectedIndex = 0
        cbo5CHOG.SelectedIndex = 0
        cbo5CHOD.SelectedIndex = 0
        cbo5OGF.SelectedIndex = 0
        cbo5ODF.SelectedIndex = 0
        cbo5OGK.SelectedIndex = 0
        cbo5ODK.SelectedIndex = 0

        'Chaleurs prévues
        If cbo6Chal.Text <> "" Then
            code = code & "C|" & cbo6Chal.Text & "\"
        End If
        ' cbo6Chal's blank entry comes from frmEXR_Load.
        cbo6Chal.SelectedIndex = 0
        ' Resetting the section picker to its blank entry raises cboETG_SelectedIndexChanged when
        ' the index changes, which also hides the panels. The lines below hide them directly as
        ' well.
        cboETG.SelectedIndex = 0

        'Examen
        pnlETG1.Visible = False
        pnlETG2.Visible = False
        pnlETG3.Visible = False
        pnlETG4.Visible = False
        pnlETG5.Visible = False
        pnlETG6.Visible = False

        'Gestation
        If rbNGST.Checked = True Then
            code = code & "NGST" & "\"
        End If
        If rbGst.Checked = True Then
            ' Details are written only under GST: the days (for example "GEST|45\"), the horn
            ' tokens CG and CD, and for twins JU followed by its own echo value.
            code = code & "GST" & "\"
            If cboGstJr.Text <> "" Then
                code = code & "GEST" & "|" & cboGstJr.Text & "\"
            End If
            If chkGstCG.Checked = True Then
                code = code & "CG" & "\"
            End If
            If chkGstCD.Checked = True Then
                code = code & "CD" & "\"
            End If
            If chkJU.Checked = True Then
                code = code & "JU" & "\"
                If cboGstEchoJU.Text <> "" Then
                    code = code & "ECHO" & "|" & cboGstEchoJU.Text & "\"
                End If
            End If
        End If
        ' This echo value is read outside the GST branch, so it is written whatever the pregnancy
        ' status.
        If cboGstEcho.Text <> "" Then
            code = code & "ECHO" & "|" & cboGstEcho.Text & "\"
        End If
        ' Unchecking the radio buttons raises their CheckedChanged handlers, but those act only
        ' when a button becomes checked, so nothing else changes here.
        rbNGST.Checked = False
        rbGst.Checked = False
        chkJU.Checked = False
        chkGstCG.Checked = False
        chkGstCD.Checked = False
        cboGstEcho.SelectedIndex = 0
        cboGstEchoJU.SelectedIndex = 0
        cboGstJr.SelectedIndex = 0
        ' Leaves these detail controls disabled, as at design time, until rbGst is checked again.
        cboGstJr.Enabled = False
        chkGstCG.Enabled = False
        chkGstCD.Enabled = False

        'Dictionnaires
        If cboEXRDic.Text <> "" Then
            code = code & cboEXRDic.Text & "\"
        End If
        cboEXRDic.SelectedIndex = 0

        ' The closing EXR tag has no backslash after it and is added only when at least one token
        ' was written, so an untouched form leaves code empty.
        If code <> "" Then
            code = code & "EXR"
        End If
    End Sub

    ''' <summary>
    ''' Cancel resets the same inputs as btnOK_Click without touching code, then closes the form.
    ''' code keeps the value frmEXR_Load gave it.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        'Observation
        chkChal.Checked = False
        chkECMU.Checked = False
        chkECPU.Checked = False
        chkFosse.Checked = False
        chkNympho.Checked = False
        chkSPO.Checked = False

        'Vulve
        chk1Enf.Checked = False
        chk1Lac.Checked = False
        chk1Hyp.Checked = False

        'Vagin
        chkCas.Checked = False
        chk2Lac.Checked = False
        chk2Nod.Checked = False
        chk2Pneu.Checked = False
        chk2Uro.Checked = False
        chk2Vagi.Checked = False

        'Col
        chk3Rel.Checked = False
        chk3Rig.Checked = False
        chk3hyper.Checked = False
        cbo3Vagi.SelectedIndex = 0

        'Utérus
        chk4Flas.Checked = False
        chk4Oed.Checked = False
        chk4Ton.Checked = False
        chk4Echo.Checked = False
        cbo4CG.SelectedIndex = 0
        cbo4CD.SelectedIndex = 0

        'Ovaires
        chk5Echo.Checked = False
        chk5Stat.Checked = False
        cbo5CLOG.SelectedIndex = 0
        cbo5CLOD.SelectedIndex = 0
        cbo5CHOG.SelectedIndex = 0
        cbo5CHOD.SelectedIndex = 0
        cbo5OGF.SelectedIndex = 0
        cbo5ODF.SelectedIndex = 0
        cbo5OGK.SelectedIndex = 0
        cbo5ODK.SelectedIndex = 0

        'Chaleurs prévues
        cbo6Chal.SelectedIndex = 0
        cboETG.SelectedIndex = 0

        'Examen
        pnlETG1.Visible = False
        pnlETG2.Visible = False
        pnlETG3.Visible = False
        pnlETG4.Visible = False
        pnlETG5.Visible = False
        pnlETG6.Visible = False

        'Gestation
        rbNGST.Checked = False
        rbGst.Checked = False
        chkJU.Checked = False
        chkGstCG.Checked = False
        chkGstCD.Checked = False
        cboGstEcho.SelectedIndex = 0
        cboGstEchoJU.SelectedIndex = 0
        cboGstJr.SelectedIndex = 0
        cboGstJr.Enabled = False
        chkGstCG.Enabled = False
        chkGstCD.Enabled = False

        'Dictionnaires
        cboEXRDic.SelectedIndex = 0

        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows the panel matching the chosen section, from index 1 (Vulve) through 6 (Chaleur prévu),
    ''' and hides the rest. Index 0, the blank entry, hides all six. Any other index, such as -1
    ''' with no selection, leaves the panels as they are.
    ''' </summary>
    Private Sub cboETG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboETG.SelectedIndexChanged
        If cboETG.SelectedIndex = 0 Then
            pnlETG1.Visible = False
            pnlETG2.Visible = False
            pnlETG3.Visible = False
            pnlETG4.Visible = False
            pnlETG5.Visible = False
            pnlETG6.Visible = False
        End If
        If cboETG.SelectedIndex = 1 Then
            pnlETG1.Visible = True
            pnlETG2.Visible = False
            pnlETG3.Visible = False
            pnlETG4.Visible = False
            pnlETG5.Visible = False
            pnlETG6.Visible = False
        End If
        If cboETG.SelectedIndex = 2 Then
            pnlETG2.Visible = True
            pnlETG1.Visible = False
            pnlETG3.Visible = False
            pnlETG4.Visible = False
            pnlETG5.Visible = False
            pnlETG6.Visible = False
        End If
        If cboETG.SelectedIndex = 3 Then
            pnlETG3.Visible = True
            pnlETG1.Visible = False
            pnlETG2.Visible = False
            pnlETG4.Visible = False
            pnlETG5.Visible = False
            pnlETG6.Visible = False
        End If
        If cboETG.SelectedIndex = 4 Then
            pnlETG4.Visible = True
            pnlETG1.Visible = False
            pnlETG2.Visible = False
            pnlETG3.Visible = False
            pnlETG5.Visible = False
            pnlETG6.Visible = False
        End If
        If cboETG.SelectedIndex = 5 Then
            pnlETG5.Visible = True
            pnlETG1.Visible = False
            pnlETG2.Visible = False
            pnlETG3.Visible = False
            pnlETG4.Visible = False
            pnlETG6.Visible = False
        End If
        If cboETG.SelectedIndex = 6 Then
            pnlETG6.Visible = True
            pnlETG1.Visible = False
            pnlETG2.Visible = False
            pnlETG3.Visible = False
            pnlETG4.Visible = False
            pnlETG5.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Choosing "Non gestante" unchecks rbGst and clears and disables the pregnancy details,
    ''' including the twins echo list, so none of them are written under NGST.
    ''' </summary>
    Private Sub rbNGST_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNGST.CheckedChanged
        If (rbNGST.Checked = True) Then
            rbGst.Checked = False
            chkGstCG.Checked = False
            chkGstCG.Enabled = False
            chkGstCD.Checked = False
            chkGstCD.Enabled = False
            chkJU.Checked = False
            chkJU.Enabled = False
            cboGstEchoJU.Text = ""
            cboGstEchoJU.Visible = False
            ' Relies on the blank entry that frmEXR_Load put at index 0.
            cboGstJr.SelectedIndex = 0
            cboGstJr.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Keeps the twins echo list visible only while Jumeaux is checked.
    ''' </summary>
    Private Sub chkJU_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkJU.CheckStateChanged
        If (chkJU.Checked = True) Then
            cboGstEchoJU.Visible = True
        End If
        If (chkJU.Checked = False) Then
            cboGstEchoJU.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Choosing "Gestante" unchecks rbNGST and enables the horn, days and twins controls, starting
    ''' the days list at its blank entry.
    ''' </summary>
    Private Sub rbGst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGst.CheckedChanged
        If (rbGst.Checked = True) Then
            rbNGST.Checked = False
            chkGstCG.Enabled = True
            chkGstCD.Enabled = True
            cboGstJr.SelectedIndex = 0
            cboGstJr.Enabled = True
            chkJU.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Choosing FE or MA, at indexes 1 and 2, marks the animal pregnant by checking rbGst, which
    ''' runs rbGst_CheckedChanged. Other entries leave the status as it is.
    ''' </summary>
    Private Sub cboGstEcho_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGstEcho.SelectedIndexChanged
        If cboGstEcho.SelectedIndex = 1 Then
            rbGst.Checked = True
        End If
        If cboGstEcho.SelectedIndex = 2 Then
            rbGst.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' cboETG sits on the form rather than on a tab, so it is shown only while the Examen tab
    ''' (index 1) is selected and hidden on the other three.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If (TabControl1.SelectedIndex = 1) Then
            cboETG.Visible = True
        End If
        If (TabControl1.SelectedIndex = 0 Or TabControl1.SelectedIndex = 2 Or TabControl1.SelectedIndex = 3) Then
            cboETG.Visible = False
        End If
    End Sub

End Class
