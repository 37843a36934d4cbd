' Each routine turns one bent-bar shape code (44 to 53) into a statistics row. It sums the shape's
' segment lengths into a developed length and passes that through Hieu_Chinh_Chieu_Dai with the
' diameter DK. It then multiplies SL1 by CK_Num, derives a total length and a mass, and hands
' everything to Add_TK_Ex with the shape number. The routines share no state; they differ only in
' which segments are summed, which are doubled, and which Add_TK_Ex slots they fill. Parameters
' are untyped, so all arithmetic is late-bound on Object values.
Imports System.Math
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry


Partial Module molThongKe
#Region "\\\\\\\\\\ QUẢN LÝ THỐNG KÊ THÉP SÀN MÁI ///////////"
    Sub Add_TK_Type44_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal L5, ByVal L6, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        ' Segments L3 and L4 count twice. For example, L1=100, L2=200, L3=300, L4=50, L5=400,
        ' L6=150 gives 100+200+600+100+400+150 = 1550; assigning the sum to the Integer CD_D
        ' rounds away any fraction.
        CD_D = L1 + L2 + 2 * L3 + 2 * L4 + L5 + L6
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        ' Dividing by 1000 scales the length-times-count product; if the adjustment leaves CD_D at
        ' 1550 and SL1=4, CK_Num=3 (total 12), then TLTT = 1550*12/1000 = 18.6.
        TLTT = (CD_D * TongSanPham) / 1000
        ' The mass grows with the square of DK. DK=10 and TLTT=18.6 give 100*0.006165376*18.6 ≈
        ' 11.4676, and the Double result is converted to Decimal.
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        ' The segment slots this shape does not use, and the H slot, are passed as Nothing.
        Add_TK_Ex(X, Y, 44, SH, L1, L2, L3, L4, L5, L6, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

    Sub Add_TK_Type45_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal L5, ByVal L6, ByVal L7, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        ' L4 and L5 count twice here; this is the only shape in the module that fills all seven
        ' segment slots.
        CD_D = L1 + L2 + L3 + 2 * L4 + 2 * L5 + L6 + L7
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        TLTT = (CD_D * TongSanPham) / 1000
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        Add_TK_Ex(X, Y, 45, SH, L1, L2, L3, L4, L5, L6, L7, Nothing, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

    Sub Add_TK_Type46_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        ' Types 46, 47 and 52 use the same plain three-segment sum and differ only in the shape
        ' number sent to Add_TK_Ex.
        CD_D = L1 + L2 + L3
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        TLTT = (CD_D * TongSanPham) / 1000
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        Add_TK_Ex(X, Y, 46, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

    Sub Add_TK_Type47_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        CD_D = L1 + L2 + L3
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        TLTT = (CD_D * TongSanPham) / 1000
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        Add_TK_Ex(X, Y, 47, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

    Sub Add_TK_Type48_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        CD_D = L1 + L2 + L3 + M
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        TLTT = (CD_D * TongSanPham) / 1000
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        ' M is not a segment slot: it goes in the first position after the seven L slots, so L4 to
        ' L7 are passed as Nothing.
        Add_TK_Ex(X, Y, 48, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

    Sub Add_TK_Type49_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        CD_D = L1 + L2 + L3 + L4
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        TLTT = (CD_D * TongSanPham) / 1000
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        Add_TK_Ex(X, Y, 49, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

    Sub Add_TK_Type50_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        ' Type 50 adds M once; type 51 below is otherwise identical but counts M twice.
        CD_D = L1 + L2 + L3 + L4 + M
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        TLTT = (CD_D * TongSanPham) / 1000
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        Add_TK_Ex(X, Y, 50, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

    Sub Add_TK_Type51_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        CD_D = L1 + L2 + L3 + L4 + 2 * M
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        TLTT = (CD_D * TongSanPham) / 1000
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        Add_TK_Ex(X, Y, 51, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

    Sub Add_TK_Type52_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        CD_D = L1 + L2 + L3
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        TLTT = (CD_D * TongSanPham) / 1000
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        Add_TK_Ex(X, Y, 52, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

    Sub Add_TK_Type53_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim CD_D As Integer
        Dim TLTT As Decimal
        Dim TongSanPham As Object = SL1 * CK_Num
        ' Same sum and slot layout as type 48; only the shape number 53 differs.
        CD_D = L1 + L2 + L3 + M
        CD_D = Hieu_Chinh_Chieu_Dai(CD_D, DK)
        TLTT = (CD_D * TongSanPham) / 1000
        Dim TL As Decimal = (DK ^ 2 * 0.006165376) * TLTT
        Add_TK_Ex(X, Y, 53, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, CD_D, SL1, TongSanPham, TLTT, TL)
    End Sub

#End Region
End Module
