' Provides three AutoCAD commands. Import_DRALETO and DRALETO take a .tk5 file, either from a
' fixed path or picked in a dialog, and pass it to Open_File_Ex. They then run
' Khoi_Tao_Moi_Truong_Do_Hoa, ask for an insertion point and hand that point to Draw_Thong_Ke.
' TongHopThep instead reads attributes from selected block references whose block name starts with
' "TK_", sums the TL values per distinct DK value, sorts them by DK and writes the totals as text
' at a picked point. All three commands clear the shared SYS_GET_OUT flag before the setup call,
' and once it is True the command ends before any further prompt or drawing.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports System.IO

Public Class myCommand
    <CommandMethod("Import_DRALETO")> _
    Public Sub Import_DRALETO()
        Dim P0 As Point3d
        ' The path is fixed, so the file must already exist at exactly this location; if it is
        ' missing, an error box ends the command before anything is opened.
        Dim PathName As String = "C:\DALRIVIKTemp\DRALETO\Export.tk5"
        If Not File.Exists(PathName) Then
            MsgBox("Không tìm thấy file xuất ra!", MsgBoxStyle.Critical, "Thông báo:")
            Exit Sub
        End If
        Call Open_File_Ex(PathName)
        ' The flag is cleared after the file is opened and before the setup call, so only a True
        ' set by the later calls stops the command.
        SYS_GET_OUT = False
        Call Khoi_Tao_Moi_Truong_Do_Hoa()
        
        If SYS_GET_OUT = True Then Exit Sub
        P0 = Get_Points("Chọn điểm chèn: ")
        If SYS_GET_OUT = True Then Exit Sub
        Call Draw_Thong_Ke(P0)
    End Sub
    <CommandMethod("DRALETO")> _
    Public Sub DRALETO()
        Dim P0 As Point3d
        Dim Myfile As New System.Windows.Forms.OpenFileDialog
        Myfile.Filter = "DRALETO ver 5.0 File (*.tk5)|*.tk5"
        Myfile.RestoreDirectory = True
        Dim PathName As String
        ' Cancelling the dialog skips every step below and leaves the drawing untouched.
        If (Myfile.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            PathName = Myfile.FileName
            Call Open_File_Ex(PathName)
            SYS_GET_OUT = False
            Call Khoi_Tao_Moi_Truong_Do_Hoa()

            If SYS_GET_OUT = True Then Exit Sub
            
            P0 = Get_Points("Chọn điểm chèn: ")

            If SYS_GET_OUT = True Then Exit Sub
            Call Draw_Thong_Ke(P0)

        End If
    End Sub
    <CommandMethod("TongHopThep")> _
    Public Sub TongHopThep()
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        ' x holds the distinct DK values and y the TL total for each one. Both arrays are used
        ' from index 1, so slot 0 stays empty.
        Dim x(10) As Integer
        Dim y(10) As Decimal

        Dim Tam1 As Integer
        Dim Tam2 As Decimal
        Dim Count, DK, I, J As Integer
        Dim TL, Pr, Pr1, Dong As Decimal

        Count = 0 : Dong = 0
        SYS_GET_OUT = False
        Call Khoi_Tao_Moi_Truong_Do_Hoa()
        If SYS_GET_OUT = True Then Exit Sub

        Using trans As Transaction = db.TransactionManager.StartTransaction
            Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor

            ' DXF group code 0 filters by entity type, so the selection prompt only accepts block
            ' references.
            Dim typVals(0) As TypedValue
            typVals.SetValue(New TypedValue(0, "INSERT"), 0)
            Dim sf As New SelectionFilter(typVals)
            Dim pp As PromptSelectionResult = ed.GetSelection(sf)
            If pp.Status = PromptStatus.OK Then
                Dim ss As SelectionSet = pp.Value
                Dim idArr() As ObjectId = ss.GetObjectIds()
                Dim objId As ObjectId
                For Each objId In idArr
                    Dim blkRef As BlockReference = trans.GetObject(objId, OpenMode.ForRead)
                    Dim blkRefTD As BlockTableRecord = trans.GetObject(blkRef.BlockTableRecord, OpenMode.ForRead)
                    ' Blocks whose definition name lacks the TK_ prefix are skipped and add
                    ' nothing to the totals.
                    If Not (Left(blkRefTD.Name, 3) = "TK_") Then Continue For
                    Dim col As AttributeCollection
                    Dim ent As ObjectId
                    col = blkRef.AttributeCollection
                    Dim Text_Value, Text_Tag As String
                    Dim Text_Entity As AttributeReference
                    ' Reset for each block, so a block without a DK or TL attribute adds as
                    ' diameter 0 or weight 0 instead of taking the previous block's values.
                    DK = 0 : TL = 0
                    For Each ent In col
                        Text_Entity = trans.GetObject(ent, OpenMode.ForRead)
                        Text_Tag = Text_Entity.Tag
                        Text_Value = Text_Entity.TextString
                        ' Dong ends up as the height of the last attribute read in the last
                        ' counted block, and it later scales every output text and offset. If no
                        ' block is counted, it stays 0.
                        Dong = Text_Entity.Height
                        If Text_Tag = "DK" Then
                            ' Val yields 0 for text that does not start with a number, and a
                            ' fractional result is rounded when stored in the integer DK.
                            DK = Val(Text_Value)
                        End If
                        If Text_Tag = "TL" Then
                            TL = Val(Text_Value)
                        End If
                    Next
                    Dim Check_Value As Boolean = False
                    ' A matching DK adds TL to that entry; otherwise a new entry is appended.
                    For I = 1 To Count
                        If DK = x(I) Then
                            y(I) += TL
                            Check_Value = True
                            Exit For
                        End If
                    Next
                    If Check_Value = False Then
                        Count += 1
                        ' Once Count passes 10, the arrays grow one slot at a time, so the
                        ' eleventh distinct DK raises the bound to 11 and earlier pairs are kept.
                        If Count > UBound(x) Then ReDim Preserve x(Count), y(Count)
                        x(Count) = DK
                        y(Count) = TL
                    End If
                Next
                
                ' This exchange sort orders entries ascending by DK and swaps x and y together, so
                ' each total stays with its key.
                For I = 1 To Count - 1
                    For J = I + 1 To Count
                        If x(I) > x(J) Then
                            Tam1 = x(I)
                            Tam2 = y(I)
                            x(I) = x(J)
                            y(I) = y(J)
                            x(J) = Tam1
                            y(J) = Tam2
                        End If
                    Next
                Next
                ' The flag is reset here so that only a cancel at this prompt decides whether
                ' output is written.
                SYS_GET_OUT = False
                Dim P0 As Point3d = Get_Points("Chọn điểm chèn kết quả: ")
                If SYS_GET_OUT = False Then
                    Pr = P0.X : Pr1 = P0.Y
                    ' Offsets are written for a text height of 2.5 and scaled by Dong/2.5. With
                    ' Dong = 5, the header sits 4 units right of and 8.6 units below the picked
                    ' point.
                    Call Add_Text_L_SMText_2(Pr + 2 * Dong / 2.5, Pr1 - 4.3 * Dong / 2.5, "tæng hîp cèt thÐp: (KG)", Dong)
                    ' Up to five entries go on one row below the header. With six or more, the
                    ' first five share the header's row and the rest go on a row beneath.
                    If Count < 6 Then
                        For I = 1 To Count
                            Dim str As String
                            ' One-digit keys get a space before the colon so their text width
                            ' matches two-digit keys. %%c is AutoCAD's diameter symbol code.
                            If x(I) < 10 Then
                                str = "%%c" & x(I).ToString().Trim() & " : " & System.Math.Round(y(I), 1).ToString().Trim()
                            Else
                                str = "%%c" & x(I).ToString().Trim() & ": " & System.Math.Round(y(I), 1).ToString().Trim()
                            End If
                            Call Add_Text_L_SMText_2(Pr + (45 + (I - 1) * 27) * Dong / 2.5, Pr1 - 7.4 * Dong / 2.5, str, Dong)
                        Next
                    Else
                        For I = 1 To 5
                            Dim str As String
                            If x(I) < 10 Then
                                str = "%%c" & x(I).ToString().Trim() & " : " & System.Math.Round(y(I), 1).ToString().Trim()
                            Else
                                str = "%%c" & x(I).ToString().Trim() & ": " & System.Math.Round(y(I), 1).ToString().Trim()
                            End If
                            Call Add_Text_L_SMText_2(Pr + (45 + (I - 1) * 27) * Dong / 2.5, Pr1 - 4.3 * Dong / 2.5, str, Dong)
                        Next
                        ' The remaining entries reuse the first row's column positions, so entry 6
                        ' lands under entry 1.
                        For I = 1 To Count - 5
                            Dim str As String
                            If x(I + 5) < 10 Then
                                str = "%%c" & x(I + 5).ToString().Trim() & " : " & System.Math.Round(y(I + 5), 1).ToString().Trim()
                            Else
                                str = "%%c" & x(I + 5).ToString().Trim() & ": " & System.Math.Round(y(I + 5), 1).ToString().Trim()
                            End If
                            Call Add_Text_L_SMText_2(Pr + (45 + (I - 1) * 27) * Dong / 2.5, Pr1 - 8.3 * Dong / 2.5, str, Dong)
                        Next
                        
                    End If
                End If
            End If
            ed.WriteMessage("Thank you for using!!! SM. OblaVan")
            ' Objects were only opened for reading, and the commit runs whether or not a selection
            ' was made.
            trans.Commit()
        End Using


    End Sub
End Class
