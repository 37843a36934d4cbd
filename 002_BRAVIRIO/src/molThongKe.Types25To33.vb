' Each routine turns the segment lengths of one shape type, numbered 25 to 33, into a cut length,
' a total count, a total length and a weight value, and passes them with its type number to
' Add_TK_Ex. Every routine runs the same steps: SLCK is SL1 times CK_Num, DaiCT is a sum of
' segments that depends on the type, Hieu_Chinh_Chieu_Dai adjusts DaiCT using DK, TrLuong is DaiCT
' times SLCK over 1000, and VL is DK squared times 0.006165376 times TrLuong. Only the length sum
' and the argument slots differ between types, and the routines share no state.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports System.Windows.Forms
Imports System.Math
Imports System.ComponentModel.TypeConverter
Imports System.Drawing

Partial Module molThongKe

#Region "Thong ke canh"

    ''' <summary>
    ''' Parameters have no declared types, so they are Object and the arithmetic is late-bound.
    ''' Example: L1=100, L2=200, L3=300, L4=400, M=50 gives 1100; if the adjustment leaves it
    ''' unchanged, SL1=2 and CK_Num=5 give SLCK=10, TrLuong=11, and DK=10 gives VL=6.7819136.
    ''' </summary>
    Sub Add_TK_Type25_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim VL As Decimal, DaiCT As Integer
        Dim TrLuong As Decimal
        Dim SLCK As Object
        SLCK = SL1 * CK_Num
        DaiCT = L1 + L2 + L3 + L4 + 2 * M
        ' The adjustment runs before TrLuong, so the total length and the weight both use the
        ' adjusted value, and its result is stored back into an Integer.
        DaiCT = Hieu_Chinh_Chieu_Dai(DaiCT, DK)
        ' The division by 1000 turns the product into a larger unit, so the value is no longer in
        ' the same unit as DaiCT.
        TrLuong = DaiCT * SLCK / 1000

        VL = DK ^ 2 * 0.006165376 * TrLuong
        ' Arguments are positional. M sits in the twelfth slot in every type that has it, and
        ' Nothing fills the unused slots, so the layout chosen by the type number lines up.
        Call Add_TK_Ex(X, Y, 25, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, DaiCT, SL1, SLCK, TrLuong, VL)
    End Sub

    ''' <summary>
    ''' Uses the same length sum and argument slots as type 30, and differs only in the type number
    ''' it passes on.
    ''' </summary>
    Sub Add_TK_Type26_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim VL As Decimal, DaiCT As Integer
        Dim TrLuong As Decimal
        Dim SLCK As Object
        SLCK = SL1 * CK_Num
        DaiCT = L1 + L2 + L3 + 2 * M
        DaiCT = Hieu_Chinh_Chieu_Dai(DaiCT, DK)
        TrLuong = DaiCT * SLCK / 1000
        VL = DK ^ 2 * 0.006165376 * TrLuong
        Call Add_TK_Ex(X, Y, 26, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, DaiCT, SL1, SLCK, TrLuong, VL)
    End Sub

    ''' <summary>
    ''' L1 and L2 each count twice and L3 once, and there is no M term, so the twelfth slot gets
    ''' Nothing.
    ''' </summary>
    Sub Add_TK_Type27_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim VL As Decimal, DaiCT As Integer
        Dim TrLuong As Decimal
        Dim SLCK As Object
        SLCK = SL1 * CK_Num
        DaiCT = 2 * L1 + 2 * L2 + L3
        DaiCT = Hieu_Chinh_Chieu_Dai(DaiCT, DK)
        TrLuong = DaiCT * SLCK / 1000
        VL = DK ^ 2 * 0.006165376 * TrLuong
        Call Add_TK_Ex(X, Y, 27, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, DaiCT, SL1, SLCK, TrLuong, VL)
    End Sub

    Sub Add_TK_Type28_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim VL As Decimal, DaiCT As Integer
        Dim TrLuong As Decimal
        Dim SLCK As Object
        SLCK = SL1 * CK_Num
        DaiCT = 2 * L1 + 2 * M
        DaiCT = Hieu_Chinh_Chieu_Dai(DaiCT, DK)
        TrLuong = DaiCT * SLCK / 1000
        VL = DK ^ 2 * 0.006165376 * TrLuong
        Call Add_TK_Ex(X, Y, 28, SH, L1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, DaiCT, SL1, SLCK, TrLuong, VL)
    End Sub

    ''' <summary>
    ''' L1 counts four times.
    ''' </summary>
    Sub Add_TK_Type29_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal M, ByVal H, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim VL As Decimal, DaiCT As Integer
        Dim TrLuong As Decimal
        Dim SLCK As Object
        SLCK = SL1 * CK_Num
        DaiCT = 4 * L1 + 2 * M
        DaiCT = Hieu_Chinh_Chieu_Dai(DaiCT, DK)
        TrLuong = DaiCT * SLCK / 1000
        VL = DK ^ 2 * 0.006165376 * TrLuong
        ' H goes in the fifteenth slot, and it does not enter the cut length.
        Call Add_TK_Ex(X, Y, 29, SH, L1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, H, DK, DaiCT, SL1, SLCK, TrLuong, VL)
    End Sub

    Sub Add_TK_Type30_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim VL As Decimal, DaiCT As Integer
        Dim TrLuong As Decimal
        Dim SLCK As Object
        SLCK = SL1 * CK_Num
        DaiCT = L1 + L2 + L3 + 2 * M
        DaiCT = Hieu_Chinh_Chieu_Dai(DaiCT, DK)
        TrLuong = DaiCT * SLCK / 1000
        VL = DK ^ 2 * 0.006165376 * TrLuong
        Call Add_TK_Ex(X, Y, 30, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, DaiCT, SL1, SLCK, TrLuong, VL)
    End Sub

    Sub Add_TK_Type31_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim VL As Decimal, DaiCT As Integer
        Dim TrLuong As Decimal
        Dim SLCK As Object
        SLCK = SL1 * CK_Num
        DaiCT = L1 + L2 + L3 + L4 + 2 * M
        DaiCT = Hieu_Chinh_Chieu_Dai(DaiCT, DK)
        TrLuong = DaiCT * SLCK / 1000
        VL = DK ^ 2 * 0.006165376 * TrLuong
        Call Add_TK_Ex(X, Y, 31, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, DaiCT, SL1, SLCK, TrLuong, VL)
    End Sub

    ''' <summary>
    ''' R is passed in the thirteenth slot.
    ''' </summary>
    Sub Add_TK_Type32_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal M, ByVal R, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim VL As Decimal, DaiCT As Integer
        Dim TrLuong As Decimal
        Dim SLCK As Object
        SLCK = SL1 * CK_Num
        ' 3.14*R is a Double, and storing it in the Integer DaiCT rounds to the nearest whole
        ' number, with ties going to the even one. For example, R=15 with every other term zero
        ' gives 47.1, which is stored as 47.
        DaiCT = 3.14 * R + 2 * L1 + 2 * L2 + 2 * M
        DaiCT = Hieu_Chinh_Chieu_Dai(DaiCT, DK)
        TrLuong = DaiCT * SLCK / 1000
        VL = DK ^ 2 * 0.006165376 * TrLuong
        Call Add_TK_Ex(X, Y, 32, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, R, Nothing, Nothing, DK, DaiCT, SL1, SLCK, TrLuong, VL)
    End Sub

    ''' <summary>
    ''' L1, L2 and L3 each count twice and L4 once; this type has no M, so the twelfth slot is
    ''' Nothing.
    ''' </summary>
    Sub Add_TK_Type33_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim VL As Decimal, DaiCT As Integer
        Dim TrLuong As Decimal
        Dim SLCK As Object
        SLCK = SL1 * CK_Num
        DaiCT = 2 * L1 + 2 * L2 + 2 * L3 + L4
        DaiCT = Hieu_Chinh_Chieu_Dai(DaiCT, DK)
        TrLuong = DaiCT * SLCK / 1000
        VL = DK ^ 2 * 0.006165376 * TrLuong
        Call Add_TK_Ex(X, Y, 33, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, DaiCT, SL1, SLCK, TrLuong, VL)
    End Sub
#End Region

End Module
