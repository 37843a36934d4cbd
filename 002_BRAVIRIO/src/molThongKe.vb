' Helpers that build rebar-schedule graphics in the active AutoCAD drawing: they prompt for input,
' copy template blocks from CDC_Form.dwg, insert lines, texts and a title block into model space,
' and compute lengths and masses for schedule rows. Khoi_Tao_Moi_Truong_Do_Hoa must run before
' Insert_TK_Title, because only the cloning step brings the THONGKE_TITLE block into the drawing.
' The prompt functions report a cancel through the shared SYS_GET_OUT flag, which callers check
' before going on. Each drawing helper opens its own transaction on model space and commits it, so
' every call is a separate database change.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports System.Math

Imports Autodesk
Imports System
Imports System.IO


Partial Module molThongKe

    ' Set by a cancelled prompt or a missing CDC_Form.dwg; the commands stop when it is True.
    Public SYS_GET_OUT As Boolean

    ''' <summary>
    ''' Appends one line at Z = 0 in its own committed transaction, setting its layer to the given
    ''' name.
    ''' </summary>
    Public Sub Add_Line(ByVal X1, ByVal Y1, ByVal X2, ByVal Y2, ByVal tLayer)

        Dim mDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = mDoc.Database

        Using Tran As Transaction = db.TransactionManager.StartTransaction
            Dim acBlkTbl As BlockTable
            acBlkTbl = Tran.GetObject(db.BlockTableId, OpenMode.ForRead)
            Dim acBlkTblRec As BlockTableRecord
            acBlkTblRec = Tran.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
            Dim acLine As New Line()
            acLine.SetDatabaseDefaults()
            acLine.StartPoint = New Point3d(X1, Y1, 0)
            acLine.EndPoint = New Point3d(X2, Y2, 0)
            acLine.Layer = tLayer
            acBlkTblRec.AppendEntity(acLine)
            Tran.AddNewlyCreatedDBObject(acLine, True)
            Tran.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Returns the entered value even when the prompt did not succeed, so the caller must check
    ''' SYS_GET_OUT. Only a Cancel status sets the flag, and nothing in this module resets it to
    ''' False.
    ''' </summary>
    Public Function Get_Integer(ByVal tText As String) As Integer

        Dim mDoc As Document = Application.DocumentManager.MdiActiveDocument

        ' Zero and negative entries are refused by the editor itself, so a successful result is at
        ' least 1.
        Dim intOpts As New PromptIntegerOptions("")
        intOpts.Message = tText
        intOpts.AllowZero = False
        intOpts.AllowNegative = False
        Dim intRes As PromptIntegerResult = mDoc.Editor.GetInteger(intOpts)
        Get_Integer = intRes.Value

        If intRes.Status = PromptStatus.Cancel Then SYS_GET_OUT = True

    End Function

    ''' <summary>
    ''' The vbLf makes the prompt start on a fresh command-line row. On cancel the returned point is
    ''' not user input and SYS_GET_OUT is set.
    ''' </summary>
    Public Function Get_Points(ByVal tPromt As String) As Point3d

        Dim mDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = mDoc.Database

        Dim Point_Poption As New PromptPointOptions("")
        Point_Poption.Message = vbLf & tPromt
        Dim Point_Presult As PromptPointResult = mDoc.Editor.GetPoint(Point_Poption)
        Get_Points = Point_Presult.Value

        If Point_Presult.Status = PromptStatus.Cancel Then SYS_GET_OUT = True

    End Function

    ''' <summary>
    ''' Copies the template blocks from CDC_Form.dwg, which sits beside the loaded assembly, into
    ''' the active drawing.
    ''' </summary>
    Public Sub Khoi_Tao_Moi_Truong_Do_Hoa()

        Dim curDoc As DocumentCollection = Application.DocumentManager
        Dim ed As Editor = curDoc.MdiActiveDocument.Editor
        Dim originalDB As Database = curDoc.MdiActiveDocument.Database

        ' The database is created with no default drawing and no document, which ReadDwgFile
        ' needs, and it is disposed when the Using block ends.
        Using nestdb As New Database(False, True)

        Dim sFol, sPath As String

        Dim fullfile As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        sFol = System.IO.Directory.GetParent(fullfile).ToString()
        ' Adds a trailing separator only when one is missing, so the file name is joined to the
        ' folder correctly.
        If Right(sFol, 1) <> Path.DirectorySeparatorChar Then
            sFol = sFol + Path.DirectorySeparatorChar
        End If

        sPath = sFol + "CDC_Form.dwg"

        ' A missing template sets SYS_GET_OUT and leaves the drawing unchanged.
        If File.Exists(sPath) = False Then
            MsgBox("Không tìm thấy file CDC_Form.dwg!", MsgBoxStyle.Critical, "Lỗi:")
            SYS_GET_OUT = True
            Exit Sub
        End If

        nestdb.ReadDwgFile(sPath, IO.FileShare.Read, True, "")

        Dim sourceIds As New ObjectIdCollection

        Dim tm As Autodesk.AutoCAD.DatabaseServices.TransactionManager = nestdb.TransactionManager

        Using tr As Transaction = tm.StartTransaction()

            Dim acBlkTbl As BlockTable

            acBlkTbl = tm.GetObject(nestdb.BlockTableId, OpenMode.ForRead, False)

            ' Gathers THONGKE_TITLE, every block whose name starts with "TK_", and CDC_Form.
            For Each acObjId As ObjectId In acBlkTbl

                Dim bT As BlockTableRecord
                bT = tm.GetObject(acObjId, OpenMode.ForRead, False)

                If bT.Name = "THONGKE_TITLE" Or Left(bT.Name, 3) = "TK_" Then
                    sourceIds.Add(acObjId)
                End If

                If bT.Name = "CDC_Form" Then
                    sourceIds.Add(acObjId)
                End If

            Next

        End Using

        ' DuplicateRecordCloning.Ignore keeps any block of the same name already in the drawing,
        ' so running this twice neither duplicates nor updates definitions.
        Dim mapping As New IdMapping

        'clone these blocks from the nest db into the original db

        nestdb.WblockCloneObjects(sourceIds, originalDB.BlockTableId, _
                                mapping, DuplicateRecordCloning.Ignore, False)

        End Using

    End Sub

    ''' <summary>
    ''' Writes left-aligned text at (X, Y) with height 2.5 and width factor 0.7 on layer TEXT. The
    ''' SMTEXT style must already exist, because the table indexer fails on a missing name.
    ''' </summary>
    Public Sub Add_Text_L_SMText(ByVal X, ByVal Y, ByVal tText)

        Dim mDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = mDoc.Database

        Using Tran As Transaction = db.TransactionManager.StartTransaction
            Dim acBlkTbl As BlockTable
            acBlkTbl = Tran.GetObject(db.BlockTableId, OpenMode.ForRead)
            Dim acBlkTblRec As BlockTableRecord
            acBlkTblRec = Tran.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
            Dim acDBText As DBText
            Dim ts As TextStyleTable = Tran.GetObject(db.TextStyleTableId, OpenMode.ForRead)
            acDBText = New DBText()
            acDBText.SetDatabaseDefaults()
            acDBText.Position = New Point3d(X, Y, 0)
            acDBText.TextStyleId = ts("SMTEXT")
            acDBText.Height = 2.5
            acDBText.TextString = tText
            acDBText.WidthFactor = 0.7
            acDBText.Layer = "TEXT"
            acBlkTblRec.AppendEntity(acDBText)
            Tran.AddNewlyCreatedDBObject(acDBText, True)
            Tran.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Behaves the same as Add_Text_L_SMText except that the text height is supplied by the caller.
    ''' </summary>
    Public Sub Add_Text_L_SMText_2(ByVal X, ByVal Y, ByVal tText, ByVal tText_Height)

        Dim mDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = mDoc.Database

        Using Tran As Transaction = db.TransactionManager.StartTransaction
            Dim acBlkTbl As BlockTable
            acBlkTbl = Tran.GetObject(db.BlockTableId, OpenMode.ForRead)
            Dim acBlkTblRec As BlockTableRecord
            acBlkTblRec = Tran.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
            Dim acDBText As DBText
            Dim ts As TextStyleTable = Tran.GetObject(db.TextStyleTableId, OpenMode.ForRead)
            acDBText = New DBText()
            acDBText.SetDatabaseDefaults()
            acDBText.Position = New Point3d(X, Y, 0)
            acDBText.TextStyleId = ts("SMTEXT")
            acDBText.Height = tText_Height
            acDBText.TextString = tText
            acDBText.WidthFactor = 0.7
            acDBText.Layer = "TEXT"
            acBlkTblRec.AppendEntity(acDBText)
            Tran.AddNewlyCreatedDBObject(acDBText, True)
            Tran.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Writes two texts rotated 90 degrees in green (color 3) on TEXT_TK: the name centred at Xo +
    ''' 6.5 and the count centred at Xo + 12, both at height Y.
    ''' </summary>
    Public Sub Add_CK_Name(ByVal CK_Name, ByVal CK_Num, ByVal Xo, ByVal Y)

        Dim mDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = mDoc.Database

        Using Tran As Transaction = db.TransactionManager.StartTransaction
            Dim acBlkTbl As BlockTable
            acBlkTbl = Tran.GetObject(db.BlockTableId, OpenMode.ForRead)
            Dim acBlkTblRec As BlockTableRecord
            acBlkTblRec = Tran.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
            Dim acDBText As DBText
            Dim ts As TextStyleTable = Tran.GetObject(db.TextStyleTableId, OpenMode.ForRead)

            acDBText = New DBText()
            acDBText.SetDatabaseDefaults()
            acDBText.Position = New Point3d(0, 0, 0)
            acDBText.Rotation = Math.PI / 2
            acDBText.Height = 2.5
            acDBText.TextString = CK_Name
            ' With centre alignment, AlignmentPoint rather than Position decides where the text
            ' lands.
            acDBText.HorizontalMode = TextHorizontalMode.TextCenter
            acDBText.AlignmentPoint = New Point3d(Xo + 6.5, Y, 0)
            acDBText.Layer = "TEXT_TK"
            acDBText.TextStyleId = ts("SMTEXT")
            acDBText.WidthFactor = 0.7
            acDBText.ColorIndex = 3
            acBlkTblRec.AppendEntity(acDBText)
            Tran.AddNewlyCreatedDBObject(acDBText, True)

            acDBText = New DBText()
            acDBText.SetDatabaseDefaults()
            acDBText.Position = New Point3d(0, 0, 0)
            acDBText.Rotation = Math.PI / 2
            acDBText.Height = 2.5
            ' Str puts a leading space before a positive number, and Trim removes it, so a count
            ' of 4 becomes "(sl: 4)".
            acDBText.TextString = "(sl: " + Str(CK_Num).Trim() + ")"
            acDBText.HorizontalMode = TextHorizontalMode.TextCenter
            acDBText.AlignmentPoint = New Point3d(Xo + 12, Y, 0)
            acDBText.Layer = "TEXT_TK"
            acDBText.TextStyleId = ts("SMTEXT")
            acDBText.WidthFactor = 0.7
            acDBText.ColorIndex = 3
            acBlkTblRec.AppendEntity(acDBText)
            Tran.AddNewlyCreatedDBObject(acDBText, True)

            Tran.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Returns lengths up to 11700 unchanged. Above that, it adds 40 × tD for each extra piece C.
    ''' For example, tL 25000 and tD 10 give SUM 400 and C = Int(24599 / 11300) = 2, so the result
    ''' is 25800.
    ''' </summary>
    Public Function Hieu_Chinh_Chieu_Dai(ByVal tL As Decimal, ByVal tD As Decimal)

        If tL <= 11700 Then Hieu_Chinh_Chieu_Dai = tL : Exit Function

        Dim SUM, C As Decimal
        SUM = 40 * tD
        C = Int((tL - SUM - 1) / (11700 - SUM))
        Hieu_Chinh_Chieu_Dai = tL + (SUM * C)

    End Function

    ''' <summary>
    ''' Maps a diameter to a fixed value in four bands: up to 6 gives 50, 7–8 gives 60, 9–10 gives
    ''' 80, and 11 or more gives 100. DK 8 therefore gives 60.
    ''' </summary>
    Public Function Get_M(ByVal DK As Integer) As Integer

        If DK <= 6 Then Get_M = 50

        If DK = 8 Or DK = 7 Then Get_M = 60

        If DK = 10 Or DK = 9 Then Get_M = 80

        If DK >= 11 Then Get_M = 100

    End Function

    ''' <summary>
    ''' Squares Fi and scales it by the constant, so Fi 10 gives 0.6165376.
    ''' </summary>
    Public Function Fi_To_Mass(ByVal Fi) As Decimal
        Fi_To_Mass = Fi ^ 2 * 0.006165376
    End Function

    ''' <summary>
    ''' Inserts THONGKE_TITLE at insPoint without adding attributes. It fails if
    ''' Khoi_Tao_Moi_Truong_Do_Hoa has not already copied that block in.
    ''' </summary>
    Public Sub Insert_TK_Title(ByVal insPoint As Point3d)

        Dim mDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = mDoc.Database

        Using Tran As Transaction = db.TransactionManager.StartTransaction
            Dim acBlkTbl As BlockTable
            acBlkTbl = Tran.GetObject(db.BlockTableId, OpenMode.ForRead)
            Dim acBlkTblRec As BlockTableRecord
            acBlkTblRec = Tran.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

            Dim myBlockRef As BlockReference
            Dim myBlockRefID As ObjectId = acBlkTbl("THONGKE_TITLE")
            myBlockRef = New BlockReference(insPoint, myBlockRefID)

            acBlkTblRec.AppendEntity(myBlockRef)
            Tran.AddNewlyCreatedDBObject(myBlockRef, True)

            Tran.Commit()
        End Using


    End Sub

    ''' <summary>
    ''' Computes the totals for a row coded 1 and hands them to Add_TK_Ex. Argument slots the row
    ''' does not use are passed Nothing.
    ''' </summary>
    Public Sub Add_TK_Type1_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L2, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim SLs, L_Total As Integer
        Dim L_All, Mass_All As Decimal

        ' Total count is count per member times number of members, so SL1 3 and CK_Num 4 give 12.
        SLs = SL1 * CK_Num
        L_Total = L2
        ' L_Total is Integer, so L2 and the lengthened result are rounded to whole units here. For
        ' L2 12000 and DK 12: 12000 + 480 = 12480.
        L_Total = Hieu_Chinh_Chieu_Dai(L_Total, DK)
        ' Divides by 1000 after multiplying. Continuing the example, 12480 × 12 / 1000 = 149.76.
        L_All = L_Total * SLs / 1000
        ' Uses the same formula as Fi_To_Mass, written inline: 12² × 0.006165376 × 149.76 ≈
        ' 132.96.
        Mass_All = DK ^ 2 * 0.006165376 * L_All

        Add_TK_Ex(X, Y, 1, SH, Nothing, L2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DK, _
                  L_Total, SL1, SLs, L_All, Mass_All)
    End Sub

    ''' <summary>
    ''' Same steps as Add_TK_Type1_Ex, except that twice M is added to L2 before lengthening and M
    ''' is passed on to Add_TK_Ex.
    ''' </summary>
    Public Sub Add_TK_Type2_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L2, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim SLs, L_Total As Integer
        Dim L_All, Mass_All As Decimal

        SLs = SL1 * CK_Num
        ' L2 5000 and M 100 give 5200, which is at most 11700 and so is not lengthened.
        L_Total = L2 + (2 * M)
        L_Total = Hieu_Chinh_Chieu_Dai(L_Total, DK)
        L_All = L_Total * SLs / 1000
        Mass_All = DK ^ 2 * 0.006165376 * L_All

        Add_TK_Ex(X, Y, 2, SH, Nothing, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, _
                  L_Total, SL1, SLs, L_All, Mass_All)
    End Sub

    ''' <summary>
    ''' Matches Add_TK_Type2_Ex step for step and differs only in passing code 3.
    ''' </summary>
    Public Sub Add_TK_Type3_Ex(ByVal X, ByVal Y, ByVal SH, ByVal L2, ByVal M, ByVal DK, ByVal SL1, ByVal CK_Num)
        Dim SLs, L_Total As Integer
        Dim L_All, Mass_All As Decimal

        SLs = SL1 * CK_Num
        L_Total = L2 + (2 * M)
        L_Total = Hieu_Chinh_Chieu_Dai(L_Total, DK)
        L_All = L_Total * SLs / 1000
        Mass_All = DK ^ 2 * 0.006165376 * L_All

        Add_TK_Ex(X, Y, 3, SH, Nothing, L2, Nothing, Nothing, Nothing, Nothing, Nothing, M, Nothing, Nothing, Nothing, DK, _
                  L_Total, SL1, SLs, L_All, Mass_All)
    End Sub

End Module
