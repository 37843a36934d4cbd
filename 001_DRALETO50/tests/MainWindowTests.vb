Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test a job of the main window, run through its default instance as its user runs it.</summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Each call makes a new name from a GUID in the temporary folder, so no two tests share a
    ''' file. The files are left in place afterwards.
    ''' </summary>
    Private Shared Function TempFile() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".tk5")
    End Function

    <Fact>
    Public Sub AddComponent_AppendsAHeaderAndRefusesBadInput()
        ' Every test starts from NewProject because all tests drive one default form instance and
        ' shared module state such as TK_List and TK_Num. That shared state is also why parallel
        ' runs are turned off for the assembly.
        Dim main = NewProject()
        ' An empty name is refused first, then a count of 0, and neither adds a row.
        Assert.Equal("Nhập tên Cấu Kiện!", MessageOf(Sub() AddComponent(main, "", "2")))
        Assert.Equal("Nhập số lượng Cấu Kiện!", MessageOf(Sub() AddComponent(main, "Dam", "0")))
        Dim shown = main.picTK.Image
        AddComponent(main, "Dam", "2")
        ' A disposed System.Drawing image throws ArgumentException on Width, so this shows that
        ' adding a component disposes the picture shown before.
        Assert.Throws(Of ArgumentException)(Function() shown.Width)
        ' A second component is refused while the previous one has no bars.
        Assert.Equal("Cấu kiện trước chưa có Thống kê!", MessageOf(Sub() AddComponent(main, "Cot", "1")))
        Assert.Equal("#Dam", Rows())
        ' TK_List is indexed from 1, and the header keeps the component count in E_SL.
        Assert.Equal(2, TK_List(1).E_SL)
    End Sub

    <Fact>
    Public Sub ModComponent_ChangesTheSelectedHeader()
        Dim main = NewProject()
        AddComponent(main, "Dam", "2")
        AddBar(main, "18", "2", "4000")
        ' Row 1 is the component header, so Mod renames it and changes its count while its bar,
        ' named 1, stays.
        ClickRow(main, 1)
        main.txtCK_Name.Text = "Dam D2"
        main.txtCK_Num.Text = "3"
        main.butCK_Mod.PerformClick()
        Assert.Equal("#Dam D2 1", Rows())
        Assert.Equal(3, TK_List(1).E_SL)
    End Sub

    <Fact>
    Public Sub DelComponent_TakesItsBarsAfterYes()
        Dim main = NewProject()
        AddComponent(main, "A", "1") : AddBar(main, "18", "2", "4000")
        AddComponent(main, "B", "1") : AddBar(main, "18", "2", "4000") : AddBar(main, "18", "2", "4000")
        AddComponent(main, "C", "1") : AddBar(main, "18", "2", "4000")
        ' The rows are A, A's bar, B, B's two bars, C and C's bar, so row 3 is B's header.
        ClickRow(main, 3)
        Assert.Equal("Bạn đã chọn xoá cấu kiện: 'B'?", MessageOf(Sub() main.butCK_Del.PerformClick(), DialogResult.No))
        Assert.Equal("#A 1 #B 1 2 #C 1", Rows())
        ' Yes removes B's header together with both of its bars.
        MessageOf(Sub() main.butCK_Del.PerformClick(), DialogResult.Yes)
        Assert.Equal("#A 1 #C 1", Rows())
    End Sub

    <Fact>
    Public Sub ShapePicture_ChoosesTheShapeAndItsBoxes()
        Dim main = NewProject()
        ' Clicking the picture opens a modal shape picker, and clicking its picT13 box chooses
        ' shape 13.
        OnDialog(Sub() Raise(main.picType, "OnClick", EventArgs.Empty),
                 Sub(picker) Raise(picker.Controls("picT13"), "OnClick", EventArgs.Empty))
        Assert.Equal(13, SYS_TK_Type)
        Assert.NotNull(main.picType.Image)
        ' Shape 13 shows L1, L2 and M and hides L3 and D.
        Assert.Equal({True, True, False, True, False},
                     {main.txtL1.Visible, main.txtL2.Visible, main.txtL3.Visible, main.txtM.Visible, main.txtD.Visible})
    End Sub

    <Fact>
    Public Sub AddBar_AppendsTheBarAndNumbersTheNext()
        Dim main = NewProject()
        Assert.Equal("Bạn phải tạo Cấu Kiện trước!", MessageOf(Sub() AddBar(main, "16", "3", "13000")))
        AddComponent(main, "Dam", "2")
        AddBar(main, "16", "3", "13000")
        ' After a new project the shape is 1, which needs L2, so an L2 of 0 is refused and only
        ' the first bar is kept.
        Assert.Equal("L2 không phù hợp!", MessageOf(Sub() AddBar(main, "16", "3", "0")))
        Assert.Equal("#Dam 1", Rows())
        With TK_List(2)
            Assert.Equal({SYS_ID_TK_SYMBOL_TK, 1, 16, 3, 13000}, {.A_Symbol, .C_Type, .D_Fi, .E_SL, .G_L2})
        End With
        ' The SH box moves on to 2 once bar 1 is added.
        Assert.Equal("2", main.txtSH.Text)
    End Sub

    <Fact>
    Public Sub ClickOnARow_SelectsItAndFillsTheBoxes()
        Dim main = NewProject()
        AddComponent(main, "Dam", "2")
        AddBar(main, "16", "3", "5000")
        AddBar(main, "18", "2", "4000")
        ' Row 2 is the first bar, so the boxes show its values, not those of the bar added last.
        ClickRow(main, 2)
        Assert.Equal(2, SYS_Current_ID)
        Assert.Equal({"1", "16", "3", "5000"}, {main.txtSH.Text, main.txtFi.Text, main.txtSL.Text, main.txtL2.Text})
    End Sub

    <Fact>
    Public Sub ModifyBar_OverwritesTheSelectedRow()
        Dim main = NewProject()
        AddComponent(main, "Dam", "2")
        AddBar(main, "16", "3", "5000")
        AddBar(main, "18", "2", "4000")
        ClickRow(main, 2)
        main.txtL2.Text = "6000"
        main.butMod.PerformClick()
        ' Mod overwrites row 2 only: row 3 keeps 4000, and TK_Num stays at 3 (the header plus two
        ' bars).
        Assert.Equal({6000, 4000}, {TK_List(2).G_L2, TK_List(3).G_L2})
        Assert.Equal(3, TK_Num)
    End Sub

    <Fact>
    Public Sub DeleteBar_ShiftsTheRowsUpAndALoneBarTakesItsHeader()
        Dim main = NewProject()
        AddComponent(main, "A", "1") : AddBar(main, "18", "2", "4000") : AddBar(main, "18", "2", "4000")
        AddComponent(main, "B", "1") : AddBar(main, "18", "2", "4000")
        ' The rows are A, bar 1, bar 2, B and B's bar. Deleting row 2 moves the rest up without
        ' renumbering, so A's remaining bar keeps the name 2.
        ClickRow(main, 2)
        main.butDel.PerformClick()
        Assert.Equal("#A 2 #B 1", Rows())
        ' Row 2 is now A's only bar, and deleting it also removes header A.
        ClickRow(main, 2)
        main.butDel.PerformClick()
        Assert.Equal("#B 1", Rows())
    End Sub

    <Fact>
    Public Sub DiameterBox_SetsMAndResetsAWrongDiameter()
        Dim main = NewProject()
        main.txtFi.Text = "8"
        Assert.Equal("60", main.txtM.Text)
        ' A diameter of 45 brings a message, and the box goes back to 18 with its M of 100.
        Assert.Equal("Đường kính nhập không đúng!", MessageOf(Sub() main.txtFi.Text = "45"))
        Assert.Equal({"18", "100"}, {main.txtFi.Text, main.txtM.Text})
    End Sub

    <Fact>
    Public Sub QuickCalculator_SetsTheCountAndRefusesDivisorZero()
        Dim main = NewProject()
        Dim refusal As String = Nothing
        ' The inner MessageOf starts its own timer and finds the message box as the newest modal
        ' form. The outer timer has already stopped by then.
        OnDialog(Sub() main.butEquation.PerformClick(),
                 Sub(calculator)
                     Dim ok = DirectCast(calculator.Controls("butOK"), Button)
                     calculator.Controls("txtSoBiChia").Text = "5000"
                     calculator.Controls("txtSoChia").Text = "0"
                     refusal = MessageOf(Sub() ok.PerformClick())
                     calculator.Controls("txtSoChia").Text = "150"
                     ' 5000 / 150 is 33.3, which reaches the count box as 33.
                     ok.PerformClick()
                 End Sub)
        Assert.Equal("Số chia phải <> 0", refusal)
        Assert.Equal("33", main.txtSL.Text)
    End Sub

    <Fact>
    Public Sub ScrollBar_MovesTheTopRowPast23Rows()
        Dim main = NewProject()
        AddComponent(main, "Dam", "1")
        ' One header and 29 bars make 30 rows, so a top row of 8 shows rows 8 to 30, which is 23
        ' rows.
        For i = 1 To 29
            AddBar(main, "18", "1", "4000")
        Next
        Assert.Equal({8, 9}, {SYS_Top_ID, main.VScrollBar1.Maximum})
        ' Setting Value does not raise Scroll, so OnScroll is raised by hand at the same position.
        main.VScrollBar1.Value = 3
        Raise(main.VScrollBar1, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 3))
        Assert.Equal(3, SYS_Top_ID)
    End Sub

    <Fact>
    Public Sub PowerInsert_PutsNewRowsAtTheSelectedRow()
        Dim main = NewProject()
        AddComponent(main, "Dam", "1")
        AddBar(main, "18", "1", "4000")
        AddBar(main, "18", "1", "4000")
        ClickRow(main, 2)
        Raise(main.chkPower_Insert, "OnClick", EventArgs.Empty)
        ' Turning insert mode on sets aside the selected row and every row after it: 1 row stays
        ' shown and 2 are hidden.
        Assert.Equal({1, 2}, {TK_Num, TK_Hidden_Num})
        main.txtSH.Text = "9"
        AddBar(main, "18", "1", "4000")
        ' Turning the mode off puts the hidden rows back after the new bar 9 and empties the
        ' hidden count.
        Raise(main.chkPower_Insert, "OnClick", EventArgs.Empty)
        Assert.Equal("#Dam 9 1 2", Rows())
        Assert.Equal(0, TK_Hidden_Num)
    End Sub

    <Fact>
    Public Sub FileNew_StartsAnEmptyProject()
        Dim main = NewProject()
        AddComponent(main, "Dam", "1")
        SYS_FileName = "old.tk5"
        main.NewToolStripMenuItem.PerformClick()
        ' New empties the list, returns to shape 1, forgets the file name and restores the
        ' caption.
        Assert.Equal({0, 1}, {TK_Num, SYS_TK_Type})
        Assert.Equal({"", SYS_Main_Caption}, {SYS_FileName, main.Text})
    End Sub

    <Fact>
    Public Sub FileOpen_LoadsTheChosenFile()
        Dim main = NewProject()
        Dim file = TempFile()
        AddComponent(main, "Dam", "1")
        AddBar(main, "18", "1", "4000")
        Save_File_Ex(file)
        ' Save_File_Ex writes without a dialog. New then clears the rows, so only the file can
        ' bring them back.
        main.NewToolStripMenuItem.PerformClick()
        ChooseFile(Sub() main.OpenToolStripMenuItem.PerformClick(), file)
        Assert.Equal("#Dam 1", Rows())
        ' The caption becomes the file name without its extension, while SYS_FileName keeps the
        ' full path.
        Assert.Equal({Path.GetFileNameWithoutExtension(file), file}, {main.Text, SYS_FileName})
        Assert.Equal(2, SYS_Current_ID)
    End Sub

    <Fact>
    Public Sub FileSave_AsksForANameOnlyTheFirstTime()
        Dim main = NewProject()
        Dim file = TempFile()
        AddComponent(main, "Dam", "1")
        ' A component with no bars counts as nothing to save.
        Assert.Equal("Nothing to Save!", MessageOf(Sub() main.SaveToolStripMenuItem.PerformClick()))
        AddBar(main, "18", "1", "4000")
        ChooseFile(Sub() main.SaveToolStripMenuItem.PerformClick(), file)
        AddBar(main, "18", "1", "4000")
        ' Once the file has a name, saving opens no modal form, so MessageOf returns Nothing.
        Assert.Null(MessageOf(Sub() main.SaveToolStripMenuItem.PerformClick(), DialogResult.Cancel))
        Open_File_Ex(file)
        ' Reading the file back shows both bars, so the second save wrote to the same file.
        Assert.Equal("#Dam 1 2", Rows())
        Assert.Equal(Path.GetFileNameWithoutExtension(file), main.Text)
    End Sub

    <Fact>
    Public Sub FileSaveAs_WritesUnderANewName()
        Dim main = NewProject()
        Dim first = TempFile(), second = TempFile()
        AddComponent(main, "Dam", "1")
        AddBar(main, "18", "1", "4000")
        ChooseFile(Sub() main.SaveToolStripMenuItem.PerformClick(), first)
        ' Save As asks for a name even when one is set, and the new file becomes the current one.
        ChooseFile(Sub() main.SaveAsToolStripMenuItem.PerformClick(), second)
        Assert.True(File.Exists(first) AndAlso File.Exists(second))
        Assert.Equal(second, SYS_FileName)
    End Sub

    <Fact>
    Public Sub FileExport_WritesTheFileForThePlugIn()
        Dim main = NewProject()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString()))
        Dim current = Environment.CurrentDirectory
        AddComponent(main, "Dam", "1")
        AddBar(main, "18", "1", "4000")
        ' The export and its read-back run with a fresh temporary folder as the current directory.
        ' Finally restores the old one even if either of them throws.
        Environment.CurrentDirectory = folder.FullName
        Try
            main.ExportToolStripMenuItem.PerformClick()
            ' Emptying the list first means the rows checked below come only from the exported
            ' file.
            TK_Num = 0
            Open_File_Ex("C:\DALRIVIKTemp\DRALETO\Export.tk5")
        Finally
            Environment.CurrentDirectory = current
        End Try
        Assert.Equal("#Dam 1", Rows())
    End Sub

    <Fact>
    Public Sub About_ShowsTheProgramsCaption()
        Dim main = NewProject()
        Dim caption As String = Nothing
        OnDialog(Sub() main.AboutToolStripMenuItem.PerformClick(),
                 Sub(about)
                     caption = about.Controls("lblCaption").Text
                     ' Clicking OK closes the About form, which ends the modal wait.
                     DirectCast(about.Controls("butOK"), Button).PerformClick()
                 End Sub)
        Assert.Equal(SYS_Main_Caption, caption)
    End Sub

End Class
