Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.ComponentModel
Imports System.Collections.ObjectModel

''' <summary>
''' Holds one cutting-optimization project: the part lengths to cut, the stock to cut them from, cut
''' settings, descriptive text and the last computed result. It saves and restores all of this
''' through custom binary serialization. Property setters and list-change handlers set a dirty flag,
''' which Save and the deserializing constructor clear. Calculate copies the usable parts and stock
''' into a fresh cutter and runs the iterations on a BackgroundWorker, reporting through Progress
''' and then Done. The finished result goes into Solution with identical cut patterns merged, and
''' Solution is left Nothing if the run throws.
''' </summary>
<Serializable()> Public Class LengthWiseProject
    Implements System.Runtime.Serialization.ISerializable

#Region "Private member variables"
    ''' <summary>
    ''' Declared WithEvents so the AddingNew and ListChanged handlers below can mark the project
    ''' dirty whenever a bound grid edits the list.
    ''' </summary>
    Private WithEvents m_Lengths As New BindingList(Of PartListItem)
    Private WithEvents m_Stock As New BindingList(Of StockListItem)
    Private m_Settings As New CutSettings
    ''' <summary>
    ''' Cleared by Calculate and replaced when the background run finishes; it is serialized under
    ''' the key "Result" and restored by the deserializing constructor.
    ''' </summary>
    Public Solution As Result
    Private m_ProjectName As String
    Private m_Notes As String
    Private m_LengthUnits As String
    Private m_CutWidth As Double
    Private m_MinOffCut As Double
    Private m_MaterialName As String
    Private m_OptimizationLevel As OptimizationItem
    Private m_IsDirty As Boolean

    ''' <summary>
    ''' Not serialized, so a loaded project starts with no file name until Save sets it.
    ''' </summary>
    <NonSerialized()> Public myFileName As String
    ''' <summary>
    ''' Not serialized; Calculate clears it and refills it from the current lists, so
    ''' TotalPartsLength, PartsCount and UnassignableLengths describe the last Calculate rather than
    ''' the current lists.
    ''' </summary>
    <NonSerialized()> Private m_Cutter As New StockCutter
    <NonSerialized()> Private WithEvents BW As New ComponentModel.BackgroundWorker
#End Region

#Region "Events"
    Public Event CalculationStarted As EventHandler(Of EventArgs)
    Public Event Progress As EventHandler(Of LengthWiseProgressEventArgs)
    Public Event Done As EventHandler(Of EventArgs)
#End Region

#Region "OptimizationItems"

    Public Function OptimizationItems() As List(Of OptimizationItem)
        ' A Static local in an instance method is kept per instance, so each project fills its own
        ' list once and later calls return the same objects.
        Static col As New List(Of OptimizationItem)
        If col.Count = 0 Then
            col.Add(New OptimizationItem("Quick", 20, 50))
            col.Add(New OptimizationItem("Detailed", 50, 500))
        End If
        Return col

    End Function
#End Region

    Public Sub New()
        ' Index 1 is the "Detailed" entry; because this assignment goes through the property
        ' setter, a newly constructed project starts out dirty.
        OptimizationLevel = OptimizationItems()(1)

    End Sub

#Region "Dirty"
    Public Sub Invalidate()
        m_IsDirty = True
    End Sub
    Public Sub ClearDirtyFlag()
        m_IsDirty = False
    End Sub
#End Region

    Public Property MaterialName() As String
        Get
            Return m_MaterialName
        End Get
        Set(ByVal value As String)
            m_MaterialName = value
            Invalidate()
        End Set
    End Property

    Public Property LengthUnits() As String
        Get
            Return m_LengthUnits
        End Get
        Set(ByVal value As String)
            m_LengthUnits = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Parameters for the optimization engine.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OptimizationLevel() As OptimizationItem
        Get
            Return m_OptimizationLevel
        End Get
        Set(ByVal value As OptimizationItem)
            m_OptimizationLevel = value
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return m_IsDirty
        End Get
    End Property

#Region "Serialization/Deserialization"
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Sets the default first, so a file without an "OptimizationLevel" entry or with an
        ' unknown name still ends up with "Detailed".
        OptimizationLevel = OptimizationItems()(1)

        m_Lengths = CType(info.GetValue("Lengths", GetType(BindingList(Of PartListItem))), BindingList(Of PartListItem))
        m_Stock = CType(info.GetValue("Stock", GetType(BindingList(Of StockListItem))), BindingList(Of StockListItem))
        m_Settings = CType(info.GetValue("Settings", GetType(CutSettings)), CutSettings)
        Solution = CType(info.GetValue("Result", GetType(Result)), Result)

        ' From here on, a missing key makes its statement fail and be skipped, leaving that field
        ' at its default; the four keys read above are still required.
        On Error Resume Next          'ignore errors. these are extra
        m_LengthUnits = info.GetString("LengthUnits")
        m_ProjectName = info.GetString("Name")
        m_Notes = info.GetString("Notes")
        m_MaterialName = info.GetString("Material")

        Dim OptName = info.GetString("OptimizationLevel")
        If Not OptName = String.Empty Then
            ' Levels are matched by name because only the name is serialized; an unknown name
            ' keeps the default.
            For Each Item In OptimizationItems()
                If Item.Name = OptName Then
                    OptimizationLevel = Item
                    Exit For
                End If
            Next
        End If

        ' Needed because the OptimizationLevel setter calls Invalidate; without this line every
        ' loaded project would appear modified.
        m_IsDirty = False

    End Sub

    Public Property ProjectName() As String
        Get
            Return m_ProjectName
        End Get
        Set(ByVal value As String)
            m_ProjectName = value
            Invalidate()
        End Set
    End Property

    Public Property Notes() As String
        Get
            Return m_Notes
        End Get
        Set(ByVal value As String)
            m_Notes = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Save this project to file
    ''' </summary>
    ''' <param name="Filename"></param>
    ''' <remarks></remarks>
    Public Sub Save(ByVal Filename As String)
        ' FileMode.Create replaces any existing file; if Serialize throws, the file name and dirty
        ' flag stay unchanged.
        Using stream As New FileStream(Filename, FileMode.Create, FileAccess.Write)
            Dim Formatter As New BinaryFormatter
            Formatter.Serialize(stream, Me)
        End Using
        myFileName = Filename
        m_IsDirty = False
    End Sub

#End Region

#Region "Lengths"

    Public ReadOnly Property TotalPartsLength() As Double
        Get
            Return m_Cutter.Lengths.TotalLength
        End Get
    End Property

    Public ReadOnly Property PartsCount() As Integer
        Get
            Return m_Cutter.Lengths.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns the total count of items (e.g. legs) to be cut. <br/>
    ''' Note: this value is typically larger than PartsCount.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property PartItemsCount() As Long
        Get
            ' Sums Quantity across the list rows; for example, rows with quantities 4 and 2 give
            ' 6, while the list itself has only two rows.
            Dim Total As Long
            Dim item As PartListItem
            For Each item In m_Lengths
                Total += item.Quantity
            Next
            Return Total
        End Get
    End Property

#End Region

    ''' <summary>
    ''' User-specified stocks of different cut lengths and quantities to run optimization against
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property Stock() As BindingList(Of StockListItem)
        Get
            Return m_Stock
        End Get
    End Property

    Public ReadOnly Property Lengths() As BindingList(Of PartListItem)
        Get
            Return m_Lengths
        End Get
    End Property

    ''' <summary>
    ''' Settings deal with width of blade and other attributes that affect layout.  Use your best approximations.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property Settings() As CutSettings
        Get
            Return m_Settings
        End Get
    End Property

    Public ReadOnly Property UnassignableLengths() As PartLengthCollection
        Get
            Return m_Cutter.UnassignedLengths
        End Get
    End Property

    ''' <summary>
    ''' Calculate returns immediately and reports back via events
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Calculate()
        ' The cutter is rebuilt from scratch on each call, so rows removed since the previous run
        ' leave nothing behind.
        m_Cutter.Clear()
        m_Cutter.Settings = m_Settings

        'Add Parts by number
        For Each part As PartListItem In m_Lengths
            ' Rows with zero or negative length are skipped rather than passed to the cutter.
            If part.Length > 0 Then
                m_Cutter.Lengths.AddNew(part)
            End If
        Next
        'Add stock by name
        For Each stock As StockListItem In m_Stock
            ' Stock rows need a positive length and a quantity of at least -1; any other row is
            ' left out of the run.
            If stock.Length > 0 And stock.Quantity >= -1 Then
                m_Cutter.Stock.CreateNew(stock.Length, stock.PartNumber, stock.Quantity, stock.Preferred)
            End If
        Next
        ' Clearing Solution changes the saved state, so the project is marked dirty before
        ' CalculationStarted handlers run and see no solution.
        Invalidate()
        Solution = Nothing

        RaiseEvent CalculationStarted(Me, New EventArgs)

        ' If either list is empty after filtering, no worker starts and Done is raised
        ' synchronously before Calculate returns.
        If m_Cutter.Stock.Count > 0 And m_Cutter.Lengths.Count > 0 Then
            'invidual count will ensure that they don't have more than in inventory
            BW.WorkerReportsProgress = True
            BW.WorkerSupportsCancellation = True
            ' BackgroundWorker throws InvalidOperationException if it is already busy, so callers
            ' must wait for Done before calling Calculate again.
            BW.RunWorkerAsync()
        Else
            'nothing to calculate
            RaiseEvent Done(Me, New EventArgs)
        End If
    End Sub

    Public Sub CancelCurrentCalculation()
        ' Only requests cancellation; BW_DoWork checks CancellationPending on each iteration, and
        ' Done still follows.
        If BW.IsBusy And BW.WorkerSupportsCancellation Then
            BW.CancelAsync()
        End If
    End Sub

    Private Sub BW_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BW.DoWork
        Dim Args As LengthWiseProgressEventArgs
        Dim W As BackgroundWorker = CType(sender, BackgroundWorker)

        Try
            ' Runs on the worker thread, so handlers must not touch the project lists while a
            ' calculation is in progress.
            m_Cutter.InitPopulation(OptimizationLevel.PopulationSize)
            If m_Cutter.Lengths.Count > 0 Then
                For I As Integer = 1 To OptimizationLevel.Iterations
                    If Not W.CancellationPending Then
                        Args = New LengthWiseProgressEventArgs
                        m_Cutter.DoSingleIteration()
                        ' For example, iteration 25 of 50 gives 50 percent; the same value,
                        ' converted with CInt, is passed to ReportProgress.
                        Args.ProgressPercent = (I / OptimizationLevel.Iterations) * 100
                        ' Waste is scaled to a percentage, so 0.125 is reported as 12.5.
                        Args.WastePercent = m_Cutter.Solution.Waste * 100
                        Args.Fitness = m_Cutter.Solution.Fitness
                        Args.StockCount = m_Cutter.Solution.Groups.Count
                        Args.TotalStockLength = CInt(m_Cutter.Solution.TotalStockLength)
                        ' A full Result snapshot is built each iteration so Progress handlers can
                        ' show the best layout so far.
                        Args.Result = m_Cutter.Solution.BuildSolution
                        BW.ReportProgress(CInt((I / OptimizationLevel.Iterations) * 100), Args)
                    Else
                        ' After cancellation, the remaining iterations only call UpdateFitness,
                        ' and the loop then falls through to build a Solution from the current
                        ' best.
                        m_Cutter.UpdateFitness()
                    End If
                Next
                Solution = BuildSolution(m_Cutter.Solution)
            Else
                Solution = New Result
            End If
            ' Copies the cutter's unassigned parts into the result, so Solution lists parts that
            ' fit no stock.
            For Each U As PartLength In m_Cutter.UnassignedLengths
                Solution.UnAssignedParts.Add(U)
            Next
        Catch ex As Exception
            'oops
            Solution = Nothing
        End Try

    End Sub

    Private Function BuildSolution(ByVal InternalSolution As CuttingSolution) As Result
        Dim Soln As New Result
        Dim Found As Boolean = False
        Dim CP As CutPattern
        For Each G As CutGroup In InternalSolution.Groups
            ' Each group becomes its own pattern first; it is then merged into any existing
            ' pattern that Equals reports as identical.
            Dim NewOne As New CutPattern(G.StockLength, G.Lengths, Settings)
            Found = False
            For Each CP In Soln.CutPatterns
                If CP.Equals(NewOne) Then
                    ' Identical layouts are counted instead of repeated; for example, three equal
                    ' groups yield one pattern whose Quantity has been incremented twice.
                    CP.Quantity += 1
                    Found = True
                    Exit For
                End If
            Next
            If Not Found Then Soln.CutPatterns.Add(NewOne)
        Next
        Soln.UnAssignedParts = InternalSolution.UnassignedLengths
        Return Soln
    End Function

    Private Sub BW_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BW.ProgressChanged
        ' BackgroundWorker raises this on the synchronization context that started it, usually the
        ' UI thread, so Progress handlers run there.
        Dim Args As LengthWiseProgressEventArgs = CType(e.UserState, LengthWiseProgressEventArgs)
        RaiseEvent Progress(Me, Args)
    End Sub

    Private Sub BW_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW.RunWorkerCompleted
        ' Raised with Nothing rather than an EventArgs instance, unlike the synchronous Done
        ' raised in Calculate.
        RaiseEvent Done(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Generate a unique stock name for a stock item added via a UI.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Stock_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles m_Stock.AddingNew
        Dim NewItem As New StockListItem
        NewItem.PartNumber = GetNewStockName()
        ' Supplying NewObject makes BindingList.AddNew insert this prefilled item instead of
        ' creating a default one.
        e.NewObject = NewItem
        Invalidate()
    End Sub
    ''' <summary>
    ''' Return a unique stock name
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetNewStockName() As String
        Dim OK As Boolean
        If m_Stock.Count > 0 Then
            Dim Num As Integer = 0
            Dim Name As String = String.Empty
            ' Tries "Stock 1", "Stock 2" and so on until no row uses the name; with "Stock 1" and
            ' "Stock 3" present, the result is "Stock 2".
            Do
                Num += 1
                For I As Integer = 0 To m_Stock.Count - 1
                    OK = True
                    If m_Stock(I).PartNumber = "Stock " & Num Then
                        OK = False : Exit For
                    End If
                Next
                If OK Then Name = "Stock " & Num
            Loop While Name = String.Empty
            Return Name
        Else
            Return "Stock 1"
        End If
    End Function

    Public Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData

        ' The version is written, but the deserializing constructor does not read it.
        info.AddValue("Version", My.Application.Info.Version)
        info.AddValue("Lengths", m_Lengths)
        info.AddValue("Stock", m_Stock)
        info.AddValue("Settings", m_Settings)
        info.AddValue("Result", Solution)
        info.AddValue("Name", m_ProjectName)
        info.AddValue("Notes", m_Notes)
        info.AddValue("Material", m_MaterialName)
        info.AddValue("LengthUnits", m_LengthUnits)
        ' Only the level's name is stored; the constructor maps it back to an entry from
        ' OptimizationItems.
        info.AddValue("OptimizationLevel", OptimizationLevel.Name)
    End Sub

    Private Sub m_Lengths_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles m_Lengths.AddingNew
        Invalidate()
    End Sub

    Private Sub m_Lengths_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles m_Lengths.ListChanged
        ' ListChanged covers additions, removals and item changes reported by the list, so edits
        ' made through bindings also set the dirty flag.
        Invalidate()
    End Sub

    Private Sub m_Stock_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles m_Stock.ListChanged
        Invalidate()
    End Sub

    ''' <summary>
    ''' Return all of the population of solutions in the genetic algorithm.  This is essentially the set of candidate
    ''' solutions that the algorithm is aware of.  Mostly used for debugging.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>CuttingSolution has an overhead of sorting so it should not be called directly.Use
    ''' this property instead.
    ''' </remarks>
    Public ReadOnly Property AllSolutions() As Collection(Of Result)
        Get
            ' Builds a new collection on each read by calling every population member's own
            ' BuildSolution, so repeated reads repeat that work.
            Dim col As New Collection(Of Result)
            For Each soln As CuttingSolution In m_Cutter.Population
                col.Add(soln.BuildSolution)
            Next
            Return col
        End Get
    End Property

End Class
