Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms from tests: dialogs are answered by a timer on the UI thread, so no
''' test waits on a modal window.
''' </summary>
Friend Module UiHelpers

    Private ReadOnly UiWork As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private UiThread As Thread

    ''' <summary>
    ''' Runs a test's body on the one thread that all forms of the test run use, as the program
    ''' runs on one UI thread, and passes on its failure.
    ''' </summary>
    Sub OnUiThread(ByVal Body As Action, Optional ByVal OwnThread As Boolean = False)
        If OwnThread Then
            ' For a body that ends its thread's message loop for good, as the program's exit does.
            Dim WorkerFailure As Exception = Nothing
            Dim Worker As New Thread(Sub()
                                         Try
                                             Body()
                                         Catch ex As Exception
                                             WorkerFailure = ex
                                         End Try
                                     End Sub)
            Worker.SetApartmentState(ApartmentState.STA)
            Worker.Start()
            Worker.Join()
            If WorkerFailure IsNot Nothing Then System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(WorkerFailure).Throw()
            Return
        End If
        SyncLock UiWork
            If UiThread Is Nothing Then
                UiThread = New Thread(Sub()
                                          For Each Work As Action In UiWork.GetConsumingEnumerable()
                                              Work()
                                          Next
                                      End Sub)
                UiThread.IsBackground = True
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Dim Failure As Exception = Nothing
        Dim Finished As New ManualResetEventSlim()
        UiWork.Add(Sub()
                       Try
                           Body()
                       Catch ex As Exception
                           Failure = ex
                       End Try
                       Finished.Set()
                   End Sub)
        Finished.Wait()
        If Failure IsNot Nothing Then System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Function StartMainForm() As MainForm
        Dim Form As New MainForm
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    Function ProjectOf(ByVal Form As MainForm) As LengthWiseProject
        Return CType(GetType(MainForm).GetProperty("MyProject", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form), LengthWiseProject)
    End Function

    ''' <summary>
    ''' Calls a protected On... method of a control, as a user's action would.
    ''' </summary>
    Sub Raise(ByVal Target As Object, ByVal MethodName As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(MethodName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, New Object() {Args})
    End Sub

    ''' <summary>
    ''' Runs Action; each modal dialog that it opens is handed to Answer, which must close it.
    ''' Returns the captions of the dialogs in the order they opened.
    ''' </summary>
    Function WithDialogs(ByVal Action As Action, ByVal Answer As Action(Of Form)) As List(Of String)
        Dim Captions As New List(Of String)
        Dim Answered As New HashSet(Of Form)
        Dim Failure As Exception = Nothing
        Dim Poll As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Poll.Tick, Sub()
                                  For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      If Dialog.Modal AndAlso Dialog.Visible AndAlso Answered.Add(Dialog) Then
                                          Captions.Add(Dialog.Text)
                                          ' Answered from the dialog's own message loop, so an answer may open and answer further dialogs.
                                          Dialog.BeginInvoke(Sub()
                                                                 Try
                                                                     Answer(Dialog)
                                                                 Catch ex As Exception
                                                                     Failure = If(Failure, ex)
                                                                     Dialog.DialogResult = DialogResult.Cancel
                                                                 End Try
                                                             End Sub)
                                      End If
                                  Next
                              End Sub
        Poll.Start()
        Try
            Action()
        Finally
            Poll.Stop()
        End Try
        If Failure IsNot Nothing Then System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
        Return Captions
    End Function

    Function Reply(ByVal Result As DialogResult) As Action(Of Form)
        Return Sub(Dialog) Dialog.DialogResult = Result
    End Function

    Sub PumpUntil(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 120)
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Deadline Then Throw New TimeoutException()
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Quick optimization, the given stock (length, quantity, part number) and parts (length,
    ''' quantity, group, ID).
    ''' </summary>
    Sub FillProject(ByVal Project As LengthWiseProject, ByVal Stock As Object(,), ByVal Parts As Object(,))
        Project.OptimizationLevel = Project.OptimizationItems()(0)
        For I As Integer = 0 To Stock.GetUpperBound(0)
            Project.Stock.Add(New StockListItem With {.Length = Stock(I, 0), .Quantity = Stock(I, 1), .PartNumber = Stock(I, 2)})
        Next
        For I As Integer = 0 To Parts.GetUpperBound(0)
            Project.Lengths.Add(New PartListItem With {.Length = Parts(I, 0), .Quantity = Parts(I, 1), .Group = Parts(I, 2), .PartNumber = Parts(I, 3)})
        Next
    End Sub

    ''' <summary>
    ''' Saves a project filled as FillProject does (units in inches) and opens it on the form, as
    ''' File > Open does.
    ''' </summary>
    Function OpenProject(ByVal Form As MainForm, ByVal Stock As Object(,), ByVal Parts As Object(,), Optional ByVal Solve As Boolean = False) As LengthWiseProject
        Dim Project As New LengthWiseProject
        Project.LengthUnits = "in"
        FillProject(Project, Stock, Parts)
        If Solve Then Calculated(Project)
        Dim FileName As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".lwp")
        Project.Save(FileName)
        Form.LoadFile(FileName)
        Return ProjectOf(Form)
    End Function

    ''' <summary>
    ''' Clicks the toolbar's Calculate and waits until the results are shown, answering the
    ''' messages on the way; returns their captions.
    ''' </summary>
    Function CalculateOnForm(ByVal Form As MainForm) As List(Of String)
        Return WithDialogs(Sub()
                               Form.Calculate.PerformClick()
                               PumpUntil(Function() Form.CalculateButton.Visible)
                           End Sub, Reply(DialogResult.OK))
    End Function

    ''' <summary>
    ''' Runs the project's calculation and waits for its Done event.
    ''' </summary>
    Function Calculated(ByVal Project As LengthWiseProject) As Result
        Dim Finished As Boolean
        AddHandler Project.Done, Sub(s, e) Finished = True
        Project.Calculate()
        PumpUntil(Function() Finished)
        Return Project.Solution
    End Function
End Module
