Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' One test a job, through MainForm as the program starts it.
''' </summary>
Public Class MainFormTests

    ''' <summary>
    ''' Opens a project with one 96 stock and two parts, names it and saves it, so it has a file
    ''' name that J10 and J11 reuse. The 200 part is longer than the stock, so the saved result has
    ''' an Unassigned Parts node, as J11 checks.
    ''' </summary>
    Private Shared Function OpenBookcase(ByVal Form As MainForm) As LengthWiseProject
        Dim Project As LengthWiseProject = OpenProject(Form, {{96, -1, "Board"}}, {{30, 4, "Shelf", "S1"}, {200, 1, "", "Top"}}, True)
        Form.ProjectNameTextBox.Text = "Bookcase"
        Form.SaveToolStripMenuItem.PerformClick()
        Return Project
    End Function

    ''' <summary>
    ''' A fresh start shows 30 trial days left, the Detailed optimisation level, and no splash
    ''' screen among the open forms.
    ''' </summary>
    <Fact>
    Public Sub J01_StartShowsTheTrialStateAndAnEmptyProject()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Assert.Equal("Trial Version:30 days remaining", Form.ToolStripStatusLabel1.Text)
                       Assert.Equal("Detailed", Form.OptimizationCombo.Text)
                       Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is SplashScreen)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' New on a changed project asks whether to save. Cancel keeps the project untouched. No
    ''' discards it and starts a clean, unnamed project.
    ''' </summary>
    <Fact>
    Public Sub J02_NewAsksToSaveChangesThenStartsAnEmptyProject()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Form.ProjectNameTextBox.Text = "Old"
                       Dim Captions = WithDialogs(Sub() Form.NewToolStripMenuItem.PerformClick(), Reply(DialogResult.Cancel))
                       Assert.Equal({"Save Project?"}, Captions)
                       Assert.Equal("Old", ProjectOf(Form).ProjectName)
                       WithDialogs(Sub() Form.NewToolStripMenuItem.PerformClick(), Reply(DialogResult.No))
                       Assert.Equal("", Form.ProjectNameTextBox.Text)
                       Assert.Equal("", ProjectOf(Form).ProjectName)
                       ' A new project takes its units from the user setting. J12 changes that
                       ' setting and then restores it.
                       Assert.Equal(Global.LengthWise.My.MySettings.Default.LengthUnits, ProjectOf(Form).LengthUnits)
                       Assert.False(ProjectOf(Form).IsDirty)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Each project field written through its control lands directly on the project, with no save
    ''' step in between.
    ''' </summary>
    <Fact>
    Public Sub J03_ProjectInfoFieldsAreBoundToTheProject()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Form.ProjectNameTextBox.Text = "Shed"
                       Form.MaterialTextBox.Text = "Oak"
                       Form.NotesTextBox.Text = "Rough cut"
                       Form.UnitsCombo.Text = "mm"
                       ' Index 0 is the level whose name the assertion expects to be "Quick".
                       Form.OptimizationCombo.SelectedIndex = 0
                       ' The test changes no focus, so Validating never fires on its own. It is
                       ' raised directly, and the OptimizationLevel check below depends on it.
                       Raise(Form.OptimizationCombo, "OnValidating", New System.ComponentModel.CancelEventArgs())
                       Form.MinOffCutTextBox.Text = "5"
                       Form.CutWidthTextBox.Text = "0.125"
                       Dim Project As LengthWiseProject = ProjectOf(Form)
                       Assert.Equal({"Shed", "Oak", "Rough cut", "mm", "Quick"}, {Project.ProjectName, Project.MaterialName, Project.Notes, Project.LengthUnits, Project.OptimizationLevel.Name})
                       Assert.Equal(5.0, Project.Settings.MinOffCutLength)
                       Assert.Equal(0.125, Project.Settings.CutWidth)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Two rows added by entering the grid's new row get generated part numbers, and a stock row's
    ''' Quantity is displayed as "Unlimited".
    ''' </summary>
    <Fact>
    Public Sub J04_StockRowsGetNamesAndShowUnlimitedQuantity()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Form.TabControl1.SelectedTab = Form.StockPage
                       Dim Grid As DataGridView = Form.StockGridView
                       ' Each pass enters the new row, which adds an item, then moves back to row
                       ' 0 so the next pass finds a fresh new row. The second pass's row is "Stock
                       ' 2".
                       For Row As Integer = 0 To 1
                           ' Entering the grid's new row adds a stock item, as a user's click does.
                           Grid.CurrentCell = Grid.Rows(Grid.NewRowIndex).Cells("Length")
                           Grid.CurrentCell = Grid.Rows(0).Cells("Length")
                       Next
                       Assert.Equal("Part Number", Form.StockGridView.Columns("PartNumber").HeaderText)
                       Assert.Equal("Stock 2", Form.StockGridView.Rows(1).Cells("PartNumber").Value)
                       Assert.Equal("Unlimited", Form.StockGridView.Rows(0).Cells("Quantity").FormattedValue)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Values typed into a new part row's cells end up on the project's first PartListItem, and the
    ''' two optional columns carry their headers.
    ''' </summary>
    <Fact>
    Public Sub J05_PartRowsAreBoundToTheProjectLengths()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Form.TabControl1.SelectedTab = Form.PartsPage
                       Dim Grid As DataGridView = Form.PartsGridView
                       Grid.CurrentCell = Grid.Rows(Grid.NewRowIndex).Cells("Length")
                       Dim Row As DataGridViewRow = Grid.Rows(0)
                       Row.Cells("Length").Value = 12.5
                       Row.Cells("Quantity").Value = 3
                       Row.Cells("Group").Value = "Legs"
                       Row.Cells("PartNumber").Value = "L1"
                       Dim Part As PartListItem = ProjectOf(Form).Lengths(0)
                       ' Comparing as strings lets the Double length and Integer quantity share
                       ' one array of expected values.
                       Assert.Equal({"12.5", "3", "Legs", "L1"}, {CStr(Part.Length), CStr(Part.Quantity), Part.Group, Part.PartNumber})
                       Assert.Equal({"Group (Optional)", "ID (Optional)"}, {Grid.Columns("Group").HeaderText, Grid.Columns("PartNumber").HeaderText})
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Four 30 parts fit on a 96 board, but the 200 part fits on no stock. Calculating therefore
    ''' shows one "Unassigned Lengths" message and ends the tree with an Unassigned Parts node. The
    ''' part count is 4 + 1 = 5.
    ''' </summary>
    <Fact>
    Public Sub J06_CalculateShowsPatternsAndUnassignedParts()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       OpenProject(Form, {{96, -1, "Board"}}, {{30, 4, "", ""}, {200, 1, "", ""}})
                       Dim Captions As List(Of String) = CalculateOnForm(Form)
                       Assert.Equal({"Unassigned Lengths"}, Captions)
                       Dim Root As TreeNode = Form.TreeView1.Nodes(0)
                       Assert.StartsWith("Total Waste=", Root.Text)
                       Assert.StartsWith("#1 Board - 96 in", Root.Nodes(0).Text)
                       Assert.Equal("Unassigned Parts", Root.Nodes(Root.Nodes.Count - 1).Text)
                       Assert.Equal("5", Form.lblNumParts.Text)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Each Calculate press meets one refusal, and each setting is corrected before the next press.
    ''' The refusals come in order: quantity 1001 on the part, then a negative minimum off-cut, then
    ''' a negative cut width, and last the two stock rows that share the name Board.
    ''' </summary>
    <Fact>
    Public Sub J06_CalculateRefusesBadSettingsAndDuplicateStock()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim Project As LengthWiseProject = OpenProject(Form, {{96, -1, "Board"}, {48, -1, "Board"}}, {{1, 1001, "", ""}})
                       Dim Refusals As New List(Of String)
                       Dim Attempt = Sub() Refusals.AddRange(WithDialogs(Sub() Form.Calculate.PerformClick(), Reply(DialogResult.OK)))
                       Attempt()
                       Project.Lengths(0).Quantity = 1
                       Project.Settings.MinOffCutLength = -1
                       Attempt()
                       Project.Settings.MinOffCutLength = 0
                       Project.Settings.CutWidth = -1
                       Attempt()
                       Project.Settings.CutWidth = 0
                       Attempt()
                       Assert.Equal({"To Many Lengths", "Min Off Cut Error", "Cut Width Error", "Duplicate Stock Part Number"}, Refusals)
                       ' After the last refusal, about duplicate stock, the Stock tab is selected
                       ' and no result tree has been built.
                       Assert.Same(Form.StockPage, Form.TabControl1.SelectedTab)
                       Assert.Empty(Form.TreeView1.Nodes)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' 60 + 40 + 20 = 120 parts over two stock lengths at optimisation level 1 make a run long
    ''' enough to stop partway. After Cancel the best result so far is still shown as a tree.
    ''' </summary>
    <Fact>
    Public Sub J07_StopEndsTheCalculationWithItsBestResult()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim Project As LengthWiseProject = OpenProject(Form, {{96, -1, "Board"}, {120, -1, "Long"}}, {{7, 60, "", ""}, {11, 40, "", ""}, {23, 20, "", ""}})
                       ' Index 1 is used because J03 shows that index 0 is "Quick".
                       Project.OptimizationLevel = Project.OptimizationItems()(1)
                       Form.Calculate.PerformClick()
                       ' Waits for some progress so the cancel lands mid-run rather than before
                       ' the run starts.
                       PumpUntil(Function() Form.ProgressBar.Value > 0)
                       Form.btnCancel.PerformClick()
                       PumpUntil(Function() Form.CalculateButton.Visible)
                       ' A value strictly between 0 and 100 shows the run ended early rather than
                       ' finishing.
                       Assert.InRange(Form.ProgressBar.Value, 1, 99)
                       Assert.StartsWith("Total Waste=", Form.TreeView1.Nodes(0).Text)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Two 50 parts fill a 100 board exactly. Collapse All and Expand All fold the tree, and
    ''' selecting the board under the first pattern fills the name label and the parts grid.
    ''' </summary>
    <Fact>
    Public Sub J08_SelectingANodeShowsItsPattern()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       OpenProject(Form, {{100, -1, "Board"}}, {{50, 2, "Legs", "L"}})
                       CalculateOnForm(Form)
                       Dim PatternNode As TreeNode = Form.TreeView1.Nodes(0).Nodes(0)
                       Raise(Form.CollapseAllLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Form.CollapseAllLink.Links(0)))
                       Assert.False(PatternNode.IsExpanded)
                       Raise(Form.ExpandAllLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Form.ExpandAllLink.Links(0)))
                       Assert.True(PatternNode.IsExpanded)
                       Form.TreeView1.SelectedNode = PatternNode.Nodes(0)
                       ' Waste is 0 because 2 × 50 = 100.
                       Assert.Equal("Board - 100 in (Waste=0 in)", Form.lblStockName.Text)
                       Assert.Equal(2, Form.StockPartsGridView.Rows.Count)
                       Assert.Equal("Legs", Form.StockPartsGridView.Rows(0).Cells("Group").Value)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Save on a project that already has a file writes over that file without asking for a name.
    ''' The file is read back with BinaryFormatter to check the new name, both parts and the stored
    ''' solution.
    ''' </summary>
    <Fact>
    Public Sub J10_SaveOnANamedProjectWritesInPlace()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim FileName As String = OpenBookcase(Form).myFileName
                       Form.ProjectNameTextBox.Text = "Bookcase 2"
                       Form.SaveToolStripMenuItem.PerformClick()
                       Assert.False(ProjectOf(Form).IsDirty)
                       Using Stream As FileStream = File.OpenRead(FileName)
                           Dim Saved = CType(New BinaryFormatter().Deserialize(Stream), LengthWiseProject)
                           Assert.Equal("Bookcase 2", Saved.ProjectName)
                           Assert.Equal(2, Saved.Lengths.Count)
                           Assert.NotNull(Saved.Solution)
                       End Using
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Loads the saved bookcase into a fresh form, checks the fields, grids and stored result, and
    ''' then tries a file that is not a project.
    ''' </summary>
    <Fact>
    Public Sub J11_OpenShowsTheSavedProjectAndItsResult()
        OnUiThread(Sub()
                       Dim Source As MainForm = StartMainForm()
                       Dim FileName As String = OpenBookcase(Source).myFileName
                       Source.Dispose()
                       Dim Form As MainForm = StartMainForm()
                       ' Joins the sorted column headers of both grids. Comparing this before and
                       ' after LoadFile shows that loading neither adds nor renames columns.
                       Dim Headers = Function() String.Join("|", {Form.StockGridView, Form.PartsGridView}.SelectMany(Function(g) g.Columns.Cast(Of DataGridViewColumn)).Select(Function(c) c.HeaderText).OrderBy(Function(h) h))
                       Dim NewProjectHeaders As String = Headers()
                       Form.LoadFile(FileName)
                       Assert.Equal(NewProjectHeaders, Headers())
                       Assert.Equal("Bookcase", Form.ProjectNameTextBox.Text)
                       ' A new form starts at Detailed (J01), so "Quick" here comes from the
                       ' loaded project.
                       Assert.Equal("Quick", Form.OptimizationCombo.Text)
                       Assert.Equal(96.0, Form.StockGridView.Rows(0).Cells("Length").Value)
                       Assert.Equal("Shelf", Form.PartsGridView.Rows(0).Cells("Group").Value)
                       Dim Root As TreeNode = Form.TreeView1.Nodes(0)
                       Assert.StartsWith("#1 Board - 96 in", Root.Nodes(0).Text)
                       Assert.Equal("Unassigned Parts", Root.Nodes(Root.Nodes.Count - 1).Text)
                       ' A project that has just been loaded counts as unchanged.
                       Assert.False(ProjectOf(Form).IsDirty)

                       ' Plain text cannot be read back as a project. The load shows one "File
                       ' Open Error" box, and the form keeps the bookcase it already had.
                       Dim BadFile As String = Path.GetTempFileName()
                       File.WriteAllText(BadFile, "not a project")
                       Assert.Equal({"File Open Error"}, WithDialogs(Sub() Form.LoadFile(BadFile), Reply(DialogResult.OK)))
                       Assert.Equal("Bookcase", Form.ProjectNameTextBox.Text)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Closing a changed form asks whether to save. Cancel keeps the form open, while No closes and
    ''' disposes it and stores the chosen units in the user settings.
    ''' </summary>
    <Fact>
    Public Sub J12_CloseAsksToSaveAndRemembersTheUnits()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Form.UnitsCombo.Text = "cm"
                       Assert.Equal({"Save Project?"}, WithDialogs(Sub() Form.Close(), Reply(DialogResult.Cancel)))
                       Assert.True(Form.Visible)
                       WithDialogs(Sub() Form.Close(), Reply(DialogResult.No))
                       Assert.True(Form.IsDisposed)
                       Assert.Equal("cm", Global.LengthWise.My.MySettings.Default.LengthUnits)
                       ' The setting outlasts this test, and J02 reads it, so it is put back to
                       ' inches.
                       Global.LengthWise.My.MySettings.Default.LengthUnits = "in"
                   End Sub)
    End Sub

    ''' <summary>
    ''' F1 reaches the form's help handler, which shows exactly one message box; its caption is not
    ''' checked.
    ''' </summary>
    <Fact>
    Public Sub J15_F1AsksForTheHelpFile()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim Captions = WithDialogs(Sub() Raise(Form, "OnHelpRequested", New HelpEventArgs(Point.Empty)), Reply(DialogResult.OK))
                       Assert.Single(Captions)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' About shows the splash screen as a dialog, and a click on its title hides it.
    ''' </summary>
    <Fact>
    Public Sub J16_AboutShowsTheSplashAsADialogThatAClickCloses()
        OnUiThread(Sub()
                       Dim Form As MainForm = StartMainForm()
                       Dim Shown As SplashScreen = Nothing
                       WithDialogs(Sub() Form.AboutToolStripMenuItem.PerformClick(),
                                   Sub(Dialog)
                                       Shown = CType(Dialog, SplashScreen)
                                       Raise(Shown.ApplicationTitle, "OnClick", EventArgs.Empty)
                                   End Sub)
                       Assert.Equal({"LengthWise", "Version 1.00", "Copyright © 2014"}, {Shown.ApplicationTitle.Text, Shown.Version.Text, Shown.Copyright.Text})
                       Assert.False(Shown.Visible)
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Moves the stored first-run day count 40 days into the past, past the 30-day trial. Startup
    ''' then shows one message, the status bar reads "Trial Expired", and the result tree hides the
    ''' node text under that label.
    ''' </summary>
    <Fact>
    Public Sub J23_AfterTheTrialPartsReadTrialExpired()
        OnUiThread(Sub()
                       Dim FirstRun As Integer = Global.LengthWise.My.MySettings.Default.Info
                       Global.LengthWise.My.MySettings.Default.DoUpgrade = False
                       ' Info counts whole days from a fixed origin date. Both dates fall at
                       ' midnight, so TotalDays is a whole number here.
                       Global.LengthWise.My.MySettings.Default.Info = (Date.Today.AddDays(-40) - #1/1/2000#).TotalDays
                       Try
                           Dim Form As MainForm = Nothing
                           Dim Captions = WithDialogs(Sub() Form = StartMainForm(), Reply(DialogResult.OK))
                           Assert.Single(Captions)
                           Assert.Equal("Trial Expired", Form.ToolStripStatusLabel1.Text)
                           OpenProject(Form, {{100, -1, "Board"}}, {{50, 2, "", "L"}})
                           CalculateOnForm(Form)
                           ' The first node under the first pattern shows "Trial Expired" in place
                           ' of its usual text.
                           Assert.Equal("Trial Expired", Form.TreeView1.Nodes(0).Nodes(0).Nodes(0).Text)
                           Form.Dispose()
                       Finally
                           ' Restored in Finally so a failed assertion cannot leave later tests
                           ' with an expired trial.
                           Global.LengthWise.My.MySettings.Default.Info = FirstRun
                       End Try
                   End Sub)
    End Sub
End Class
