Module molMain

    'Bat dau du an moi
    Public Sub Start_New_Project()


        SYS_Current_ID = 0
        SYS_Top_ID = 1
        SYS_TK_Type = 1
        TK_Num = 0

        'Dua scroll ve vi tri ban dau
        frmMain.Reset_Vscroll()

        'cap nhat control
        Form_Control_TK(SYS_TK_Type)

        'Cap nhat caption
        frmMain.Text = SYS_Main_Caption

        'Ten file
        SYS_FileName = ""

        'Ve lai
        ReDraw()

    End Sub

    ' Hieu chinh chieu dai de su dung
    Public Function Hieu_Chinh_Chieu_Dai(ByVal tL As Decimal, ByVal tD As Decimal)

        ' Lengths up to 11700 need no lap splice and are returned unchanged; only longer bars get
        ' the lap allowance added below.
        If tL <= 11700 Then
            Hieu_Chinh_Chieu_Dai = tL
            Exit Function
        End If

        Dim tM As Decimal, tN As Decimal, tL_N_M As Decimal

        tM = 40 * tD
        ' tM is the lap length of 40 bar diameters and tN the number of laps, floored by Int.
        ' Example: tL=25000, tD=16 gives tM=640 and tN=Int(24359/11060)=2, so the result is
        ' 25000+1280=26280.
        tN = Int((tL - tM - 1) / (11700 - tM))


        tL_N_M = tM * tN
        Hieu_Chinh_Chieu_Dai = tL + tL_N_M

    End Function

    'Lay chieu rong vai ph cho dai zic
    Public Function Get_M(ByVal DK As Integer) As Integer

        ' The four ranges are contiguous: up to 6 gives 50, 7-8 gives 60, 9-10 gives 80, and 11 or
        ' more gives 100, so every integer DK gets a value.
        If DK <= 6 Then
            Get_M = 50
        End If

        If (DK = 8 Or DK = 7) Then
            Get_M = 60
        End If

        If (DK = 10 Or DK = 9) Then
            Get_M = 80
        End If

        If DK >= 11 Then
            Get_M = 100
        End If

    End Function

    'Thay the dang ke 
    Public Sub Replace_TK(ByVal tTK_ID, ByVal SH, ByVal tTK_Type, ByVal Fi, ByVal SL, ByVal L1, _
                                        ByVal L2, ByVal L3, ByVal L4, ByVal L5, ByVal L6, ByVal L7, ByVal M, _
                                        ByVal D, ByVal R, ByVal H)


        ' tTK_ID must lie in 0..1000, the bounds of TK_List. A_Symbol is always set to the TK
        ' symbol, so a CK row replaced here becomes a TK row.
        With TK_List(tTK_ID)

            .A_Symbol = SYS_ID_TK_SYMBOL_TK
            .B_Name = SH
            .C_Type = tTK_Type
            .D_Fi = Fi
            .E_SL = SL
            .F_L1 = L1
            .G_L2 = L2
            .H_L3 = L3
            .I_L4 = L4
            .J_L5 = L5
            .K_L6 = L6
            .L_L7 = L7
            .M_M = M
            ' D and R come in as parameters in that order but are stored by name into P_D and N_R.
            .N_R = R
            .P_D = D
            .Q_H = H

        End With

    End Sub

    'Tra ve thong tin cua dang ke hien hanh
    Public Sub Return_Info()

        'Frozze value control
        SYS_Status_Load_File = True

        ' SYS_Status_Load_File stays True only while the boxes are filled from the record. For any
        ' other symbol nothing is filled, but the flag is still cleared.
        With TK_List(SYS_Current_ID)
            Select Case .A_Symbol

                'Chi tiet khac la chi tiet khac
                Case SYS_ID_TK_SYMBOL_CK

                    frmMain.txtCK_Name.Text = .B_Name.Trim
                    frmMain.txtCK_Num.Text = .E_SL

                Case SYS_ID_TK_SYMBOL_TK

                    'Hien thi kieu giu chi tiet
                    SYS_TK_Type = .C_Type
                    ' Called before the boxes are filled so that the visible fields match the
                    ' stored type.
                    Form_Control_TK(SYS_TK_Type)

                    frmMain.txtSH.Text = .B_Name.Trim
                    frmMain.txtFi.Text = .D_Fi
                    frmMain.txtSL.Text = .E_SL
                    frmMain.txtL1.Text = .F_L1
                    frmMain.txtL2.Text = .G_L2
                    frmMain.txtL3.Text = .H_L3
                    frmMain.txtL4.Text = .I_L4
                    frmMain.txtL5.Text = .J_L5
                    frmMain.txtL6.Text = .K_L6
                    frmMain.txtL7.Text = .L_L7

                    frmMain.txtM.Text = .M_M
                    frmMain.txtR.Text = .N_R
                    frmMain.txtD.Text = .P_D
                    frmMain.txtH.Text = .Q_H

                    frmMain.butAdd.Focus()

            End Select
        End With

        'Unfreeze
        SYS_Status_Load_File = False

    End Sub


End Module
