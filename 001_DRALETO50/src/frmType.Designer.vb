<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmType
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.picT1 = New System.Windows.Forms.PictureBox
		Me.picT3 = New System.Windows.Forms.PictureBox
		Me.picT5 = New System.Windows.Forms.PictureBox
		Me.picT8 = New System.Windows.Forms.PictureBox
		Me.picT17 = New System.Windows.Forms.PictureBox
		Me.picT16 = New System.Windows.Forms.PictureBox
		Me.picT15 = New System.Windows.Forms.PictureBox
		Me.picT13 = New System.Windows.Forms.PictureBox
		Me.picT24 = New System.Windows.Forms.PictureBox
		Me.picT23 = New System.Windows.Forms.PictureBox
		Me.picT21 = New System.Windows.Forms.PictureBox
		Me.picT20 = New System.Windows.Forms.PictureBox
		Me.picT38 = New System.Windows.Forms.PictureBox
		Me.picT37 = New System.Windows.Forms.PictureBox
		Me.picT29 = New System.Windows.Forms.PictureBox
		Me.picT27 = New System.Windows.Forms.PictureBox
		Me.picT40 = New System.Windows.Forms.PictureBox
		Me.PictureBox18 = New System.Windows.Forms.PictureBox
		Me.PictureBox19 = New System.Windows.Forms.PictureBox
		Me.PictureBox20 = New System.Windows.Forms.PictureBox
		CType(Me.picT1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT17, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT16, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT24, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT23, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT21, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT20, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT38, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT37, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT29, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT27, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picT40, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'picT1
		'
		Me.picT1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT1.Image = My.Resources.T1
		Me.picT1.Location = New System.Drawing.Point(2, 2)
		Me.picT1.Name = "picT1"
		Me.picT1.Size = New System.Drawing.Size(159, 52)
		Me.picT1.TabIndex = 0
		Me.picT1.TabStop = False
		'
		'picT3
		'
		Me.picT3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT3.Image = My.Resources.T3
		Me.picT3.Location = New System.Drawing.Point(161, 2)
		Me.picT3.Name = "picT3"
		Me.picT3.Size = New System.Drawing.Size(159, 52)
		Me.picT3.TabIndex = 1
		Me.picT3.TabStop = False
		'
		'picT5
		'
		Me.picT5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT5.Image = My.Resources.T5
		Me.picT5.Location = New System.Drawing.Point(320, 2)
		Me.picT5.Name = "picT5"
		Me.picT5.Size = New System.Drawing.Size(159, 52)
		Me.picT5.TabIndex = 2
		Me.picT5.TabStop = False
		'
		'picT8
		'
		Me.picT8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT8.Image = My.Resources.T8
		Me.picT8.Location = New System.Drawing.Point(479, 2)
		Me.picT8.Name = "picT8"
		Me.picT8.Size = New System.Drawing.Size(159, 52)
		Me.picT8.TabIndex = 3
		Me.picT8.TabStop = False
		'
		'picT17
		'
		Me.picT17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT17.Image = My.Resources.T17
		Me.picT17.Location = New System.Drawing.Point(479, 54)
		Me.picT17.Name = "picT17"
		Me.picT17.Size = New System.Drawing.Size(159, 52)
		Me.picT17.TabIndex = 7
		Me.picT17.TabStop = False
		'
		'picT16
		'
		Me.picT16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT16.Image = My.Resources.T16
		Me.picT16.Location = New System.Drawing.Point(320, 54)
		Me.picT16.Name = "picT16"
		Me.picT16.Size = New System.Drawing.Size(159, 52)
		Me.picT16.TabIndex = 6
		Me.picT16.TabStop = False
		'
		'picT15
		'
		Me.picT15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT15.Image = My.Resources.T15
		Me.picT15.Location = New System.Drawing.Point(161, 54)
		Me.picT15.Name = "picT15"
		Me.picT15.Size = New System.Drawing.Size(159, 52)
		Me.picT15.TabIndex = 5
		Me.picT15.TabStop = False
		'
		'picT13
		'
		Me.picT13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT13.Image = My.Resources.T13
		Me.picT13.Location = New System.Drawing.Point(2, 54)
		Me.picT13.Name = "picT13"
		Me.picT13.Size = New System.Drawing.Size(159, 52)
		Me.picT13.TabIndex = 4
		Me.picT13.TabStop = False
		'
		'picT24
		'
		Me.picT24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT24.Image = My.Resources.T24
		Me.picT24.Location = New System.Drawing.Point(479, 106)
		Me.picT24.Name = "picT24"
		Me.picT24.Size = New System.Drawing.Size(159, 52)
		Me.picT24.TabIndex = 11
		Me.picT24.TabStop = False
		'
		'picT23
		'
		Me.picT23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT23.Image = My.Resources.T23
		Me.picT23.Location = New System.Drawing.Point(320, 106)
		Me.picT23.Name = "picT23"
		Me.picT23.Size = New System.Drawing.Size(159, 52)
		Me.picT23.TabIndex = 10
		Me.picT23.TabStop = False
		'
		'picT21
		'
		Me.picT21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT21.Image = My.Resources.T21
		Me.picT21.Location = New System.Drawing.Point(161, 106)
		Me.picT21.Name = "picT21"
		Me.picT21.Size = New System.Drawing.Size(159, 52)
		Me.picT21.TabIndex = 9
		Me.picT21.TabStop = False
		'
		'picT20
		'
		Me.picT20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT20.Image = My.Resources.T20
		Me.picT20.Location = New System.Drawing.Point(2, 106)
		Me.picT20.Name = "picT20"
		Me.picT20.Size = New System.Drawing.Size(159, 52)
		Me.picT20.TabIndex = 8
		Me.picT20.TabStop = False
		'
		'picT38
		'
		Me.picT38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT38.Image = My.Resources.T38
		Me.picT38.Location = New System.Drawing.Point(479, 158)
		Me.picT38.Name = "picT38"
		Me.picT38.Size = New System.Drawing.Size(159, 52)
		Me.picT38.TabIndex = 15
		Me.picT38.TabStop = False
		'
		'picT37
		'
		Me.picT37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT37.Image = My.Resources.T37
		Me.picT37.Location = New System.Drawing.Point(320, 158)
		Me.picT37.Name = "picT37"
		Me.picT37.Size = New System.Drawing.Size(159, 52)
		Me.picT37.TabIndex = 14
		Me.picT37.TabStop = False
		'
		'picT29
		'
		Me.picT29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT29.Image = My.Resources.T29
		Me.picT29.Location = New System.Drawing.Point(161, 158)
		Me.picT29.Name = "picT29"
		Me.picT29.Size = New System.Drawing.Size(159, 52)
		Me.picT29.TabIndex = 13
		Me.picT29.TabStop = False
		'
		'picT27
		'
		Me.picT27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT27.Image = My.Resources.T27
		Me.picT27.Location = New System.Drawing.Point(2, 158)
		Me.picT27.Name = "picT27"
		Me.picT27.Size = New System.Drawing.Size(159, 52)
		Me.picT27.TabIndex = 12
		Me.picT27.TabStop = False
		'
		'picT40
		'
		Me.picT40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picT40.Image = My.Resources.T40
		Me.picT40.Location = New System.Drawing.Point(2, 210)
		Me.picT40.Name = "picT40"
		Me.picT40.Size = New System.Drawing.Size(159, 52)
		Me.picT40.TabIndex = 16
		Me.picT40.TabStop = False
		'
		'PictureBox18
		'
		Me.PictureBox18.BackColor = System.Drawing.SystemColors.ControlText
		Me.PictureBox18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBox18.Enabled = False
		Me.PictureBox18.Location = New System.Drawing.Point(479, 210)
		Me.PictureBox18.Name = "PictureBox18"
		Me.PictureBox18.Size = New System.Drawing.Size(159, 52)
		Me.PictureBox18.TabIndex = 19
		Me.PictureBox18.TabStop = False
		'
		'PictureBox19
		'
		Me.PictureBox19.BackColor = System.Drawing.SystemColors.ControlText
		Me.PictureBox19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBox19.Enabled = False
		Me.PictureBox19.Location = New System.Drawing.Point(320, 210)
		Me.PictureBox19.Name = "PictureBox19"
		Me.PictureBox19.Size = New System.Drawing.Size(159, 52)
		Me.PictureBox19.TabIndex = 18
		Me.PictureBox19.TabStop = False
		'
		'PictureBox20
		'
		Me.PictureBox20.BackColor = System.Drawing.SystemColors.ControlText
		Me.PictureBox20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBox20.Enabled = False
		Me.PictureBox20.Location = New System.Drawing.Point(161, 210)
		Me.PictureBox20.Name = "PictureBox20"
		Me.PictureBox20.Size = New System.Drawing.Size(159, 52)
		Me.PictureBox20.TabIndex = 17
		Me.PictureBox20.TabStop = False
		'
		'frmType
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(638, 264)
		Me.ControlBox = False
		Me.Controls.Add(Me.PictureBox18)
		Me.Controls.Add(Me.PictureBox19)
		Me.Controls.Add(Me.PictureBox20)
		Me.Controls.Add(Me.picT40)
		Me.Controls.Add(Me.picT38)
		Me.Controls.Add(Me.picT37)
		Me.Controls.Add(Me.picT29)
		Me.Controls.Add(Me.picT27)
		Me.Controls.Add(Me.picT24)
		Me.Controls.Add(Me.picT23)
		Me.Controls.Add(Me.picT21)
		Me.Controls.Add(Me.picT20)
		Me.Controls.Add(Me.picT17)
		Me.Controls.Add(Me.picT16)
		Me.Controls.Add(Me.picT15)
		Me.Controls.Add(Me.picT13)
		Me.Controls.Add(Me.picT8)
		Me.Controls.Add(Me.picT5)
		Me.Controls.Add(Me.picT3)
		Me.Controls.Add(Me.picT1)
		Me.Name = "frmType"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Chọn loại thống kê"
		CType(Me.picT1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT24, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT23, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT21, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT20, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT38, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT37, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT29, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT27, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picT40, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents picT1 As System.Windows.Forms.PictureBox
	Friend WithEvents picT3 As System.Windows.Forms.PictureBox
	Friend WithEvents picT5 As System.Windows.Forms.PictureBox
	Friend WithEvents picT8 As System.Windows.Forms.PictureBox
	Friend WithEvents picT17 As System.Windows.Forms.PictureBox
	Friend WithEvents picT16 As System.Windows.Forms.PictureBox
	Friend WithEvents picT15 As System.Windows.Forms.PictureBox
	Friend WithEvents picT13 As System.Windows.Forms.PictureBox
	Friend WithEvents picT24 As System.Windows.Forms.PictureBox
	Friend WithEvents picT23 As System.Windows.Forms.PictureBox
	Friend WithEvents picT21 As System.Windows.Forms.PictureBox
	Friend WithEvents picT20 As System.Windows.Forms.PictureBox
	Friend WithEvents picT38 As System.Windows.Forms.PictureBox
	Friend WithEvents picT37 As System.Windows.Forms.PictureBox
	Friend WithEvents picT29 As System.Windows.Forms.PictureBox
	Friend WithEvents picT27 As System.Windows.Forms.PictureBox
	Friend WithEvents picT40 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
#End Region
End Class
