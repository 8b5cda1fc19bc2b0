''' <summary>
''' Summarises the outcome of one cutting run: CutPatterns holds each distinct pattern with how many
''' times it is cut, and UnAssignedParts holds parts that went into no pattern. Every total is
''' recomputed from these two lists on each read, so nothing is cached and a change to either list
''' shows at once. Length and waste totals weight each pattern by its Quantity, and WastePercent
''' combines two of them.
''' </summary>
<Serializable()> Public Class Result
    Public CutPatterns As New List(Of CutPattern)
    Public UnAssignedParts As New List(Of PartLength)
    Public ReadOnly Property WasteLength() As Double
        Get
            Dim TotalWaste As Double
            For Each curCutPattern As CutPattern In CutPatterns
                ' A pattern with 120 waste cut 3 times adds 360.
                TotalWaste += curCutPattern.WasteLength * curCutPattern.Quantity
            Next
            Return TotalWaste
        End Get
    End Property
    Public ReadOnly Property StockLength() As Double
        Get
            Dim TotalStock As Double
            For Each curCutPattern As CutPattern In CutPatterns
                TotalStock += (curCutPattern.Stock.Length * curCutPattern.Quantity)
            Next
            Return TotalStock
        End Get
    End Property
    Public ReadOnly Property StockSummary() As StockLengthCollection
        Get
            Dim CurStock As StockLength
            Dim CurCutPattern As CutPattern
            ' Summary gets new StockLength objects, so the Quantity of the stock objects held by
            ' the patterns is left as it is.
            Dim Summary, UniqueStock As New StockLengthCollection
            Dim NewStock As StockLength

            For Each curCutPattern In CutPatterns
                If Not UniqueStock.Contains(curCutPattern.Stock) Then UniqueStock.Add(curCutPattern.Stock)
            Next

            For Each CurStock In UniqueStock
                NewStock = New StockLength
                With NewStock
                    .Length = CurStock.Length
                    .PartNumber = CurStock.PartNumber
                    ' Set to 0 explicitly because a new StockLength starts at -1.
                    .Quantity = 0
                    For Each curCutPattern In CutPatterns
                        ' Matches by reference, so two patterns count together only when they
                        ' share one stock object; quantities 2 and 3 give 5.
                        If curCutPattern.Stock Is CurStock Then NewStock.Quantity += curCutPattern.Quantity
                    Next
                End With
                Summary.Add(NewStock)
            Next
            Return Summary
        End Get
    End Property
    Public ReadOnly Property TotalPartLength() As Double
        Get
            Dim TotalLength As Double
            Dim PL As PartLength
            Dim CutPat As CutPattern
            For Each CutPat In CutPatterns
                TotalLength += CutPat.Parts.TotalLength * CutPat.Quantity
            Next
            ' Unassigned parts were never placed in a pattern, so each counts once.
            For Each PL In UnAssignedParts
                TotalLength += PL.Length
            Next
            Return TotalLength
        End Get
    End Property
    Public ReadOnly Property TotalPartCount() As Double
        Get
            Dim TotalCount As Double
            For Each CutPat As CutPattern In CutPatterns
                TotalCount += (CutPat.Parts.Count * CutPat.Quantity)
            Next
            TotalCount += UnAssignedParts.Count
            Return TotalCount
        End Get
    End Property
    Public ReadOnly Property StockCount() As Integer
        Get
            Dim Count As Integer = 0
            For Each CutPatt As CutPattern In CutPatterns
                Count = Count + CutPatt.Quantity
            Next
            Return Count
        End Get
    End Property
    Public ReadOnly Property WastePercent() As Double
        Get
            ' Waste 360 over stock 18000 gives 2; with no patterns both are 0 and the Double
            ' division gives NaN.
            Return WasteLength / StockLength * 100
        End Get
    End Property
    Public ReadOnly Property TotalCuts() As Double
        Get
            Dim Count As Integer = 0
            For Each CutPatt As CutPattern In CutPatterns
                ' Each pattern's part count is added once, whatever its Quantity.
                Count = Count + CutPatt.Parts.Count
            Next
            Return Count
        End Get
    End Property
    Public ReadOnly Property MaxPatternQuantity() As Integer
        Get
            Dim Max As Integer = 0
            For Each curCutPattern As CutPattern In CutPatterns
                If curCutPattern.Quantity > Max Then Max = curCutPattern.Quantity
            Next
            Return Max
        End Get
    End Property
End Class
