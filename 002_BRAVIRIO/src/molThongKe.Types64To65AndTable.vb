' Builds a bar schedule in the active AutoCAD drawing as a table of attributed block references,
' showing each bar's length, count, total length and weight. TK_List is the shared state: rows 1
' to TK_Num, each marked by A_Symbol as a component row or a bar row, with a component's bar rows
' following it. Draw_Thong_Ke walks the component rows and calls Draw_TK_Unit, which reads each
' bar row and passes its fields to a per-type routine such as Add_TK_Type64_Ex. Those routines
' work out the figures and hand them to Add_TK_Ex, which inserts the block for the type and fills
' its attributes. GET_CK_SLTK and GET_TK_SLCK link bars and components through their positions in
' TK_List.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Partial Module molThongKe
    Public Sub Add_TK_Type64_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim DAI As Integer
        ' 26/12/2007
        Dim DT As Decimal
        ' 26/12/2007
        Dim TL As Decimal
        Dim SLA
        ' The total count is the count per component times the number of components; for example
        ' SL1 = 2 and CK_Num = 3 give SLA = 6.
        SLA = SL1 * CK_Num
        ' Assigning to the Integer DAI rounds the sum to a whole number before
        ' Hieu_Chinh_Chieu_Dai adjusts it with the diameter.
        DAI = L1 + L2 + L3 + L4
        DAI = Hieu_Chinh_Chieu_Dai(DAI, DK)
        ' Example: with DAI = 500 and SLA = 6, DT = 500 * 6 / 1000 = 3.
        DT = DAI * SLA / 1000
        ' The weight is DK squared times a fixed factor times DT; for DK = 10 and DT = 3 that is
        ' 100 * 0.006165376 * 3 = 1.8496128, which is shown later as 1.8.
        TL = DK ^ 2 * 0.006165376 * DT
        ' Type 64 fills only L1 to L4 among the shape attributes, so the other shape arguments are
        ' sent as Nothing.
        Add_TK_Ex(X, Y, 64, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, DAI, SL1, SLA, DT, TL)
    End Sub

    ''' <summary>
    ''' Works like type 64 but takes an extra length M, which is added into the bar length and also
    ''' sent to the block's M attribute.
    ''' </summary>
    Public Sub Add_TK_Type65_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim DAI As Integer
        ' 26/12/2007
        Dim DT As Decimal
        ' 26/12/2007
        Dim TL As Decimal
        Dim SLA
        SLA = SL1 * CK_Num
        DAI = L1 + L2 + L3 + L4 + M
        DAI = Hieu_Chinh_Chieu_Dai(DAI, DK)
        DT = DAI * SLA / 1000
        TL = DK ^ 2 * 0.006165376 * DT
        ' 27/12/2007
        Add_TK_Ex(X, Y, 65, SH, L1, L2, L3, L4, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, DAI, SL1, SLA, DT, TL)
    End Sub

    ''' <summary>
    ''' Arguments arrive by position, so callers fill these names differently: DAI receives the bar
    ''' length, SLA the total count, DT the total length and TL the weight.
    ''' </summary>
    Public Sub Add_TK_Ex(ByVal X, ByVal Y, ByVal tkID, ByVal SH, ByVal L1, ByVal L2, ByVal L3, ByVal L4, ByVal L5, ByVal L6, ByVal L7, ByVal M, ByVal R, ByVal D, ByVal H, ByVal DK, ByVal DAI, ByVal SL1, ByVal SLA, ByVal DT, ByVal TL)
        Dim acadDoc As Autodesk.AutoCAD.ApplicationServices.Document

        ' Works on whichever drawing is active at call time; the transaction below commits the
        ' block reference and all its attributes together.
        acadDoc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = acadDoc.Database

        ' Start a transaction
        Using acTrans As Transaction = db.TransactionManager.StartTransaction()

            Dim acBlkTbl As BlockTable
            Dim acBlkTblRec As BlockTableRecord

            ' Open the Block table for read
            acBlkTbl = acTrans.GetObject(db.BlockTableId, OpenMode.ForRead)

            ' Open the Block table record Model space for write
            acBlkTblRec = acTrans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

            ' Reference the schedule block in the Block Table
            Dim acBlkID As ObjectId = acBlkTbl("TK_" & (tkID + 1).ToString.Trim)

            ' Insert the block into the current space
            Dim acPoint As New Point3d(X, Y, 0)
            ' The block name is the type number plus one, so type 64 uses the definition "TK_65";
            ' the reference is placed at (X, Y) in model space.
            Dim acBlkRef As New BlockReference(acPoint, acBlkID)
            ' The reference goes into model space first so attribute references can be attached to
            ' it in the loop; it is registered with the transaction only after the loop ends.
            acBlkTblRec.AppendEntity(acBlkRef)

            ' Open the block definition for write
            Dim acBlkRec As BlockTableRecord = acTrans.GetObject(acBlkRef.BlockTableRecord, OpenMode.ForWrite)

            Dim acEnt As Entity
            Dim acBltDefId As ObjectId
            Dim acAttDef As AttributeDefinition
            Dim acAttRef As AttributeReference

            ' Iterate through the entities in the Block definition
            For Each acBltDefId In acBlkRec
                ' Open the objects in the Block definition for write
                acEnt = acTrans.GetObject(acBltDefId, OpenMode.ForWrite)
                ' The type name is compared exactly, so only plain attribute definitions get an
                ' attribute reference, and other entities in the definition are left alone.
                If acEnt.GetType.Name = "AttributeDefinition" Then
                    ' Cast the entity to a Attribute Definition
                    acAttDef = acEnt
                    ' Create the Attribute Reference
                    acAttRef = New AttributeReference()
                    ' Set the reference constructs based off of the Attribute Definitions
                    acAttRef.SetAttributeFromBlock(acAttDef, acBlkRef.BlockTransform)
                    ' Fill in the attribute text by its tag
                    If acAttRef.Tag = "SH" Then
                        ' SetAttributeFromBlock above copies the definition's tag, default text
                        ' and placement, moved by the reference's transform, so a tag not matched
                        ' in these checks keeps its default text; matched values are converted to
                        ' strings on assignment.
                        acAttRef.TextString = SH
                    End If
                    If acAttRef.Tag = "L1" Then
                        acAttRef.TextString = L1
                    End If
                    If acAttRef.Tag = "L2" Then
                        acAttRef.TextString = L2
                    End If
                    If acAttRef.Tag = "L3" Then
                        acAttRef.TextString = L3
                    End If
                    If acAttRef.Tag = "L4" Then
                        acAttRef.TextString = L4
                    End If
                    If acAttRef.Tag = "L5" Then
                        acAttRef.TextString = L5
                    End If
                    If acAttRef.Tag = "L6" Then
                        acAttRef.TextString = L6
                    End If
                    If acAttRef.Tag = "L7" Then
                        acAttRef.TextString = L7
                    End If
                    If acAttRef.Tag = "M" Then
                        acAttRef.TextString = M
                    End If
                    If acAttRef.Tag = "R" Then
                        acAttRef.TextString = R
                    End If
                    If acAttRef.Tag = "D" Then
                        acAttRef.TextString = D
                    End If
                    If acAttRef.Tag = "H" Then
                        acAttRef.TextString = H
                    End If
                    If acAttRef.Tag = "DK" Then
                        acAttRef.TextString = DK
                    End If
                    If acAttRef.Tag = "DAI" Then
                        acAttRef.TextString = DAI
                    End If
                    If acAttRef.Tag = "SL1" Then
                        acAttRef.TextString = SL1
                    End If
                    If acAttRef.Tag = "SLA" Then
                        acAttRef.TextString = SLA
                    End If
                    If acAttRef.Tag = "DT" Then
                        ' Total length and weight are shown rounded to one decimal; Math.Round
                        ' with no mode rounds halves to even, so 2.25 becomes 2.2.
                        acAttRef.TextString = Math.Round(DT, 1)
                    End If
                    If acAttRef.Tag = "TL" Then
                        acAttRef.TextString = Math.Round(TL, 1)
                    End If
                    ' Each filled attribute is attached to the reference and then registered with
                    ' the transaction.
                    acBlkRef.AttributeCollection.AppendAttribute(acAttRef)
                    acTrans.AddNewlyCreatedDBObject(acAttRef, True)
                End If
            Next
            acTrans.AddNewlyCreatedDBObject(acBlkRef, True)

            ' Save the new object to the database
            acTrans.Commit()

        End Using
    End Sub

    ''' <summary>
    ''' Returns the developed length of bar row TK_ID, computed from its shape fields by a formula
    ''' picked by C_Type.
    ''' </summary>
    Public Function Get_TK_TL(ByVal TK_ID As Integer)
        Dim DK As Decimal = TK_List(TK_ID).D_Fi
        Dim L1 As Decimal = TK_List(TK_ID).F_L1
        Dim L2 As Decimal = TK_List(TK_ID).G_L2
        Dim L3 As Decimal = TK_List(TK_ID).H_L3
        Dim L4 As Decimal = TK_List(TK_ID).I_L4
        Dim L5 As Decimal = TK_List(TK_ID).J_L5
        Dim L6 As Decimal = TK_List(TK_ID).K_L6
        Dim L7 As Decimal = TK_List(TK_ID).L_L7
        Dim M As Decimal = TK_List(TK_ID).M_M
        Dim R As Decimal = TK_List(TK_ID).N_R
        Dim D As Decimal = TK_List(TK_ID).P_D
        Dim H As Decimal = TK_List(TK_ID).Q_H
        Dim L As Decimal
        ' Types not listed return 0. For example, type 13 with L1 = 300, L2 = 200 and M = 100 gives
        ' 600 + 400 + 200 = 1200.
        Select Case TK_List(TK_ID).C_Type
            Case 1
                L = L2
            Case 3
                L = L2 + 2 * M
            Case 5
                L = L1 + L2
            Case 8
                L = L1 + L2 + L3
            Case 13
                L = 2 * L1 + 2 * L2 + 2 * M
            Case 15
                ' Math.PI makes the product a Double, which is converted back to Decimal on
                ' assignment; with D = 100 and M = 50, L is about 314.16 + 100 = 414.16.
                L = Math.PI * D + 2 * M
            Case 16
                L = L1 + L2 + L3
            Case 17
                L = L1 + L2
            Case 20
                L = L1 + L2 + L3
            Case 21
                L = L1 + L2 + 2 * L3 + L4 + L5
            Case 23
                L = L1 + L2 + L3 + L4
            Case 24
                L = L1 + L2 + L3 + L4
            Case 27
                L = 2 * L1 + 2 * L2 + L3
            Case 29
                L = 4 * L1 + 2 * M
            Case 37
                L = 2 * L1 + 2 * L2 + L3
            Case 38
                L = L1 + L2 + L3
            Case 40
                ' Example: with L1 = 200, L2 = 100 and R = 50, L = 400 + 200 + about 157.08 =
                ' 757.08.
                L = 2 * L1 + 2 * L2 + Math.PI * R
            Case Else
        End Select
        Return L
    End Function

    ''' <summary>
    ''' Finds the component a bar row belongs to by scanning up from TK_ID to the nearest component
    ''' row, then returns that component's count E_SL; if TK_ID is itself a component row, its own
    ''' count is returned.
    ''' </summary>
    Public Function GET_TK_SLCK(ByVal TK_ID As Integer)
        Dim CK_ID
        Dim N As Integer

        ' The scan stops at index 1, so row 0 is never checked.
        For N = TK_ID To 1 Step -1
            ' Xac dinh Cau ket
            If TK_List(N).A_Symbol = SYS_ID_TK_SYMBOL_CK Then
                CK_ID = N
                Exit For
            End If
        Next

        ' If no such row exists, CK_ID stays Nothing and converts to index 0.
        Return TK_List(CK_ID).E_SL
    End Function

    ''' <summary>
    ''' Counts the bar rows after component row CK_ID, up to the next component row or the end of
    ''' the list; rows with other symbols are passed over without being counted and without stopping
    ''' the scan.
    ''' </summary>
    Public Function GET_CK_SLTK(ByVal CK_ID) As Integer
        ' 8/10/2007
        Dim D As Integer = 0
        Dim N
        ' If CK_ID is the last row, the loop does not run and the result is 0.
        For N = CK_ID + 1 To TK_Num
            If TK_List(N).A_Symbol = SYS_ID_TK_SYMBOL_TK Then D = D + 1
            If TK_List(N).A_Symbol = SYS_ID_TK_SYMBOL_CK Then Exit For
        Next
        Return D
        ' 8/10/2007
    End Function

    ''' <summary>
    ''' Draws the whole schedule with its title at insPoint; the body starts 35 units lower, each
    ''' component adds its rows beneath, and insPointNext is carried from one unit to the next.
    ''' </summary>
    Public Sub Draw_Thong_Ke(ByVal insPoint As Point3d)
        Insert_TK_Title(insPoint)

        Dim insPointNext As New Point3d(insPoint.X, insPoint.Y - 35, 0)

        Dim J As Integer
        For J = 1 To TK_Num
            ' Draw_TK_Unit moves insPointNext down, so after the loop it marks the bottom of the
            ' table.
            If TK_List(J).A_Symbol = SYS_ID_TK_SYMBOL_CK Then Draw_TK_Unit(J, insPointNext)
        Next
        ' Three vertical lines at offsets 0, 15 and 189 frame the body from its top to that
        ' bottom; with no component rows they have zero length.
        Add_Line(insPoint.X, insPoint.Y - 35, insPoint.X, insPointNext.Y, "TEXT_TK")
        Add_Line(insPoint.X + 15, insPoint.Y - 35, insPoint.X + 15, insPointNext.Y, "TEXT_TK")
        Add_Line(insPoint.X + 189, insPoint.Y - 35, insPoint.X + 189, insPointNext.Y, "TEXT_TK")
    End Sub

    ''' <summary>
    ''' Draws component CK_ID: one row block per bar, one under the other from insPointNext, the
    ''' component's name and count in the first column, and a line across the table under the unit.
    ''' insPointNext moves down past the unit.
    ''' </summary>
    Public Sub Draw_TK_Unit(ByVal CK_ID As Integer, ByRef insPointNext As Point3d)
        ' Each bar row is 10 units high; the bar blocks start 15 units right of the left edge,
        ' which leaves the first column for the component name.
        Const Row_H As Decimal = 10
        Dim X As Decimal = insPointNext.X + 15
        Dim Y As Decimal = insPointNext.Y
        ' N is the number of bar rows, and the loop below reads the N rows directly after CK_ID.
        Dim N As Integer = GET_CK_SLTK(CK_ID)
        Dim I As Integer
        For I = CK_ID + 1 To CK_ID + N
            With TK_List(I)
                Dim SH As String = .B_Name.Trim
                ' GET_TK_SLCK scans up from row I, so CK_Num is the count of the nearest component
                ' row above it.
                Dim CK_Num = GET_TK_SLCK(I)
                ' A type not listed here draws no block for that row, but Y still moves down one
                ' row.
                Select Case .C_Type
                    Case 1 : Add_TK_Type1_Ex(X, Y, SH, .G_L2, .D_Fi, .E_SL, CK_Num)
                    Case 3 : Add_TK_Type3_Ex(X, Y, SH, .G_L2, .M_M, .D_Fi, .E_SL, CK_Num)
                    Case 5 : Add_TK_Type5_Ex(X, Y, SH, .F_L1, .G_L2, .D_Fi, .E_SL, CK_Num)
                    Case 8 : Add_TK_Type8_Ex(X, Y, SH, .F_L1, .G_L2, .H_L3, .D_Fi, .E_SL, CK_Num)
                    Case 13 : Add_TK_Type13_Ex(X, Y, SH, .F_L1, .G_L2, .M_M, .D_Fi, .E_SL, CK_Num)
                    Case 15 : Add_TK_Type15_Ex(X, Y, SH, .P_D, .M_M, .D_Fi, .E_SL, CK_Num)
                    Case 16 : Add_TK_Type16_Ex(X, Y, SH, .F_L1, .G_L2, .H_L3, .D_Fi, .E_SL, CK_Num)
                    Case 17 : Add_TK_Type17_Ex(X, Y, SH, .F_L1, .G_L2, .D_Fi, .E_SL, CK_Num)
                    Case 20 : Add_TK_Type20_Ex(X, Y, SH, .F_L1, .G_L2, .H_L3, .D_Fi, .E_SL, CK_Num)
                    Case 21 : Add_TK_Type21_Ex(X, Y, SH, .F_L1, .G_L2, .H_L3, .I_L4, .J_L5, .D_Fi, .E_SL, CK_Num)
                    Case 23 : Add_TK_Type23_Ex(X, Y, SH, .F_L1, .G_L2, .H_L3, .I_L4, .D_Fi, .E_SL, CK_Num)
                    Case 24 : Add_TK_Type24_Ex(X, Y, SH, .F_L1, .G_L2, .H_L3, .I_L4, .D_Fi, .E_SL, CK_Num)
                    Case 27 : Add_TK_Type27_Ex(X, Y, SH, .F_L1, .G_L2, .H_L3, .D_Fi, .E_SL, CK_Num)
                    Case 29 : Add_TK_Type29_Ex(X, Y, SH, .F_L1, .M_M, .Q_H, .D_Fi, .E_SL, CK_Num)
                    Case 37 : Add_TK_Type37_Ex(X, Y, SH, .F_L1, .G_L2, .H_L3, .D_Fi, .E_SL, CK_Num)
                    Case 38 : Add_TK_Type38_Ex(X, Y, SH, .F_L1, .G_L2, .H_L3, .D_Fi, .E_SL, CK_Num)
                    Case 40 : Add_TK_Type40_Ex(X, Y, SH, .F_L1, .G_L2, .N_R, .D_Fi, .E_SL, CK_Num)
                End Select
            End With
            Y = Y - Row_H
        Next
        ' The name and count sit halfway down the unit; for N = 3 that is 3 * 10 / 2 = 15 below
        ' its top.
        Add_CK_Name(TK_List(CK_ID).B_Name.Trim, TK_List(CK_ID).E_SL, insPointNext.X, insPointNext.Y - N * Row_H / 2)
        Add_Line(insPointNext.X, Y, insPointNext.X + 189, Y, "TEXT_TK")
        ' The ByRef point is moved to the unit's bottom line so the caller's next unit starts
        ' right beneath it.
        insPointNext = New Point3d(insPointNext.X, Y, 0)
    End Sub

End Module
