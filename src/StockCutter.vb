''' <summary>
''' Runs a genetic search for ways to cut the parts in Lengths from the bars in Stock.
''' InitPopulation must run first: it moves parts too long for any bar into UnassignedLengths and
''' fills Population with random CuttingSolutions. Each DoSingleIteration breeds, ranks and trims
''' that population, Solution rescores, sorts and returns the first entry, and Clear resets all
''' collections between runs.
''' </summary>
Friend Class StockCutter
    Public Stock As New StockLengthCollection
    Public Lengths As New PartLengthCollection
    Friend Population As New List(Of CuttingSolution)
    Public UnassignedLengths As New PartLengthCollection
    Public Settings As New CutSettings
    Private m_PopulationSize As Integer

    Public Sub InitPopulation(ByRef popSize As Integer)
        Dim Found As Boolean
        Dim CandidateInPopulation, TempCuttingSolution As CuttingSolution
        Dim i, k As Short
        CandidateInPopulation = Nothing
        m_PopulationSize = popSize
        Population.Clear()
        ' Replaced rather than cleared, so a list handed out from an earlier run is not emptied.
        UnassignedLengths = New PartLengthCollection

        ' With no stock, every part is unassigned; UnassignedLengths holds them apart from Lengths.
        If Stock.Count = 0 Then
            UnassignedLengths.AddRange(Lengths)
            Exit Sub
        End If
        Stock.Sort()
        Dim MaxStock As StockLength = Stock.MaxStockLength
        Dim p As PartLength
        For Each p In Lengths
            ' With a longest bar of 6000 and MinOffCutLength 50, any part over 5950 cannot be
            ' placed.
            If p.Length > MaxStock.Length - Settings.MinOffCutLength Then UnassignedLengths.Add(p)
        Next
        ' Removal happens after the scan so Lengths is not changed while it is enumerated.
        For Each p In UnassignedLengths
            Lengths.Remove(p)
        Next
        ' All parts unassigned leaves Population empty, and Solution then returns Nothing.
        If Lengths.Count = 0 Then Exit Sub
        For i = 1 To CType(popSize, Short)
            ' Up to two tries to get a candidate not EqualTo any existing member; if both collide
            ' the second is kept anyway.
            For k = 1 To 2
                Found = False
                Randomize()
                CandidateInPopulation = New CuttingSolution(Lengths, Stock, Settings)
                For Each TempCuttingSolution In Population
                    If CandidateInPopulation.EqualTo(TempCuttingSolution) Then
                        Found = True
                        Exit For
                    End If
                Next
                If Not Found Then Exit For
            Next
            Population.Add(CandidateInPopulation)
        Next
    End Sub
    Public ReadOnly Property Solution() As CuttingSolution
        Get
            UpdateFitness()
            If Population.Count > 0 Then
                Return Population.Item(0)
            Else
                Return Nothing
            End If
        End Get
    End Property
    Friend Sub DoSingleIteration()
        Dim WorstCurrent As Double
        Dim NewPop As New List(Of CuttingSolution)
        Dim TempCuttingSolution, NewCuttingSolution As CuttingSolution
        Dim i, r2 As Short
        On Error GoTo ErrHandler
        If Population.Count = 0 Then Exit Sub
        Randomize()
        For Each TempCuttingSolution In Population
            TempCuttingSolution.CalcFitness()
        Next
        Population.Sort()
        WorstCurrent = Population.Item(1).Fitness
        ' Count/2 is rounded by CType: 10 members add 6 new random solutions, indices 0 to 5.
        For i = 0 To CType(Population.Count / 2, Short)
            NewCuttingSolution = New CuttingSolution(Lengths, Stock, Settings)
            NewCuttingSolution.CalcFitness()
            Population.Add(NewCuttingSolution)
        Next
        For i = 0 To Population.Count - 1
            ' Rnd is in [0,1), so the rounded index runs from 0 to Count-1; with Count 10 and Rnd
            ' 0.99 it is 9.
            NewCuttingSolution = Population.Item(CType(((Rnd() * Population.Count - 1) + 0.5), Short)).CrossOver(Population.Item(CType(((Rnd() * Population.Count - 1) + 0.5), Short)))
            NewCuttingSolution.CalcFitness()
            NewPop.Add(NewCuttingSolution)

            ' The partner here comes from the first half of the list, indices 0 to Count/2-1.
            NewCuttingSolution = Population.Item(i).CrossOver(Population.Item(CType(((Rnd() * Population.Count / 2 - 1) + 0.5), Short)))
            NewCuttingSolution.CalcFitness()
            NewPop.Add(NewCuttingSolution)
            NewCuttingSolution = Population.Item(i).CrossOver(Population.Item(CType(((Rnd() * Population.Count - 1) + 0.5), Short)))
            NewCuttingSolution.CalcFitness()
            NewPop.Add(NewCuttingSolution)
            NewPop.Add(Population.Item(i))
            r2 = CType(Rnd() * 10, Short)
            ' About one in ten children mutates after being scored; it is rescored at the next
            ' iteration's start or by UpdateFitness.
            If r2 = 1 And Not i = 0 Then NewCuttingSolution.Mutate()
        Next
        NewPop.Sort()
        Population = New List(Of CuttingSolution)
        ' 0 To m_PopulationSize keeps m_PopulationSize+1 entries, the first of sorted NewPop.
        For i = 0 To m_PopulationSize
            Population.Add(NewPop.Item(i))
        Next
        Population.Sort()
        If (WorstCurrent < Population.Item(0).Fitness) Then Beep()
        i = 0
        For Each TempCuttingSolution In Population
            i = i + 1
            r2 = CType(Rnd() * 100, Short)
            ' About one in a hundred members mutates; the first after sorting is never mutated.
            If r2 = 1 And Not i = 1 Then TempCuttingSolution.Mutate()
        Next
        NewCuttingSolution = Nothing
        Population.Sort()
        Exit Sub
ErrHandler:
        ' Re-raises the error with its number and source, so callers see the failure.
        Err.Raise(Err.Number, Err.Source)
    End Sub
    Friend Sub UpdateFitness()
        Dim TempCuttingSolution As CuttingSolution
        For Each TempCuttingSolution In Population
            TempCuttingSolution.CalcFitness()
        Next
        Population.Sort()
    End Sub
    Public Sub Clear()
        Lengths = New PartLengthCollection
        Stock = New StockLengthCollection
        Population.Clear()
        UnassignedLengths = New PartLengthCollection
    End Sub
End Class
