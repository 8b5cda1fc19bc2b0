''' <summary>
''' Holds one editable part entry (quantity, part number, length, group) that can be serialized, and
''' supports undoable edits through IEditableObject. BeginEdit snapshots the current values into the
''' m_Old fields, CancelEdit copies them back, and EndEdit keeps the edited values. The snapshot and
''' editing flag are not serialized, so a deserialized item starts outside any edit. Quantity starts
''' at 1 so that a new item already meets the rule that its setter enforces.
''' </summary>
<Serializable()> Public Class PartListItem
    Implements System.ComponentModel.IEditableObject
    ''' <summary>
    ''' Defaults to 1 because the Quantity setter rejects any value of zero or less.
    ''' </summary>
    Private m_Quantity As Integer = 1
    Private m_PartNumber As String = ""
    Private m_Length As Double
    Private m_Group As String = ""

    ''' <summary>
    ''' True between BeginEdit and EndEdit or CancelEdit; it decides whether CancelEdit restores the
    ''' snapshot.
    ''' </summary>
    <NonSerialized()> Private m_Editing As Boolean = False
    <NonSerialized()> Private m_OldQuantity As Integer
    <NonSerialized()> Private m_OldPartNumber As String
    <NonSerialized()> Private m_OldLength As Double
    <NonSerialized()> Private m_OldGroup As String

    Public Property Quantity() As Integer
        Get
            Return m_Quantity
        End Get
        Set(ByVal Value As Integer)
            ' A value of 0 or -3 throws and leaves the current quantity unchanged; Length and the
            ' string properties are stored without any check.
            If Value > 0 Then
                m_Quantity = Value
            Else
                Throw New ArgumentException("Quantity must be greater than zero")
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

    Public Property [Group]() As String
        Get
            Return m_Group
        End Get
        Set(ByVal Value As String)
            m_Group = Value
        End Set
    End Property

    Public Property Length() As Double
        Get
            Return m_Length
        End Get
        Set(ByVal Value As Double)
            m_Length = Value
        End Set
    End Property

    Public Sub BeginEdit() Implements System.ComponentModel.IEditableObject.BeginEdit
        ' A second BeginEdit during the same edit does not overwrite the snapshot, so a later
        ' cancel still restores the values from the first call.
        If Not m_Editing Then
            m_OldQuantity = m_Quantity
            m_OldPartNumber = m_PartNumber
            m_OldLength = m_Length
            m_OldGroup = m_Group
        End If
        m_Editing = True
    End Sub

    Public Sub CancelEdit() Implements System.ComponentModel.IEditableObject.CancelEdit
        ' CancelEdit without an earlier BeginEdit changes nothing.
        If m_Editing Then
            m_Quantity = m_OldQuantity
            m_PartNumber = m_OldPartNumber
            m_Length = m_OldLength
            m_Group = m_OldGroup
        End If
        m_Editing = False
    End Sub

    Public Sub EndEdit() Implements System.ComponentModel.IEditableObject.EndEdit
        ' Committing only clears the flag; the old snapshot values stay in place but are ignored
        ' until the next BeginEdit replaces them.
        m_Editing = False
    End Sub
End Class
