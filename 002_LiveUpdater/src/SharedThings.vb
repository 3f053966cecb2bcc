Module SharedThings
    ' The program's folder, where readme.txt ships beside it.
    Function GetThisDir() As String
        Return Application.StartupPath
    End Function
End Module
