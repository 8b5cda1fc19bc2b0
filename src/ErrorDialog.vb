' Shows a timestamped text report, built with Diagnostics.GetDiagnosticsReport, in a modal form,
' and lets the user post it with their name, email and notes. Each ShowDialog overload fills the
' text box, label and title, then calls the base form's ShowDialog. The exception overload also
' puts the exception text in the report and shows the exit button.
Imports System.Net

Public Class ErrorDialog

    Private Sub ErrorDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Overloads Function ShowDialog(ByVal ex As Exception) As System.Windows.Forms.DialogResult

        TextBox1.Text = Now.ToLongDateString & " " & Now.ToLongTimeString & vbCrLf & vbCrLf & ex.ToString & vbCrLf & vbCrLf & Diagnostics.GetDiagnosticsReport()
        ExitButton.Visible = True
        ' If the resource lookup throws, the error is swallowed and the label keeps whatever text
        ' it already had.
        Try
            Label1.Text = My.Resources.ErrorMessage
        Catch x As Exception
        End Try
        Me.Text = "Unexpected Error"

        Return MyBase.ShowDialog()

    End Function
    Overloads Function ShowDialog() As System.Windows.Forms.DialogResult
        ' The exit button is hidden here, so a dialog left visible by the exception overload
        ' doesn't carry it over.
        ExitButton.Visible = False
        TextBox1.Text = Now.ToLongDateString & " " & Now.ToLongTimeString & vbCrLf & vbCrLf & vbCrLf & Diagnostics.GetDiagnosticsReport()
        Try
            Label1.Text = My.Resources.DiagnosticMessage
        Catch x As Exception
        End Try
        Me.Text = "Diagnostics Report"

        Return MyBase.ShowDialog()

    End Function

    Private Sub ReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportButton.Click

        Dim WC As New WebClient
        Dim Parameters As New System.Collections.Specialized.NameValueCollection
        Try
            Parameters.Add("Name", NameTextBox.Text)
            ' The report is read from the text box when the button is clicked, so edits the user
            ' made to it are sent too.
            Parameters.Add("REPORT", TextBox1.Text)
            Parameters.Add("Email", EmailTextBox.Text)
            Parameters.Add("Notes", NotesTextBox.Text)

            WC.UploadValues("http://www.vendor.example/lengthwise/lengthwiseerrorreport.asp", Parameters)

            MsgBox("Thank you for submitting your report", , "Report Sent")

        Catch ex As Exception
            MsgBox("An problem has occured while sending the report.  Please make sure you have an active internet connection.")
        End Try
    End Sub

End Class
