Imports System.Drawing.Printing


Public Class Testform
    Private Sub Testform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' The copy count is reset because PrintDialog1 shares these PrinterSettings and may have
        ' left a higher count.
        PrintDocument1.PrinterSettings.Copies = 1
        PrintDocument1.Print()

    End Sub
    ''' <summary>
    ''' Draws one page: the handler never sets e.HasMorePages, so each Print or preview yields
    ''' exactly one page. The four lines sit at x = 200 with y stepping 50 units, from 50 down to
    ''' 200.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' monosida gets the same sender and event arguments before anything is drawn on the page.
        monosida(sender, e)
        Dim Penn As New SolidBrush(Drawing.Color.Black)

        Dim Fontsm As New Drawing.Font("Times New Roman", 10, FontStyle.Bold)
        Dim Fontsmi As New Drawing.Font("Times New Roman", 10, FontStyle.Regular)
        Dim Fontbig As New Drawing.Font("Times New Roman", 14, FontStyle.Bold)
        Dim Fontbigi As New Drawing.Font("Times New Roman", 14, FontStyle.Regular)

        ' 1:a sidan
        e.Graphics.DrawString("Large font Bold", Fontbig, Penn, 200, 50)
        e.Graphics.DrawString("Large font Regular", Fontbigi, Penn, 200, 100)

        e.Graphics.DrawString("Small font Bold", Fontsm, Penn, 200, 150)
        e.Graphics.DrawString("Small font Regular", Fontsmi, Penn, 200, 200)
        ' The brush and fonts are created anew on every PrintPage call, so they are released here
        ' once the page's drawing is done.
        Penn.Dispose()
        Fontsm.Dispose()
        Fontsmi.Dispose()
        Fontbig.Dispose()
        Fontbigi.Dispose()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The current controller is saved before the preview, because the preview dialog swaps in
        ' a controller of its own to render the pages.
        Dim skrivarstyrning As PrintController = PrintDocument1.PrintController
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
        ' Mono's preview leaves its own controller on the document; put the printer's back so a later Print prints.
        PrintDocument1.PrintController = skrivarstyrning
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        PrintDialog1.Document = PrintDocument1
        ' Printing happens only on OK. The printer and copy count chosen in the dialog stay in
        ' PrintDocument1.PrinterSettings, which is why the direct print paths set Copies back to
        ' 1.
        If PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub UtskriftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtskriftToolStripMenuItem.Click
        ' The menu preview repeats Button2_Click step by step, including the controller save and
        ' restore.
        Dim skrivarstyrning As PrintController = PrintDocument1.PrintController
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
        ' Mono's preview leaves its own controller on the document; put the printer's back so a later Print prints.
        PrintDocument1.PrintController = skrivarstyrning
    End Sub

    Private Sub DirektutskriftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirektutskriftToolStripMenuItem.Click
        ' This direct print matches Button1_Click and needs the same reset of Copies.
        PrintDocument1.PrinterSettings.Copies = 1
        PrintDocument1.Print()
    End Sub

    Private Sub VäljskrivareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VäljskrivareToolStripMenuItem.Click
        ' This printer choice matches Button3_Click; Cancel leaves the document unprinted.
        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub
End Class
