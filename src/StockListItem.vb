' Holds one editable stock row (length, part number, quantity and preferred flag) and lets an edit
' be rolled back through IEditableObject. BeginEdit snapshots the four values, CancelEdit restores
' them and EndEdit keeps the current values. The snapshot and edit flag are not serialized, so a
' deserialized item starts outside any edit. Items compare against StockLength objects by length.
Imports System.ComponentModel

<Serializable()> _
Public Class StockListItem
    Implements IEditableObject, IComparable(Of StockLength)

#Region " Fields "
    Private m_Length As Double
    Private m_PartNumber As String
    ''' <summary>
    ''' Starts at -1, the lowest value the Quantity setter accepts.
    ''' </summary>
    Private m_Quantity As Integer = -1
    Private m_Prefer As Boolean = False
    <NonSerialized()>
    Private m_Editing As Boolean = False
    <NonSerialized()>
    Private m_OldQuantity As Integer
    <NonSerialized()>
    Private m_OldPartNumber As String
    <NonSerialized()>
    Private m_OldLength As Double
    <NonSerialized()>
    Private m_OldPrefer As Boolean
#End Region

    Public Property Quantity() As Integer
        Get
            Return m_Quantity
        End Get
        Set(ByVal value As Integer)
            ' Any value from -1 upward is stored, and -2 or less throws.
            If value >= -1 Then
                m_Quantity = value
            Else
                Throw New ArgumentException("Quantity must be greater than zero")
            End If
        End Set
    End Property

    Public Property Length() As Double
        Get
            Return m_Length
        End Get
        Set(ByVal value As Double)
            ' Zero is accepted and only negative lengths throw.
            If value >= 0 Then
                m_Length = value
            Else
                Throw New ArgumentException("Length must be greater than zero")
            End If
        End Set
    End Property

    Public Property PartNumber() As String
        Get
            Return m_PartNumber
        End Get
        Set(ByVal value As String)
            m_PartNumber = value
        End Set
    End Property

    Public Property Preferred() As Boolean
        Get
            Return m_Prefer
        End Get
        Set(ByVal value As Boolean)
            m_Prefer = value
        End Set
    End Property

    Public Function CompareTo(ByVal other As StockLength) As Integer Implements System.IComparable(Of StockLength).CompareTo
        Select Case True
            ' Returns 1 when this item is longer than other, 0 when the lengths are equal and -1
            ' when it is shorter.
            Case other.Length < Me.Length : Return 1
            Case other.Length = Me.Length : Return 0
            Case other.Length > Me.Length : Return -1
        End Select
    End Function

    Public Sub BeginEdit() Implements System.ComponentModel.IEditableObject.BeginEdit
        ' Repeated BeginEdit calls keep the first snapshot, so CancelEdit goes back to the values
        ' from before the whole edit.
        If Not Me.m_Editing Then
            m_OldQuantity = m_Quantity
            m_OldPartNumber = m_PartNumber
            m_OldLength = m_Length
            m_OldPrefer = m_Prefer
        End If
        m_Editing = True
    End Sub

    Public Sub CancelEdit() Implements System.ComponentModel.IEditableObject.CancelEdit
        ' When no edit is open, the fields stay as they are. Both CancelEdit and EndEdit close the
        ' edit, so the next BeginEdit takes a fresh snapshot.
        If m_Editing Then
            m_Quantity = m_OldQuantity
            m_PartNumber = m_OldPartNumber
            m_Length = m_OldLength
            m_Prefer = m_OldPrefer
        End If
        m_Editing = False
    End Sub

    Public Sub EndEdit() Implements System.ComponentModel.IEditableObject.EndEdit
        m_Editing = False
    End Sub
End Class
