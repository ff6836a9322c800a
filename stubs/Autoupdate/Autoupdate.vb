' Stand-in for Autoupdate.exe, the maker's updater, which is not to be had. The program starts it
' after closing itself; this one lists the files named in temp_download/update.xml beside it and
' exits, downloading and replacing nothing.
Imports System.IO

Module Autoupdate
    Sub Main()
        ' The program starts this file by a path with a backslash before its name.
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\", "/"))
        Dim ds As New DataSet
        ds.ReadXml(Path.Combine(folder, "temp_download", "update.xml"))
        For Each dr As DataRow In ds.Tables("file").Rows
            Console.WriteLine(dr("target").ToString & " " & dr("version").ToString)
        Next
    End Sub
End Module
