''' <summary>
''' Answers the windows that the code under test shows modally: a timer, run by their modal loop,
''' finds them among the open forms.
''' </summary>
Module Dialogues
    Private reponses As Timer

    Private Function Ouverte(Of T As Form)(ByVal nomDuType As String) As T
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T AndAlso f.Visible AndAlso (nomDuType Is Nothing OrElse f.GetType().Name = nomDuType) Then Return DirectCast(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs faire on the next form of type T, or of the type named nomDuType, that is shown.
    ''' </summary>
    Public Sub AuProchain(Of T As Form)(ByVal faire As Action(Of T), Optional ByVal nomDuType As String = Nothing)
        Dim minuterie As New Timer With {.Interval = 50}
        AddHandler minuterie.Tick,
            Sub()
                Dim f As T = Ouverte(Of T)(nomDuType)
                If f IsNot Nothing Then
                    minuterie.Stop()
                    faire(f)
                End If
            End Sub
        minuterie.Start()
    End Sub

    ''' <summary>
    ''' Answers every message box shown from now on, until the next call, with reponse; the list
    ''' gets their texts.
    ''' </summary>
    Public Function RepondreAuxMessages(ByVal reponse As DialogResult) As List(Of String)
        Dim textes As New List(Of String)
        If reponses IsNot Nothing Then reponses.Dispose()
        reponses = New Timer With {.Interval = 50}
        AddHandler reponses.Tick,
            Sub()
                Dim f As Form = Ouverte(Of Form)("MessageBoxForm")
                If f IsNot Nothing Then
                    textes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                    f.DialogResult = reponse
                End If
            End Sub
        reponses.Start()
        Return textes
    End Function
End Module
