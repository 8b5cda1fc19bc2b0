' Shows several Results side by side: on Shown, UpdateGrid wraps each one in a ResultsWrapper and
' binds the list to the grid, so Results must be set before the form is shown.
Imports System.Collections.ObjectModel

Public Class ShowAllResultsForm
    Private m_Results As Collection(Of Result)
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Property Results() As Collection(Of Result)
        Get
            Return Me.m_Results
        End Get
        Set(ByVal value As Collection(Of Result))
            Me.m_Results = value
        End Set
    End Property
    Public Sub UpdateGrid()
        Dim ResultsData As New Collection(Of ResultsWrapper)
        For Each R As Result In Me.m_Results
            ResultsData.Add(New ResultsWrapper(R))
        Next
        ' A fresh list is bound on each call, so rows reflect the Results at call time.
        Me.DataGridView1.DataSource = ResultsData
    End Sub

    Private Sub ShowAllResultsForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        UpdateGrid()
    End Sub
End Class
