''' <summary>
''' Version information of the program, as BTZip_Click and Form2 put it in the archive names.
''' </summary>
Public Class AssemblyInfo
    ''' <summary>
    ''' The program's assembly version as text, for example "1.0.0.0".
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            Return GetType(AssemblyInfo).Assembly.GetName().Version.ToString()
        End Get
    End Property
End Class
