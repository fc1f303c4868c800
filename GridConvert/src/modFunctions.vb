Module modFunctions
    ' These are generalized function and methods ran throughout the project
    Public Function GETFILENAME(ByVal filepath As String) As String
        ' Without a backslash the start is 1, so the whole string returns.
        GETFILENAME = Mid(filepath, InStrRev(filepath, "\") + 1, Len(filepath))
    End Function
    Public Function GETPATH(ByVal fullpathname As String) As String
        ' Keeps the trailing backslash: "C:\data\grid.txt" gives "C:\data\".
        GETPATH = Mid(fullpathname, 1, InStrRev(fullpathname, "\"))
    End Function
    Public Function GETEXT(ByVal filename As String) As String
        ' Result includes the dot, e.g. ".txt"; a name without a dot has no extension.
        If InStrRev(filename, ".") = 0 Then Return ""
        GETEXT = Mid(filename, InStrRev(filename, "."), Len(filename))
    End Function
End Module
