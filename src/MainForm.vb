' Main window code that loads and saves LengthWise projects and binds their fields and grids to
' the form. All work centres on MyProject: LoadFile reads a project from disk, swaps it in,
' rebinds every control through BindControlsToProject, then sets up the grids, shows the saved
' results and clears the dirty flag, in that order. SaveProject writes back to the remembered file
' name, or asks for one when there is none.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms
Imports DataDynamics.ActiveReports.Document
Imports System.Drawing
Imports System.Runtime.InteropServices

Partial Friend Class MainForm

#Region "Declarations"
    Private Const Digits As String = "123456789BCDGHIJKLMNPQRSTVWXYZ"

    ''' <summary>
    ''' Because this is WithEvents, assigning a new project in LoadFile moves the form's event
    ''' handlers from the old instance to the new one.
    ''' </summary>
    Private WithEvents MyProject As LengthWiseProject = New LengthWiseProject()

    Private _CurrentDPI As Single

    ' APIs, constants and DLL's needed for pixel to point translation
    Private Const LOGPIXELSX As Integer = 88

    ''' <summary>
    ''' A device context from GetDC must be handed back with ReleaseDC once read.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetDC", SetLastError:=True)> Private Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
    End Function 'GetDC

    <DllImport("user32.dll", EntryPoint:="ReleaseDC", SetLastError:=True)> Private Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hdc As IntPtr) As Int32
    End Function 'ReleaseDC

    ''' <summary>
    ''' Called with LOGPIXELSX, this returns the device's horizontal pixels per logical inch.
    ''' </summary>
    <DllImport("gdi32.dll", EntryPoint:="GetDeviceCaps")> Private Shared Function GetDeviceCaps(ByVal hDC As IntPtr, ByVal nIndex As Int32) As Int32
    End Function

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    Private m_AboutScreen As SplashScreen

    ''' <summary>
    ''' The splash form; a new one is made once the last one was closed.
    ''' </summary>
    Private ReadOnly Property AboutScreen() As SplashScreen
        Get
            ' A closed form is disposed and cannot be shown again, so a disposed one is replaced
            ' just like a missing one.
            If m_AboutScreen Is Nothing OrElse m_AboutScreen.IsDisposed Then
                m_AboutScreen = New SplashScreen
            End If
            Return m_AboutScreen
        End Get
    End Property

    ''' <summary>
    ''' Binds the project fields and grids to MyProject, replacing any earlier bindings.
    ''' </summary>
    Private Sub BindControlsToProject()
        ' DataBindings.Add throws if a control property is already bound, so old bindings must go
        ' before rebinding.
        ClearDataBindings()
        ProjectNameTextBox.DataBindings.Add("Text", MyProject, "ProjectName", True, DataSourceUpdateMode.OnPropertyChanged)
        MaterialTextBox.DataBindings.Add("Text", MyProject, "MaterialName", True, DataSourceUpdateMode.OnPropertyChanged)
        NotesTextBox.DataBindings.Add("Text", MyProject, "Notes", True, DataSourceUpdateMode.OnPropertyChanged)
        UnitsCombo.DataBindings.Add("Text", MyProject, "LengthUnits", True, DataSourceUpdateMode.OnPropertyChanged)
        ' The list is filled before SelectedItem is bound so that the project's level can be
        ' matched to one of its items.
        OptimizationCombo.DataSource = MyProject.OptimizationItems()
        OptimizationCombo.DataBindings.Add("SelectedItem", MyProject, "OptimizationLevel", True)
        ' These bind to the Settings object present now; if the project swaps in a new Settings
        ' object, this method must run again.
        MinOffCutTextBox.DataBindings.Add("Text", MyProject.Settings, "MinOffCutLength", True, DataSourceUpdateMode.OnPropertyChanged)
        CutWidthTextBox.DataBindings.Add("Text", MyProject.Settings, "CutWidth", True, DataSourceUpdateMode.OnPropertyChanged)
        ' Mono's grids make their columns again when their window is made, which would undo the
        ' column settings that follow a binding, so the windows are made first.
        Dim GridWindow As IntPtr = StockGridView.Handle
        GridWindow = PartsGridView.Handle
        StockGridView.DataSource = MyProject.Stock
        PartsGridView.DataSource = MyProject.Lengths
    End Sub

    Private Sub ClearDataBindings()
        For Each BoundControl As Control In New Control() {ProjectNameTextBox, MaterialTextBox, NotesTextBox, UnitsCombo, OptimizationCombo, MinOffCutTextBox, CutWidthTextBox}
            BoundControl.DataBindings.Clear()
        Next
        StockGridView.DataSource = Nothing
        PartsGridView.DataSource = Nothing
    End Sub

    Private Sub OpenFile()
        Dim openDlg As New OpenFileDialog
        openDlg.Filter = "LengthWise (*.lwp)|*.lwp"
        openDlg.DefaultExt = "*.lwp"
        openDlg.RestoreDirectory = True
        openDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If openDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LoadFile(openDlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Reads a project written by LengthWiseProject.Save and shows it with its saved result.
    ''' </summary>
    Public Sub LoadFile(ByVal FileName As String)
        ' The loaded project is held locally, so a failed read leaves the current project and
        ' bindings untouched.
        Dim Project As LengthWiseProject
        Try
            Using stream As System.IO.Stream = System.IO.File.OpenRead(FileName)
                ' A stream holding some other type makes CType throw, which is reported the same
                ' way as a corrupt file.
                Project = CType(New BinaryFormatter().Deserialize(stream), LengthWiseProject)
            End Using
        Catch ex As Exception
            MsgBox("An error has occured while opening the file, please make sure it is a valid LengthWise project file", MsgBoxStyle.Exclamation, "File Open Error")
            Return
        End Try
        ClearResults()
        MyProject = Project
        ' Remembering the path lets SaveProject write back here without asking.
        MyProject.myFileName = FileName
        BindControlsToProject()
        SetupGridColumns()
        ShowResults()
        ' Runs last so none of the rebinding and display steps leave the newly opened project
        ' marked as changed.
        MyProject.ClearDirtyFlag()
    End Sub

    ''' <summary>
    ''' Saves under the current name, else asks for one. Returns OK only when the project was saved.
    ''' </summary>
    Private Function SaveProject() As DialogResult
        ' An empty name means the project has never been saved; the result of SaveAs is passed
        ' straight back.
        If MyProject.myFileName = String.Empty Then
            Return SaveAs()
        End If
        Try
            MyProject.Save(MyProject.myFileName)
            Return Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' After this message the function ends without a Return, so it yields
            ' DialogResult.None, which callers treat as not saved.
            MsgBox("An error has occured while saving the file, please make sure you have specified a valid file location", MsgBoxStyle.Exclamation, "File Save Error")
        End Try
    End Function

    ''' <summary>
    ''' One handler serves the toolbar button and both Help menu entries.
    ''' </summary>
    Private Sub ShowHelp() Handles HelpToolStripButton.Click, ContentsToolStripMenuItem.Click, IndexToolStripMenuItem.Click
        Try
            Help.ShowHelp(Me, "LengthWise.chm")
        Catch ex As Exception
            MsgBox("Unable to show the requested help topic.  Please make sure that the application help file in installed", MsgBoxStyle.Critical, "Help Not Available")
        End Try
    End Sub

End Class
