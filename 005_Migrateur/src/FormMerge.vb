''' <summary>
''' The merge window that Button4 opens; the designer hides Button4, so it stays empty.
''' </summary>
Public Class FormMerge
    Inherits System.Windows.Forms.Form
End Class
