''' <summary>
''' One part to be cut. Each unit of a PartListItem's Quantity becomes its own PartLength, and the
''' algorithm tells parts apart by reference.
''' </summary>
<Serializable()> Public Class PartLength
    Implements System.IComparable(Of PartLength)
    Private m_Length As Double
    Private m_PartNumber As String = ""
    Private m_Group As String = ""

    Public Property Length() As Double
        Get
            Return m_Length
        End Get
        Set(ByVal Value As Double)
            m_Length = Value
        End Set
    End Property

    Public Property PartNumber() As String
        Get
            Return m_PartNumber
        End Get
        Set(ByVal Value As String)
            m_PartNumber = Value
        End Set
    End Property

    Public Property [Group]() As String
        Get
            Return m_Group
        End Get
        Set(ByVal Value As String)
            m_Group = Value
        End Set
    End Property

    ''' <summary>
    ''' Orders by Length only, ascending, as StockLength does.
    ''' </summary>
    Public Function CompareTo(ByVal other As PartLength) As Integer Implements System.IComparable(Of PartLength).CompareTo
        Select Case True
            Case other.Length < Length : Return 1
            Case other.Length = Length : Return 0
            Case other.Length > Length : Return -1
        End Select
    End Function
End Class
