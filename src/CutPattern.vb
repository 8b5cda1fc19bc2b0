''' <summary>
''' Patterns can be serialized, so any field added later needs OptionalField to keep older data
''' readable.
''' </summary>
<System.Serializable()> _
Public Class CutPattern
    Implements System.IComparable

    ''' <summary>
    ''' The stock length associated with this cut pattern
    ''' </summary>
    ''' <remarks></remarks>
    Public Stock As StockLength

    ''' <summary>
    ''' The list of parts that are to be cut from this stock
    ''' </summary>
    ''' <remarks></remarks>
    Public Parts As PartLengthCollection

    ''' <summary>
    ''' Quantity of stock lengths required to cut parts for this pattern
    ''' </summary>
    ''' <remarks></remarks>
    Public Quantity As Integer


#Region "Constructors and Destructors"
    ''' <summary>
    ''' Creates a new instance of the cut pattern
    ''' </summary>
    ''' <param name="NewStock">The new stock length for this pattern</param>
    ''' <param name="NewParts">The associated parts for this pattern</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal NewStock As StockLength, ByVal NewParts As PartLengthCollection, ByVal Settings As CutSettings)
        Stock = NewStock
        Parts = NewParts
        ' Parts are sorted once on construction. Equals does not rely on this order, because it
        ' matches part by part.
        Parts.Sort()
        ' Each new pattern stands for a single stock length.
        Quantity = 1
        m_CutSettings = Settings
    End Sub

#End Region

#Region "Properties and methods"
    ''' <summary>
    ''' OptionalField lets data saved without cut settings still deserialize. The field is then
    ''' Nothing, and WasteLength leaves blade width out.
    ''' </summary>
    <System.Runtime.Serialization.OptionalField()> _
    Private m_CutSettings As CutSettings

    ''' <summary>
    ''' Returns a value representing the waste length.  If no cut settings have been provided you can still retrieve this value
    ''' but it may not be usefull as the cut width consideration is not included in the pattern.   
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property WasteLength() As Double
        Get         'Return the waste length of this cut pattern.  
            If Not m_CutSettings Is Nothing Then
                ' There is one cut fewer than there are parts. For stock 6000, parts 2000, 2000
                ' and 1500, and cut width 3, this gives 6000 - 5500 - 2*3 = 494.
                Return Stock.Length - Parts.TotalLength - (Parts.Count - 1) * m_CutSettings.CutWidth
            Else
                Return Stock.Length - Parts.TotalLength
            End If
        End Get
    End Property

    ''' <summary>
    ''' Compares one pattern to another on the basis of their stock lengths.
    ''' </summary>
    ''' <param name="obj">The pattern to compare.</param>
    ''' <returns>Zero (0) if the patterns are the same length.
    ''' Greater than zero if obj is shorter that this instance or less than zero (0) if obj is 
    ''' longer than this instance.</returns>
    ''' <remarks></remarks>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        'Compare the stock lengths
        Return Stock.Length - obj.Stock.Length
    End Function

    ''' <summary>
    ''' Compares two patterns for equality
    ''' </summary>
    ''' <param name="Other">The other pattern to compare against the current instance</param>
    ''' <returns>True if the patterns are equal in all ways (have the same stock length 
    ''' and same parts in the same quantity</returns>
    ''' <remarks></remarks>
    Public Overloads Function Equals(ByVal Other As CutPattern) As Boolean
        Dim Result As Boolean = False
        Dim TestPart As PartLength = Nothing
        Dim Found As Boolean = False

        'Only compare if stocks are the same and parts are the same.
        If (Stock Is Other.Stock) AndAlso (Parts.Count = Other.Parts.Count) Then
            Found = True                                    'Assume TRUE 
            ' A copy is used so that the removals below leave Other.Parts untouched.
            Dim WorkingCopy As PartLengthCollection = Other.Parts.Copy          'Make a working copy of the other parts list
            For Each Part As PartLength In Parts            'Check all parts in the current instance
                TestPart = WorkingCopy.FindEqualPart(Part)  'Find and equal part in the OTHER object
                If TestPart Is Nothing Then                 'Exit if not found
                    Found = False
                    Exit For
                Else
                    'Remove the equal part from the list to prevent duplication errors.
                    WorkingCopy.Remove(TestPart)            '1 and 1 match not 2
                End If
            Next
            Result = Found
        End If
        Return Result
    End Function

#End Region
End Class
