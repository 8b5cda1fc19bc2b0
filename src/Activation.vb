''' <summary>
''' Lets the user enter an activation code and shows whether the program is activated, in trial with
''' days remaining, or expired. On load it fills the activation code text from
''' MainForm.GetActivationCode, shows the saved ActivationID, and picks the status text from
''' MainForm.IsActivated and MainForm.IsTimeLocked. OK stores the entered code in My.Settings and
''' then asks MainForm.IsActivated. If the check passes, the dialog closes with OK; if it fails, the
''' previous ID is restored and a warning is shown. The Help button and the HelpRequested event
''' share one help call, and the link opens the website through MainForm.
''' </summary>
Public Class Activation

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ActivationCodeTextBox.Text.Length > 0 Then
            ' The previous ID is kept so the setting can be put back if the check fails, and the
            ' check only runs after the new code is stored.
            Dim PreviousActivationID As String = My.Settings.ActivationID
            My.Settings.ActivationID = ActivationCodeTextBox.Text
            'Perform a check and report results of the check
            If MainForm.IsActivated Then
                ' The thank-you message appears only when the code has changed, so confirming an
                ' already saved code just closes the dialog.
                If Not PreviousActivationID = ActivationCodeTextBox.Text Then
                    MsgBox("Thank you for activating " & My.Application.Info.Title)
                End If
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                My.Settings.ActivationID = PreviousActivationID
                MsgBox("The activation code you have entered is not valid.  Please try again or obtain a valid activation code.", MsgBoxStyle.Exclamation, "Invalid Activation Code")
            End If
        Else
            MsgBox("The activation code you have entered is not valid.  Please try again or obtain a valid activation code.", MsgBoxStyle.Exclamation, "Invalid Activation Code")
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Activation_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ShowHelp()
    End Sub

    Private Sub Activation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBox1.Text = MainForm.GetActivationCode
        ' Mono leaves the link under Label3, which overlaps it, until its place in the stacking
        ' order changes; moving it down and up again keeps it on top and clickable.
        WebLink.SendToBack()
        WebLink.BringToFront()
        ActivationCodeTextBox.Text = My.Settings.ActivationID
        If MainForm.IsActivated Then
            Label6.Text = "Activated"
        ElseIf MainForm.IsTimeLocked Then
            Dim Temp As New Date(2000, 1, 1)
            Dim d As Date
            ' The remaining days are 30 minus the days from the date built from My.Settings.Info
            ' to today: a date 10 days before today gives 30 - 10 = 20.
            d = Temp.AddDays(My.Settings.Info)
            Label6.Text = "Trial Version:" & (d.Subtract(Today).TotalDays + 30) & " days remaining"
        Else
            Label6.Text = "Trial Expired"
        End If
    End Sub

    Private Sub ShowHelp()

        Try
            Help.ShowHelp(Me, "LengthWise.chm", HelpNavigator.TopicId, "4")
        Catch ex As Exception
            MsgBox("Unable to show the requested help topic.  Please make sure that the application help file in installed", MsgBoxStyle.Critical, "Help Not Available")
        End Try
    End Sub

    Private Sub MyHelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyHelpButton.Click
        ShowHelp()
    End Sub

    Private Sub WebLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WebLink.LinkClicked
        ' Any exception from opening the website is ignored, so a failed launch leaves the dialog
        ' as it was.
        Try
            MainForm.OpenWebsite()
        Catch ex As Exception
        End Try
    End Sub
End Class
