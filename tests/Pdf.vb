Imports System.IO
Imports System.Threading

''' <summary>Finds the page that the PDF printer wrote after a print, and reads its text.</summary>
Public Module Pdf
    Private ReadOnly Mappar As String() = {
        Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"),
        "/var/spool/cups-pdf/ANONYMOUS"}

    Public Function Filer() As HashSet(Of String)
        Return New HashSet(Of String)(Mappar.Where(AddressOf Directory.Exists).SelectMany(Function(m) Directory.GetFiles(m, "*.pdf")))
    End Function

    ''' <summary>The text of the first PDF that is not among fore, waiting up to 30 seconds for it.</summary>
    Public Function NyText(fore As HashSet(Of String)) As String
        For i As Integer = 1 To 300
            Dim ny = Filer().Where(Function(f) Not fore.Contains(f)).FirstOrDefault()
            If ny IsNot Nothing Then
                Thread.Sleep(500)
                Dim p As New Process With {.StartInfo = New ProcessStartInfo("pdftotext", "-layout """ & ny & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
                p.Start()
                Dim text As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return text
            End If
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("No PDF was printed")
    End Function
End Module
