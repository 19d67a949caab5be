' Stands in for the Windows shell COM server "WScript.Shell" (its CreateShortcut and the shortcut's
' TargetPath, Arguments, IconLocation and Save), which is not on this machine; CreateObject finds this
' class by its ProgId. Save writes the link file as plain text, one line each:
' TargetPath=..., Arguments=..., IconLocation=...
<ProgId("WScript.Shell")> Public Class Shell_Script
    Public Function CreateShortcut(ByVal PathLink As String) As Object
        Return New Shell_ShortCut With {.FullName = PathLink}
    End Function
End Class

Public Class Shell_ShortCut
    Public FullName, TargetPath, Arguments, IconLocation As String

    Public Sub Save()
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FullName.Replace("\", IO.Path.DirectorySeparatorChar)))
        IO.File.WriteAllText(FullName, "TargetPath=" & TargetPath & vbNewLine & "Arguments=" & Arguments & vbNewLine & "IconLocation=" & IconLocation & vbNewLine)
    End Sub
End Class
