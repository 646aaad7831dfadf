''' <summary>
''' Values that dsalite and the exam dialogs frmEXR and frmEXM hand to each other.
''' </summary>
Module Module1
    ''' <summary>
    ''' The code string being built: an exam dialog leaves its result here, and dsalite's Ok
    ''' appends the entry controls' pieces to it.
    ''' </summary>
    Public code As String
    ''' <summary>
    ''' The animal chosen in dsalite, shown by the exam dialogs.
    ''' </summary>
    Public animal As String
    ''' <summary>
    ''' The date chosen in dsalite, shown by the exam dialogs.
    ''' </summary>
    Public dat As String
End Module
