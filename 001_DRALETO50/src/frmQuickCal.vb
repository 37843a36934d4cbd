''' <summary>
''' Divides one typed number by the other, rounds the quotient into frmMain.txtSL and closes,
''' refusing a zero divisor.
''' </summary>
Public Class frmQuickCal

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        Dim SoBiChia As Double
        Dim SoChia As Double
        SoBiChia = Val(txtSoBiChia.Text)
        SoChia = Val(txtSoChia.Text)
        ' Val returns 0 for blank or non-numeric text, so such divisors are refused here too.
        If SoChia = 0 Then
            MsgBox("Số chia phải <> 0", MsgBoxStyle.Critical, "Thông báo:")
            txtSoChia.Focus()
            Exit Sub
        End If
        ' Math.Round defaults to banker's rounding, so 5/2 gives 2 and 7/2 gives 4.
        frmMain.txtSL.Text = Math.Round(SoBiChia / SoChia)
        Me.Close()
    End Sub
End Class
