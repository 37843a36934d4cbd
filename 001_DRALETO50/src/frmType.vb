''' <summary>
''' Lets the user pick one of several picture controls; each click stores that control's numeric
''' code in the shared SYS_TK_Type variable and closes the form, so the choice is kept after the
''' form is gone.
''' </summary>
Public Class frmType
    Private Sub picT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT1.Click
        ' The stored code always equals the number in the control's name, and only seventeen codes
        ' can be written here. Closing the form without clicking a picture leaves SYS_TK_Type at
        ' whatever value it held before.
        SYS_TK_Type = 1
        ' The code is assigned before Close, so it is already in place when the form's closing
        ' events run.
        Me.Close()
    End Sub

    Private Sub picT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT3.Click
        SYS_TK_Type = 3
        Me.Close()
    End Sub

    Private Sub picT5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT5.Click
        SYS_TK_Type = 5
        Me.Close()
    End Sub

    Private Sub picT8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT8.Click
        SYS_TK_Type = 8
        Me.Close()
    End Sub

    Private Sub picT13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT13.Click
        SYS_TK_Type = 13
        Me.Close()
    End Sub

    Private Sub picT15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT15.Click
        SYS_TK_Type = 15
        Me.Close()
    End Sub

    Private Sub picT16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT16.Click
        SYS_TK_Type = 16
        Me.Close()
    End Sub

    Private Sub picT17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT17.Click
        SYS_TK_Type = 17
        Me.Close()
    End Sub

    ''' <summary>
    ''' The codes skip numbers (there is no 2, 4, 18 or 19), so a new picture needs its own handler
    ''' with a code that matches its name.
    ''' </summary>
    Private Sub picT20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT20.Click
        SYS_TK_Type = 20
        Me.Close()
    End Sub

    Private Sub picT21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT21.Click
        SYS_TK_Type = 21
        Me.Close()
    End Sub

    Private Sub picT23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT23.Click
        SYS_TK_Type = 23
        Me.Close()
    End Sub

    Private Sub picT24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT24.Click
        SYS_TK_Type = 24
        Me.Close()
    End Sub

    Private Sub picT27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT27.Click
        SYS_TK_Type = 27
        Me.Close()
    End Sub

    Private Sub picT29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT29.Click
        SYS_TK_Type = 29
        Me.Close()
    End Sub
    Private Sub picT37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT37.Click
        SYS_TK_Type = 37
        Me.Close()
    End Sub
    Private Sub picT38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT38.Click
        SYS_TK_Type = 38
        Me.Close()
    End Sub

    ''' <summary>
    ''' 40 is the highest code this form can assign.
    ''' </summary>
    Private Sub picT40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picT40.Click
        SYS_TK_Type = 40
        Me.Close()
    End Sub

End Class
