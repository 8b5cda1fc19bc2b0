''' <summary>
''' The cut list of a project: its settings, the totals of its result as the Results tab shows them,
''' each cut pattern numbered as the results tree numbers it with its parts, and the parts that were
''' not assigned. Part details follow the trial check as the results tree does.
''' </summary>
Public Class CutListReport
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private Const LinesPerPage As Integer = 60
    Private Const PartLineFormat As String = "    {0,-16}{1,-20}{2}"
    Private m_Units As String
    Private m_ShowParts As Boolean

    Public Sub New(ByVal Project As LengthWiseProject)
        m_Units = Project.LengthUnits
        m_ShowParts = MainForm.IsTraial()
        Document.Name = If(Project.ProjectName, String.Empty)

        AddLine("Cut List: " & Project.ProjectName)
        AddLine("Material: " & Project.MaterialName)
        AddLine("Units: " & Project.LengthUnits)
        AddLine("Cut Width: " & Project.Settings.CutWidth & "    Required Min Waste: " & Project.Settings.MinOffCutLength)
        For Each NoteLine As String In If(Project.Notes, String.Empty).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            AddLine("Notes: " & NoteLine)
        Next

        Dim Solution As Result = Project.Solution
        If Solution Is Nothing Then Return

        AddLine("")
        AddLine("Total Stock Length: " & Solution.StockLength & " " & m_Units & "    Number of Stock: " & Solution.StockCount)
        AddLine("Total Project Length: " & Solution.TotalPartLength & " " & m_Units & "    Number of Lengths: " & Solution.TotalPartCount)
        AddLine("Total Waste: " & Solution.WasteLength.ToString("0.####") & " " & m_Units & "  (" & Solution.WastePercent.ToString("#0.0#") & " %)    Number of Patterns: " & Solution.CutPatterns.Count)

        Solution.CutPatterns.Sort()
        Dim PatternNumber As Integer = 1
        For Each Pattern As CutPattern In Solution.CutPatterns
            AddLine("")
            AddLine("#" & PatternNumber & " " & Pattern.Stock.PartNumber & " - " & Pattern.Stock.Length & " " & m_Units & "    Quantity: " & Pattern.Quantity & "    Waste: " & Pattern.WasteLength.ToString("0.####") & " " & m_Units)
            PatternNumber += 1
            AddPartLines(Pattern.Parts)
        Next
        If Solution.UnAssignedParts.Count > 0 Then
            AddLine("")
            AddLine("Unassigned Parts")
            AddPartLines(Solution.UnAssignedParts)
        End If
    End Sub

    Private Sub AddPartLines(ByVal Parts As List(Of PartLength))
        AddLine(String.Format(PartLineFormat, "Length", "ID", "Group"))
        For Each Part As PartLength In Parts
            If m_ShowParts Then
                AddLine(String.Format(PartLineFormat, Part.Length & " " & m_Units, Part.PartNumber, Part.Group))
            Else
                AddLine("    Trial Expired")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts a line on the last page, starting a new page when it is full.
    ''' </summary>
    Private Sub AddLine(ByVal Text As String)
        Dim Pages As List(Of DataDynamics.ActiveReports.Document.Page) = Document.Pages
        If Pages.Count = 0 OrElse Pages(Pages.Count - 1).Lines.Count >= LinesPerPage Then
            Pages.Add(New DataDynamics.ActiveReports.Document.Page)
        End If
        Pages(Pages.Count - 1).Lines.Add(Text)
    End Sub
End Class
