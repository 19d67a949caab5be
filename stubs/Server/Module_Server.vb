' Stands in for the Core Messenger server, which is not part of the project: the console entry and
' the same DES/Base64 and MD5 helpers as the client's Module_Main (EncryptData, DecryptData, MD5Encode).
'
' 사용법: mono "Core Messenger Server.exe" [포트] [회사 자료 파일] [첨부 파일 폴더] [최신 버전]
'   포트 0 또는 생략: 자료 파일의 port (기본 38000). 자료 파일 생략: 실행 파일 옆의 Company.txt.
'   폴더 생략: 실행 파일 옆의 MemoFiles. 최신 버전: 자료 파일의 version 대신 쓸 값.
Friend Module Module_Server

    Public Sub Main(ByVal Args() As String)
        Dim Server As New Class_Server
        Dim DataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Company.txt")
        Dim FileFolder As String = ""
        Dim PortNo As Integer

        If Args.Length > 0 Then PortNo = Val(Args(0))
        If Args.Length > 1 Then DataFile = Args(1)
        If Args.Length > 2 Then FileFolder = Args(2)

        Server.Start(PortNo, DataFile, FileFolder)
        If Args.Length > 3 Then Server.LatestVersion = Args(3)

        Console.WriteLine("코어 메신저 서버: 127.0.0.1:" & Server.PortNo & ", 중계 " & Server.RelayPortNo)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Function EncryptData(ByVal Data As String) As String
        If Data.Length = 0 Then Return ""

        Dim DES As New DESCryptoServiceProvider
        DES.Key = Encoding.ASCII.GetBytes("ABCDEFGH")
        DES.IV = DES.Key

        Dim MemStream As New MemoryStream
        Dim CryptStream As New CryptoStream(MemStream, DES.CreateEncryptor(), CryptoStreamMode.Write)
        Dim DataBytes() As Byte = Encoding.UTF8.GetBytes(Data)
        CryptStream.Write(DataBytes, 0, DataBytes.Length)
        CryptStream.FlushFinalBlock()

        Return Convert.ToBase64String(MemStream.ToArray())
    End Function

    Public Function DecryptData(ByVal Data As String) As String
        If Data.Length = 0 Then Return ""

        Try
            Dim DES As New DESCryptoServiceProvider
            DES.Key = Encoding.ASCII.GetBytes("ABCDEFGH")
            DES.IV = DES.Key

            Dim MemStream As New MemoryStream
            Dim CryptStream As New CryptoStream(MemStream, DES.CreateDecryptor(), CryptoStreamMode.Write)
            Dim DataBytes() As Byte = Convert.FromBase64String(Data)
            CryptStream.Write(DataBytes, 0, DataBytes.Length)
            CryptStream.FlushFinalBlock()

            '클라이언트와 같이 NUL 문자는 모두 뺀다
            Return Replace(Encoding.UTF8.GetString(MemStream.ToArray()), Chr(0), "")
        Catch
            Return ""
        End Try
    End Function

    Public Function MD5Encode(ByVal Data As String) As String
        Dim HashProvider As New MD5CryptoServiceProvider
        Return Convert.ToBase64String(HashProvider.ComputeHash(Encoding.Default.GetBytes(Data)))
    End Function

End Module
