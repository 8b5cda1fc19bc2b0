' Stand-in for the ActiveReports PDF export (not available here): writes each page's text lines
' as a page of a plain PDF in the standard Courier font.
Imports System.IO
Imports System.Text

Namespace DataDynamics.ActiveReports.Export.Pdf

    Public Class PdfExportOptions
        Public Application As String
        Public Subject As String
        Public Title As String
    End Class

    Public Class PdfExport
        Implements IDisposable

        Public ReadOnly Options As New PdfExportOptions

        ''' <summary>
        ''' Only each page's text lines reach the PDF, one per line in 9-point Courier from a fixed
        ''' corner of a letter-size page, whereas ActiveReports' own export reproduces the rendered
        ''' layout of each report page.
        ''' </summary>
        Public Sub Export(ByVal Document As Document.Document, ByVal FileName As String)
            Dim Objects As New List(Of String)
            Dim PageCount As Integer = Document.Pages.Count
            ' Objects 1 to 4 are the catalog, the page tree, the font and the document info; each
            ' page then takes two: the page and its content stream.
            Dim Kids As New StringBuilder
            For I As Integer = 0 To PageCount - 1
                Kids.Append(5 + 2 * I & " 0 R ")
            Next
            Objects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            Objects.Add("<< /Type /Pages /Kids [" & Kids.ToString & "] /Count " & PageCount & " >>")
            Objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier >>")
            Objects.Add("<< /Title " & PdfString(Options.Title) & " /Subject " & PdfString(Options.Subject) & " /Producer " & PdfString(Options.Application) & " >>")
            For I As Integer = 0 To PageCount - 1
                Dim Content As New StringBuilder("BT /F1 9 Tf 11 TL 40 750 Td" & vbLf)
                For Each Line As String In Document.Pages(I).Lines
                    Content.Append(PdfString(Line) & " Tj T*" & vbLf)
                Next
                Content.Append("ET")
                Objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Resources << /Font << /F1 3 0 R >> >> /Contents " & 6 + 2 * I & " 0 R >>")
                Objects.Add("<< /Length " & Content.Length & " >>" & vbLf & "stream" & vbLf & Content.ToString & vbLf & "endstream")
            Next

            Dim Pdf As New StringBuilder("%PDF-1.4" & vbLf)
            Dim Offsets As New List(Of Integer)
            For I As Integer = 0 To Objects.Count - 1
                Offsets.Add(Pdf.Length)
                Pdf.Append(I + 1 & " 0 obj" & vbLf & Objects(I) & vbLf & "endobj" & vbLf)
            Next
            Dim XrefOffset As Integer = Pdf.Length
            Pdf.Append("xref" & vbLf & "0 " & Objects.Count + 1 & vbLf & "0000000000 65535 f " & vbLf)
            For Each Offset As Integer In Offsets
                Pdf.Append(Offset.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            Pdf.Append("trailer" & vbLf & "<< /Size " & Objects.Count + 1 & " /Root 1 0 R /Info 4 0 R >>" & vbLf & "startxref" & vbLf & XrefOffset & vbLf & "%%EOF" & vbLf)
            File.WriteAllBytes(FileName, Encoding.GetEncoding(28591).GetBytes(Pdf.ToString))
        End Sub

        ''' <summary>
        ''' A PDF literal string: backslashes and parentheses escaped, characters outside Latin-1
        ''' replaced by '?'.
        ''' </summary>
        Private Shared Function PdfString(ByVal Text As String) As String
            Dim Result As New StringBuilder("(")
            For Each C As Char In If(Text, String.Empty)
                If C = "\"c OrElse C = "("c OrElse C = ")"c Then
                    Result.Append("\"c)
                    Result.Append(C)
                ElseIf AscW(C) > 255 OrElse AscW(C) < 32 Then
                    Result.Append("?"c)
                Else
                    Result.Append(C)
                End If
            Next
            Return Result.Append(")"c).ToString
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
