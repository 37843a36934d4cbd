' Each routine records one statistics row for a shaped piece whose bending type is numbered 34 to
' 43. It adds that type's segment lengths into a total CDNC and passes the total through
' Hieu_Chinh_Chieu_Dai with DK. It then scales the result by the piece count SL2, which is SL1
' times CK_Num, and divides by 1000. The weight is that scaled length times DK squared times a
' fixed factor. Every routine ends by handing its inputs and results to Add_TK_Ex under its own
' type code.
Partial Module molThongKe
    ''' <summary>
    ''' Type 34 counts L1, L2 and M twice each and L3 once.
    ''' </summary>
    Public Sub Add_TK_Type34_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, L3 As Object, _
                                M As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        ' SL2 is the total piece count. For example, SL1 = 4 and CK_Num = 3 give SL2 = 12, and
        ' that value also goes into the row.
        Dim SL2 As Object = SL1 * CK_Num
        ' CDNC is an Integer, so any fractional total is rounded here, and again when the adjusted
        ' length is stored on the next line.
        CDNC = 2 * L1 + 2 * L2 + L3 + 2 * M
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        ' For example, an adjusted CDNC of 250 with SL2 = 12 gives KL_CDNC = 3000 / 1000 = 3.
        KL_CDNC = (CDNC * SL2) / 1000
        ' The weight grows with the square of DK, so doubling DK gives four times the weight for
        ' the same KL_CDNC.
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        ' Add_TK_Ex takes positional arguments whose order changes with the type code. Nothing
        ' holds the slots this type leaves empty.
        Add_TK_Ex(X, Y, 34, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub
    Public Sub Add_TK_Type35_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, M As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        Dim SL2 As Object = SL1 * CK_Num
        ' Type 35 counts L1 once, and L2 and M twice each.
        CDNC = L1 + 2 * L2 + 2 * M
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        KL_CDNC = (CDNC * SL2) / 1000
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        ' M goes into the same slot that types 34 and 43 use for it, which is the eighth slot
        ' after SH.
        Add_TK_Ex(X, Y, 35, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub
    Public Sub Add_TK_Type36_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, L3 As Object, L4 As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        Dim SL2 As Object = SL1 * CK_Num
        ' Type 36 adds its four segments once each and leaves no Nothing among the first four
        ' length slots.
        CDNC = L1 + L2 + L3 + L4
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        KL_CDNC = (CDNC * SL2) / 1000
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        Add_TK_Ex(X, Y, 36, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub
    Public Sub Add_TK_Type37_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, L3 As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        Dim SL2 As Object = SL1 * CK_Num
        CDNC = 2 * L1 + 2 * L2 + L3
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        KL_CDNC = (CDNC * SL2) / 1000
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        Add_TK_Ex(X, Y, 37, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub
    Public Sub Add_TK_Type38_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, L3 As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        Dim SL2 As Object = SL1 * CK_Num
        ' Types 38 and 39 use the same formula. Only the type code sent to Add_TK_Ex tells their
        ' rows apart.
        CDNC = L1 + L2 + L3
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        KL_CDNC = (CDNC * SL2) / 1000
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        Add_TK_Ex(X, Y, 38, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub
    Public Sub Add_TK_Type39_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, L3 As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        Dim SL2 As Object = SL1 * CK_Num
        CDNC = L1 + L2 + L3
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        KL_CDNC = (CDNC * SL2) / 1000
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        Add_TK_Ex(X, Y, 39, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub
    Public Sub Add_TK_Type40_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, R As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        Dim SL2 As Object = SL1 * CK_Num
        ' The arc term 3.14 * R is usually fractional. With R = 50, L1 = 100 and L2 = 20, the
        ' total is 157 + 200 + 40 = 397, which the Integer store keeps without change.
        CDNC = 3.14 * R + 2 * L1 + 2 * L2
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        KL_CDNC = (CDNC * SL2) / 1000
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        ' R takes the ninth slot after SH, just past the slot M uses in the other types.
        Add_TK_Ex(X, Y, 40, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, R, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub
    Public Sub Add_TK_Type41_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        Dim SL2 As Object = SL1 * CK_Num
        ' Type 41 counts L1 twice and L2 once. For example, L1 = 100 and L2 = 50 give 250 before
        ' adjustment.
        CDNC = 2 * L1 + L2
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        KL_CDNC = (CDNC * SL2) / 1000
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        Add_TK_Ex(X, Y, 41, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub
    Public Sub Add_TK_Type42_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, L3 As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        Dim SL2 As Object = SL1 * CK_Num
        ' This is the same formula as type 37, so the two types differ only in the code stored in
        ' the row.
        CDNC = 2 * L1 + 2 * L2 + L3
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        KL_CDNC = (CDNC * SL2) / 1000
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        Add_TK_Ex(X, Y, 42, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub
    Public Sub Add_TK_Type43_Ex(X As Object, Y As Object, SH As Object, L1 As Object, L2 As Object, L3 As Object, L4 As Object, M As Object, DK As Object, SL1 As Object, CK_Num As Object)
        Dim CDNC As Integer, KL_CDNC As Decimal, KL_Nhom_II As Decimal
        Dim SL2 As Object = SL1 * CK_Num
        ' Type 43 adds all five lengths once each. M is part of the sum here, while types 34 and
        ' 35 count it twice.
        CDNC = L1 + L2 + L3 + L4 + M
        CDNC = Hieu_Chinh_Chieu_Dai(CDNC, DK)
        KL_CDNC = (CDNC * SL2) / 1000
        KL_Nhom_II = (DK ^ 2 * 0.006165376) * KL_CDNC
        Add_TK_Ex(X, Y, 43, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, CDNC, SL1, SL2, KL_CDNC, KL_Nhom_II)
    End Sub

End Module
