''' <summary>
''' Renders the TK_List entries onto a bitmap, one fixed-height row per entry, and then replaces the
''' image of frmMain.picTK with that bitmap. ReDraw is the entry point. It walks entries 1 to TK_Num
''' and sends each one to Draw_CK_Ex or to Draw_TK_Ex (border, text and length column, then a small
''' shape sketch), and it adds the red focus frame last. Every row position comes from ID_To_Y, so
''' the shared SYS_Top_ID and SYS_Row_H decide which entries land on the visible bitmap. Each Add_
''' helper opens and disposes its own Graphics on the bitmap, so the helpers can be called in any
''' order.
''' </summary>
Module molDraw

    ''' <summary>
    ''' Maps an entry index to the top Y pixel of its row, counting SYS_Row_H-tall rows from
    ''' SYS_Top_ID with a 2-pixel offset. With SYS_Top_ID = 5 and SYS_Row_H = 30, entry 7 gives (7 -
    ''' 5) * 30 + 2 = 62. Entries above SYS_Top_ID get a negative Y, and GDI+ clips them when drawn.
    ''' No return type is declared, so the Decimal comes back as Object.
    ''' </summary>
    Function ID_To_Y(ByVal ID As Integer)
        ID_To_Y = CDec((ID - SYS_Top_ID) * SYS_Row_H + 2)
    End Function

    Sub Add_Line(ByVal bm As Bitmap, ByVal X1 As Decimal, ByVal Y1 As Decimal, ByVal X2 As Decimal, ByVal Y2 As Decimal, ByVal tPen As Pen)
        Dim MyGraphics As Graphics
        MyGraphics = Graphics.FromImage(bm)
        MyGraphics.DrawLine(tPen, X1, Y1, X2, Y2)
        MyGraphics.Dispose()
    End Sub
    ''' <summary>
    ''' Normalises the corners with Min and Abs so DrawRectangle gets a non-negative width and
    ''' height whichever corner comes first. For example, (270, 40) and (3, 10) become origin (3,
    ''' 10) with size 267 by 30.
    ''' </summary>
    Sub Add_Rectangle(ByVal bm As Bitmap, ByVal X1 As Decimal, ByVal Y1 As Decimal, ByVal X2 As Decimal, ByVal Y2 As Decimal, ByVal tPen As Pen)
        Dim MyGraphics As Graphics
        MyGraphics = Graphics.FromImage(bm)
        MyGraphics.DrawRectangle(tPen, Math.Min(X1, X2), Math.Min(Y1, Y2), Math.Abs(X1 - X2), Math.Abs(Y1 - Y2))
        MyGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Converts a centre and radius into the bounding square that DrawEllipse expects. Centre (80,
    ''' 47) with R = 12 gives a 24-pixel box starting at (68, 35).
    ''' </summary>
    Sub Add_Circle(ByVal bm As Bitmap, ByVal X1 As Decimal, ByVal Y1 As Decimal, ByVal R As Decimal, ByVal tPen As Pen)
        Dim MyGraphics As Graphics
        MyGraphics = Graphics.FromImage(bm)

        MyGraphics.DrawEllipse(tPen, X1 - R, Y1 - R, 2 * R, 2 * R)
        MyGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Draws black 11-point Arial with the text's top-left corner at (X, Y), creating and disposing
    ''' the font on every call.
    ''' </summary>
    Sub Add_Text(ByVal bm As Bitmap, ByVal tText As String, ByVal X As Decimal, ByVal Y As Decimal)
        Dim MyGraphics As Graphics
        Dim Font As New Font("Arial", 11, FontStyle.Regular)
        MyGraphics = Graphics.FromImage(bm)
        MyGraphics.DrawString(tText, Font, Brushes.Black, X, Y)
        MyGraphics.Dispose() : Font.Dispose()
    End Sub
    ''' <summary>
    ''' Bold blue variant, used for the entries drawn by Draw_CK_Ex.
    ''' </summary>
    Sub Add_Text_B(ByVal bm As Bitmap, ByVal tText As String, ByVal X As Decimal, ByVal Y As Decimal)
        Dim MyGraphics As Graphics
        Dim Font As New Font(".VnArialH", 12, FontStyle.Bold)
        MyGraphics = Graphics.FromImage(bm)
        MyGraphics.DrawString(tText, Font, Brushes.Blue, X, Y)
        MyGraphics.Dispose() : Font.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a two-cell row from x 3 to 270, split at x 220, with B_Name on the left and E_SL on
    ''' the right; it shows no length and no shape.
    ''' </summary>
    Sub Draw_CK_Ex(ByVal bm As Bitmap, ByVal CK_ID As Integer)
        Dim tY As Decimal
        tY = ID_To_Y(CK_ID)
        Add_Rectangle(bm, 3, tY, 270, tY + SYS_Row_H, Pens.RosyBrown)
        Add_Line(bm, 220, tY, 220, tY + SYS_Row_H, Pens.RosyBrown)
        Add_Text_B(bm, TK_List(CK_ID).B_Name.Trim, 5, tY + 5)
        Add_Text_B(bm, TK_List(CK_ID).E_SL.ToString.Trim, 225, tY + 5)
    End Sub


    ''' <summary>
    ''' Draws a five-cell row with dividers at x 40, 110, 150 and 220, holding B_Name, D_Fi, a
    ''' computed length and E_SL. The cell between 40 and 110 is left for Draw_TK_Shape_Ex.
    ''' </summary>
    Sub Draw_TK_Border_Ex(ByVal bm As Bitmap, ByVal TK_ID As Integer)
        Dim Hinh As Integer
        Dim DK As Decimal
        Dim tY As Decimal
        Dim L1 As Decimal
        Dim L2 As Decimal
        Dim L3 As Decimal
        Dim L4 As Decimal
        Dim L5 As Decimal
        Dim L6 As Decimal
        Dim L7 As Decimal
        Dim M As Decimal
        Dim R As Decimal
        Dim D As Decimal
        Dim H As Decimal
        Dim TK_L As Decimal
        tY = ID_To_Y(TK_ID)
        Add_Rectangle(bm, 3, tY, 270, tY + SYS_Row_H, Pens.RosyBrown)
        Add_Line(bm, 40, tY, 40, tY + SYS_Row_H, Pens.RosyBrown)
        Add_Line(bm, 110, tY, 110, tY + SYS_Row_H, Pens.RosyBrown)
        Add_Line(bm, 150, tY, 150, tY + SYS_Row_H, Pens.RosyBrown)
        Add_Line(bm, 220, tY, 220, tY + SYS_Row_H, Pens.RosyBrown)
        ' Option Strict is off here, so the numeric D_Fi and E_SL values are converted to String
        ' implicitly when passed to Add_Text.
        Add_Text(bm, TK_List(TK_ID).B_Name, 6, tY + 8)
        Add_Text(bm, TK_List(TK_ID).D_Fi, 115, tY + 8)
        Add_Text(bm, TK_List(TK_ID).E_SL, 225, tY + 8)

        DK = TK_List(TK_ID).D_Fi
        L1 = TK_List(TK_ID).F_L1
        L2 = TK_List(TK_ID).G_L2
        L3 = TK_List(TK_ID).H_L3
        L4 = TK_List(TK_ID).I_L4
        L5 = TK_List(TK_ID).J_L5
        L6 = TK_List(TK_ID).K_L6
        L7 = TK_List(TK_ID).L_L7
        M = TK_List(TK_ID).M_M
        R = TK_List(TK_ID).N_R
        D = TK_List(TK_ID).P_D
        H = TK_List(TK_ID).Q_H


        ' C_Type picks the length formula from the entry's fields. For example, type 5 with F_L1 =
        ' 300 and G_L2 = 150 gives 450. The types handled here are the same as in
        ' Draw_TK_Shape_Ex, so a new type needs a case in both. A type with no case leaves TK_L at
        ' 0.
        Hinh = TK_List(TK_ID).C_Type
        Select Case Hinh
            Case 1
                TK_L = L2
            Case 3
                TK_L = L2 + 2 * M
            Case 5
                TK_L = L1 + L2
            Case 8
                TK_L = L1 + L2 + L3
            Case 13
                TK_L = 2 * L1 + 2 * L2 + 2 * M
            Case 15
                ' Math.PI is a Double, so this product is computed in Double and converted back to
                ' Decimal on assignment.
                TK_L = Math.PI * D + 2 * M
            Case 16
                TK_L = L1 + L2 + L3
            Case 17
                TK_L = L1 + L2
            Case 20
                TK_L = L1 + L2 + L3
            Case 21
                TK_L = L1 + L2 + 2 * L3 + L4 + L5
            Case 23
                TK_L = L1 + L2 + L3 + L4
            Case 24
                TK_L = L1 + L2 + L3 + L4
            Case 27
                TK_L = 2 * L1 + 2 * L2 + L3
            Case 29
                TK_L = 4 * L1 + 2 * M
            Case 37
                TK_L = 2 * L1 + 2 * L2 + L3
            Case 38
                TK_L = L1 + L2 + L3
            Case 40
                TK_L = 2 * L1 + 2 * L2 + Math.PI * R
        End Select
        ' The raw sum is passed with D_Fi to Hieu_Chinh_Chieu_Dai and then rounded for display.
        ' Math.Round on a Decimal rounds halves to even, so 452.5 shows as 452.
        TK_L = Hieu_Chinh_Chieu_Dai(TK_L, DK)
        Add_Text(bm, Math.Round(TK_L), 155, tY + 8)
    End Sub

    ''' <summary>
    ''' Sketches the entry's shape in the cell between x 40 and 110, using offsets of 5 to 25 pixels
    ''' below the row top. A C_Type with no case draws nothing.
    ''' </summary>
    Sub Draw_TK_Shape_Ex(ByVal bm As Bitmap, ByVal TK_ID As Integer)
        'truong hop A
        Dim Hinh As Integer
        Dim tX1 As Decimal
        Dim tX2 As Decimal
        Dim tY1 As Decimal
        Dim tY2 As Decimal
        Dim tY As Decimal

        tY = ID_To_Y(TK_ID)
        Hinh = TK_List(TK_ID).C_Type
        Select Case Hinh
                'THANH THANG
            Case 1
                tX1 = 50
                tX2 = 100
                tY1 = tY + 20
                Add_Line(bm, tX1, tY1, tX2, tY1, New Pen(Color.DarkViolet, 2))
                'THANH THANG HINH TRAPEZOID
            Case 3
                tX1 = 50
                tX2 = 100
                tY1 = tY + 20
                tY2 = tY + 13
                Add_Line(bm, tX1, tY1, tX2, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1, tX1, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY2, tX1 + 7, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX2, tY1, tX2, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX2, tY2, tX2 - 7, tY2, New Pen(Color.DarkViolet, 2))
                'THANH CHU A
            Case 5
                tX1 = 50
                tX2 = 100
                tY1 = tY + 10
                tY2 = tY + 25
                Add_Line(bm, tX1, tY1, tX2, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1, tX1, tY2, New Pen(Color.DarkViolet, 2))
                'THANH TK
            Case 8
                tX1 = 50
                tX2 = 100
                tY1 = tY + 10
                tY2 = tY + 25
                Add_Line(bm, tX1, tY1, tX2, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1, tX1, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX2, tY1, tX2, tY2, New Pen(Color.DarkViolet, 2))
                'THANH V 
            Case 13
                tX1 = 50
                tX2 = 100
                tY1 = tY + 10
                tY2 = tY + 25
                Add_Line(bm, tX1, tY1, tX2 + 5, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1, tX1, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX2, tY1 - 5, tX2, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY2, tX2, tY2, New Pen(Color.DarkViolet, 2))
                'THANH TRON D
            Case 15
                tX1 = 80
                tY1 = tY + 15
                ' A radius of 12 centred at x 80 keeps the circle within x 68 to 92, inside the
                ' cell.
                Add_Circle(bm, tX1, tY1, 12, New Pen(Color.DarkViolet, 2))
                'THEP GOC NGHIENG DAU A
            Case 16
                tX1 = 50
                tX2 = 100
                tY1 = tY + 10
                tY2 = tY + 25
                Add_Line(bm, tX1, tY1, tX1 + 30, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1, tX1, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 30, tY1, tX2, tY2, New Pen(Color.DarkViolet, 2))
                'THEP GOC NGHIENG DAU U
            Case 17
                tX1 = 50
                tX2 = 100
                tY1 = tY + 10
                tY2 = tY + 25
                Add_Line(bm, tX1, tY1, tX1 + 20, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 20, tY2, tX2, tY2, New Pen(Color.DarkViolet, 2))
                'THEP U
            Case 20
                tX1 = 45
                tX2 = 105
                tY1 = tY + 10
                tY2 = tY + 20
                Add_Line(bm, tX1, tY1, tX1 + 30, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 30, tY1, tX1 + 40, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 40, tY2, tX2, tY2, New Pen(Color.DarkViolet, 2))
                'THEP L
            Case 21
                tX1 = 45
                tX2 = 105
                tY1 = tY + 10
                tY2 = tY + 20
                Add_Line(bm, tX1, tY1, tX1, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1, tX1 + 20, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 20, tY1, tX1 + 30, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 30, tY2, tX1 + 40, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 40, tY2, tX1 + 50, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 50, tY1, tX2, tY1, New Pen(Color.DarkViolet, 2))
                'THEP GOC THANH NGHIENG CHU A
            Case 23
                tX1 = 50
                tX2 = 100
                tY1 = tY + 15
                tY2 = tY + 25
                Add_Line(bm, tX1, tY1, tX1, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1, tX1 + 25, tY1 - 5, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 25, tY1 - 5, tX2, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX2, tY1, tX2, tY2, New Pen(Color.DarkViolet, 2))
                'THEP GOC THANH NGHIENG
            Case 24
                tX1 = 45
                tX2 = 105
                tY1 = tY + 10
                tY2 = tY + 20
                Add_Line(bm, tX1, tY1, tX1, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1, tX1 + 30, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 30, tY1, tX1 + 40, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 40, tY2, tX2, tY2, New Pen(Color.DarkViolet, 2))
                'THEP GOC THANH NGHIENG U
            Case 27
                tX1 = 45
                tX2 = 105
                tY1 = tY + 10
                tY2 = tY + 20
                Add_Line(bm, tX1, tY1, tX1 + 15, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 15, tY1, tX1 + 25, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 25, tY2, tX1 + 35, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 35, tY2, tX1 + 45, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 45, tY1, tX2, tY1, New Pen(Color.DarkViolet, 2))
                'THANH VONG GOC 90
            Case 29
                tX1 = 50
                tX2 = 100
                tY1 = tY + 5
                tY2 = tY + 25
                ' Joins the left point (50, tY+15), the top (75, tY+5), the right point (100,
                ' tY+15) and the bottom (75, tY+25) into a closed diamond.
                Add_Line(bm, tX1, tY1 + 10, tX1 + 25, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 25, tY1, tX2, tY1 + 10, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1 + 10, tX1 + 25, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 25, tY2, tX2, tY1 + 10, New Pen(Color.DarkViolet, 2))
                'THANH HINH ZZZ
            Case 37
                tX1 = 50
                tX2 = 100
                tY1 = tY + 5
                tY2 = tY + 25
                Add_Line(bm, tX1, tY2, tX1 + 15, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 15, tY2, tX1 + 15, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 15, tY1, tX1 + 35, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 35, tY1, tX1 + 35, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 35, tY2, tX2, tY2, New Pen(Color.DarkViolet, 2))
                'THANH HINH N
            Case 38
                tX1 = 45
                tX2 = 105
                tY1 = tY + 10
                tY2 = tY + 25
                Add_Line(bm, tX1, tY1, tX1 + 20, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 20, tY2, tX1 + 40, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1 + 40, tY2, tX2, tY1, New Pen(Color.DarkViolet, 2))
                ''THANH RONG
            Case 40
                tX1 = 50
                tX2 = 100
                tY1 = tY + 11
                tY2 = tY + 19
                Add_Line(bm, tX1, tY1, tX1, tY2, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY1, tX2, tY1, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX1, tY2, tX2, tY2, New Pen(Color.DarkViolet, 2))
                ' These two strokes at x 100 extend 9 pixels above the top line and 9 pixels below
                ' the bottom line.
                Add_Line(bm, tX2, tY1, tX2, tY1 - 9, New Pen(Color.DarkViolet, 2))
                Add_Line(bm, tX2, tY2, tX2, tY2 + 9, New Pen(Color.DarkViolet, 2))
        End Select
    End Sub

    Sub Draw_TK_Ex(ByVal bm As Bitmap, ByVal TK_ID As Integer)
        Draw_TK_Border_Ex(bm, TK_ID)
        Draw_TK_Shape_Ex(bm, TK_ID)
    End Sub

    ''' <summary>
    ''' Draws a 3-pixel red frame over the current entry's row border. It only draws when
    ''' SYS_Current_ID lies from SYS_Top_ID to SYS_Top_ID + SYS_Row_Max - 1. With SYS_Top_ID = 1 and
    ''' SYS_Row_Max = 10, entry 10 is framed and entry 11 is skipped.
    ''' </summary>
    Sub Draw_Focus(ByVal bm As Bitmap)
        Dim tY As Decimal
        If SYS_Current_ID < SYS_Top_ID Or SYS_Current_ID >= SYS_Top_ID + SYS_Row_Max Then Exit Sub
        tY = ID_To_Y(SYS_Current_ID)
        Dim Focus_Pen As New Pen(Color.Red, 3)
        Add_Rectangle(bm, 3, tY, 270, tY + SYS_Row_H, Focus_Pen)
        Focus_Pen.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a fresh bitmap the size of picTK and draws every entry onto it. Entries outside the
    ''' visible window are drawn too, but they fall off the bitmap's edges.
    ''' </summary>
    Sub ReDraw()
        Dim bmp As Bitmap
        Dim bmp_Width As Integer
        Dim bmp_Height As Integer
        bmp_Width = frmMain.picTK.Width
        bmp_Height = frmMain.picTK.Height
        bmp = New Bitmap(bmp_Width, bmp_Height)

        ' Entries are 1-based, so index 0 of TK_List is never drawn.
        For i As Integer = 1 To TK_Num
            If (TK_List(i).A_Symbol = SYS_ID_TK_SYMBOL_CK) Then
                Draw_CK_Ex(bmp, i)
            Else
                Draw_TK_Ex(bmp, i)
            End If
        Next i

        ' The focus frame is drawn last so it paints over the row's own border.
        Draw_Focus(bmp)
        ' The old image is disposed only after picTK holds the new bitmap, so the control never
        ' refers to a disposed image.
        Dim Old_Image As Image = frmMain.picTK.Image
        frmMain.picTK.Image = bmp
        If Old_Image IsNot Nothing Then Old_Image.Dispose()
    End Sub


End Module
