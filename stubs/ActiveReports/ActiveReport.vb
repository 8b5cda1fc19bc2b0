' Stand-in for the ActiveReports library (not available here): a report is a document of pages,
' each page a list of text lines that the report puts on it. Only the members LengthWise calls.
Namespace DataDynamics.ActiveReports

    Public Class ActiveReport
        Private ReadOnly m_Document As New Document.Document

        Public ReadOnly Property Document() As Document.Document
            Get
                Return m_Document
            End Get
        End Property
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Document

    Public Class Page
        Public ReadOnly Lines As New List(Of String)
    End Class

    Public Class Document
        Public Name As String = String.Empty
        Public ReadOnly Pages As New List(Of Page)

        ''' <summary>
        ''' Prints every page on the default printer, without dialogs.
        ''' </summary>
        Public Sub Print()
            Using PrintDoc As New System.Drawing.Printing.PrintDocument
                Dim PageIndex As Integer = 0
                PrintDoc.DocumentName = Name
                PrintDoc.PrintController = New System.Drawing.Printing.StandardPrintController
                AddHandler PrintDoc.PrintPage, Sub(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
                                                   DrawPage(Pages(PageIndex), e.Graphics, e.MarginBounds.Location)
                                                   PageIndex += 1
                                                   e.HasMorePages = PageIndex < Pages.Count
                                               End Sub
                If Pages.Count > 0 Then PrintDoc.Print()
            End Using
        End Sub

        ''' <summary>
        ''' Draws a page's lines in a fixed-width font from the given corner; the viewer and the
        ''' printer share it.
        ''' </summary>
        Public Shared Sub DrawPage(ByVal PageToDraw As Page, ByVal g As Graphics, ByVal Origin As Point)
            Using PageFont As New Font(FontFamily.GenericMonospace, 9.0!)
                Dim Y As Single = Origin.Y
                For Each Line As String In PageToDraw.Lines
                    g.DrawString(Line, PageFont, Brushes.Black, Origin.X, Y)
                    Y += PageFont.GetHeight(g)
                Next
            End Using
        End Sub
    End Class

End Namespace
