<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuickCal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.butOK = New System.Windows.Forms.Button()
        Me.txtSoBiChia = New System.Windows.Forms.TextBox()
        Me.txtSoChia = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(49, 68)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(75, 31)
        Me.butOK.TabIndex = 0
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'txtSoBiChia
        '
        Me.txtSoBiChia.Location = New System.Drawing.Point(7, 9)
        Me.txtSoBiChia.Name = "txtSoBiChia"
        Me.txtSoBiChia.Size = New System.Drawing.Size(73, 22)
        Me.txtSoBiChia.TabIndex = 1
        Me.txtSoBiChia.Text = "5000"
        Me.txtSoBiChia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSoChia
        '
        Me.txtSoChia.Location = New System.Drawing.Point(108, 10)
        Me.txtSoChia.Name = "txtSoChia"
        Me.txtSoChia.Size = New System.Drawing.Size(55, 22)
        Me.txtSoChia.TabIndex = 2
        Me.txtSoChia.Text = "150"
        Me.txtSoChia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(80, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 39)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "/"
        '
        'frmQuickCal
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(170, 111)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSoChia)
        Me.Controls.Add(Me.txtSoBiChia)
        Me.Controls.Add(Me.butOK)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuickCal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Quick Calculator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents txtSoBiChia As System.Windows.Forms.TextBox
    Friend WithEvents txtSoChia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
