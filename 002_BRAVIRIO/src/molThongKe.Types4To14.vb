' Computes cutting-list figures for shape types 4 through 14 and hands each result row to
' Add_TK_Ex. Each shape sub turns its segment lengths into one total with its own formula, adjusts
' that total through Hieu_Chinh_Chieu_Dai using DK, scales it by the multiplied count, and derives
' a weighted total from the square of DK. The subs share no state. Their only link is the
' identical Add_TK_Ex call, whose slot layout must stay in the same order for every shape.
Partial Module molThongKe

#Region "Diem nhanh 4 toa do"
    ''' <summary>
    ''' Every Add_TK_TypeN_Ex runs the same steps in the same order: bar count, cut length, adjusted
    ''' length, total length, weight, then one Add_TK_Ex call tagged with shape number N. Nothing
    ''' fills the columns this shape leaves empty.
    ''' </summary>
    Public Sub Add_TK_Type4_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L2 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, _
        ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        ' SL multiplies the per-member count by CK_Num, and CInt rounds half to even, so a product
        ' of 2.5 becomes 2 and 3.5 becomes 4.
        SL = CInt(SL1 * CK_Num)
        ' Shape 4 has no first length: the total is L2 plus two M segments, so L2 = 1000 and M =
        ' 100 give L = 1200.
        L = CInt(L2 + (2 * M))
        ' The adjusted length Ldm, not the raw L, drives both totals below and is the length that
        ' gets recorded.
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        ' Ldm * SL is Integer multiplication, so a product beyond Integer range raises an overflow
        ' before the division by 1000. The quotient is a Double and is stored as a Decimal. With
        ' Ldm = 1200 and SL = 6 this gives 7.2.
        TLThep = (Ldm * SL / 1000)
        ' The result grows with the square of DK: DK = 10 and TLThep = 7.2 give 100 * 0.006165376
        ' * 7.2 = 4.43907072.
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        ' Argument order matters. The shape number comes fourth, then SH, the length slots L1 to
        ' L3, the M slot twelfth, then DK, Ldm, the raw count SL1, the multiplied count SL and
        ' both totals. Shape 4 leaves the L1 slot empty.
        Add_TK_Ex(X, Y, 4, SH, Nothing, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type5_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        ' Shape 5 is just the sum of two segments, with no M term.
        L = CInt(L1 + L2)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        Add_TK_Ex(X, Y, 5, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type6_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        ' Shape 6 adds a single M, whereas shape 7 adds two.
        L = CInt(L1 + L2 + M)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        Add_TK_Ex(X, Y, 6, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type7_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        ' For L1 = 800, L2 = 400 and M = 100 the total is 1400.
        L = CInt(L1 + L2 + 2 * M)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        Add_TK_Ex(X, Y, 7, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type8_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        ' This is the same sum of three lengths as shape 9; the two differ only in the shape
        ' number passed on.
        L = CInt(L1 + L2 + L3)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        Add_TK_Ex(X, Y, 8, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type9_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        L = CInt(L1 + L2 + L3)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        Add_TK_Ex(X, Y, 9, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type10_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        ' This has one M term, against two in shape 11.
        L = CInt(L1 + L2 + L3 + M)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        Add_TK_Ex(X, Y, 10, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type11_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        ' L1 = 600, L2 = 300, L3 = 600 and M = 100 give 1700.
        L = CInt(L1 + L2 + L3 + 2 * M)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        Add_TK_Ex(X, Y, 11, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type12_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        ' L2 and M are counted twice but L1 only once: L1 = 500, L2 = 300 and M = 80 give 500 +
        ' 600 + 160 = 1260.
        L = CInt(L1 + 2 * L2 + 2 * M)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        Add_TK_Ex(X, Y, 12, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type13_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        ' Every segment counts twice: L1 = 400, L2 = 200 and M = 50 give 1300, while the recorded
        ' slots hold the single values L1, L2 and M.
        L = CInt(2 * L1 + 2 * L2 + 2 * M)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        Add_TK_Ex(X, Y, 13, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub

    Public Sub Add_TK_Type14_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer

        Dim TLThep As Decimal
        Dim Ldm As Integer
        Dim SL As Integer
        Dim TLThepCK As Decimal

        SL = CInt(SL1 * CK_Num)
        ' L1 and L2 count twice and L3 once: 200, 300 and 500 give 1500.
        L = CInt(2 * L1 + 2 * L2 + L3)
        Ldm = CInt(Hieu_Chinh_Chieu_Dai(L, DK))
        TLThep = (Ldm * SL / 1000)
        TLThepCK = DK ^ 2 * 0.006165376 * TLThep

        ' Shape 14 has no M, so the twelfth slot stays Nothing.
        Add_TK_Ex(X, Y, 14, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, Ldm, SL1, SL, TLThep, TLThepCK)
    End Sub
#End Region

End Module
