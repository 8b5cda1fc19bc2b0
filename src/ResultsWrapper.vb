''' <summary>
''' Exposes a few figures of one Result as read-only properties, so a list of wrappers can be bound
''' to a grid with one column per property; each getter reads the wrapped Result afresh.
''' </summary>
Public Class ResultsWrapper
    Private m_Res As Result
    Public Sub New(ByVal res As Result)
        Me.m_Res = res
    End Sub
    Public ReadOnly Property StockCount() As Integer
        Get
            Return m_Res.StockCount
        End Get
    End Property
    Public ReadOnly Property TotalStockLength() As Double
        Get
            Return m_Res.StockLength
        End Get
    End Property
    Public ReadOnly Property Rest() As Double
        Get
            Dim cp As CutPattern
            Dim WastePerStock As Double = 0
            ' Keeps the largest waste of any single pattern, not weighted by Quantity; 0 when
            ' there are no patterns.
            For Each cp In m_Res.CutPatterns
                If WastePerStock < cp.WasteLength Then
                    WastePerStock = cp.WasteLength
                End If
            Next
            Return WastePerStock
        End Get
    End Property
    Public ReadOnly Property TotalCusts() As Integer
        Get
            ' TotalCuts returns a Double holding a whole number, so CInt does not round here.
            Return CInt(m_Res.TotalCuts)
        End Get
    End Property
    Public ReadOnly Property NumPatterns() As Integer
        Get
            Return m_Res.CutPatterns.Count
        End Get
    End Property
    Public ReadOnly Property WastePercent() As Double
        Get
            Return m_Res.WastePercent
        End Get
    End Property
End Class
