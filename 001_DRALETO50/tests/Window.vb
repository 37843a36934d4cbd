''' <summary>
''' Drives DRALETO 5.0's main window as its user does: its default instance, its boxes, its buttons and
''' menu items.
''' </summary>
Friend Module Window

    ''' <summary>The main window, shown once, on a new project.</summary>
    Function NewProject() As frmMain
        Dim main = DRALETO_5._0.My.MyProject.Forms.frmMain
        If Not main.Visible Then main.Show()
        main.NewToolStripMenuItem.PerformClick()
        Return main
    End Function

    Sub ClickRow(ByVal main As frmMain, ByVal row As Integer)
        Raise(main.picTK, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 100, CInt(ID_To_Y(row)) + 15, 0))
    End Sub

    Sub AddComponent(ByVal main As frmMain, ByVal name As String, ByVal count As String)
        main.txtCK_Name.Text = name
        main.txtCK_Num.Text = count
        main.butCK_Add.PerformClick()
    End Sub

    ''' <summary>Adds a bar of the shape chosen now, with the given diameter, count and L2.</summary>
    Sub AddBar(ByVal main As frmMain, ByVal fi As String, ByVal count As String, ByVal l2 As String)
        main.txtFi.Text = fi
        main.txtSL.Text = count
        main.txtL2.Text = l2
        main.butAdd.PerformClick()
    End Sub

    ''' <summary>The rows' names, a component's marked with "#".</summary>
    Function Rows() As String
        Return String.Join(" ", Enumerable.Range(1, TK_Num).Select(
            Function(i) If(TK_List(i).A_Symbol = SYS_ID_TK_SYMBOL_CK, "#", "") & TK_List(i).B_Name.Trim()))
    End Function

End Module
