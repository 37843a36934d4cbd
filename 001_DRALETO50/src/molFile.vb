' Saves the TK_List entries to a random-access file and loads them back, one fixed-length record
' per entry, numbered from 1. Save_File, Save_File_As and Open_File run the file dialogs and set
' the shared SYS_FileName. They then call Save_File_Ex or Open_File_Ex and put the file name,
' without its extension, in frmMain's title.
Imports System.IO

Module molFile
    ''' <summary>
    ''' An existing file is deleted first because a random-access write does not shorten the file.
    ''' Without this, records left over from a longer earlier save would be read back on open.
    ''' </summary>
    Sub Save_File_Ex(ByVal tFile_Name As String)
        Dim tFileNum As Integer
        Dim i As Integer
        'Kiem tra xem file da ton tai chua
        If File.Exists(tFile_Name) Then
            File.Delete(tFile_Name)
        End If

        tFileNum = FreeFile()
        ' Both save and open take the record length from the size of one entry.
        Dim Temp As Thong_Ke_Info = TK_List(1)
        'Mo file de VIET!!!
        FileOpen(tFileNum, tFile_Name, OpenMode.Random, OpenAccess.Write, , Len(Temp))
        For i = 1 To TK_Num
            FilePut(tFileNum, TK_List(i), i)
        Next i
        FileClose(tFileNum)
    End Sub
    Sub Open_File_Ex(ByVal tFile_Name As String)
        Dim tFileNum As Integer
        tFileNum = FreeFile()
        Dim Temp As Thong_Ke_Info = TK_List(1)
        FileOpen(tFileNum, tFile_Name, OpenMode.Random, OpenAccess.Read, , Len(Temp))

        TK_Num = 0
        ' Integer division by the record length gives the record count, so a trailing partial
        ' record is ignored. FileGet without a record number reads the next record in turn.
        Do While TK_Num < LOF(tFileNum) \ Len(Temp)
            TK_Num = TK_Num + 1
            FileGet(tFileNum, TK_List(TK_Num))
        Loop
        FileClose(tFileNum)
    End Sub
    Sub Save_File()
        ' A list with zero or one entries is not saved.
        If TK_Num <= 1 Then
            MsgBox("Nothing to Save!", vbInformation, "Thông báo:")
            Exit Sub
        End If
        If SYS_FileName = "" Then
            With frmMain.SaveFileDialog1
                .RestoreDirectory = True
                .Filter = "DRALETO ver 5.0 File (*.tk5)|*.tk5"
                If .ShowDialog() = DialogResult.Cancel Then Exit Sub
                SYS_FileName = .FileName
            End With
            Save_File_Ex(SYS_FileName)
        Else
            Save_File_Ex(SYS_FileName)
        End If

        frmMain.Text = Path.GetFileNameWithoutExtension(SYS_FileName)
    End Sub
    Sub Save_File_As()
        With frmMain.SaveFileDialog1
            .RestoreDirectory = True
            .Filter = "DRALETO ver 5.0 File (*.tk5)|*.tk5"
            If .ShowDialog() = DialogResult.Cancel Then Exit Sub
            SYS_FileName = .FileName
        End With
        Save_File_Ex(SYS_FileName)
        frmMain.Text = Path.GetFileNameWithoutExtension(SYS_FileName)
    End Sub
    Sub Open_File()

        With frmMain.OpenFileDialog1
            .RestoreDirectory = True
            .Filter = "DRALETO ver 5.0 File (*.tk5)|*.tk5"
            If .ShowDialog() = DialogResult.Cancel Then Exit Sub
            SYS_FileName = .FileName
        End With

        Open_File_Ex(SYS_FileName)
        frmMain.Text = Path.GetFileNameWithoutExtension(SYS_FileName)
    End Sub

End Module
