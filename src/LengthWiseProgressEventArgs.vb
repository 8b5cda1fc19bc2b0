''' <summary>
''' Event data holding a run's progress and waste percentages, fitness, stock count, total stock
''' length and Result.
''' </summary>
Public Class LengthWiseProgressEventArgs
    Inherits EventArgs
    Public ProgressPercent As Double
    Public WastePercent As Double
    Public Fitness As Double
    Public StockCount As Integer
    Public TotalStockLength As Integer
    Public Result As Result
End Class
