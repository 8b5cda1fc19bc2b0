''' <summary>
''' Describes one stock bar by length, part number, quantity and preferred flag; setters reject a
''' Length of zero or less and a Quantity below -1, and instances sort by Length alone.
''' </summary>
<Serializable()> Public Class StockLength
    Implements System.IComparable(Of StockLength)
    Private m_Length As Double
    Private m_PartNumber As String
    ''' <summary>
    ''' -1 is the starting value and the lowest the setter accepts.
    ''' </summary>
    Private m_Quantity As Integer = -1
    Private m_Prefer As Boolean = False
    Public Function IsEqualTo(ByVal Stock As StockLength) As Boolean
        ' Equal only when both Length and PartNumber match; Quantity and Preferred are not
        ' compared.
        Return (m_Length = Stock.Length And m_PartNumber = Stock.PartNumber)
    End Function
    Public Property Quantity() As Integer
        Get
            Return m_Quantity
        End Get
        Set(ByVal Value As Integer)
            If Value >= -1 Then
                m_Quantity = Value
            Else
                Throw New System.ArgumentException("Quantity must be greater than zero")
            End If
        End Set
    End Property
    Public Property Length() As Double
        Get
            Return m_Length
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_Length = Value
            Else
                Throw New System.ArgumentException("Length must be greater than zero")
            End If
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
    Public Property Preferred() As Boolean
        Get
            Return m_Prefer
        End Get
        Set(ByVal Value As Boolean)
            m_Prefer = Value
        End Set
    End Property
    Public Function CompareTo(ByVal other As StockLength) As Integer Implements System.IComparable(Of StockLength).CompareTo
        ' Select Case True takes the first true case, giving ascending order by Length; bars of
        ' the same length with different part numbers compare as 0.
        Select Case True
            Case other.Length < Length : Return 1
            Case other.Length = Length : Return 0
            Case other.Length > Length : Return -1
        End Select
    End Function
End Class
