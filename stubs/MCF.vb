' Stand-in for the outside library MCF: a file-name helper.
Namespace MCF

    Public Module ModFiles
        ''' <summary>The file name with its extension, without the folder.</summary>
        Public Function Trim_Filename(ByVal Path As String) As String
            If Path Is Nothing Then Return ""
            Return Path.Substring(Math.Max(Path.LastIndexOf("\"c), Path.LastIndexOf("/"c)) + 1)
        End Function
    End Module

End Namespace
