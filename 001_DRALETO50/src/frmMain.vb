' Main window of a list editor that keeps one array, TK_List, filled from index 1 to TK_Num. A row
' is either a component header (symbol CK, with a name and a quantity) or an item row (symbol TK,
' with a mark, a type, a diameter, a count and dimensions L1–L7, M, D, R, H). Every handler
' changes TK_List, TK_Num, the selected index SYS_Current_ID or the first visible index
' SYS_Top_ID, and then calls ReDraw and usually Reset_Vscroll, so the picture and the scrollbar
' follow the array. Item rows can be added only after a header exists, and edit or delete buttons
' act only on a selected row that is visible in the page of SYS_Row_Max rows.
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' Sets up the scrollbar range for the row count; the thumb position only matters because the
    ''' Scroll handler copies Value into SYS_Top_ID. With SYS_Row_Max = 20 and TK_Num = 25, Maximum
    ''' becomes 25 − 20 + 2 = 7 and the thumb goes to the end. With 20 rows or fewer, the range
    ''' collapses to 1. SYS_Top_ID itself is set by the callers, not here.
    ''' </summary>
    Sub Reset_Vscroll()
        If TK_Num <= SYS_Row_Max Then
            VScrollBar1.Maximum = 1
            VScrollBar1.Value = 1
        Else
            VScrollBar1.Minimum = 1
            VScrollBar1.Maximum = TK_Num - SYS_Row_Max + 2
            VScrollBar1.Value = VScrollBar1.Maximum
        End If
    End Sub
    ''' <summary>
    ''' ShowDialog blocks until frmType closes, so Form_Control_TK is given the type as it stands
    ''' after the user's choice.
    ''' </summary>
    Private Sub picType_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picType.Click
        frmType.ShowDialog()
        Form_Control_TK(SYS_TK_Type)
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window starts on the same empty-project state that the New menu item produces.
        Start_New_Project()
    End Sub

    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        ' An item row must follow a component header, so with an empty list the add is refused.
        If TK_Num = 0 Then
            MsgBox("Bạn phải tạo Cấu Kiện trước!", MsgBoxStyle.Information, "Thông báo:")
            Exit Sub
        End If
        Dim SH As String
        Dim DK, SL, L1, L2, L3, L4, L5, L6, L7, M, D, R, H
        SH = txtSH.Text
        ' Val turns empty or non-numeric text into 0, so a blank box fails any check below that
        ' requires at least 1.
        DK = Val(txtFi.Text)
        SL = Val(txtSL.Text)
        L1 = Val(txtL1.Text)
        L2 = Val(txtL2.Text)
        L3 = Val(txtL3.Text)
        L4 = Val(txtL4.Text)
        L5 = Val(txtL5.Text)
        L6 = Val(txtL6.Text)
        L7 = Val(txtL7.Text)
        M = Val(txtM.Text)
        D = Val(txtD.Text)
        R = Val(txtR.Text)
        H = Val(txtH.Text)
        ' Each Select lists the types that need one dimension to be at least 1, and checks run in
        ' the order L1, L2, L3, L4, L5, M, D, H, R, so only the first failing field gets focus.
        ' For example, type 21 needs L1 through L5 and nothing else. butMod_Click repeats the same
        ' table, so a change for one type has to be made in both places.
        Select Case SYS_TK_Type
            Case 5, 8, 13, 16, 17, 20, 21, 23, 27, 29, 37, 38, 40
                If L1 < 1 Then
                    MsgBox("L1 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL1.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 1, 3, 5, 8, 13, 16, 17, 20, 21, 23, 24, 27, 37, 38, 40
                If L2 < 1 Then
                    MsgBox("L2 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL2.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 8, 16, 20, 21, 23, 24, 27, 37, 38
                If L3 < 1 Then
                    MsgBox("L3 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL3.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 21, 23, 24
                If L4 < 1 Then
                    MsgBox("L4 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL4.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 21
                If L5 < 1 Then
                    MsgBox("L5 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL5.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 3, 13, 29
                If M < 1 Then
                    MsgBox("M không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtM.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 15
                If D < 1 Then
                    MsgBox("D không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtD.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 29
                If H < 1 Then
                    MsgBox("H không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtH.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 40
                If R < 1 Then
                    MsgBox("R không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtR.Focus()
                    Exit Sub
                End If
        End Select
        ' The new row is appended after the last row. Replace_TK fills it with the current type
        ' SYS_TK_Type, and it becomes the selection.
        TK_Num = TK_Num + 1
        Replace_TK(TK_Num, SH, SYS_TK_Type, DK, SL, L1, L2, L3, L4, L5, L6, L7, M, D, R, H)
        SYS_Current_ID = TK_Num
        ' Keeps the new row on screen. With SYS_Row_Max = 20, SYS_Top_ID = 1 and TK_Num now 21, 21
        ' − 1 ≥ 20, so the top moves to 2 and rows 2–21 show.
        If TK_Num - SYS_Top_ID >= SYS_Row_Max Then
            SYS_Top_ID = TK_Num - SYS_Row_Max + 1
        End If
        ReDraw()
        ' Suggests the next mark by adding 1 to the current one; a non-numeric mark such as "A"
        ' gives 1.
        Me.txtSH.Text = Val(txtSH.Text) + 1
        Reset_Vscroll()
    End Sub

    Private Sub butCK_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCK_Add.Click
        ' Refuses a second header straight after a header, so each component gets at least one
        ' item row before the next one starts.
        If TK_List(TK_Num).A_Symbol = SYS_ID_TK_SYMBOL_CK Then
            MsgBox("Cấu kiện trước chưa có Thống kê!", MsgBoxStyle.Information, "Thông báo:")
            Exit Sub
        End If
        Dim tenCK As String
        Dim sl As Integer
        tenCK = txtCK_Name.Text
        sl = Val(txtCK_Num.Text)
        If tenCK = "" Then
            MsgBox("Nhập tên Cấu Kiện!", MsgBoxStyle.Information, "Thông báo:")
            Me.txtCK_Name.Focus()
            Exit Sub
        End If
        If sl < 1 Then
            MsgBox("Nhập số lượng Cấu Kiện!", MsgBoxStyle.Information, "Thông báo:")
            Me.txtCK_Num.Focus()
            Exit Sub
        End If
        ' A header row sets only its symbol, name and quantity; the item fields keep whatever that
        ' array slot already held.
        TK_Num = TK_Num + 1
        TK_List(TK_Num).A_Symbol = SYS_ID_TK_SYMBOL_CK
        TK_List(TK_Num).B_Name = tenCK
        TK_List(TK_Num).E_SL = sl
        SYS_Current_ID = TK_Num
        
        If TK_Num - SYS_Top_ID >= SYS_Row_Max Then
            SYS_Top_ID = TK_Num - SYS_Row_Max + 1

        End If
        ReDraw()
        ' Item marks restart from 1 under each new component.
        Me.txtSH.Text = 1

        Reset_Vscroll()
    End Sub

    Private Sub txtFi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFi.TextChanged

        Dim tmp_D As Integer
        tmp_D = Val(txtFi.Text)
        ' Val's result is stored in an Integer, so "0.4" becomes 0 and is rejected, and clearing
        ' the box also triggers the message. Writing 18 raises TextChanged again, and that second
        ' pass succeeds and fills M.
        If tmp_D <= 0 Or tmp_D > 40 Then
            MsgBox("Đường kính nhập không đúng!", MsgBoxStyle.Critical, "Thông báo:")
            Me.txtFi.Text = 18

            Me.txtFi.Focus()

            Exit Sub
        End If
        ' While a file is being loaded, M is left as read from the file instead of being
        ' recomputed from the diameter.
        If SYS_Status_Load_File = False Then
            Me.txtM.Text = Get_M(tmp_D)
        End If
    End Sub


    Private Sub picTK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTK.Click

    End Sub


    Private Sub picTK_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTK.MouseClick
        If TK_Num <= 0 Then
            Exit Sub
        End If
        Dim i As Integer
        Dim y_tung_cuc, y_tung_cuc_sau
        ' Hit-tests each row's band from ID_To_Y over SYS_Row_H pixels. The comparisons are
        ' strict, so a click exactly on a row boundary selects nothing.
        For i = 1 To TK_Num
            y_tung_cuc = ID_To_Y(i)
            y_tung_cuc_sau = y_tung_cuc + SYS_Row_H
            If y_tung_cuc < e.Y And y_tung_cuc_sau > e.Y Then
                SYS_Current_ID = i
                Return_Info()
                ReDraw()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub butMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMod.Click

        ' The row must lie in the visible page from SYS_Top_ID to SYS_Top_ID + SYS_Row_Max − 1.
        ' Header rows are changed through butCK_Mod instead.
        If SYS_Current_ID < SYS_Top_ID Or SYS_Current_ID >= SYS_Top_ID + SYS_Row_Max Then
            Exit Sub
        End If
        If TK_List(SYS_Current_ID).A_Symbol = SYS_ID_TK_SYMBOL_CK Then
            Exit Sub
        End If
        Dim SH As String
        Dim DK, SL, L1, L2, L3, L4, L5, L6, L7, M, D, R, H
        SH = txtSH.Text
        DK = Val(txtFi.Text)
        SL = Val(txtSL.Text)
        L1 = Val(txtL1.Text)
        L2 = Val(txtL2.Text)
        L3 = Val(txtL3.Text)
        L4 = Val(txtL4.Text)
        L5 = Val(txtL5.Text)
        L6 = Val(txtL6.Text)
        L7 = Val(txtL7.Text)
        M = Val(txtM.Text)
        D = Val(txtD.Text)
        R = Val(txtR.Text)
        H = Val(txtH.Text)
        ' Validation and storage use the type currently chosen in the form, not the type stored in
        ' the row, so Modify can also change a row's type.
        Select Case SYS_TK_Type
            Case 5, 8, 13, 16, 17, 20, 21, 23, 27, 29, 37, 38, 40
                If L1 < 1 Then
                    MsgBox("L1 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL1.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 1, 3, 5, 8, 13, 16, 17, 20, 21, 23, 24, 27, 37, 38, 40
                If L2 < 1 Then
                    MsgBox("L2 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL2.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 8, 16, 20, 21, 23, 24, 27, 37, 38
                If L3 < 1 Then
                    MsgBox("L3 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL3.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 21, 23, 24
                If L4 < 1 Then
                    MsgBox("L4 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL4.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 21
                If L5 < 1 Then
                    MsgBox("L5 không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtL5.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 3, 13, 29
                If M < 1 Then
                    MsgBox("M không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtM.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 15
                If D < 1 Then
                    MsgBox("D không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtD.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 29
                If H < 1 Then
                    MsgBox("H không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtH.Focus()
                    Exit Sub
                End If
        End Select
        Select Case SYS_TK_Type
            Case 40
                If R < 1 Then
                    MsgBox("R không phù hợp!", MsgBoxStyle.Information, "Thông báo:")
                    Me.txtR.Focus()
                    Exit Sub
                End If
        End Select
        ' Overwrites the selected row in place; TK_Num and the scroll position stay unchanged.
        Replace_TK(SYS_Current_ID, SH, SYS_TK_Type, DK, SL, L1, L2, L3, L4, L5, L6, L7, M, D, R, H)
        ReDraw()
    End Sub
    Private Sub butDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDel.Click
        ' Only a visible item row can be deleted here; headers go through butCK_Del.
        If SYS_Current_ID < SYS_Top_ID Or SYS_Current_ID >= SYS_Top_ID + SYS_Row_Max Then
            Exit Sub
        End If
        If TK_List(SYS_Current_ID).A_Symbol = SYS_ID_TK_SYMBOL_CK Then
            Exit Sub
        End If
        ' A bar that sits alone under its header, before the next header or at the end of the list,
        ' takes its component header with it. The shift then starts one row earlier and removes two rows.
        If (SYS_Current_ID = TK_Num OrElse TK_List(SYS_Current_ID + 1).A_Symbol = SYS_ID_TK_SYMBOL_CK) And TK_List(SYS_Current_ID - 1).A_Symbol = SYS_ID_TK_SYMBOL_CK Then
            Dim i As Integer
            ' For example, with a header at 4, its only item at 5 and a header at 6 out of 7 rows,
            ' rows 6 and 7 move to 4 and 5. TK_Num becomes 5, and the selection lands on index 4,
            ' which is now the following header.
            For i = SYS_Current_ID - 1 To TK_Num - 2
                TK_List(i) = TK_List(i + 2)
            Next
            TK_Num = TK_Num - 2
            SYS_Current_ID = SYS_Current_ID - 1
            If SYS_Current_ID > TK_Num Then
                SYS_Current_ID = TK_Num
            End If
        Else
            Dim i As Integer
            ' Plain removal: every later row moves up one slot, and the selection stays on the
            ' same index unless that index now lies past the end.
            For i = SYS_Current_ID To TK_Num - 1
                TK_List(i) = TK_List(i + 1)
            Next
            TK_Num = TK_Num - 1
            If SYS_Current_ID > TK_Num Then
                SYS_Current_ID = TK_Num
            End If
        End If
        ' The input boxes are refreshed only when the new selection is still inside the visible
        ' page.
        If SYS_Current_ID >= SYS_Top_ID And SYS_Current_ID < SYS_Top_ID + SYS_Row_Max Then
            Return_Info()
        End If
        ReDraw()
        Reset_Vscroll()

    End Sub
    Private Sub butCK_Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCK_Mod.Click
        ' Only a visible header row can be changed here; its item rows are left untouched.
        If SYS_Current_ID < SYS_Top_ID Or SYS_Current_ID >= SYS_Top_ID + SYS_Row_Max Then
            Exit Sub
        End If
        If TK_List(SYS_Current_ID).A_Symbol = SYS_ID_TK_SYMBOL_TK Then
            Exit Sub
        End If
        Dim tenCK As String
        Dim sl As Integer
        tenCK = txtCK_Name.Text
        sl = Val(txtCK_Num.Text)
        If tenCK = "" Then
            MsgBox("Nhập tên Cấu Kiện!", MsgBoxStyle.Information, "Thông báo:")
            Me.txtCK_Name.Focus()
            Exit Sub
        End If
        If sl < 1 Then
            MsgBox("Nhập số lượng Cấu Kiện!", MsgBoxStyle.Information, "Thông báo:")
            Me.txtCK_Num.Focus()
            Exit Sub
        End If

        TK_List(SYS_Current_ID).B_Name = tenCK
        TK_List(SYS_Current_ID).E_SL = sl

        ReDraw()
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ' Export always writes to one fixed folder and file name, and creates the folder first if
        ' it does not exist.
        If Directory.Exists("C:\DALRIVIKTemp\DRALETO") = False Then
            Directory.CreateDirectory("C:\DALRIVIKTemp\DRALETO")
        End If
        Dim f As String
        f = "C:\DALRIVIKTemp\DRALETO\Export.tk5"
        Save_File_Ex(f)
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Open_File()
        ' After loading, the last row is selected and the view shows the last page, or starts at
        ' row 1 when everything fits.
        SYS_Current_ID = TK_Num
        If TK_Num > SYS_Row_Max Then
            SYS_Top_ID = TK_Num - SYS_Row_Max + 1
        Else
            SYS_Top_ID = 1
        End If
        ReDraw()
        Reset_Vscroll()
        VScrollBar1.Value = VScrollBar1.Maximum
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub butEquation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEquation.Click
        frmQuickCal.ShowDialog()
    End Sub

    Private Sub butCK_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCK_Del.Click
        If SYS_Current_ID < SYS_Top_ID Or SYS_Current_ID >= SYS_Top_ID + SYS_Row_Max Then
            Exit Sub
        End If
        If TK_List(SYS_Current_ID).A_Symbol = SYS_ID_TK_SYMBOL_TK Then
            Exit Sub
        End If
        Dim i, CKr As Integer
        Dim k As MsgBoxResult
        CKr = 0
        k = MsgBox("Bạn đã chọn xoá cấu kiện: '" & TK_List(SYS_Current_ID).B_Name.Trim() & "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Xác minh:")
        If k = MsgBoxResult.No Then Exit Sub
        ' Looks for the next header. The component's block ends on the row before it, or at the
        ' end of the list when none follows.
        For i = SYS_Current_ID + 1 To TK_Num
            If TK_List(i).A_Symbol = SYS_ID_TK_SYMBOL_CK Then
                CKr = i - 1
                Exit For
            End If
        Next

        If CKr = 0 Then
            CKr = TK_Num
        End If
        Dim j As Integer
        ' Moves the rows after the block up over it. For example, with TK_Num = 10, a header at 4
        ' and the next header at 8, CKr = 7 and rows 8–10 land at 4–6. TK_Num becomes 10 + 4 − 7 −
        ' 1 = 6, so 4 rows are removed.
        For j = SYS_Current_ID To TK_Num - CKr + SYS_Current_ID
            TK_List(j) = TK_List(j - SYS_Current_ID + CKr + 1)
        Next
        TK_Num = TK_Num + SYS_Current_ID - CKr - 1
        ' The selection moves to the row before the deleted block. It snaps to the top visible row
        ' if that row has scrolled off and rows remain.
        SYS_Current_ID = SYS_Current_ID - 1
        If SYS_Current_ID < SYS_Top_ID And TK_Num > 0 Then
            SYS_Current_ID = SYS_Top_ID
        End If
        ' Once the list fits on one page, the view returns to row 1.
        If TK_Num < SYS_Row_Max Then
            SYS_Top_ID = 1
        End If
        Reset_Vscroll()
        ReDraw()

    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' The scrollbar value is used directly as the index of the first visible row.
        SYS_Top_ID = VScrollBar1.Value
        ReDraw()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Save_File()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Start_New_Project()
    End Sub

    Private Sub chkPower_Insert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPower_Insert.CheckedChanged

    End Sub

    Private Sub chkPower_Insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPower_Insert.Click
        Dim i As Integer
        ' Insert mode hides every row from the selection onward, so new rows are appended in their
        ' place, and turning the mode off puts the hidden rows back after them. With the selection
        ' outside the page, it can only be turned off, not on.
        If SYS_Current_ID < SYS_Top_ID Or SYS_Current_ID > SYS_Top_ID + SYS_Row_Max Then
            If SYS_Power_Insert = False Then
                chkPower_Insert.Checked = False
                Exit Sub
            Else
                If TK_Hidden_Num = 0 Then
                    Exit Sub
                End If
                For i = 1 To TK_Hidden_Num
                    TK_Num = TK_Num + 1
                    TK_List(TK_Num) = TK_Hidden_List(i)
                Next
                TK_Hidden_Num = 0
                SYS_Power_Insert = False
                If TK_Num > SYS_Row_Max Then
                    SYS_Top_ID = TK_Num - SYS_Row_Max + 1
                End If
                SYS_Current_ID = TK_Num
                Reset_Vscroll()
                ReDraw()
                Exit Sub
            End If
        End If
        If SYS_Power_Insert = False Then
            ' For example, with TK_Num = 10 and row 6 selected, rows 6–10 go to the hidden list,
            ' TK_Num drops to 5, and row 5 becomes the selection.
            For i = SYS_Current_ID To TK_Num
                TK_Hidden_Num = TK_Hidden_Num + 1
                TK_Hidden_List(TK_Hidden_Num) = TK_List(i)
            Next
            TK_Num = TK_Num - TK_Hidden_Num
            SYS_Power_Insert = True
            SYS_Current_ID = TK_Num
            Reset_Vscroll()
            ReDraw()
        Else
            Dim k As Integer
            If TK_Hidden_Num = 0 Then
                Exit Sub
            End If
            ' The hidden rows are appended after everything added while the mode was on, which
            ' places the new rows before the row that was selected when the mode started.
            For k = 1 To TK_Hidden_Num
                TK_Num = TK_Num + 1
                TK_List(TK_Num) = TK_Hidden_List(k)
            Next
            TK_Hidden_Num = 0
            SYS_Power_Insert = False
            ' Jumps to the last page only when the list is longer than a page; otherwise
            ' SYS_Top_ID stays where it was.
            If TK_Num > SYS_Row_Max Then
                SYS_Top_ID = TK_Num - SYS_Row_Max + 1
            End If
            SYS_Current_ID = TK_Num
            Reset_Vscroll()
            ReDraw()
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Save_File_As()
    End Sub

    ''' <summary>
    ''' End stops the program at once without raising form closing events, so nothing is saved or
    ''' confirmed here.
    ''' </summary>
    Private Sub EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EToolStripMenuItem.Click
        End
    End Sub
End Class
