''' <summary>
''' Edits a CutSettings on a private clone, so cancelling leaves the caller's object untouched.
''' ShowDialog clones the argument before the form opens. The Load handler binds three track bars to
''' the clone's factor properties. Only an OK result copies the clone back through CopyTo. F1 and
''' the help button both go through ShowHelp.
''' </summary>
Public Class CutSettingsDialog

    Dim m_Settings As CutSettings

    Public Overloads Function ShowDialog(ByVal CutSettings As CutSettings) As DialogResult
        ' The clone must exist before MyBase.ShowDialog raises Load, because the bindings there
        ' attach to m_Settings.
        m_Settings = CType(CutSettings.Clone, CutSettings)
        Dim Result As DialogResult = MyBase.ShowDialog
        If Result = Windows.Forms.DialogResult.OK Then
            ' Copies all five values, including CutWidth and MinOffCutLength. The dialog does not
            ' bind those two, so they come back unchanged.
            m_Settings.CopyTo(CutSettings)
        End If
        ShowDialog = Result
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult here makes MyBase.ShowDialog return OK, which triggers the
        ' copy-back.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub CutSettingsDialog_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ShowHelp()
    End Sub

    Private Sub CutSettingsDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' OnPropertyChanged pushes each slider move into the clone immediately. Formatting is
        ' enabled so the track bar's integer Value converts to and from the Double properties.
        WasteTrackBar.DataBindings.Add("Value", m_Settings, "WasteFactor", True, DataSourceUpdateMode.OnPropertyChanged)
        GroupsTrackbar.DataBindings.Add("Value", m_Settings, "GroupingFactor", True, DataSourceUpdateMode.OnPropertyChanged)
        PreferredTrackBar.DataBindings.Add("Value", m_Settings, "PreferredFactor", True, DataSourceUpdateMode.OnPropertyChanged)

    End Sub

    Private Sub ShowHelp()
        ' Any failure to open the help file shows a message instead of propagating out of the
        ' event handler.
        Try
            System.Windows.Forms.Help.ShowHelp(Me, "LengthWise.chm", _
            HelpNavigator.TopicId, "3")
        Catch ex As Exception

            MsgBox("Unable to show the requested help topic.  Please make sure that the application help file in installed", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Help Not Available")
        End Try
    End Sub
    Private Sub MyHelpButton_Click(sender As System.Object, e As System.EventArgs) Handles MyHelpButton.Click
        ShowHelp()
    End Sub


End Class
