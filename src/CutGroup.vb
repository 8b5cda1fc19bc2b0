''' <summary>
''' Part lengths planned for one stock length. StockLength must be set before FreeLength, ToString
''' or CompareTo are used, because each of them reads StockLength.Length.
''' </summary>
Public Class CutGroup
    Implements System.IComparable(Of CutGroup)

    ''' <summary>
    ''' Private member to store lengths in the cut group
    ''' </summary>
    ''' <remarks></remarks>
    Private m_lengths As PartLengthCollection

    ''' <summary>
    ''' Create a new CutGroup object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        m_lengths = New PartLengthCollection()
    End Sub

    ''' <summary>
    ''' PartLengths in this cut group
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Lengths() As PartLengthCollection
        Get
            Return m_lengths
        End Get
    End Property

    ''' <summary>
    ''' Return the amount of free space left in the stock length
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property FreeLength() As Double
        Get
            ' Blade width is not subtracted here. For stock 6000 with parts 2500 and 3000, this
            ' gives 500. The result goes negative when the parts exceed the stock.
            Return StockLength.Length - TotalLength
        End Get
    End Property

    ''' <summary>
    ''' Private member to store the currently assigned stock length
    ''' </summary>
    ''' <remarks></remarks>
    Private m_StockLength As StockLength

    ''' <summary>
    ''' StockLength assigned to this cut group
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StockLength() As StockLength
        Get
            Return m_StockLength
        End Get
        Set(ByVal value As StockLength)
            m_StockLength = value
        End Set
    End Property

    ''' <summary>
    ''' TotalLength of all the part lengths in this cut group
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TotalLength() As Double
        Get
            Return m_lengths.TotalLength
        End Get
    End Property

    ''' <summary>
    ''' Create a deep copy of this Cut Group
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As CutGroup
        Dim group As New CutGroup()

        ' The copy gets its own collection, so adding or removing parts on it leaves this group's
        ' list unchanged.
        For Each item As PartLength In m_lengths
            group.m_lengths.Add(item)
        Next
        group.StockLength = Me.StockLength
        Return group
    End Function

    ''' <summary>
    ''' Implement a visual representation of this cut group object
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Dim Text As String
        Text = StockLength.Length & ":"
        For Each item As PartLength In m_lengths
            Text &= item.Length & ", "
        Next
        Text &= " : (" & FreeLength & ")"
        Return Text
    End Function

    ''' <summary>
    ''' Compare this CutGroup to another cut group
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function Equals(ByVal obj As CutGroup) As Boolean
        Dim Temp As Boolean = True
        ' Groups match on part count plus membership only. StockLength is not compared, and
        ' repeated parts are not tallied. For example, {a, a, b} matches {a, b, b}.
        If Lengths.Count = obj.Lengths.Count Then
            For Each item As PartLength In Lengths
                If Not obj.Lengths.Contains(item) Then
                    Return False
                End If
            Next
        Else
            Temp = False
        End If
        Return Temp
    End Function

    ''' <summary>
    ''' Generate a unique hash code for this object
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Overrides Function GetHashCode() As Integer
        Return MyBase.GetHashCode()
    End Function

    ''' <summary>
    ''' Perform default comparisons between this cut group and other cut groups
    ''' </summary>
    ''' <param name="other"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CompareTo(ByVal other As CutGroup) As Integer Implements System.IComparable(Of CutGroup).CompareTo
        ' Orders groups by stock length, shortest first. 6000 against 4000 gives 1, so this
        ' group sorts after the other.
        Return StockLength.Length.CompareTo(other.StockLength.Length)
    End Function

End Class
