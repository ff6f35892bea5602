' Stand-in for DradariaMeny.exe, the business suite's menu program that VREC starts on Avsluta.
' It only records that it was started: one line in DradariaMeny.log beside it.
Imports System.IO

Module Program
    Sub Main(args As String())
        Dim logg As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DradariaMeny.log")
        File.AppendAllText(logg, "Startad " & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & String.Join(" ", args) & Environment.NewLine)
    End Sub
End Module
