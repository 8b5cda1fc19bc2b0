' Holds a list of stock lengths and lets callers add items, pick one at random and find the
' longest. CreateNew builds each item. When no part number is given, it asks GetNewStockName for
' the lowest unused "Stock n" name, so generated names depend on the items already in the list.
' RandomItem needs at least one item. MaxStockLength throws a ConstraintException when the list is
' empty.
Imports System.Data

<Serializable()> _
Public Class StockLengthCollection
    Inherits List(Of StockLength)

    Friend Sub New()

    End Sub

    Public Sub CreateNew(ByVal length As Double, ByVal partNumber As String, ByVal quantity As Integer, ByVal prefer As Boolean)
        Dim i As New StockLength
        With i
            .Length = length
            ' A part number that is Nothing or empty compares equal to "" in Visual Basic and gets
            ' a generated name. Any other value is stored as given, even if another item already
            ' uses it.
            If partNumber = "" Then
                .PartNumber = GetNewStockName()
            Else
                .PartNumber = partNumber
            End If
            .Quantity = quantity
            .Preferred = prefer
        End With
        Me.Add(i)
    End Sub

    Private Function GetNewStockName() As String
        ' Tries "Stock 1", "Stock 2" and so on, scanning the whole list for each, and returns the
        ' first name no item carries. With items named "Stock 1" and "Stock 3", it returns "Stock
        ' 2".
        If Me.Count > 0 Then
            Dim counter As Integer = 0
            Dim newName As String = String.Empty
            Do
                counter += 1
                Dim used As Boolean = False
                For Each stock As StockLength In Me
                    If stock.PartNumber = ("Stock " & counter) Then
                        used = True
                    End If
                Next
                If Not used Then
                    newName = "Stock " & counter
                End If
            Loop Until newName <> String.Empty
            Return newName
        Else
            'no stock found
            Return "Stock 1"
        End If
    End Function

    Friend Function RandomItem() As StockLength
        ' Rnd() is in [0,1), so Fix(Rnd() * Count) is an index from 0 to Count - 1. A
        ' non-preferred first pick is redrawn with 80% chance, which favours preferred items. The
        ' second pick is kept whether or not it is preferred.
        Dim i As StockLength = Me(Fix(Rnd() * Me.Count))
        If Not i.Preferred AndAlso Rnd() < 0.8 Then
            i = Me(Fix(Rnd() * Me.Count))
        End If
        Return i
    End Function

    Public Function MaxStockLength() As StockLength
        If Me.Count > 0 Then
            Dim max As StockLength = Me(0)
            For Each stock In Me
                ' The strict comparison keeps the earliest of several equally long items.
                If max.Length < stock.Length Then
                    max = stock
                End If
            Next
            Return max
        Else
            Throw New ConstraintException("No stock found")
        End If
    End Function
End Class
