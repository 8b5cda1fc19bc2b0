''' <summary>
''' A named optimization level: how many candidate solutions the algorithm keeps and how many
''' iterations it runs.
''' </summary>
Public Class OptimizationItem
    Private m_Name As String
    Private m_PopulationSize As Integer
    Private m_Iterations As Integer

    Public Sub New(ByVal Name As String, ByVal PopulationSize As Integer, ByVal Iterations As Integer)
        m_Name = Name
        m_PopulationSize = PopulationSize
        m_Iterations = Iterations
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property

    Public ReadOnly Property PopulationSize() As Integer
        Get
            Return m_PopulationSize
        End Get
    End Property

    Public ReadOnly Property Iterations() As Integer
        Get
            Return m_Iterations
        End Get
    End Property
End Class
