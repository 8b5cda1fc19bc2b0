Imports System.IO

''' <summary>
''' The menu, toolbar and button events of MainForm, fired as a user fires them.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' Puts an xdg-open on the PATH that writes the address it is given to a file, and returns
    ''' that file's path.
    ''' </summary>
    Private Shared Function RecordingBrowser() As String
        ' A folder with a fresh GUID name keeps runs apart. Putting it first on PATH lets its
        ' script take the place of any xdg-open found later on the path.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(Folder)
        Dim Script As String = Path.Combine(Folder, "xdg-open")
        ' The script writes its first argument plus a newline to "opened". OpenedAddress waits for
        ' that newline, so it never reads a half-written file.
        File.WriteAllText(Script, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Folder & "/opened""" & vbLf)
        ' The script needs the execute bit to be run from PATH. Both this and the ':' separator
        ' below assume a Unix-like system.
        Process.Start("chmod", "+x " & Script).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return Path.Combine(Folder, "opened")
    End Function

    ''' <summary>
    ''' Waits, with 20 as the limit passed to PumpUntil, until the recorded file ends with a
    ''' newline, then returns the address with that newline trimmed.
    ''' </summary>
    Private Shared Function OpenedAddress(ByVal Recorded As String) As String
        PumpUntil(Function() File.Exists(Recorded) AndAlso File.ReadAllText(Recorded).EndsWith(vbLf), 20)
        Return File.ReadAllText(Recorded).Trim()
    End Function

    ''' <summary>
    ''' The results tab's own Calculate button starts the same calculation. Four 25 parts fill one
    ''' 100 board.
    ''' </summary>
    <Fact>
    Public Sub J06_TheResultsTabsCalculateButtonCalculates()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       OpenProject(Form, {{100, -1, "Board"}}, {{25, 4, "", ""}})
                       Form.TabControl1.SelectedTab = Form.ResultsPage
                       Form.CalculateButton.PerformClick()
                       ' The calculation runs without blocking the form, so the test waits until
                       ' the Calculate button is visible again before reading the tree.
                       PumpUntil(Function() Form.CalculateButton.Visible)
                       Assert.StartsWith("#1 Board - 100 in", Form.TreeView1.Nodes(0).Nodes(0).Text)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' The Options dialog, reached from the button or the menu, writes the three factors only on
    ''' OK. After Cancel they stay at 1.0.
    ''' </summary>
    <Fact>
    Public Sub J09_OptionsWritesTheSlidersOnOkOnly()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim Settings As CutSettings = ProjectOf(Form).Settings
                       Form.TabControl1.SelectedTab = Form.ResultsPage
                       ' Both openings use this, so the same values 7, 3 and 9 are set each time
                       ' and only the closing button differs.
                       Dim Slide = Sub(Dialog As Form)
                                       Dim Options = CType(Dialog, CutSettingsDialog)
                                       Options.WasteTrackBar.Value = 7
                                       Options.GroupsTrackbar.Value = 3
                                       Options.PreferredTrackBar.Value = 9
                                   End Sub
                       Assert.Equal({"Options"}, WithDialogs(Sub() Form.OptionsButton.PerformClick(), Sub(Dialog)
                                                                                                          Slide(Dialog)
                                                                                                          CType(Dialog, CutSettingsDialog).Cancel_Button.PerformClick()
                                                                                                      End Sub))
                       ' Settings is the object read before the dialog opened, so equal values
                       ' show that Cancel wrote nothing back.
                       Assert.Equal({1.0, 1.0, 1.0}, {Settings.WasteFactor, Settings.GroupingFactor, Settings.PreferredFactor})
                       WithDialogs(Sub() Form.OptionsToolStripMenuItem.PerformClick(), Sub(Dialog)
                                                                                            Slide(Dialog)
                                                                                            CType(Dialog, CutSettingsDialog).OK_Button.PerformClick()
                                                                                        End Sub)
                       Assert.Equal({7.0, 3.0, 9.0}, {Settings.WasteFactor, Settings.GroupingFactor, Settings.PreferredFactor})
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' The Activation dialog shows the install code and the trial text, sends its link to the
    ''' system opener, refuses an empty key and a wrong key, and leaves the program unactivated.
    ''' </summary>
    <Fact>
    Public Sub J17_ActivationShowsTheInstallIdAndRefusesBadKeys()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim Shown As String() = Nothing
                       Dim Refusals As New List(Of String)
                       Dim Recorded As String = RecordingBrowser()
                       WithDialogs(Sub() Form.ActivateToolStripMenuItem.PerformClick(),
                                   Sub(Dialog)
                                       ' Message boxes raised by OK are recorded and dismissed.
                                       ' One is expected per refused key.
                                       If TypeOf Dialog IsNot Activation Then
                                           Refusals.Add(Dialog.Text)
                                           Dialog.DialogResult = DialogResult.OK
                                           Return
                                       End If
                                       Dim Activate = CType(Dialog, Activation)
                                       Shown = {Activate.TextBox1.Text, Activate.Label6.Text}
                                       ' The link is handed to xdg-open, which here is the
                                       ' recording script, so the address can be read back below.
                                       Raise(Activate.WebLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Activate.WebLink.Links(0)))
                                       Activate.ActivationCodeTextBox.Text = ""
                                       Activate.OK_Button.PerformClick()
                                       Activate.ActivationCodeTextBox.Text = "LW-1234-5678-9ABC"
                                       Activate.OK_Button.PerformClick()
                                       Activate.Cancel_Button.PerformClick()
                                   End Sub)
                       ' The code shown matches GetActivationCode, and the pattern checks its
                       ' grouped shape.
                       Assert.Equal({MainForm.GetActivationCode(), "Trial Version:30 days remaining"}, Shown)
                       Assert.Matches("^LW-\w{4}-\w{4}-\w{3}[A-Z]$", Shown(0))
                       Assert.Equal({"Invalid Activation Code", "Invalid Activation Code"}, Refusals)
                       ' No key was accepted, so ActivationID stays empty.
                       Assert.Equal("", Global.LengthWise.My.MySettings.Default.ActivationID)
                       Assert.False(MainForm.IsActivated())
                       Assert.Equal("http://www.belderio.example/Lengthwise", OpenedAddress(Recorded))
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Check for Updates hands the website address to the system opener, and the recording script
    ''' captures it.
    ''' </summary>
    <Fact>
    Public Sub J18_CheckForUpdatesOpensTheWebsite()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim Recorded As String = RecordingBrowser()
                       Form.CheckForUpdatesToolStripMenuItem.PerformClick()
                       Assert.Equal("http://www.belderio.example/Lengthwise", OpenedAddress(Recorded))
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Four 25 parts on a 100 board. The link opens a ShowAllResultsForm with one row per entry in
    ''' AllSolutions, and the test fixes that count at 21 for this input.
    ''' </summary>
    <Fact>
    Public Sub J21_ShowAllSolutionsListsEveryCandidate()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       OpenProject(Form, {{100, -1, "Board"}}, {{25, 4, "", ""}})
                       CalculateOnForm(Form)
                       Raise(Form.ShowAllSolutionsLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Form.ShowAllSolutionsLink.Links(0)))
                       Dim AllResults As ShowAllResultsForm = Application.OpenForms.OfType(Of ShowAllResultsForm).Single()
                       ' Lets pending messages run so the grid has filled in before its rows are
                       ' counted.
                       Application.DoEvents()
                       Assert.Equal(ProjectOf(Form).AllSolutions.Count, AllResults.DataGridView1.Rows.Count)
                       Assert.Equal(21, AllResults.DataGridView1.Rows.Count)
                       AllResults.Dispose()
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Select All and Delete act on whichever grid is the active control.
    ''' </summary>
    <Fact>
    Public Sub J22_DeleteAndSelectAllWorkOnTheFocusedGrid()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim Project As LengthWiseProject = OpenProject(Form, {{100, -1, "A"}, {200, -1, "B"}, {300, -1, "C"}}, {{10, 1, "", "X"}, {20, 1, "", "Y"}})
                       Form.TabControl1.SelectedTab = Form.StockPage
                       Form.ActiveControl = Form.StockGridView
                       Form.SelectAllToolStripMenuItem.PerformClick()
                       ' Select All selects every cell, so the count is rows times columns.
                       Assert.Equal(Form.StockGridView.RowCount * Form.StockGridView.ColumnCount, Form.StockGridView.SelectedCells.Count)
                       Form.StockGridView.ClearSelection()
                       Form.StockGridView.Rows(1).Selected = True
                       ' Deleting row 1 removes stock "B" from the project, leaving A and C in
                       ' order.
                       Form.DeleteToolStripMenuItem.PerformClick()
                       Assert.Equal({"A", "C"}, Project.Stock.Select(Function(s) s.PartNumber))
                       Form.TabControl1.SelectedTab = Form.PartsPage
                       Form.ActiveControl = Form.PartsGridView
                       Form.PartsGridView.ClearSelection()
                       Form.PartsGridView.Rows(0).Selected = True
                       ' On the parts grid, deleting row 0 removes only part X, and the stock list
                       ' keeps its two items.
                       Form.DeleteToolStripMenuItem.PerformClick()
                       Assert.Equal({"Y"}, Project.Lengths.Select(Function(p) p.PartNumber))
                       Assert.Equal(2, Project.Stock.Count)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Each toolbar button or menu twin opens its own dialog, and all of them are cancelled. New
    ''' comes first and asks whether to save because the name changed after the save; Cancel there
    ''' keeps the same project object.
    ''' </summary>
    <Fact>
    Public Sub J02_J10_J11_J15_ToolbarAndMenuTwinsOpenTheirDialogs()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim Project As LengthWiseProject = OpenProject(Form, {{100, -1, "A"}}, {{10, 1, "", "X"}})
                       Form.ProjectNameTextBox.Text = "Renamed"
                       ' Saving through the toolbar button clears the dirty flag, so the rename
                       ' that follows makes the project dirty again.
                       Form.SaveToolStripButton.PerformClick()
                       Assert.False(Project.IsDirty)
                       Form.ProjectNameTextBox.Text = "Changed"
                       Dim Captions As New List(Of String)
                       For Each Item As ToolStripItem In New ToolStripItem() {Form.NewToolStripButton, Form.OpenToolStripButton, Form.SaveAsToolStripMenuItem, Form.HelpToolStripButton, Form.ContentsToolStripMenuItem, Form.IndexToolStripMenuItem}
                           Captions.AddRange(WithDialogs(Sub() Item.PerformClick(), Reply(DialogResult.Cancel)))
                       Next
                       ' Six items each produce exactly one dialog.
                       Assert.Equal(6, Captions.Count)
                       Assert.Equal("Save Project?", Captions(0))
                       Assert.Same(Project, ProjectOf(Form))
                       Form.Dispose()
                   End Sub)
    End Sub
End Class
