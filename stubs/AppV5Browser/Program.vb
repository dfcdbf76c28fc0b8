' Stand-in for AppV5Browser.exe, the external App-V 5 package browser that the View button starts with a
' package URL. It lists the entries of that package file and exits.
Imports System.IO.Compression

Module Program
    Sub Main(args As String())
        Using package As ZipArchive = ZipFile.OpenRead(New Uri(args(0)).LocalPath)
            For Each entry In package.Entries
                Console.WriteLine(entry.FullName & vbTab & entry.Length)
            Next
        End Using
    End Sub
End Module
