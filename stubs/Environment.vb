' Stand-in for Windows' Internet cache folder, compiled into the program and into the stand-in
' engine (stubs/WebEngine): under Mono on Linux Environment.GetFolderPath(SpecialFolder.InternetCache)
' is "". In namespace WindowsApplication1 this class is found before System.Environment, so Form1's
' line stays as it is and gets the user's own folder ~/.cache/INetCache, created when it is missing.
' The engine keeps there a copy of each page it fetches over http or https.
Namespace WindowsApplication1
    Friend Class Environment
        Public Enum SpecialFolder
            InternetCache
        End Enum

        Public Shared Function GetFolderPath(ByVal folder As SpecialFolder) As String
            Dim home As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.UserProfile)
            Return IO.Directory.CreateDirectory(IO.Path.Combine(home, ".cache", "INetCache")).FullName
        End Function
    End Class
End Namespace
