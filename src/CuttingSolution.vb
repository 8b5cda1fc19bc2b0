Imports System.Math

Public Class CuttingSolution
    Implements IComparable(Of CuttingSolution)

    'the CutGroups in a solution, each group holds the stock length and list of parts to be cut from that stock
    Public Groups As List(Of CutGroup)
    'the fitness of the solution, calculated from the total wasted material + number of cut passes...etc
    Public Fitness As Double
    'the parts that do not fit into this solution,  unbuildable
    Public UnassignedLengths As New PartLengthCollection

    'settings
    Private m_Settings As CutSettings
    'the parts to be cut
    Private m_lengths As PartLengthCollection
    'the available stock lengths
    Private m_stock As StockLengthCollection

    'sort function for this class, sort by fitness
    Public Function CompareTo(ByVal other As CuttingSolution) As Integer _
       Implements System.IComparable(Of CuttingSolution).CompareTo
        If other.Fitness < Fitness Then
            Return 1
        Else
            If other.Fitness = Fitness Then
                Return 0
            Else
                Return -1
            End If
        End If
    End Function

    'new solution with no seed
    Friend Sub New(ByRef Lengths As PartLengthCollection, ByRef Stock As StockLengthCollection, ByVal Settings As CutSettings)
        m_lengths = Lengths
        m_stock = Stock
        m_Settings = Settings
        InitGroups()
    End Sub

    'cross over constructor, create new solution with a pre-assembled list of CutGroups
    Friend Sub New(ByVal NewGroups As List(Of CutGroup), ByRef Lengths As PartLengthCollection, ByRef Stock As StockLengthCollection, ByVal Settings As CutSettings)
        m_lengths = Lengths
        m_stock = Stock
        Groups = NewGroups
        m_Settings = Settings
    End Sub


    'initialize the Groups and assign length to groups
    Private Sub InitGroups()
        CreateGroups(m_lengths)
    End Sub

    'sort the Cut groups by preferred
    Public Sub SortGroups()
        Groups.Sort()
    End Sub

    'check if two solutions are equal, used by Breeder class to cull duplicates
    Public Function EqualTo(ByVal other As CuttingSolution) As Boolean
        Dim bFound As Boolean
        EqualTo = True

        If Groups.Count = other.Groups.Count Then
            For Each g1 As CutGroup In Groups
                bFound = False
                For Each g2 As CutGroup In other.Groups
                    If g1.Equals(g2) Then
                        bFound = True
                    End If
                Next
                If Not bFound Then
                    EqualTo = False
                    Exit Function
                End If
            Next
        Else
            EqualTo = False
        End If

    End Function

    'assign Lengths to CutGroup as needed
    Private Sub CreateGroups(ByRef NewLengths As PartLengthCollection)
        ' Lengths are placed in two passes: first-fit into the groups already present, then the
        ' rest are shuffled and packed into new groups cut from randomly chosen stock.
        Dim b As Boolean, CutLength As Double, grp As CutGroup, l As PartLength, g As CutGroup, PendingLengths As New PartLengthCollection
        Dim stock As StockLength, UnusedLengths As PartLengthCollection, freeLen As Double
        Dim StockUsage As New Dictionary(Of String, Integer)

        'set error handler
        On Error GoTo ErrH

        'create groups if not exists
        If Groups Is Nothing Then
            Groups = New List(Of CutGroup)
        Else
            'init usage dictionary
            For Each g In Groups
                ' Stock already used by existing groups counts against its Quantity before any new
                ' groups are made.
                If StockUsage.ContainsKey(g.StockLength.PartNumber) Then
                    StockUsage(g.StockLength.PartNumber) += 1
                Else
                    StockUsage.Add(g.StockLength.PartNumber, 1)
                End If
            Next
        End If

        'loop through new lengths and try and add them to existing groups
        For Each l In NewLengths
            b = True
            For Each g In Groups
                ' Groups are tried in list order, so earlier groups fill first.
                If g.FreeLength - m_Settings.MinOffCutLength - g.Lengths.Count * m_Settings.CutWidth >= l.Length Then
                    g.Lengths.Add(l)
                    'this length has been assigned so remove if from the list
                    b = False
                    Exit For
                End If
            Next

            If b Then
                'length has not been assigned 
                PendingLengths.Add(l)
            End If
        Next

        PendingLengths.RandomizeCollection()

        'loop until no more lengths to add
        Do While PendingLengths.Count > 0
            'create new group
            grp = New CutGroup
            'choose random stock length
            stock = m_stock.RandomItem
            ' A negative Quantity means the stock has no limit. StockUseCount matches stock by
            ' reference, while StockUsage is keyed on PartNumber.
            If StockUseCount(stock) < stock.Quantity Or stock.Quantity < 0 Then
                'add part to group
                CutLength = stock.Length - m_Settings.MinOffCutLength
                freeLen = 0
                UnusedLengths = New PartLengthCollection
                Dim lntmp As New PartLengthCollection

                For Each l In PendingLengths
                    Dim w As Double

                    If freeLen = 0 Then
                        w = 0
                    Else
                        w = m_Settings.CutWidth
                    End If

                    ' The first part in a group costs no cut width and each later part adds
                    ' CutWidth. Example: stock 6000, MinOffCutLength 100, CutWidth 5 gives a limit
                    ' of 5900; parts 3000 and 2800 fill 3000 + 2800 + 5 = 5805, so a further 200
                    ' (5805 + 200 + 5 = 6010) is left for a later group.
                    If freeLen + l.Length + w <= CutLength Then
                        freeLen += l.Length + w
                        lntmp.Add(l)
                    Else
                        UnusedLengths.Add(l)
                    End If
                Next

                'remove lengths from list of those to be cut
                For Each l In lntmp
                    PendingLengths.Remove(l)
                    grp.Lengths.Add(l)
                Next

                ' Parts that did not fit carry over in their shuffled order to the next new group.
                PendingLengths = UnusedLengths

                If grp.Lengths.Count > 0 Then
                    Groups.Add(grp)
                    grp.StockLength = stock

                    'increment stock count
                    If StockUsage.ContainsKey(grp.StockLength.PartNumber) Then
                        StockUsage(grp.StockLength.PartNumber) += 1
                    Else
                        StockUsage.Add(grp.StockLength.PartNumber, 1)
                    End If
                End If
            Else
                'task cannot be completed
                If Not IsStockAvailable(StockUsage, PendingLengths) Then
                    'record unassigned parts
                    UnassignedLengths = New PartLengthCollection
                    For Each l In PendingLengths
                        Me.UnassignedLengths.Add(l)
                    Next
                    Exit Sub
                End If
            End If
        Loop

        Exit Sub
ErrH:
        Err.Raise(Err.Number, Err.Source)
        Resume

    End Sub

    'check if more stock is available
    Private Function IsStockAvailable(ByRef StockUsage As Dictionary(Of String, Integer), ByRef Lengths As PartLengthCollection) As Boolean
        'check if greater stock length is available 

        Dim longestlen As PartLength

        longestlen = Lengths.MaxLength

        For Each stk As StockLength In m_stock
            If stk.Length - m_Settings.MinOffCutLength > longestlen.Length Then
                If StockUsage.ContainsKey(stk.PartNumber) = False Then
                    If stk.Quantity <> 0 Then Return True
                Else
                    If StockUsage.Item(stk.PartNumber) < stk.Quantity Or stk.Quantity = -1 Then
                        Return True
                    End If
                End If
            End If
        Next

        Return False
    End Function

    'return how many times a stocklength part is used by this solution
    Private Function StockUseCount(ByRef StockLength As StockLength) As Integer
        If Groups IsNot Nothing Then
            For Each g As CutGroup In Groups
                If g.StockLength Is StockLength Then
                    StockUseCount += 1
                End If
            Next
        End If
    End Function

    'if too much stock is allocated adjust
    Private Sub RemoveOverAlocated()
        Dim i As Integer, UnusedLengths As New PartLengthCollection, g2 As List(Of CutGroup), g As CutGroup, l As PartLength, stk As StockLength
        g2 = New List(Of CutGroup)
        For Each stk In m_stock
            i = 0
            For Each g In Groups
                If g.StockLength Is stk Then i += 1
                ' Only quantities above zero are enforced here. This stock's groups past the allowed
                ' count are emptied in place, and then the empty ones are dropped from the list.
                If g.StockLength Is stk And i > stk.Quantity And stk.Quantity > 0 Then
                    For Each l In g.Lengths
                        UnusedLengths.Add(l)
                    Next
                    g.Lengths.Clear()
                End If

            Next
        Next

        For Each g In Groups
            If g.Lengths.Count > 0 Then
                g2.Add(g)
            End If
        Next

        Groups = g2

        CheckOverAlocated(Groups)

    End Sub

    Private Shared Function CheckOverAlocated(ByRef TestGenes As List(Of CutGroup)) As Boolean
        Return True
    End Function

    Public Function SolutionText() As String
        Dim g As CutGroup
        SolutionText = Me.ToString & vbCrLf
        For Each g In Groups
            SolutionText &= g.ToString & vbCrLf
        Next
    End Function

    Public Overrides Function ToString() As String
        Dim strText As String = "", grpTotal As Double, g As CutGroup, l As PartLength, b As String, stocklength As StockLength
        For Each g In Groups
            grpTotal = 0
            b = ""
            For Each l In g.Lengths
                grpTotal += l.Length
                b &= l.Length & ", "
            Next
            stocklength = g.StockLength
            b = stocklength.Length & " -> " & b & " = " & grpTotal & vbCrLf
            strText &= b
        Next

        Return strText
    End Function

    Public Function Waste() As Double
        Dim Total As Double, TotalStk As Double, g As CutGroup, l As PartLength, stocklength As StockLength, w As Double
        For Each g In Groups
            For Each l In g.Lengths
                Total += l.Length
            Next
            Total += (g.Lengths.Count - 1) * m_Settings.CutWidth
            stocklength = g.StockLength
            TotalStk += stocklength.Length
        Next

        ' Fraction of the used stock not turned into parts, with cut widths counted as used. With
        ' no groups this is 0/0 and gives NaN.
        w = (TotalStk - Total) / TotalStk

        Return w

    End Function

    'pass alternating cuts of two chromosomes together to create a new solution
    Friend Function CrossOver(ByRef CuttingSolution As CuttingSolution) As CuttingSolution
        Dim grp As CutGroup, NewGene As CuttingSolution, ChromeCopy As List(Of CutGroup)
        Dim i As Short, v As PartLengthCollection

        'copy collection because a straight assignment will assign a variable not values
        ChromeCopy = CopyCollectionRND(Groups)

        '...handle the unevenness of the assignemts 
        '(eg one chromosome holds 2 pieces the other 4 so their is 2 left over)
        Dim NewChrome As New List(Of CutGroup)
        For Each grp In ChromeCopy
            NewChrome.Add(grp.Clone)
        Next
        For i = 1 To Fix(Rnd() * NewChrome.Count)
            NewChrome.RemoveAt(0)
        Next

        'copy collection because a straight assignment will assign a variable not values
        ChromeCopy = CopyCollectionRND(CuttingSolution.Groups)

        'lose some more chromes randomly
        For i = 1 To Fix(Rnd() * ChromeCopy.Count)
            ChromeCopy.RemoveAt(0)
        Next

        'create list of possible lengths
        v = GetAllLengths(NewChrome)

        'add parts and check for duplicates
        For Each grp In ChromeCopy
            Dim AddGrp As Boolean = True
            For Each l As PartLength In grp.Lengths
                If v.Contains(l) Then
                    AddGrp = False
                    Exit For
                End If
            Next
            If AddGrp Then
                'if not duplicate add part
                NewChrome.Add(grp.Clone)
                For Each l As PartLength In grp.Lengths
                    v.Add(l)
                Next
            End If
        Next

        'create new solution
        NewGene = New CuttingSolution(NewChrome, m_lengths, m_stock, m_Settings)
        'it is posiible that too mung stock has been allocated by crossover
        NewGene.RemoveOverAlocated()

        'get all the possible lengths
        v = GetAllLengths(NewChrome)

        'check which parts have not been assigned
        Dim NotAssignedLengths As New PartLengthCollection
        For Each l As PartLength In m_lengths
            If Not v.Contains(l) Then
                NotAssignedLengths.Add(l)
            End If
        Next

        'if there are parts not assigned
        If NotAssignedLengths.Count > 0 Then
            CheckOverAlocated(NewGene.Groups)
            'try and assign unassigned lengths to the new solution
            NewGene.CreateGroups(NotAssignedLengths)
        End If

        Return NewGene

    End Function

    'return a collection of all the PartLenths in a solution
    Private Shared Function GetAllLengths(ByRef Groups As List(Of CutGroup)) As PartLengthCollection
        GetAllLengths = New PartLengthCollection
        For Each grp As CutGroup In Groups
            For Each l As PartLength In grp.Lengths
                GetAllLengths.Add(l)
            Next
        Next
    End Function

    'remove the worst Group
    Private Sub RemoveWorstGroup()
        Dim FreeLen As Double, g As CutGroup, worstgrp As CutGroup

        worstgrp = Nothing
        FreeLen = 0

        'find the group with the most free length
        For Each g In Groups
            ' Only a group with positive FreeLength can be picked, so if no group has any free
            ' length nothing is removed.
            If g.FreeLength > FreeLen Then
                worstgrp = g
                FreeLen = g.FreeLength
            End If
        Next

        If Not worstgrp Is Nothing Then
            Groups.Remove(worstgrp)
        End If
    End Sub

    'remove a random portion of list for next solution
    Friend Sub Mutate()
        Dim sAll As PartLengthCollection, i As Short, p As Short, v As PartLengthCollection
        'remove 3 worst groups
        RemoveWorstGroup()
        RemoveWorstGroup()
        RemoveWorstGroup()

        Groups = CopyCollectionRND(Groups)

        '...handle the unevenness of the assignemts 
        '(eg one chromosome holds 2 pieces the other 4 so their is 2 left over)
        p = Fix(Rnd() * Groups.Count / 4)
        'mutations always at least remove 2 cuts
        If p < 2 And Groups.Count > 1 Then
            p = 2
        End If
        For i = 1 To p
            Groups.RemoveAt(0)
        Next

        'create list of all the lengths
        v = New PartLengthCollection
        '..during the removal process some parts may have been added into other 
        'chromasomes
        sAll = GetAllLengths(Groups)
        'check parts to see if they have been readdes
        For Each sLen As PartLength In m_lengths
            If Not sAll.Contains(sLen) Then
                v.Add(sLen)
            End If
        Next
        'if there are unassigned parts fill them into existing groups or
        'create a new group
        If v.Count > 0 Then
            CreateGroups(v)
        End If

    End Sub

    ''' <summary>
    ''' Groups equal under CutPattern.Equals merge into one pattern with a higher Quantity.
    ''' </summary>
    Friend Function BuildSolution() As Result
        Dim r As New Result, b As Boolean
        'Return each pattern
        For Each g As CutGroup In Groups
            Dim p2 As CutPattern

            p2 = New CutPattern(g.StockLength, g.Lengths, m_Settings)
            b = False
            For Each p1 As CutPattern In r.CutPatterns
                If p1.Equals(p2) Then
                    p1.Quantity += 1
                    b = True
                    Exit For
                End If
            Next

            If Not b Then
                r.CutPatterns.Add(p2)
            End If
        Next

        r.UnAssignedParts = UnassignedLengths

        Return r
    End Function

    Private Function GetFitness() As Double
        Dim StockLen As Double, l As Double, v As Double, Score As Double, CutLength As Double, s2 As String
        'work out groups that have smallest waste
        For Each g As CutGroup In Groups

            CutLength = g.TotalLength
            StockLen = g.StockLength.Length

            'add a bonus value for prefered cuts
            If g.StockLength.Preferred Then
                ' Example: a 6000 stock with PreferredFactor 5 lowers the score by 6000 * 5 / 50 =
                ' 600.
                Score -= StockLen * m_Settings.PreferredFactor / 50
            End If

            v = StockLen - CutLength
            l += v ^ 2
            Score += v

            'score for the number of different groups of parts used in a stock length
            Dim GroupCount As New Hashtable
            For Each p As PartLength In g.Lengths
                ' Parts with no Group are told apart by PartNumber.
                If p.Group = String.Empty Then
                    s2 = p.PartNumber
                Else
                    s2 = p.Group
                End If

                If Not GroupCount.ContainsKey(s2) Then
                    GroupCount.Add(s2, s2)
                End If
            Next

            'waste is more significant than group
            Score += GroupCount.Count * (m_Settings.GroupingFactor ^ 2)
        Next

        'calculate fitness
        If Score <> 0 Then
            GetFitness = Score

            If Score > 0 Then
                GetFitness -= Sqrt(l / Score) * m_Settings.WasteFactor
            End If
        End If

        'pentaly for each unassigned
        GetFitness = GetFitness + (UnassignedLengths.Count * 10000) + Score

        'apply value for length of unassigned parts
        Dim l2 As PartLength
        For Each l2 In UnassignedLengths
            GetFitness += l2.Length
        Next

        'apply value for cut pass number
        Dim r As Result
        Const bonus As Integer = 1
        ' Fitness builds the full pattern list each time, and each distinct pattern adds 1, which
        ' favours fewer cut setups.
        r = BuildSolution()
        If bonus > 0 Then
            GetFitness += r.CutPatterns.Count * bonus
        End If
    End Function

    'calc fitness and save 
    Friend Sub CalcFitness()
        Fitness = GetFitness()
    End Sub

    'move one collection to another
    Private Shared Function CopyCollection(ByRef Col As List(Of CutGroup)) As List(Of CutGroup)
        CopyCollection = New List(Of CutGroup)
        For Each g As CutGroup In Col
            CopyCollection.Add(g)
        Next
    End Function

    'move one collection to another in a random order
    Private Shared Function CopyCollectionRND(ByRef Col As List(Of CutGroup)) As List(Of CutGroup)
        Dim b As List(Of CutGroup), i As Integer
        b = CopyCollection(Col)
        CopyCollectionRND = New List(Of CutGroup)
        Do While b.Count > 0
            i = Fix(Rnd() * b.Count)
            If i <= b.Count Then
                CopyCollectionRND.Add(b(i))
                b.RemoveAt(i)
            End If
        Loop
    End Function

    'return total length of cut stock
    Public Function TotalStockLength() As Double
        Dim g As CutGroup
        For Each g In Me.Groups
            TotalStockLength += g.StockLength.Length
        Next

    End Function
End Class
