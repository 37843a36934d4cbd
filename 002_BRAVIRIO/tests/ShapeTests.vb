Imports Autodesk.AutoCAD.DatabaseServices
Imports BRAVIRIO

''' <summary>Each shape's cut length, lap allowance and weight as they reach the block's attributes.</summary>
Public Class ShapeTests

    ''' <summary>
    ''' Cut lengths follow Bar's defaults: shape 21 is 100 + 200 + 2 × 300 + 400 + 500 = 1800, and
    ''' shape 40 is 2 × 100 + 2 × 200 + π × 70 ≈ 819.9, stored as 820.
    ''' </summary>
    <Theory>
    <InlineData(1, 10, 200)>
    <InlineData(3, 10, 320)>
    <InlineData(5, 10, 300)>
    <InlineData(8, 10, 600)>
    <InlineData(13, 10, 720)>
    <InlineData(15, 10, 371)>
    <InlineData(16, 10, 600)>
    <InlineData(17, 10, 300)>
    <InlineData(20, 10, 600)>
    <InlineData(21, 10, 1800)>
    <InlineData(23, 10, 1000)>
    <InlineData(24, 10, 1000)>
    <InlineData(27, 10, 900)>
    <InlineData(29, 10, 520)>
    <InlineData(37, 10, 900)>
    <InlineData(38, 10, 600)>
    <InlineData(40, 10, 820)>
    Public Sub EachShape_ReachesItsBlockWithCutLengthTotalsAndWeight(ByVal shape As Integer, ByVal diameter As Integer, ByVal cut As Decimal)
        Dim row = Bar("7", shape, diameter, 3)
        ' Component count 2 times bar count 3 gives SLA 6.
        Save("C:\DALRIVIKTemp\DRALETO\Export.tk5", Component("Dam", 2), row)
        ' Last() passes over the title block, which is drawn first.
        Dim block = Drawn(Sub() Call New myCommand().Import_DRALETO()).OfType(Of BlockReference)().Last()
        Dim values = Attributes(block)
        Dim lengths As New Dictionary(Of String, Integer) From {{"L1", row.F_L1}, {"L2", row.G_L2}, {"L3", row.H_L3},
            {"L4", row.I_L4}, {"L5", row.J_L5}, {"M", row.M_M}, {"R", row.N_R}, {"D", row.P_D}, {"H", row.Q_H}}
        Assert.Equal("TK_" & (shape + 1), BlockName(block))
        ' Only the length tags that the block defines are compared.
        Assert.All(values.Where(Function(a) lengths.ContainsKey(a.Key)), Sub(a) Assert.Equal(lengths(a.Key).ToString(), a.Value))
        Dim total = cut * 6 / 1000
        Assert.Equal({"7", diameter.ToString(), cut.ToString(), "3", "6"}, {values("SH"), values("DK"), values("DAI"), values("SL1"), values("SLA")})
        ' For shape 1, 200 × 6 / 1000 = 1.2 and 100 × 0.006165376 × 1.2 ≈ 0.74, so DT is 1.2 and
        ' TL is 0.7.
        Assert.Equal({Math.Round(total, 1), Math.Round(diameter ^ 2 * 0.006165376D * total, 1)}, {CDec(values("DT")), CDec(values("TL"))})
    End Sub

End Class
