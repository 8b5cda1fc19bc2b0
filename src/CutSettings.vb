''' <summary>
''' Holds five numeric cutting parameters: waste, grouping and preferred factors, a cut width and a
''' minimum off-cut length. The class can be serialized and cloned. A new instance starts with the
''' three factors at 1 and both lengths at 0. Clone creates a fresh instance and fills it through
''' CopyTo, so copying and cloning move the same five values.
''' </summary>
<System.Serializable()> _
Public Class CutSettings
    Implements System.ICloneable
    Public Sub New()
        m_WasteFactor = 1
        m_GroupingFactor = 1
        m_PreferredFactor = 1
        m_CutWidth = 0
        m_MinOffCut = 0
    End Sub

    Public Property MinOffCutLength() As Double
        Get
            Return m_MinOffCut
        End Get
        Set(ByVal value As Double)
            m_MinOffCut = value
        End Set
    End Property

    Public Property CutWidth() As Double
        Get
            Return m_CutWidth
        End Get
        Set(ByVal Value As Double)
            m_CutWidth = Value
        End Set
    End Property

    Public Property GroupingFactor() As Double
        Get
            Return m_groupingFactor
        End Get
        Set(ByVal value As Double)
            m_groupingFactor = value
        End Set
    End Property

    Public Property PreferredFactor() As Double
        Get
            Return m_preferredFactor
        End Get
        Set(ByVal Value As Double)
            m_preferredFactor = Value
        End Set
    End Property

    Public Property WasteFactor() As Double
        Get
            Return m_wasteFactor
        End Get
        Set(ByVal value As Double)
            m_wasteFactor = value
        End Set
    End Property

    Private m_wasteFactor As Double
    Private m_groupingFactor As Double
    Private m_preferredFactor As Double
    ''' <summary>
    ''' The two length fields may be absent from serialized data. The constructor does not run
    ''' during deserialization, so an absent field keeps the type default of 0.
    ''' </summary>
    <System.Runtime.Serialization.OptionalField()> _
    Private m_CutWidth As Double
    <System.Runtime.Serialization.OptionalField()> _
            Private m_MinOffCut As Double
    ''' <summary>
    ''' Returns Object to satisfy ICloneable, so callers must cast the result back to CutSettings.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim Result As CutSettings = New CutSettings()
        CopyTo(Result)
        Clone = Result
    End Function

    ''' <summary>
    ''' Overwrites every value on Target through its property setters. Target must not be Nothing,
    ''' or the With block throws.
    ''' </summary>
    Public Sub CopyTo(ByVal Target As CutSettings)
        With Target
            .GroupingFactor = Me.m_groupingFactor
            .PreferredFactor = Me.m_preferredFactor
            .WasteFactor = Me.m_wasteFactor
            .CutWidth = Me.m_CutWidth
            .MinOffCutLength = Me.m_MinOffCut
        End With
    End Sub


End Class
