''' <summary>
''' The parts to be cut, one object per part.
''' </summary>
<Serializable()> _
Public Class PartLengthCollection
    Inherits List(Of PartLength)

    ''' <summary>
    ''' Adds one new PartLength for each unit of the item's Quantity.
    ''' </summary>
    Public Sub AddNew(ByVal Item As PartListItem)
        For I As Integer = 1 To Item.Quantity
            Dim Part As New PartLength
            Part.Length = Item.Length
            Part.PartNumber = Item.PartNumber
            Part.Group = Item.Group
            Me.Add(Part)
        Next
    End Sub

    Public ReadOnly Property TotalLength() As Double
        Get
            Dim Total As Double
            For Each Part As PartLength In Me
                Total += Part.Length
            Next
            Return Total
        End Get
    End Property

    ''' <summary>
    ''' The longest part; on a tie the first one. Nothing when the collection is empty.
    ''' </summary>
    Public Function MaxLength() As PartLength
        Dim Max As PartLength = Nothing
        For Each Part As PartLength In Me
            If Max Is Nothing OrElse Max.Length < Part.Length Then Max = Part
        Next
        Return Max
    End Function

    ''' <summary>
    ''' Shuffles the parts in place.
    ''' </summary>
    Public Sub RandomizeCollection()
        For I As Integer = Me.Count - 1 To 1 Step -1
            Dim J As Integer = Fix(Rnd() * (I + 1))
            Dim Temp As PartLength = Me(I)
            Me(I) = Me(J)
            Me(J) = Temp
        Next
    End Sub

    ''' <summary>
    ''' A new collection holding the same part objects.
    ''' </summary>
    Public Function Copy() As PartLengthCollection
        Dim Result As New PartLengthCollection
        Result.AddRange(Me)
        Return Result
    End Function

    ''' <summary>
    ''' A part of this collection equal to Part in Length, PartNumber and Group, or Nothing.
    ''' </summary>
    Public Function FindEqualPart(ByVal Part As PartLength) As PartLength
        For Each Candidate As PartLength In Me
            If Candidate.Length = Part.Length AndAlso Candidate.PartNumber = Part.PartNumber AndAlso Candidate.Group = Part.Group Then
                Return Candidate
            End If
        Next
        Return Nothing
    End Function
End Class
