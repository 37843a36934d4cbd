''' <summary>
''' Holds the state shared across modules: the file name, the loading flag, the selected type code,
''' row IDs and a fixed array of entry records. Each entry's A_Symbol is compared with the two
''' symbol constants to pick how Return_Info shows it.
''' </summary>
Module molSYS

    '1. Gia tri he thong
    '-------------------
    Public Const SYS_Main_Caption As String = "DRALETO 5.0 created by Tran Minh Khoa"
    Public SYS_FileName As String
    ''' <summary>
    ''' Return_Info sets this True while it copies a record into form controls and False afterwards.
    ''' </summary>
    Public SYS_Status_Load_File As Boolean
    Public SYS_Power_Insert As Boolean
    Public SYS_TK_Type As Integer

    Public SYS_Top_ID As Integer
    Public SYS_Current_ID As Integer
    Public Const SYS_Row_H As Integer = 30
    Public Const SYS_Row_Max As Integer = 23

    Public Const SYS_ID_TK_SYMBOL_CK As Integer = 1
    Public Const SYS_ID_TK_SYMBOL_TK As Integer = 2


    '2. Quan ly thong ke
    '---------------------
    Public TK_Num As Integer

    Public Structure Thong_Ke_Info

        Dim A_Symbol As Integer
        ''' <summary>
        ''' With VBFixedString(20), VB file routines write B_Name at exactly 20 characters, which is
        ''' why Return_Info trims it.
        ''' </summary>
        <VBFixedString(20)>
        Dim B_Name As String
        Dim C_Type As Integer
        Dim D_Fi As Integer
        Dim E_SL As Integer
        Dim F_L1 As Integer
        Dim G_L2 As Integer
        Dim H_L3 As Integer
        Dim I_L4 As Integer
        Dim J_L5 As Integer
        Dim K_L6 As Integer
        Dim L_L7 As Integer
        Dim M_M As Integer
        Dim N_R As Integer
        Dim P_D As Integer
        Dim Q_H As Integer

    End Structure

    ''' <summary>
    ''' Indexes run from 0 to 1000, giving 1001 records.
    ''' </summary>
    Public TK_List(1000) As Thong_Ke_Info
    Public TK_Hidden_Num As Integer
    Public TK_Hidden_List(1000) As Thong_Ke_Info


End Module
