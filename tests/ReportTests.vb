Imports System.IO

''' <summary>
''' Print Preview and Print, through MainForm's menu.
''' </summary>
Public Class ReportTests

    ''' <summary>
    ''' Walks the control tree depth first, yielding each control before its own children; Root
    ''' itself is not included.
    ''' </summary>
    Private Shared Function Descendants(ByVal Root As Control) As IEnumerable(Of Control)
        Return Root.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    Private Shared Function Tool(ByVal Preview As ReportPreview, ByVal Caption As String) As ToolStripItem
        ' Single throws unless the preview holds exactly one ToolStrip with exactly one item of
        ' that caption, so a renamed or duplicated tool fails here.
        Return Descendants(Preview).OfType(Of ToolStrip).Single().Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = Caption)
    End Function

    <Fact>
    Public Sub J13_PreviewShowsTheCutListAndExportsItAsPdf()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       ' Two legs of 40 on the 100 board use 80, leaving the "Waste: 20 in"
                       ' asserted below; the 150 part is longer than the board, matching the
                       ' Unassigned Parts section asserted below.
                       OpenProject(Form, {{100, -1, "Board"}}, {{40, 2, "Legs", "L1"}, {150, 1, "", "Top"}}, True)
                       Form.ProjectNameTextBox.Text = "Table"
                       Dim PdfFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".pdf")
                       Dim PageText As String = Nothing
                       Dim Preview As ReportPreview = Nothing
                       ' The preview's answer clicks PDF Export, which opens the save dialog; that
                       ' dialog reaches the Else branch through the same poll.
                       Dim Captions = WithDialogs(Sub() Form.PrintPreviewToolStripMenuItem.PerformClick(),
                                                  Sub(Dialog)
                                                      If TypeOf Dialog Is ReportPreview Then
                                                          Preview = CType(Dialog, ReportPreview)
                                                          ' Pages are joined with LF, so one assertion can
                                                          ' span a line break, as the Unassigned Parts check
                                                          ' does.
                                                          PageText = String.Join(vbLf, Preview.Viewer1.Document.Pages.SelectMany(Function(p) p.Lines))
                                                          Tool(Preview, "PDF Export").PerformClick()
                                                          Tool(Preview, "Close").PerformClick()
                                                      Else
                                                          ' The file name box is found by its suggested name,
                                                          ' which comes from the project name set above.
                                                          Dim Name As ComboBox = Descendants(Dialog).OfType(Of ComboBox).First(Function(c) c.Text = "Table.pdf")
                                                          Name.Text = PdfFile
                                                          ' Removes the ampersand mnemonic marker, so the
                                                          ' button matches whether or not its caption
                                                          ' underlines a key.
                                                          Descendants(Dialog).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                                                      End If
                                                  End Sub)
                       ' The captions are in opening order, so the export dialog is shown to open
                       ' from inside the preview.
                       Assert.Equal({"ReportPreview", "Export to PDF"}, Captions)
                       ' Using Or evaluates both checks; either one being true fails the test.
                       Assert.False(Preview.Visible Or Preview.IsDisposed)
                       ' The Close tool ends the dialog: the main form is enabled and takes a menu command again.
                       Assert.True(Form.Enabled)
                       ' A second preview must open and close, showing the first one released the
                       ' form.
                       Assert.Equal({"ReportPreview"}, WithDialogs(Sub() Form.PrintPreviewToolStripMenuItem.PerformClick(),
                                                                   Sub(Dialog) Tool(CType(Dialog, ReportPreview), "Close").PerformClick()))
                       Assert.Contains("Cut List: Table", PageText)
                       Assert.Contains("#1 Board - 100 in    Quantity: 1    Waste: 20 in", PageText)
                       Assert.Contains("    40 in           L1                  Legs", PageText)
                       Assert.Contains("Unassigned Parts" & vbLf & "    Length", PageText)
                       ' The file exists only if the save dialog's answer went through.
                       Dim Pdf As String = File.ReadAllText(PdfFile)
                       Assert.StartsWith("%PDF-1.4", Pdf)
                       Assert.Contains("(#1 Board - 100 in    Quantity: 1    Waste: 20 in) Tj", Pdf)
                       Form.Dispose()
                   End Sub)
    End Sub

    <Fact>
    Public Sub J14_PrintWithoutAPrinterSaysSo()
        OnUiThread(Sub()
                       ' No test may print: the print system is pointed at a port where no server listens.
                       Environment.SetEnvironmentVariable("CUPS_SERVER", "127.0.0.1:9")
                       Dim Form As MainForm = StartMainForm()
                       OpenProject(Form, {{100, -1, "Board"}}, {{40, 2, "", ""}}, True)
                       ' The toolbar button and the menu item must each end in a single error
                       ' message.
                       Assert.Equal({"Print Error"}, WithDialogs(Sub() Form.PrintToolStripButton.PerformClick(), Reply(DialogResult.OK)))
                       Assert.Equal({"Print Error"}, WithDialogs(Sub() Form.PrintToolStripMenuItem.PerformClick(), Reply(DialogResult.OK)))
                       Form.Dispose()
                   End Sub)
    End Sub
End Class
