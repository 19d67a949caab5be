' Stands in for the Windows Firewall COM server ("HNetCfg.FwMgr" with LocalPolicy.CurrentProfile.
' AuthorizedApplications Add and Remove, and "HNetCfg.FwAuthorizedApplication"), which is not on this
' machine; CreateObject finds these classes by their ProgIds. There is one rule list here, so the policy,
' the profile and the list are the same object. The list is kept in the file
' HNetCfg\AuthorizedApplications.txt under the user's application data folder, one line per program:
' its path, a tab, its name.
<ProgId("HNetCfg.FwMgr")> Public Class Firewall_Manager
    Private ReadOnly ListFile As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "HNetCfg", "AuthorizedApplications.txt")

    Public ReadOnly Property LocalPolicy As Object
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property CurrentProfile As Object
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property AuthorizedApplications As Object
        Get
            Return Me
        End Get
    End Property

    Public Sub Add(ByVal Application As Object)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ListFile))
        IO.File.AppendAllText(ListFile, Application.ProcessImageFileName & vbTab & Application.Name & vbNewLine)
    End Sub

    Public Sub Remove(ByVal ImageFileName As String)
        If IO.File.Exists(ListFile) Then
            IO.File.WriteAllLines(ListFile, Array.FindAll(IO.File.ReadAllLines(ListFile), Function(Line) Not Line.StartsWith(ImageFileName & vbTab)))
        End If
    End Sub
End Class

<ProgId("HNetCfg.FwAuthorizedApplication")> Public Class Firewall_Application
    Public Name, ProcessImageFileName As String
End Class
