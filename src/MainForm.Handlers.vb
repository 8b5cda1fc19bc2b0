' Runs the main window of a cut-length optimiser. On load it upgrades settings, shows a splash
' while a new project is built, fits the tab control to the form, shows the trial or activation
' state and opens a file named on the command line. Activation is tied to the C: volume serial,
' which GetVolumeSerial, GenerateHash and hsa turn into a machine code whose double hash must
' match the stored ActivationID. Otherwise the trial is timed from the day count kept in
' My.Settings.Info. CalculateResults checks the project before MyProject.Calculate, and the
' project's CalculationStarted, Progress and Done events lock the UI, show live figures and then
' fill the results tree.
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any error from the settings upgrade is swallowed, so a failed upgrade never stops the
        ' form from loading.
        Try
            'If the user upgrades, setting are upgraded and the DoUpgrade setting will
            'say true.  If so, upgrade the user settings from the previous version 
            'and then mark the new version DoUpgrade setting as false so it remains current
            If My.Settings.DoUpgrade Then
                My.Settings.Upgrade()
                My.Settings.DoUpgrade = False
                ' Clearing Info makes the check after the splash stamp it again with today's day
                ' count.
                My.Settings.Info = 0
            End If
        Catch Ex As Exception
        End Try

        ' The splash is refreshed before NewProject so it paints while the project is built, and
        ' the sleep keeps it on screen at least 1.5 seconds longer before it closes.
        AboutScreen.ShowSplash()
        AboutScreen.Refresh()
        ClearResults()

        NewProject()
        System.Threading.Thread.Sleep(1500)
        AboutScreen.Close()

        ' Zero means no day has been stamped yet. The value stored is whole days since a fixed
        ' base date, and both the status text below and IsTimeLocked add it back to that same base
        ' date.
        If My.Settings.Info = 0 Then
            My.Settings.Info = (Date.Today - #1/1/2000#).TotalDays
        End If

        'Make sure the tab control is not wider/taller than the screen
        With TabControl1
            ' The tab control keeps a margin of 40 pixels in width and 115 in height, scaled by
            ' CurrentDPIScale. For example, at a scale of 1.5 on a form 1000 wide, the control is
            ' cut to at most 940.
            If .Width + 40 * CurrentDPIScale > Me.Width Then
                .Width = Me.Width - 40 * CurrentDPIScale
            End If
            If .Height + 115 * CurrentDPIScale > Me.Height Then
                .Height = Me.Height - 115 * CurrentDPIScale
            End If
        End With

        ProjectInfoPage.AutoScroll = True
        StockPage.AutoScroll = True
        PartsPage.AutoScroll = True
        ResultsPage.AutoScroll = True

        ' Toolbar images are scaled to a square of 16 times the DPI scale, for example 24 by 24 at
        ' a scale of 1.5.
        ToolStrip1.ImageScalingSize = New Size(16 * CurrentDPIScale, 16 * CurrentDPIScale)


        ' TDays is the stamped day minus today, so it is zero or negative once the trial has
        ' begun, and the label adds 30 to it. For example, stamped 10 days ago gives -10, which is
        ' under 30, so the text reads 20 days remaining.
        If IsTimeLocked() Then
            Dim Date_Release As Date
            Date_Release = #1/1/2000#
            Dim zDate As Date = Date_Release.AddDays(My.Settings.Info)

            Dim TDays As TimeSpan = zDate.Subtract( _
            Microsoft.VisualBasic.DateAndTime.Today)

            If TDays.TotalDays < 30 Then
                ToolStripStatusLabel1.Text = "Trial Version:" & zDate.Subtract( _
             Microsoft.VisualBasic.DateAndTime.Today).TotalDays + 30 & " days remaining"
            Else
                ToolStripStatusLabel1.Text = "Trial Expired"
            End If
        Else
            ToolStripStatusLabel1.Text = "Activated"
        End If

        Dim args As String()
        Try
            ' Only the first argument after the program path is used, and only when it names an
            ' existing file. Any other arguments are ignored.
            If System.Environment.GetCommandLineArgs().Length > 1 Then
                args = System.Environment.GetCommandLineArgs()
                Dim File As String = args(1)

                If (File <> String.Empty) Then
                    If System.IO.File.Exists(File) Then
                        LoadFile(File)
                    End If
                End If
            End If
        Catch Ex As Exception
            'Any error loading a command line file can just be ignored
        End Try

        ' IsTraial is true when the program is activated, inside the trial, or running under a
        ' debugger, so this message appears only when none of those hold.
        If (Not IsTraial()) Then
            MsgBox("Your trial has expired. See the help topic on Activation for information about how to purchase an activation code.")
        End If

        ' Mono raises Activated only under a window manager, so the trial state is shown here too.
        MainForm_Activated(Me, EventArgs.Empty)

    End Sub


    ''' <summary>
    ''' Builds the machine-specific code from the volume serial. It takes characters 1 to 4, 5 to 8
    ''' and 9 to 11 of hsa's output (index 0 is skipped), so that output must be at least 12
    ''' characters long or Substring throws.
    ''' </summary>
    Friend Shared Function GetActivationCode() As String

        Dim StrAtNow As String = hsa(GenerateHash(GetVolumeSerial()))

        ' The prefixed text is always 15 characters, "LW-" plus 4, dash, 4, dash, 3, and the check
        ' letter makes 16.
        Dim sTemp As String = "LW-" & StrAtNow.Substring(1, 4) & "-" & _
StrAtNow.Substring(5, 4) & "-" & StrAtNow.Substring(9, 3)

        ' The check letter is computed over the whole prefixed text, dashes included, so a code is
        ' complete only with that final letter.
        Return sTemp & CheckValue(sTemp)

    End Function


    ''Returns the Base64 text of the SHA384 hash of the source
    Friend Shared Function GenerateHash(ByVal source As String) As String

        ' SHA384 always yields 48 bytes, so the Base64 text is always 64 characters with no
        ' padding. The same input always gives the same text, which is what lets the activation
        ' code be recomputed on every check.
        Dim hasher As HashAlgorithm = Nothing

        hasher = New SHA384Managed
        Dim src As Byte() = UTF8Encoding.UTF8.GetBytes(source)
        Dim hash As Byte() = hasher.ComputeHash(src)
        Return Convert.ToBase64String(hash)

    End Function


    ''Return true if time lock has not expired
    Public Shared Function IsTimeLocked() As Boolean
        ' An activated copy is never time-locked. Otherwise the result is true while at most 30
        ' days have passed since the stamped day.
        If (IsActivated()) Then
            Return False
        End If

        Dim Date_Release As Date
        Date_Release = #1/1/2000#
        Dim zDate As Date = Date_Release.AddDays(My.Settings.Info)

        ' Date.Now includes the time of day and zDate is midnight, so at noon on the 30th day
        ' TotalDays is 30.5. That fails the test below and the function falls through to Boolean's
        ' default, False.
        Dim TDate As System.TimeSpan = (Date.Now.Subtract( _
        zDate))


        If TDate.TotalDays <= 30 Then
            Return True
        End If

    End Function


    ''' <summary>
    ''' Sums the character codes, counting characters at even 1-based positions twice, and maps the
    ''' total mod 26 onto A to Z. For example, "AB" gives 65 + 66 × 2 = 197, and 197 mod 26 = 15, so
    ''' Chr(80) returns "P". An empty string gives "A".
    ''' </summary>
    Public Shared Function CheckValue(ByVal zText As String) As String
        Dim i As Integer
        Dim ensure As Long
        For i = 1 To Len(zText)
            'Add the value of each character
            ensure = ensure + Asc(Mid(zText, i, 1))
            If i Mod 2 = 0 Then
                'Add once more the value of any letters in even spaces
                ensure = ensure + Asc(Mid(zText, i, 1))
            End If
        Next
        Return Chr(ensure Mod 26 + 65)
    End Function


    Public Shared Function IsActivated() As Boolean
        ' Recomputes the activation code, hashes it twice, passes it through hsa and compares 12
        ' characters from index 1 with the stored ID after its dashes are removed. An ID therefore
        ' matches whether it was entered with or without dashes. Everything is recomputed on each
        ' call, including the WMI query.
        Return (hsa(GenerateHash(GenerateHash(GetActivationCode()))).Substring(1, 12) = My.Settings.ActivationID.Replace( _
        "-", ""))
    End Function


    ''Check to see if the app is activated or in a trial period
    Public Shared Function IsTraial() As Boolean
        ' With a debugger attached, every check counts as permitted, so development runs are never
        ' locked.
        If (System.Diagnostics.Debugger.IsAttached) Then
            Return True
        End If
        ' Or evaluates both sides, so IsTimeLocked runs even when activated, and it calls
        ' IsActivated again itself.
        Dim Msk As Boolean = IsActivated() Or IsTimeLocked()
        Return Msk
    End Function


    Friend Shared Function GetVolumeSerial() As String
        Static Volume As String = String.Empty
        Try
            If Volume <> String.Empty Then Return Volume

            ' Binds to the C: drive by WMI key path. The properties are read in the loop below.
            Dim ManObject As ManagementObject = New ManagementObject("Win32_LogicalDisk.DeviceID=""C:""")
            Dim PropValue As PropertyData
            Dim VolumeSerial As String
            ' If the drive reports no VolumeSerialNumber property, the result is the text "0".
            VolumeSerial = CStr(0)
            For Each PropValue In ManObject.Properties
                If PropValue.Name = "VolumeSerialNumber" Then
                    VolumeSerial = CStr(PropValue.Value)
                    Exit For

                End If
            Next PropValue

            Return VolumeSerial

        Catch
            ' Any failure, such as WMI being unavailable or there being no C: drive, falls back to
            ' a fixed hash, so an activation code can still be built.
            Return GenerateHash("volume")

        End Try
    End Function

#Region "Form Control Event Handlers"
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutScreen.ShowDialog()
    End Sub

    Private Sub Calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calculate.Click, CalculateButton.Click
        CalculateResults()
    End Sub


    ''' <summary>
    ''' Empties the results tree, hides the per-pattern grid, blanks the summary labels and drops
    ''' the current solution.
    ''' </summary>
    Private Sub ClearResults()
        TreeView1.Nodes.Clear()
        StockPartsGridView.Visible = False
        lblPartLength.Text = ""
        lblNumParts.Text = ""
        lblStockLength.Text = ""
        lblStockCount.Text = ""
        lblStockName.Text = ""
        lblWaste.Text = ""
        NumPatternsLabel.Text = ""
        MyProject.Solution = Nothing

        MyProject.Invalidate()
    End Sub

    Public Sub CalculateResults()
        ' The results tab is selected and refreshed first so it is already showing while the
        ' checks run. Each failed check shows a message, switches to the page holding the bad
        ' value and returns without calculating.
        TabControl1.SelectedTab = ResultsPage
        TreeView1.Nodes.Clear()
        TabControl1.Refresh()
        WasteBar.Visible = True
        btnCancel.Visible = True

        ClearResults()

        ' Exactly 1000 part items still passes. Only counts above that are refused.
        If MyProject.PartItemsCount > 1000 Then
            MsgBox("LengthWise is optimized for smaller jobs with less than 1000 parts.  It is not recommened for use on projects with more than 1000 project lengths.", , "To Many Lengths")
            Return
        End If

        If MyProject.Settings.MinOffCutLength < 0 Then
            MsgBox("You must enter zero or a positive number for the Min Off Cut setting.", MsgBoxStyle.Exclamation, "Min Off Cut Error")
            TabControl1.SelectedTab = ProjectInfoPage
            Return
        End If

        If MyProject.Settings.CutWidth < 0 Then
            MsgBox("You must enter zero or a positive number for the Cut Width.", MsgBoxStyle.Exclamation, "Cut Width Error")
            TabControl1.SelectedTab = ProjectInfoPage
            Return
        End If

        'Check to see if we have duplicate stock part numbers
        Dim h As New Hashtable
        ' The scan stops at the first part number already seen. Hashtable compares keys with their
        ' own Equals, so strings that differ only in case count as distinct.
        Dim IsOK As Boolean = True
        For Each Part As StockListItem In MyProject.Stock
            If h.ContainsKey(Part.PartNumber) Then
                IsOK = False
                Exit For
            Else
                h.Add(Part.PartNumber, Part)
            End If
        Next

        If (Not IsOK) Then
            MsgBox("Stock part numbers must be unique. Please review your stock part numbers and make sure you do not have any duplicates.", MsgBoxStyle.Exclamation, "Duplicate Stock Part Number")
            TabControl1.SelectedTab = StockPage
            Return
        End If

        ' Results come back through the CalculationStarted, Progress and Done handlers below.
        MyProject.Calculate()

    End Sub

    Private Sub StockGridView_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles StockGridView.CellFormatting
        Try
            ' A stored quantity of -1, or a non-numeric value, is shown as "Unlimited". The stored
            ' value itself is not changed.
            If StockGridView.Columns(e.ColumnIndex).Name = "Quantity" Then
                If e.Value = -1 Or Not IsNumeric(e.Value) Then
                    e.Value = "Unlimited"
                    e.FormattingApplied = True
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub StockGridView_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles StockGridView.CellParsing
        Try
            ' This is the reverse of the formatting above. Blank or non-numeric text is stored as
            ' -1, meaning unlimited.
            If StockGridView.Columns(e.ColumnIndex).Name = "Quantity" Then
                If e.Value = "" Or Not IsNumeric(e.Value) Then
                    e.Value = -1
                    e.ParsingApplied = True

                Else
                    'Make sure the value is a whole integer
                    Try
                        ' Int rounds toward negative infinity, so "2.7" becomes 2 and "-0.5"
                        ' becomes -1.
                        e.Value = Int(e.Value)
                    Catch ex As Exception
                        e.Value = -1
                    End Try
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub MyProject_CalculationStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyProject.CalculationStarted
        ' Every editing control is locked so the project cannot change mid-calculation.
        ' ShowResults, reached through Done, unlocks them again in its Finally block.
        ProgressPanel.Visible = True
        StockGridView.Enabled = False
        PartsGridView.Enabled = False
        MenuStrip1.Enabled = False
        ToolStrip1.Enabled = False
        ProjectInfoPanel.Enabled = False
        ProgressBar.Value = 0
        CalculateButton.Visible = False
    End Sub


    'This event handler gets called when a calculation is done so the UI must be enabled again
    Private Sub MyProject_Done(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyProject.Done
        ' Even without a solution, ShowResults still runs, because it is what re-enables the
        ' controls and hides the progress panel.
        If MyProject.Solution Is Nothing Then
            MsgBox("LengthWise was unable to find a solution for the data you entered.  Check your stock and part lengths to make sure they are valid lengths and try again", MsgBoxStyle.Exclamation, "Unable to find solution")
        End If

        ShowResults()
        If MyProject.UnassignableLengths.Count > 0 Then
            MsgBox("Some of the lengths in your project did not get assigned to a stock.  This can happen if you have parts longer than your largest stock, or do not have enough available stock.", MsgBoxStyle.Exclamation, "Unassigned Lengths")
        End If

    End Sub

    ''' <summary>
    ''' Builds a tree with a root showing total waste, one child per cut pattern in sorted order,
    ''' and the pattern's parts beneath it. Each pattern node is tagged with its CutPattern so
    ''' TreeView1_AfterSelect can find it. The Finally block re-enables the UI even if building
    ''' fails, and any error is swallowed.
    ''' </summary>
    Private Sub ShowResults()


        ProgressPanel.Visible = False
        Try
            If Not MyProject.Solution Is Nothing Then
                TreeView1.SuspendLayout()
                Dim Root As TreeNode = TreeView1.Nodes.Add("Total Waste=" & MyProject.Solution.WastePercent.ToString("##0.0", System.Globalization.CultureInfo.CurrentUICulture) & "%")
                Root.NodeFont = New Font(Me.Font, FontStyle.Bold)
                Root.ImageKey = "FOLDER"
                Root.SelectedImageKey = "FOLDER"

                ' The list is sorted in place, so the "#n" numbers follow the sorted order.
                MyProject.Solution.CutPatterns.Sort()
                Dim PatternNumber As Integer = 1
                For Each Pattern As CutPattern In MyProject.Solution.CutPatterns
                    ' For example, pattern 2 on stock S1 of 96 in with 3.5 of waste, repeated four
                    ' times, reads "#2 S1 - 96 in ( Waste =3.5 ) (x4)".
                    Dim patternName As String = "#" & PatternNumber & " " & Pattern.Stock.PartNumber & " - " & Pattern.Stock.Length & " " & MyProject.LengthUnits & " ( Waste =" & Pattern.WasteLength.ToString("0.####") & " )"
                    PatternNumber += 1
                    If Pattern.Quantity > 1 Then
                        patternName &= " (x" & Pattern.Quantity & ")"
                    End If
                    Dim PatternNode As TreeNode = Root.Nodes.Add(patternName)
                    PatternNode.Tag = Pattern
                    PatternNode.ImageKey = "FOLDER"
                    PatternNode.SelectedImageKey = "FOLDER"

                    For Each Part As PartLength In Pattern.Parts
                        Dim Name As String
                        ' When the program is not permitted, every part node reads "Trial
                        ' Expired". This hides the lengths but keeps the pattern structure.
                        ' IsTraial is evaluated again for each part.
                        If IsTraial() Then
                            Name = Part.Length & " " & MyProject.LengthUnits
                            If Part.PartNumber <> String.Empty Then
                                Name &= " - " & Part.PartNumber
                            End If
                            If Part.Group <> String.Empty Then
                                Name &= " (" & Part.Group & ")"
                            End If
                        Else
                            Name = "Trial Expired"
                        End If
                        Dim PartNode As TreeNode = PatternNode.Nodes.Add(Name)
                        PartNode.ImageKey = "PART"
                        PartNode.SelectedImageKey = "PART"
                    Next Part

                Next Pattern
                ' Unassigned parts get their own node showing only their lengths. The node has no
                ' tag, so selecting it shows no part grid.
                If (MyProject.Solution.UnAssignedParts.Count > 0) Then
                    Dim PatternNode As TreeNode = Root.Nodes.Add("Unassigned Parts")
                    PatternNode.ImageKey = "ERROR"
                    PatternNode.SelectedImageKey = "ERROR"
                    For Each Part As PartLength In MyProject.Solution.UnAssignedParts
                        Dim PartNode As TreeNode = PatternNode.Nodes.Add(Part.Length)
                        PartNode.ImageKey = "PART"
                        PartNode.SelectedImageKey = "PART"
                    Next
                End If

                Root.Expand()
                Root.EnsureVisible()
                TreeView1.ResumeLayout()

                lblStockCount.Text = MyProject.Solution.StockCount
                lblStockLength.Text = MyProject.Solution.StockLength & " " & MyProject.LengthUnits
                ' "#0.0#" shows one or two decimals, for example 7 as "7.0" and 7.25 as "7.25".
                lblWaste.Text = MyProject.Solution.WasteLength.ToString("0.####") & " " & MyProject.LengthUnits & "  (" & MyProject.Solution.WastePercent.ToString("#0.0#") & " %)"
                lblNumParts.Text = MyProject.Solution.TotalPartCount
                lblPartLength.Text = MyProject.Solution.TotalPartLength & " " & MyProject.LengthUnits
                NumPatternsLabel.Text = MyProject.Solution.CutPatterns.Count
                NumCutsLabel.Text = MyProject.Solution.TotalCuts

            End If
        Catch ex As Exception
        Finally
            StockGridView.Enabled = True
            PartsGridView.Enabled = True
            MenuStrip1.Enabled = True
            ToolStrip1.Enabled = True
            ProjectInfoPanel.Enabled = True
            CalculateButton.Visible = True
        End Try
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Errors raised while cancelling are ignored.
            MyProject.CancelCurrentCalculation()
        Catch ex As Exception

        End Try
    End Sub

    'This handler gets called every time the process reports some type of progress
    Private Sub MyProject_Progress(ByVal sender As Object, ByVal e As LengthWiseProgressEventArgs) Handles MyProject.Progress
        Try
            'Allow the process that reports the progress to alter the UI, in this case the progressbar
            If e.WastePercent > 0 And e.WastePercent < 100 Then
                WasteBar.Value = e.WastePercent
            Else
                WasteBar.Value = 0
            End If

            lblWasteLabel.Text = "Score: " & e.Fitness.ToString

            ' The progress value is capped at 100 so an overshoot does not exceed the bar's range.
            ProgressBar.Value = Math.Min(e.ProgressPercent, 100)

            lblStockCount.Text = e.StockCount
            lblStockLength.Text = e.TotalStockLength & " " & MyProject.LengthUnits
            lblWaste.Text = e.WastePercent.ToString("#0.0#") & " %"
            lblNumParts.Text = MyProject.PartsCount
            lblPartLength.Text = MyProject.TotalPartsLength & " " & MyProject.LengthUnits
            ' Result is Nothing until a candidate solution exists, so the pattern and cut counts
            ' stay blank until then.
            If Not e.Result Is Nothing Then
                NumPatternsLabel.Text = e.Result.CutPatterns.Count
                NumCutsLabel.Text = e.Result.TotalCuts
            Else
                NumPatternsLabel.Text = String.Empty
                NumCutsLabel.Text = String.Empty
            End If
            ProgressBar.Refresh()
            WasteBar.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ExpandAllLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ExpandAllLink.LinkClicked
        Try
            TreeView1.ExpandAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CollapseAllLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CollapseAllLink.LinkClicked
        Try
            If TreeView1.Nodes.Count > 0 Then
                ' Only the pattern nodes under the first root are collapsed, so the root stays
                ' open. Collapse(False) leaves the children's own expanded state alone.
                For Each n As TreeNode In TreeView1.Nodes(0).Nodes
                    n.Collapse(False)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, SaveToolStripButton.Click
        ' A project that already has a file name is saved straight back to it. Otherwise the user
        ' is asked where to save, and the dialog's result is ignored here.
        If MyProject.myFileName <> String.Empty Then
            MyProject.Save(MyProject.myFileName)
        Else
            SaveAs()
        End If
    End Sub

    ''' <summary>
    ''' Returns OK only after a successful save. A cancelled dialog or a failed save falls through
    ''' and returns DialogResult's default value, None.
    ''' </summary>
    Private Function SaveAs() As DialogResult

        Dim saveDlg As New SaveFileDialog
        saveDlg.Filter = "LengthWise (*.lwp)|*.lwp"
        saveDlg.DefaultExt = "*.lwp"
        saveDlg.OverwritePrompt = True
        saveDlg.RestoreDirectory = True
        saveDlg.ValidateNames = True
        ' The file name "LengthWiseProject.lwp" is suggested only for a project that has never
        ' been saved.
        If MyProject.myFileName = String.Empty Then
            saveDlg.FileName = "LengthWiseProject.lwp"
        End If

        saveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If saveDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                MyProject.Save(saveDlg.FileName)
                Return Windows.Forms.DialogResult.OK
            Catch ex As Exception
                MsgBox("An error has occured while saving the file, please make sure you have specified a valid file location", MsgBoxStyle.Exclamation, "File Save Error")
            End Try
        End If


    End Function


    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click
        OpenFile()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' Copy the selected cells of the active grid
            If Me.ActiveControl Is StockGridView Then
                CopyGridSelectedCells(StockGridView)
            ElseIf Me.ActiveControl Is PartsGridView Then
                CopyGridSelectedCells(PartsGridView)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        Dim Preview As New ReportPreview
        Preview.ShowReport(New CutListReport(MyProject))
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click, PrintToolStripButton.Click
        Try
            Dim Report As New CutListReport(MyProject)
            Report.Document.Print()
        Catch ex As Exception
            MsgBox("An error has occured while printing, please make sure a printer is installed and available", MsgBoxStyle.Exclamation, "Print Error")
        End Try
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        SaveAs()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            ' Delete the selected rows of the active grid
            If Me.ActiveControl Is StockGridView Then
                DeleteGridSelectedRows(StockGridView)
            ElseIf Me.ActiveControl Is PartsGridView Then
                DeleteGridSelectedRows(PartsGridView)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DeleteGridSelectedRows(ByVal Grid As DataGridView)
        ' The rows' items are removed from the project list the grid is bound to.
        Dim BoundList As IList = CType(Grid.DataSource, IList)
        ' The selection is copied to a list first, because removing bound items changes
        ' SelectedRows during the loop. The new-row placeholder has no bound item, so it is
        ' skipped.
        For Each Row As DataGridViewRow In Grid.SelectedRows.Cast(Of DataGridViewRow).ToList()
            If Not Row.IsNewRow Then BoundList.Remove(Row.DataBoundItem)
        Next
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        ' Select all cells of the active grid
        If Me.ActiveControl Is StockGridView Then
            StockGridView.SelectAll()
        ElseIf Me.ActiveControl Is PartsGridView Then
            PartsGridView.SelectAll()
        End If
    End Sub

    Private Sub ActivateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateToolStripMenuItem.Click
        Dim ActivationDialog As New Activation
        ActivationDialog.ShowDialog()
        ' After the dialog closes, MainForm_Activated is called directly, just as Load does.
        MainForm_Activated(Me, EventArgs.Empty)
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        OpenWebsite()
    End Sub

    ''' <summary>
    ''' Opens the product website in the browser. Mono cannot start an address by itself, so where
    ''' that fails the desktop's xdg-open is asked to; a failure of both is ignored.
    ''' </summary>
    Friend Shared Sub OpenWebsite()
        Dim Address As String = "http://" & My.Resources.Website
        Try
            System.Diagnostics.Process.Start(Address)
        Catch ex As Exception
            Try
                ' This second attempt runs only when the first Process.Start throws. If it fails
                ' as well, the error is ignored.
                System.Diagnostics.Process.Start("xdg-open", Address)
            Catch
            End Try
        End Try
    End Sub

    Private Sub SendDiagnosticsReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendDiagnosticsReportToolStripMenuItem.Click
        Dim Report As New ErrorDialog
        Report.ShowDialog()
    End Sub

    Private Sub ShowAllSolutionsLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ShowAllSolutionsLink.LinkClicked
        Dim AllResults As New ShowAllResultsForm
        ' The window shows MyProject.AllSolutions as it stands now and is opened without blocking
        ' the main form.
        AllResults.Results = MyProject.AllSolutions
        AllResults.Show()
    End Sub

    Private Sub CopyGridSelectedCells(ByVal Grid As DataGridView)
        Try
            ' The count check makes sure a selection exists before GetClipboardContent is called,
            ' so copying with nothing selected does nothing.
            If Grid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                Clipboard.SetDataObject(Grid.GetClipboardContent())
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region


    Private Sub ShowOptionsDialog() Handles OptionsButton.Click, OptionsToolStripMenuItem.Click
        Dim cd As New CutSettingsDialog
        ' The dialog receives MyProject.Settings, and nothing further happens here when it returns
        ' OK.
        If cd.ShowDialog(MyProject.Settings) = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim sp As CutPattern = Nothing
        ' Pattern nodes carry their CutPattern as a tag. Part nodes have no tag, so they use their
        ' parent's. The root, the unassigned node and unassigned parts resolve to nothing, which
        ' hides the grid.
        If e.Node.Tag Is Nothing Then
            If Not e.Node.Parent Is Nothing AndAlso TypeOf e.Node.Parent.Tag Is CutPattern Then
                sp = e.Node.Parent.Tag
            End If
        Else
            If TypeOf e.Node.Tag Is CutPattern Then
                sp = e.Node.Tag
            End If
        End If

        Try
            ' And evaluates IsTraial even when no pattern was found. Without permission, the part
            ' grid and stock label stay hidden.
            If sp IsNot Nothing And IsTraial() Then
                StockPartsGridView.Visible = True
                ' The grid is bound first because the columns renamed below are looked up by name.
                StockPartsGridView.DataSource = sp.Parts
                StockPartsGridView.Columns("Length").HeaderText = "Length (" & MyProject.LengthUnits & ")"
                StockPartsGridView.Columns("PartNumber").HeaderText = "ID"
                sp.Parts.Sort()
                Dim name As String = sp.Stock.PartNumber & " - " & sp.Stock.Length & " " & MyProject.LengthUnits
                name &= " (Waste=" & sp.WasteLength.ToString("0.####") & " " & MyProject.LengthUnits & ")"
                If sp.Quantity > 1 Then
                    name &= " - Repeat " & sp.Quantity.ToString & " times"
                End If
                lblStockName.Text = name
                lblStockName.Visible = True
                StockPartsGridView.ReadOnly = True

            Else
                StockPartsGridView.Visible = False
                lblStockName.Visible = False
            End If
        Catch
            StockPartsGridView.Visible = False
            lblStockName.Visible = False
        End Try

    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click, NewToolStripButton.Click
        ' A new project is started only when CheckProjectSaved returns True.
        If CheckProjectSaved() Then
            NewProject()

        End If
    End Sub

    Private Sub NewProject()

        ' Replaces the project, then binds the controls and sets up the columns, in that order.
        ' SetupGridColumns finds its columns by name, so it runs after BindControlsToProject.
        MyProject = New LengthWiseProject()
        ClearResults()

        ProgressPanel.Visible = False
        TabControl1.SelectedTab = ProjectInfoPage
        Try
            ProjectNameTextBox.Focus()
        Catch ex As Exception

        End Try
        MyProject.LengthUnits = My.Settings.LengthUnits
        BindControlsToProject()
        SetupGridColumns()

        ' The dirty flag is cleared last, so the setup steps above, such as setting LengthUnits,
        ' do not leave the new project marked as unsaved.
        MyProject.ClearDirtyFlag()

    End Sub

    ''' <summary>
    ''' The column setup that must follow each binding of the grids, for a new project and an opened one.
    ''' </summary>
    Private Sub SetupGridColumns()
        ' The parts grid shows Length, Quantity, Group and then PartNumber. The stock grid shows
        ' PartNumber, Length, Quantity and then Preferred.
        PartsGridView.Columns("Length").DisplayIndex = 0
        PartsGridView.Columns("Length").SortMode = DataGridViewColumnSortMode.Automatic
        PartsGridView.Columns("Quantity").DisplayIndex = 1
        PartsGridView.Columns("Group").DisplayIndex = 2
        PartsGridView.Columns("Group").HeaderText = "Group (Optional)"
        PartsGridView.Columns("PartNumber").DisplayIndex = 3
        PartsGridView.Columns("PartNumber").HeaderText = "ID (Optional)"

        With StockGridView
            .Columns("PartNumber").DisplayIndex = 0
            .Columns("PartNumber").HeaderText = "Part Number"
            .Columns("Length").DisplayIndex = 1
            .Columns("Quantity").DisplayIndex = 2
            .Columns("Preferred").DisplayIndex = 3
        End With

        ' Fill mode is set after the columns are arranged, so the columns stretch across the whole
        ' grid width.
        PartsGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        StockGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    End Sub

End Class
