''' <summary>
''' Writes a statement's rows as a PDF table on landscape A4 pages, the first row as its header.
''' </summary>
Public Class StatementPdf

    Shared Sub New()
        ' PDFsharp finds no system fonts under Mono; this resolver serves the fonts that ship with it.
        PdfSharp.Fonts.GlobalFontSettings.FontResolver = New PdfSharp.Snippets.Font.FailsafeFontResolver()
    End Sub

    Public Shared Function Write(ByVal title As String, ByVal rows As List(Of String())) As Byte()
        Dim font As New XFont("Arial", 8)
        ' Each column's width follows its longest text.
        Dim widths(rows(0).Length - 1) As Double
        For Each row As String() In rows
            For i As Integer = 0 To row.Length - 1
                widths(i) = Math.Max(widths(i), row(i).Length + 2)
            Next
        Next
        Dim total As Double = widths.Sum()
        Dim document As New PdfDocument()
        Dim gfx As XGraphics = Nothing
        Dim y As Double = 0
        For Each row As String() In rows
            If gfx Is Nothing OrElse y > 560 Then
                Dim page As PdfPage = document.AddPage()
                page.Orientation = PdfSharp.PageOrientation.Landscape
                gfx = XGraphics.FromPdfPage(page)
                y = 40
                gfx.DrawString(title, New XFont("Arial", 12, XFontStyleEx.Bold), XBrushes.Black, 30, y)
                y += 24
            End If
            Dim x As Double = 30
            For i As Integer = 0 To row.Length - 1
                gfx.DrawString(row(i), font, XBrushes.Black, x, y)
                x += 782 * widths(i) / total
            Next
            y += 14
        Next
        Using stream As New MemoryStream()
            document.Save(stream)
            Return stream.ToArray()
        End Using
    End Function
End Class
