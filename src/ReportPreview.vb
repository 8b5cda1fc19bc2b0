' Shows a generated ActiveReports document in a modal viewer form and adds PDF Export and Close
' buttons to the viewer's toolbar. ShowReport adds the buttons, stores the report in m_Report and
' then blocks in ShowDialog. While the dialog is open, toolbar clicks arrive at Viewer1_ToolClick,
' which picks an action by the button's Id. ExportToPdf reads m_Report, so it only works after
' ShowReport has stored a report.
Imports DataDynamics.ActiveReports.Export.Pdf
Public Class ReportPreview
    Private m_Report As DataDynamics.ActiveReports.ActiveReport
    Private PDFExportTool As DataDynamics.ActiveReports.Toolbar.Button
    Private CloseTool As DataDynamics.ActiveReports.Toolbar.Button

    Public Sub ShowReport(ByVal Report As DataDynamics.ActiveReports.ActiveReport)

        ' The buttons are created only on the first call, so reusing the same form for several
        ' reports does not add duplicate buttons to the toolbar.
        If PDFExportTool Is Nothing Then
            PDFExportTool = New DataDynamics.ActiveReports.Toolbar.Button()
            PDFExportTool.Caption = "PDF Export"
            ' This Id, and 1001 for Close, must match the cases in Viewer1_ToolClick.
            PDFExportTool.Id = 1000
            Viewer1.Toolbar.Tools.Add(PDFExportTool)
        End If

        If CloseTool Is Nothing Then
            CloseTool = New DataDynamics.ActiveReports.Toolbar.Button()
            CloseTool.Caption = "Close"
            CloseTool.Id = 1001
            Viewer1.Toolbar.Tools.Add(CloseTool)
        End If

        ' Only the document is handed to the viewer; the report itself is kept so ExportToPdf can
        ' reach its Document later.
        m_Report = Report
        Viewer1.Document = m_Report.Document
        Me.ShowDialog()
    End Sub

    Private Sub Viewer1_ToolClick(ByVal sender As Object, ByVal e As DataDynamics.ActiveReports.Toolbar.ToolClickEventArgs) Handles Viewer1.ToolClick
        Select Case e.Tool.Id
            Case 1000
                ExportToPdf()
            Case 1001
                ' Setting DialogResult ends ShowDialog and hides the form rather than closing it, so
                ' the form and its toolbar stay for the next ShowReport call.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    Private Sub ExportToPdf()
        Dim Exporter As New PdfExport()
        Dim filedlg As SaveFileDialog

        filedlg = New SaveFileDialog
        Try

            filedlg.Filter = "PDF (*.PDF)|*.PDF"
            filedlg.Title = "Export to PDF"
            filedlg.DefaultExt = "*.pdf"
            filedlg.OverwritePrompt = True
            filedlg.RestoreDirectory = True
            filedlg.ValidateNames = True
            filedlg.CheckPathExists = True
            ' A document named Q1 gives the suggested file name Q1.pdf; an unnamed document gives
            ' export.pdf.
            If m_Report.Document.Name = String.Empty Then
                filedlg.FileName = "export.pdf"
            Else
                filedlg.FileName = m_Report.Document.Name & ".pdf"
            End If
            filedlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If filedlg.ShowDialog() = DialogResult.OK Then
                Dim strFileName As String = filedlg.FileName
                With Exporter.Options
                    .Application = My.Application.Info.Title
                    .Subject = m_Report.Document.Name
                    .Title = m_Report.Document.Name
                End With
                ' Failures while writing the file are reported here. The outer handler reports any
                ' other failure with a separate message.
                Try
                    Exporter.Export(m_Report.Document, strFileName)
                Catch ex As System.UnauthorizedAccessException
                    MsgBox("Unable to write the pdf file, make sure you have write access to the location you selected")
                Catch ex As Exception
                    MsgBox("Could not write the PDF fle")
                End Try
            End If
        Catch ex As Exception
            MsgBox("Unable to export the pdf document. Please make sure that the PDF export component of Active Reports is installed.")
        Finally
            ' Runs on every path, including when the user cancels the save dialog, so the exporter
            ' is always disposed.
            Exporter.Dispose()
        End Try


    End Sub

    Private Sub Viewer1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Viewer1.Load

    End Sub
End Class
