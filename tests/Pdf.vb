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

    ''' <summary>The PDF that NyText read last.</summary>
    Private Senaste As String

    ''' <summary>The text of the first PDF that is not among fore, waiting up to 30 seconds for it.</summary>
    Public Function NyText(fore As HashSet(Of String)) As String
        For i As Integer = 1 To 300
            Dim ny = Filer().Where(Function(f) Not fore.Contains(f)).FirstOrDefault()
            If ny IsNot Nothing Then
                Thread.Sleep(500)
                Senaste = ny
                Return Text.Encoding.UTF8.GetString(Kor("pdftotext", "-layout {0} -"))
            End If
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("No PDF was printed")
    End Function

    ''' <summary>The output of a poppler tool run with the arguments given, {0} standing for the last PDF read.</summary>
    Private Function Kor(program As String, argument As String) As Byte()
        Dim p As New Process With {.StartInfo = New ProcessStartInfo(program, String.Format(argument, """" & Senaste & """")) With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        p.Start()
        Dim ut As New MemoryStream()
        p.StandardOutput.BaseStream.CopyTo(ut)
        p.WaitForExit()
        Return ut.ToArray()
    End Function

    ''' <summary>The gray values (0 black) of the last PDF's first page along the line y, both in hundredths of an inch from its corner.</summary>
    Public Function Bildrad(y As Integer) As Byte()
        Dim pgm As Byte() = Kor("pdftoppm", "-r 100 -gray -singlefile {0}")
        Dim rader As String() = Text.Encoding.ASCII.GetString(pgm, 0, 40).Split(ChrW(10))
        Dim huvud As Integer = rader(0).Length + rader(1).Length + rader(2).Length + 3
        Dim bredd As Integer = CInt(rader(1).Split(" "c)(0))
        Return pgm.Skip(huvud + y * bredd).Take(bredd).ToArray()
    End Function

    ''' <summary>Where the word starts on the last PDF's page, in points from its left edge.</summary>
    Public Function OrdX(ord As String) As Double
        Dim bbox As String = Text.Encoding.UTF8.GetString(Kor("pdftotext", "-bbox {0} -"))
        Return Val(Text.RegularExpressions.Regex.Match(bbox, "xMin=""([0-9.]+)""[^>]*>" & ord & "<").Groups(1).Value)
    End Function
End Module
