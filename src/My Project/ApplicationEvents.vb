Namespace My

    ''' <summary>
    ''' Application events: an unexpected error is shown in ErrorDialog's error mode, and the program
    ''' ends when the user picks Exit there.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim Dialog As New ErrorDialog
            e.ExitApplication = (Dialog.ShowDialog(e.Exception) = DialogResult.Abort)
        End Sub
    End Class

End Namespace
