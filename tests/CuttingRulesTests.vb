''' <summary>
''' The rules the calculation rests on, through LengthWiseProject as MainForm drives it.
''' </summary>
Public Class CuttingRulesTests

    <Fact>
    Public Sub PartsLongerThanLongestStockLessMinOffCutAreUnassigned()
        OnUiThread(Sub()
                       Dim Project As New LengthWiseProject
                       Project.Settings.MinOffCutLength = 10
                       ' The only stock is 100 long, and 100 less the minimum off-cut of 10 leaves
                       ' 90, so the 95 part has nowhere to go while the 50 part fits.
                       FillProject(Project, {{100, -1, "S"}}, {{95, 1, "", "long"}, {50, 1, "", "short"}})
                       Dim Solution As Result = Calculated(Project)
                       ' Assert.Equal on sequences checks order and count, so exactly one part may
                       ' be unassigned and exactly one may be cut.
                       Assert.Equal({"long"}, Solution.UnAssignedParts.Select(Function(p) p.PartNumber))
                       Assert.Equal({"short"}, Solution.CutPatterns.SelectMany(Function(cp) cp.Parts).Select(Function(p) p.PartNumber))
                   End Sub)
    End Sub

    <Fact>
    Public Sub StockQuantitiesAreRespected()
        OnUiThread(Sub()
                       Dim Project As New LengthWiseProject
                       ' Short stock cuts 50s without waste, so only its quantity keeps more of it from being used.
                       FillProject(Project, {{100, 2, "Short"}, {290, -1, "Long"}}, {{50, 10, "", ""}})
                       Dim Solution As Result = Calculated(Project)
                       Dim ShortUsed As Integer = Solution.CutPatterns.Where(Function(cp) cp.Stock.PartNumber = "Short").Sum(Function(cp) cp.Quantity)
                       ' The lower bound of 0 lets the calculation use only Long stock, so the
                       ' test checks just the upper bound of 2.
                       Assert.InRange(ShortUsed, 0, 2)
                       Assert.Empty(Solution.UnAssignedParts)
                       ' All ten 50 parts must be placed, whether on Short or Long stock.
                       Assert.Equal(10, Solution.TotalPartCount)

                       ' Stock of quantity 0 is none: a part that only it could take is unassigned, and the calculation ends.
                       Project = New LengthWiseProject
                       ' The 90 part is longer than the 50 stock, and the 40 parts fit in it.
                       FillProject(Project, {{100, 0, "None"}, {50, -1, "Short"}}, {{90, 1, "", "long"}, {40, 2, "", ""}})
                       Solution = Calculated(Project)
                       Assert.Equal({"long"}, Solution.UnAssignedParts.Select(Function(p) p.PartNumber))
                       ' Distinct collapses the patterns' stock names, so this checks that no
                       ' pattern uses the stock of quantity 0.
                       Assert.Equal({"Short"}, Solution.CutPatterns.Select(Function(cp) cp.Stock.PartNumber).Distinct())
                   End Sub)
    End Sub

    <Fact>
    Public Sub CutWidthIsCountedInWaste()
        OnUiThread(Sub()
                       Dim Project As New LengthWiseProject
                       Project.Settings.CutWidth = 2
                       FillProject(Project, {{100, 1, "S"}}, {{30, 3, "", ""}})
                       Dim Solution As Result = Calculated(Project)
                       Assert.Single(Solution.CutPatterns)
                       ' Three 30 parts use 90 of the 100, and the expected waste counts two cut
                       ' widths of 2, not three: 100 - 90 - 4 = 6.
                       Assert.Equal(100 - 90 - 2 * 2, Solution.CutPatterns(0).WasteLength)
                       ' With a single pattern, the total waste equals that pattern's waste of 6.
                       Assert.Equal(6, Solution.WasteLength)

                       ' A part added to a stock already in use needs its own cut too.
                       Project = New LengthWiseProject
                       Project.Settings.MinOffCutLength = 20
                       Project.Settings.CutWidth = 5
                       FillProject(Project, {{100, -1, "S"}}, {{40, 2, "", ""}})
                       ' Both 40 parts on one bar would leave 20 before any cut, and even one cut
                       ' of 5 takes that under the minimum off-cut of 20, so every pattern stays
                       ' in range only if each part gets its own bar.
                       Assert.All(Calculated(Project).CutPatterns, Sub(cp) Assert.InRange(cp.WasteLength, 20, 100))
                   End Sub)
    End Sub

    <Fact>
    Public Sub EqualPatternsMergeWithAQuantity()
        OnUiThread(Sub()
                       Dim Project As New LengthWiseProject
                       ' Each 100 part fills a 100 bar exactly, so all three bars share one
                       ' pattern, which must appear once with Quantity 3 and count as three stock
                       ' lengths.
                       FillProject(Project, {{100, -1, "S"}}, {{100, 3, "", "P"}})
                       Dim Solution As Result = Calculated(Project)
                       Assert.Single(Solution.CutPatterns)
                       Assert.Equal(3, Solution.CutPatterns(0).Quantity)
                       Assert.Equal(3, Solution.StockCount)
                   End Sub)
    End Sub
End Class
