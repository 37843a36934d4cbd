''' <summary>
''' Shows, on the main form, the picture and the input boxes that go with one numeric type code. It
''' first picks an image resource for the code. It then hides all eleven text boxes and shows again
''' only the ones that code uses. Start_New_Project calls it with code 1, and Return_Info calls it
''' with the type stored in the current entry, so the form always matches the loaded record's type.
''' </summary>
Module molFormControl
    Public Sub Form_Control_TK(ByVal tTK_Type As Integer)

        ' Each listed code has its own image resource. An unlisted code matches no Case, so
        ' picType.Image keeps whatever the previous call set.
        Select Case tTK_Type

            Case 1
                frmMain.picType.Image = My.Resources.Resources.T1

            Case 3
                frmMain.picType.Image = My.Resources.Resources.T3

            Case 5
                frmMain.picType.Image = My.Resources.Resources.T5

            Case 8
                frmMain.picType.Image = My.Resources.Resources.T8

            Case 13
                frmMain.picType.Image = My.Resources.Resources.T13

            Case 15
                frmMain.picType.Image = My.Resources.Resources.T15

            Case 16
                frmMain.picType.Image = My.Resources.Resources.T16

            Case 17
                frmMain.picType.Image = My.Resources.Resources.T17

            Case 20
                frmMain.picType.Image = My.Resources.Resources.T20

            Case 21
                frmMain.picType.Image = My.Resources.Resources.T21

            Case 23
                frmMain.picType.Image = My.Resources.Resources.T23

            Case 24
                frmMain.picType.Image = My.Resources.Resources.T24

            Case 27
                frmMain.picType.Image = My.Resources.Resources.T27

            Case 29
                frmMain.picType.Image = My.Resources.Resources.T29

            Case 37
                frmMain.picType.Image = My.Resources.Resources.T37

            Case 38
                frmMain.picType.Image = My.Resources.Resources.T38

            Case 40
                frmMain.picType.Image = My.Resources.Resources.T40

        End Select

        ' Hiding every box first lets the Cases below only switch boxes on. Without this reset,
        ' boxes left visible by the previously shown type would remain on screen.
        With frmMain
            .txtL1.Visible = False
            .txtL2.Visible = False
            .txtL3.Visible = False
            .txtL4.Visible = False
            .txtL5.Visible = False
            .txtL6.Visible = False
            ' No Case below turns txtL6 or txtL7 back on, so these two stay hidden for every code.
            .txtL7.Visible = False
            .txtM.Visible = False
            .txtR.Visible = False
            .txtD.Visible = False
            .txtH.Visible = False
        End With

        ' Codes sharing a box set are grouped in one Case. For example, code 20 shows txtL1 to
        ' txtL3, and code 21 also shows txtL4 and txtL5. An unlisted code leaves all boxes hidden.
        Select Case tTK_Type

            Case 1
                frmMain.txtL2.Visible = True

            Case 3
                frmMain.txtL2.Visible = True
                frmMain.txtM.Visible = True


            Case 5, 17
                frmMain.txtL1.Visible = True
                frmMain.txtL2.Visible = True

            Case 13
                frmMain.txtL1.Visible = True
                frmMain.txtL2.Visible = True
                frmMain.txtM.Visible = True

            Case 16, 27, 38, 37, 20, 8
                frmMain.txtL1.Visible = True
                frmMain.txtL2.Visible = True
                frmMain.txtL3.Visible = True


            ' Code 15 is the only type that shows no L box, just txtM and txtD.
            Case 15
                frmMain.txtM.Visible = True
                frmMain.txtD.Visible = True

            Case 29
                frmMain.txtL1.Visible = True
                frmMain.txtM.Visible = True
                frmMain.txtH.Visible = True

            Case 23, 24
                frmMain.txtL1.Visible = True
                frmMain.txtL2.Visible = True
                frmMain.txtL3.Visible = True
                frmMain.txtL4.Visible = True

            Case 21
                frmMain.txtL1.Visible = True
                frmMain.txtL2.Visible = True
                frmMain.txtL3.Visible = True
                frmMain.txtL4.Visible = True
                frmMain.txtL5.Visible = True

            Case 40
                frmMain.txtL1.Visible = True
                frmMain.txtL2.Visible = True
                frmMain.txtR.Visible = True

        End Select

    End Sub
End Module
