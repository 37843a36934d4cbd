Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime


Partial Module molThongKe

#Region "Mo rong - (co so do)"

    ''' <summary>
    ''' Tinh khoi luong: benh (Type 15) 
    ''' Tính cho mỗi vòng (ChuKy_Num=1), cần nhân lên khi khai báo Chu ky
    ''' </summary>
    ''' <param name="SL1">So luong (Rieng benh)</param>
    ''' <remarks>D + 2M - DK=phi mang, M==chieu cao doan cuoi, D=duong kinh - (Ov)</remarks>
    Public Sub Add_TK_Type15_Ex(ByVal X, ByVal Y, ByVal SH, ByVal D, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, KL As Decimal
        ' SL1 is the count for one cycle and SL is the count over all cycles. Both go into the
        ' row. Here the product is rounded to an Integer.
        Dim SL As Integer = SL1 * CK_Num
        ' Pi is taken as 3.14. Assigning to an Integer rounds to whole mm, with halves going to
        ' the even number. For D = 100 and M = 50 this gives 314 + 100 = 414.
        Dim DL As Integer = 3.14 * D + 2 * M
        DL = Hieu_Chinh_Chieu_Dai(DL, DK)
        ' Lengths are in mm, so dividing by 1000 gives the total metres for all bars. For DL = 414
        ' and SL = 20 that is 8.28 m.
        KL = DL * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        ' Argument positions are fixed per slot. Passing Nothing leaves a column empty, and only
        ' M, D and DK carry the shape sizes here.
        Add_TK_Ex(X, Y, 15, SH, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, D, Nothing, DK, DL, SL1, SL, KL, I)
    End Sub
    ''' <summary>
    ''' Tinh khoi luong: gay - (1 vong)
    ''' </summary>
    ''' <param name="SL1">Khai bao rieng gay, so nguyen buoc. Tra ra so Cay tuong ung - (Type 16)</param>
    ''' <remarks>DK=Phi mang, L-Cong 3 doan (2 buoc)</remarks>
    Public Sub Add_TK_Type16_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, L As Integer, KL As Decimal
        ' SL is an Object, so it keeps the product's own type. Unlike Type 15, a fractional count
        ' is not rounded here.
        Dim SL As Object = SL1 * CK_Num
        L = L1 + L2 + L3
        L = Hieu_Chinh_Chieu_Dai(L, DK)
        KL = L * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        Add_TK_Ex(X, Y, 16, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, KL, I)
    End Sub
    ''' <summary>
    ''' Tinh khoi luong: gay - (1 vong)
    ''' </summary>
    ''' <param name="SL1">Khai bao rieng gay, so nguyen buoc. Tra ra so Cay tuong ung - (Type 17)</param>
    ''' <remarks>DK=Phi mang, L=Cong 2 doan (2 buoc)</remarks>
    Public Sub Add_TK_Type17_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, L As Integer, KL As Decimal
        Dim SL As Object = SL1 * CK_Num
        L = L1 + L2
        L = Hieu_Chinh_Chieu_Dai(L, DK)
        KL = L * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        Add_TK_Ex(X, Y, 17, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, KL, I)
    End Sub
    ''' <summary>
    ''' Tinh khoi luong: gay (1 vong)
    ''' </summary>
    ''' <param name="SL1">Khai bao rieng gay, so nguyen buoc. Tra ra so Cay tuong ung - (1 buoc)</param>
    ''' <remarks>DK=Phi mang, L1, L2, ban kinh M</remarks>
    Public Sub Add_TK_Type18_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, L As Integer, KL As Decimal
        Dim SL As Object = SL1 * CK_Num
        L = L1 + L2 + M
        L = Hieu_Chinh_Chieu_Dai(L, DK)
        KL = L * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        Add_TK_Ex(X, Y, 18, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, L, SL1, SL, KL, I)
    End Sub
    ''' <summary>
    ''' Tinh khoi luong: gay (1 vong)
    ''' </summary>
    ''' <param name="SL1">Khai bao rieng gay, so nguyen buoc. Tra ra so Cay tuong ung - (1 buoc)</param>
    ''' <remarks>DK=Phi mang, L1, L2, ban kinh M</remarks>
    Public Sub Add_TK_Type19_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, KL As Decimal, L As Integer
        Dim SL As Object = SL1 * CK_Num
        ' M is added twice in this shape, but only once in Type 18.
        L = L1 + L2 + 2 * M
        L = Hieu_Chinh_Chieu_Dai(L, DK)
        KL = L * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        Add_TK_Ex(X, Y, 19, SH, L1, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, L, SL1, SL, KL, I)
    End Sub
    ''' <summary>
    ''' Tinh khoi luong: gay (1 vong)
    ''' </summary>
    ''' <param name="SL1">Khai bao rieng gay, so nguyen buoc. Tra ra so Cay tuong ung - (2 buoc)</param>
    ''' <remarks>DK=Phi mang, L1, L2, L3</remarks>
    Public Sub Add_TK_Type20_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, L As Integer, KL As Decimal
        Dim SL As Object = SL1 * CK_Num
        L = L1 + L2 + L3
        L = Hieu_Chinh_Chieu_Dai(L, DK)
        KL = L * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        Add_TK_Ex(X, Y, 20, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, KL, I)
    End Sub
    ''' <summary>
    ''' Tinh khoi luong: gay (1 vong)
    ''' </summary>
    ''' <param name="SL1">Khai bao rieng gay, so nguyen buoc. Tra ra so Cay tuong ung - (2 buoc)</param>
    ''' <remarks>DK=Phi mang, L1, L2, L3, L4, L5</remarks>
    Public Sub Add_TK_Type21_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal L5, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, L As Integer, KL As Decimal
        Dim SL As Object = SL1 * CK_Num
        ' L3 counts twice in the total, while the row still stores it once.
        L = L1 + L2 + 2 * L3 + L4 + L5
        L = Hieu_Chinh_Chieu_Dai(L, DK)
        KL = L * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        Add_TK_Ex(X, Y, 21, SH, L1, L2, L3, L4, L5, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, KL, I)
    End Sub
    ''' <summary>
    ''' Tinh khoi luong: gay (1 vong)
    ''' </summary>
    ''' <param name="SL1">Khai bao rieng gay, so nguyen buoc. Tra ra so Cay tuong ung - (2 buoc)</param>
    ''' <remarks>DK=Phi mang, L1, L2, L3, M=BKinh ben phai</remarks>
    Public Sub Add_TK_Type22_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, KL As Decimal, L As Integer
        Dim SL As Object = SL1 * CK_Num
        ' M is added twice, as in Type 19.
        L = L1 + L2 + L3 + 2 * M
        L = Hieu_Chinh_Chieu_Dai(L, DK)
        KL = L * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        Add_TK_Ex(X, Y, 22, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, L, SL1, SL, KL, I)
    End Sub
    ''' <summary>
    ''' Tinh khoi luong: gay (1 vong), DK=Phi mang, L1, L2, L3, L4
    ''' </summary>
    ''' <param name="SL1">Khai bao rieng gay, so nguyen buoc. Tra ra so Cay tuong ung - (3 buoc)</param>
    ''' <remarks>DK=Phi mang, L1, L2, L3, L4</remarks>
    Public Sub Add_TK_Type23_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, L As Integer, KL As Decimal
        Dim SL As Object = SL1 * CK_Num
        L = L1 + L2 + L3 + L4
        L = Hieu_Chinh_Chieu_Dai(L, DK)
        KL = L * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        Add_TK_Ex(X, Y, 23, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L, SL1, SL, KL, I)
    End Sub
    ''' <summary>
    ''' Tinh khoi luong: gay (1 vong). 
    ''' </summary>
    ''' <param name="L">Cong bang gia tri tuyet doi, L dam bao theo chieu dai ket cau</param>
    ''' <param name="SL1">Khai bao rieng gay, so nguyen buoc. Tra ra so Cay tuong ung - (3 buoc)</param>
    ''' <remarks>DK=Phi mang, L1, L2, L3, L4</remarks>
    Public Sub Add_TK_Type24_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim I As Decimal, L2t As Integer, KL As Decimal
        Dim SL As Object = SL1 * CK_Num
        ' The parameter L is part of the total length. The row stores only L1 to L3 and the total
        ' L2t.
        L2t = L1 + L2 + L3 + L
        L2t = Hieu_Chinh_Chieu_Dai(L2t, DK)
        KL = L2t * SL / 1000
        I = DK ^ 2 * 0.006165376 * KL
        Add_TK_Ex(X, Y, 24, SH, L1, L2, L3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, L2t, SL1, SL, KL, I)
    End Sub


#End Region


End Module
