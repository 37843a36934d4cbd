' Builds statistics rows for pipe types 54 to 63, with one Public Sub per type code. Each sub sums
' its segment lengths, passes the total and DK through Hieu_Chinh_Chieu_Dai, then derives TL and
' TL1 from the adjusted length and the count SL1 * CK_Num. It hands everything to Add_TK_Ex along
' with its type number. The subs share no state and differ only in which lengths make up L and
' which argument slots they fill.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Microsoft.VisualBasic.Strings
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry


Partial Module molThongKe

#Region "Thong Ke Duong Hoi Dai 800x800 54,55,56,57,58,59,60,61,62,63"

    ''' <summary>
    ''' Type 54 has three lengths and no M, so its raw total is L1 + L2 + L3.
    ''' </summary>
    Public Sub Add_TK_Type54_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        ' SL is the total count, not SL1: for SL1 = 2 and CK_Num = 3 it is 6, and it is this
        ' product that scales TL.
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        ' L is an Integer, so a fractional sum is rounded when assigned, half to even: 1800.5
        ' becomes 1800.
        L = L1 + L2 + L3
        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        ' The adjustment must run before this line so that TL and TL1 follow the adjusted length.
        ' With L = 1800 and SL = 6, TL = 1800 * 6 / 1000 = 10.8.
        TL = L * SL / 1000
        ' TL1 scales TL by DK squared and the fixed factor 0.006165376: with DK = 10 and TL =
        ' 10.8, TL1 = 100 * 0.006165376 * 10.8, about 6.6586.
        TL1 = (DK ^ 2) * 0.006165376 * TL

        ' Nothing fills the unused slots so that DK, L, SL1, SL, TL and TL1 keep their positions.
        ' The row gets the raw L1 to L3 but the adjusted L.
        Add_TK_Ex(X, Y, 54, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

    ''' <summary>
    ''' Type 55 adds M once to the raw length sum before the adjustment.
    ''' </summary>
    Public Sub Add_TK_Type55_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        L = L1 + L2 + L3 + M
        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        TL = L * SL / 1000
        TL1 = (DK ^ 2) * 0.006165376 * TL

        ' M goes into the slot after the four empty ones that follow L3. Types 55 to 57 are the
        ' only types here that fill that slot.
        Add_TK_Ex(X, Y, 55, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

    ''' <summary>
    ''' Type 56 computes exactly like type 55; only the type code passed on differs.
    ''' </summary>
    Public Sub Add_TK_Type56_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        L = L1 + L2 + L3 + M
        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        TL = L * SL / 1000
        TL1 = (DK ^ 2) * 0.006165376 * TL

        Add_TK_Ex(X, Y, 56, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

    Public Sub Add_TK_Type57_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal M As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        ' Unlike types 55 and 56, M counts twice here: L1 = 1000, L2 = 500, L3 = 300 and M = 200
        ' give 2200 before the adjustment.
        L = L1 + L2 + L3 + 2 * M
        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        TL = L * SL / 1000
        TL1 = (DK ^ 2) * 0.006165376 * TL

        ' The row shows the single M, while L carries the doubled amount.
        Add_TK_Ex(X, Y, 57, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

    Public Sub Add_TK_Type58_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        ' Only two lengths are summed, so L1 = 1000 and L2 = 500 give 1500 before the adjustment.
        L = L1 + L2

        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        TL = L * SL / 1000
        TL1 = (DK ^ 2) * 0.006165376 * TL

        ' Types 58 to 60 have no L3, so Nothing fills its slot.
        Add_TK_Ex(X, Y, 58, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

    ''' <summary>
    ''' Type 59 repeats the type 58 calculation and differs only in its code.
    ''' </summary>
    Public Sub Add_TK_Type59_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        L = L1 + L2

        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        TL = L * SL / 1000
        TL1 = (DK ^ 2) * 0.006165376 * TL

        Add_TK_Ex(X, Y, 59, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

    ''' <summary>
    ''' Type 60 is a third copy of the two-length calculation, with code 60.
    ''' </summary>
    Public Sub Add_TK_Type60_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        L = L1 + L2

        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        TL = L * SL / 1000
        TL1 = (DK ^ 2) * 0.006165376 * TL

        Add_TK_Ex(X, Y, 60, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

    ''' <summary>
    ''' Types 61 to 63 repeat the type 54 calculation exactly; only the type code differs.
    ''' </summary>
    Public Sub Add_TK_Type61_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        L = L1 + L2 + L3

        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        TL = L * SL / 1000
        TL1 = (DK ^ 2) * 0.006165376 * TL

        Add_TK_Ex(X, Y, 61, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

    Public Sub Add_TK_Type62_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        L = L1 + L2 + L3

        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        TL = L * SL / 1000
        TL1 = (DK ^ 2) * 0.006165376 * TL

        Add_TK_Ex(X, Y, 62, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

    Public Sub Add_TK_Type63_Ex(ByVal X As Object, ByVal Y As Object, ByVal SH As Object, ByVal L1 As Object, ByVal L2 As Object, ByVal L3 As Object, ByVal DK As Object, ByVal SL1 As Object, ByVal CK_Num As Object)
        Dim L As Integer
        Dim TL As Decimal
        Dim SL As Object = SL1 * CK_Num
        Dim TL1 As Decimal

        L = L1 + L2 + L3

        'Tu dong hieu chinh chieu dai ong
        L = Hieu_Chinh_Chieu_Dai(L, DK)

        TL = L * SL / 1000
        TL1 = (DK ^ 2) * 0.006165376 * TL

        ' The type number is a literal third argument, so a copied sub must change it as well as
        ' its own name, or its rows land under the wrong type.
        Add_TK_Ex(X, Y, 63, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, TL, TL1)

    End Sub

#End Region

End Module
