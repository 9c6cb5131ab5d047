Namespace Global.AppCore
''' <summary>
''' The program's hidden strings. Their table is not in this source, so every id gives an empty
''' string, and what runs through one stops there.
''' </summary>
Module StringResources

    Public Function GetString(ByVal id As Integer) As String
        Return String.Empty
    End Function

    Public Function Mensaje(ByVal id As Integer) As String
        Return GetString(id)
    End Function

    Public Function traduce(ByVal id As Integer) As String
        Return GetString(id)
    End Function

    Public Function Texto(ByVal id As Integer) As String
        Return GetString(id)
    End Function

End Module
End Namespace
