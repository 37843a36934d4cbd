Imports System.IO
Imports Autodesk.AutoCAD.DatabaseServices
Imports BRAVIRIO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test a command, run as the host runs it, with the point typed on the console.</summary>
Public Class CommandTests

    ''' <summary>
    ''' Fixed export location that Save writes and Import_DRALETO reads; several tests replace it,
    ''' so they run one at a time.
    ''' </summary>
    Private Const Export As String = "C:\DALRIVIKTemp\DRALETO\Export.tk5"

    ' Two components; the first bar is long enough for one lap.
    Private Shared Function Schedule() As Thong_Ke_Info()
        ' Rows 1 and 2 fall under a component counted 2, and row 4 under one counted 3. Their
        ' totals are 3 × 2 = 6, 4 × 2 = 8 and 2 × 3 = 6.
        Dim rows = {Component("Dam D1", 2), Bar("1", 1, 16, 3), Bar("2", 13, 8, 4), Component("Cot C1", 3), Bar("1", 15, 10, 2)}
        rows(1).G_L2 = 13000
        Return rows
    End Function

    <Fact>
    Public Sub ImportDraleto_DrawsTheExportedSchedule()
        Save(Export, Schedule)
        Dim drawing = Drawn(Sub() Call New myCommand().Import_DRALETO())
        Dim blocks = drawing.OfType(Of BlockReference)().ToList()
        Assert.Equal({"THONGKE_TITLE", "TK_2", "TK_14", "TK_16"}, blocks.Select(AddressOf BlockName))
        ' The title sits at the typed point (10, 20). Units start 35 lower at y −15, and rows are
        ' 15 to the right and 10 apart.
        Assert.Equal({10.0, 20.0, 25.0, -15.0, 25.0, -25.0}, {blocks(0).Position.X, blocks(0).Position.Y,
            blocks(1).Position.X, blocks(1).Position.Y, blocks(2).Position.X, blocks(2).Position.Y})
        ' With SLA 6 the total is 13640 × 6 / 1000 = 81.84, shown as 81.8, and 16² × 0.006165376 ×
        ' 81.84 ≈ 129.17 gives 129.2.
        Assert.Equal("SH=1 L2=13000 DK=16 DAI=13640 SL1=3 SLA=6 DT=81.8 TL=129.2",
                     String.Join(" ", Attributes(blocks(1)).Select(Function(a) a.Key & "=" & a.Value)))
        Assert.Equal({"Dam D1", "(sl: 2)", "Cot C1", "(sl: 3)"}, drawing.OfType(Of DBText)().Select(Function(t) t.TextString))
        ' Three column lines from Draw_Thong_Ke plus one under each of the two units.
        Assert.Equal(5, drawing.OfType(Of Line)().Count())
    End Sub

    <Fact>
    Public Sub ImportDraleto_RefusesAMissingExport()
        ' Nothing fills the schedule but writes no file.
        Save(Nothing, Schedule)
        Assert.Equal("Không tìm thấy file xuất ra!", MessageOf(Sub() Call New myCommand().Import_DRALETO()))
    End Sub

    <Fact>
    Public Sub Draleto_DrawsTheChosenFile()
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".tk5")
        Save(file, Schedule)
        Dim drawing As List(Of Entity) = Nothing
        ChooseFile(Sub() drawing = Drawn(Sub() Call New myCommand().DRALETO()), file)
        Assert.Equal({"THONGKE_TITLE", "TK_2", "TK_14", "TK_16"}, drawing.OfType(Of BlockReference)().Select(AddressOf BlockName))
    End Sub

    <Fact>
    Public Sub ImportDraleto_RefusesAMissingCdcForm()
        Dim form = Path.Combine(Path.GetDirectoryName(GetType(myCommand).Assembly.Location), "CDC_Form.dwg")
        Save(Export, Schedule)
        ' The form is put back in Finally, so later tests still find it even when the assertion
        ' fails.
        File.Move(form, form & ".away")
        Try
            Assert.Equal("Không tìm thấy file CDC_Form.dwg!", MessageOf(Sub() Call New myCommand().Import_DRALETO()))
        Finally
            File.Move(form & ".away", form)
        End Try
        ' Save cleared model space, so an empty drawing shows that the refused command drew
        ' nothing.
        Assert.Empty(Drawn(Sub() Return))
    End Sub

    <Fact>
    Public Sub TongHopThep_WritesTheWeightPerDiameterInOrder()
        Save(Export, Schedule)
        Drawn(Sub() Call New myCommand().Import_DRALETO())
        Dim drawing = Drawn(Sub() Call New myCommand().TongHopThep(), "0,0")
        ' Skip(4) passes the import's names and counts. Diameters come out ascending even though
        ' the rows hold 16, 8, 10.
        Assert.Equal({"tæng hîp cèt thÐp: (KG)", "%%c8 : 2.3", "%%c10: 1.4", "%%c16: 129.2"},
                     drawing.OfType(Of DBText)().Skip(4).Select(Function(t) t.TextString))
        ' Eleven single bars of shape 1 with diameters 8, 10, …, 28, each 200 long.
        Save(Export, {Component("Dam D1", 1)}.Concat(Enumerable.Range(1, 11).Select(Function(i) Bar("1", 1, 2 * i + 6, 1))).ToArray())
        Drawn(Sub() Call New myCommand().Import_DRALETO())
        drawing = Drawn(Sub() Call New myCommand().TongHopThep(), "0,0")
        ' 28² × 0.006165376 × 0.2 ≈ 0.97 rounds to 1 and is written with no decimal.
        Assert.Equal("%%c28: 1", drawing.OfType(Of DBText)().Last().TextString)
    End Sub

End Class
