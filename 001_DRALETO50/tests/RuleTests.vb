Imports System.IO

''' <summary>The rules that the main window's jobs rest on.</summary>
Public Class RuleTests

    <Theory>
    <InlineData(11700, 16, 11700)>
    <InlineData(25000, 16, 26280)>
    <InlineData(22760, 16, 23400)>
    Public Sub HieuChinhChieuDai_AddsA40DiameterLapPerSplice(ByVal length As Decimal, ByVal diameter As Decimal, ByVal expected As Decimal)
        ' With diameter 16 a lap is 40 × 16 = 640. So 11700 stays the same, 22760 + 640 = 23400,
        ' and 25000 + 2 × 640 = 26280.
        Assert.Equal(expected, Hieu_Chinh_Chieu_Dai(length, diameter))
    End Sub

    <Theory>
    <InlineData(6, 50)>
    <InlineData(7, 60)>
    <InlineData(10, 80)>
    <InlineData(11, 100)>
    Public Sub GetM_FollowsTheDiameter(ByVal diameter As Integer, ByVal expected As Integer)
        ' The cases sit on both sides of each step: 6 and 7 give different values, and so do 10
        ' and 11.
        Assert.Equal(expected, Get_M(diameter))
    End Sub

    <Theory>
    <InlineData(5, "txtL1", "L1 không phù hợp!")>
    <InlineData(1, "txtL2", "L2 không phù hợp!")>
    <InlineData(8, "txtL3", "L3 không phù hợp!")>
    <InlineData(24, "txtL4", "L4 không phù hợp!")>
    <InlineData(21, "txtL5", "L5 không phù hợp!")>
    <InlineData(3, "txtM", "M không phù hợp!")>
    <InlineData(15, "txtD", "D không phù hợp!")>
    <InlineData(29, "txtH", "H không phù hợp!")>
    <InlineData(40, "txtR", "R không phù hợp!")>
    <InlineData(15, "txtL1", Nothing)>
    Public Sub AddBar_RefusesOnlyALengthThatTheShapeNeeds(ByVal shape As Integer, ByVal box As String, ByVal message As String)
        Dim main = NewProject()
        AddComponent(main, "Dam", "1")
        ' The shape is set directly. Every box gets 1000 except the one under test, which gets 0.
        SYS_TK_Type = shape
        For Each name In {"txtL1", "txtL2", "txtL3", "txtL4", "txtL5", "txtM", "txtR", "txtD", "txtH"}
            ' The recursive Find also reaches boxes placed inside containers.
            main.Controls.Find(name, True)(0).Text = If(name = box, "0", "1000")
        Next
        Assert.Equal(message, MessageOf(Sub() main.butAdd.PerformClick()))
        ' A refused bar leaves only the header. Shape 15 has no L1, so its zero L1 passes and the
        ' list grows to 2 rows.
        Assert.Equal(If(message Is Nothing, 2, 1), TK_Num)
    End Sub

    <Fact>
    Public Sub SaveFileEx_ReplacesTheFileWithRecordsThatOpenFileExReadsBack()
        Dim file = Path.GetTempFileName()
        ' The file starts with 1000 zero bytes, so the length of 160 checked below shows that
        ' saving replaces the file, at 80 bytes per record.
        IO.File.WriteAllBytes(file, New Byte(999) {})
        Dim header As New Thong_Ke_Info With {.A_Symbol = 1, .B_Name = "Dam D1", .E_SL = 2}
        Dim bar As New Thong_Ke_Info With {.A_Symbol = 2, .B_Name = "1", .C_Type = 21, .D_Fi = 16, .E_SL = 3, .F_L1 = 1,
            .G_L2 = 2, .H_L3 = 3, .I_L4 = 4, .J_L5 = 5, .K_L6 = 6, .L_L7 = 7, .M_M = 8, .N_R = 9, .P_D = 10, .Q_H = 11}
        TK_List(1) = header
        TK_List(2) = bar
        TK_Num = 2
        Save_File_Ex(file)
        ' Clearing the slots means the records compared below come only from the file.
        TK_List(1) = Nothing
        TK_List(2) = Nothing
        Open_File_Ex(file)
        Assert.Equal(160, New FileInfo(file).Length)
        Assert.Equal(2, TK_Num)
        ' Names come back padded to 20 characters, so the expected names are padded before the
        ' whole records are compared.
        header.B_Name = "Dam D1".PadRight(20)
        bar.B_Name = "1".PadRight(20)
        Assert.Equal({header, bar}, {TK_List(1), TK_List(2)})
    End Sub

    <Fact>
    Public Sub DelComponent_OfTheLastComponentKeepsTheRowsBefore()
        Dim main = NewProject()
        AddComponent(main, "A", "1") : AddBar(main, "18", "2", "4000")
        AddComponent(main, "B", "1") : AddBar(main, "18", "2", "4000")
        ' Row 3 is the header of B, the last component.
        ClickRow(main, 3)
        MessageOf(Sub() main.butCK_Del.PerformClick(), DialogResult.Yes)
        Assert.Equal("#A 1", Rows())
        ' Only A's header and bar remain, and row 2, A's bar, becomes current.
        Assert.Equal(2, SYS_Current_ID)
    End Sub

End Class
