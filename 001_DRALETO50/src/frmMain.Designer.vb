<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.grpTK = New System.Windows.Forms.GroupBox
        Me.txtSH = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.picType = New System.Windows.Forms.PictureBox
        Me.butDel = New System.Windows.Forms.Button
        Me.butMod = New System.Windows.Forms.Button
        Me.butAdd = New System.Windows.Forms.Button
        Me.butEquation = New System.Windows.Forms.Button
        Me.txtH = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtD = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtR = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtM = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtL7 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtL6 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtL5 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtL4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtL3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtL2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtL1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSL = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFi = New System.Windows.Forms.TextBox
        Me.lblDK = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.butCK_Mod = New System.Windows.Forms.Button
        Me.butCK_Del = New System.Windows.Forms.Button
        Me.butCK_Add = New System.Windows.Forms.Button
        Me.txtCK_Num = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtCK_Name = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkPower_Insert = New System.Windows.Forms.CheckBox
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.picTK = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.grpTK.SuspendLayout()
        CType(Me.picType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.picTK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpTK
        '
        Me.grpTK.Controls.Add(Me.txtSH)
        Me.grpTK.Controls.Add(Me.Label16)
        Me.grpTK.Controls.Add(Me.picType)
        Me.grpTK.Controls.Add(Me.butDel)
        Me.grpTK.Controls.Add(Me.butMod)
        Me.grpTK.Controls.Add(Me.butAdd)
        Me.grpTK.Controls.Add(Me.butEquation)
        Me.grpTK.Controls.Add(Me.txtH)
        Me.grpTK.Controls.Add(Me.Label13)
        Me.grpTK.Controls.Add(Me.txtD)
        Me.grpTK.Controls.Add(Me.Label12)
        Me.grpTK.Controls.Add(Me.txtR)
        Me.grpTK.Controls.Add(Me.Label11)
        Me.grpTK.Controls.Add(Me.txtM)
        Me.grpTK.Controls.Add(Me.Label10)
        Me.grpTK.Controls.Add(Me.txtL7)
        Me.grpTK.Controls.Add(Me.Label9)
        Me.grpTK.Controls.Add(Me.txtL6)
        Me.grpTK.Controls.Add(Me.Label8)
        Me.grpTK.Controls.Add(Me.txtL5)
        Me.grpTK.Controls.Add(Me.Label7)
        Me.grpTK.Controls.Add(Me.txtL4)
        Me.grpTK.Controls.Add(Me.Label6)
        Me.grpTK.Controls.Add(Me.txtL3)
        Me.grpTK.Controls.Add(Me.Label5)
        Me.grpTK.Controls.Add(Me.txtL2)
        Me.grpTK.Controls.Add(Me.Label4)
        Me.grpTK.Controls.Add(Me.txtL1)
        Me.grpTK.Controls.Add(Me.Label3)
        Me.grpTK.Controls.Add(Me.txtAo)
        Me.grpTK.Controls.Add(Me.Label2)
        Me.grpTK.Controls.Add(Me.txtSL)
        Me.grpTK.Controls.Add(Me.Label1)
        Me.grpTK.Controls.Add(Me.txtFi)
        Me.grpTK.Controls.Add(Me.lblDK)
        Me.grpTK.Location = New System.Drawing.Point(4, 162)
        Me.grpTK.Name = "grpTK"
        Me.grpTK.Size = New System.Drawing.Size(173, 566)
        Me.grpTK.TabIndex = 1
        Me.grpTK.TabStop = False
        Me.grpTK.Text = "Thống Kê"
        '
        'txtSH
        '
        Me.txtSH.Location = New System.Drawing.Point(86, 77)
        Me.txtSH.Name = "txtSH"
        Me.txtSH.Size = New System.Drawing.Size(50, 22)
        Me.txtSH.TabIndex = 37
        Me.txtSH.Text = "1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 16)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Số hiệu"
        '
        'picType
        '
        Me.picType.BackColor = System.Drawing.Color.Black
        Me.picType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picType.Location = New System.Drawing.Point(9, 20)
        Me.picType.Name = "picType"
        Me.picType.Size = New System.Drawing.Size(159, 52)
        Me.picType.TabIndex = 35
        Me.picType.TabStop = False
        '
        'butDel
        '
        Me.butDel.Location = New System.Drawing.Point(86, 500)
        Me.butDel.Name = "butDel"
        Me.butDel.Size = New System.Drawing.Size(80, 40)
        Me.butDel.TabIndex = 34
        Me.butDel.Text = "Delete"
        Me.butDel.UseVisualStyleBackColor = True
        '
        'butMod
        '
        Me.butMod.Location = New System.Drawing.Point(86, 456)
        Me.butMod.Name = "butMod"
        Me.butMod.Size = New System.Drawing.Size(80, 40)
        Me.butMod.TabIndex = 32
        Me.butMod.Text = "Modify"
        Me.butMod.UseVisualStyleBackColor = True
        '
        'butAdd
        '
        Me.butAdd.Location = New System.Drawing.Point(7, 456)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(73, 84)
        Me.butAdd.TabIndex = 31
        Me.butAdd.Text = "Add"
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'butEquation
        '
        Me.butEquation.Location = New System.Drawing.Point(138, 126)
        Me.butEquation.Name = "butEquation"
        Me.butEquation.Size = New System.Drawing.Size(28, 23)
        Me.butEquation.TabIndex = 30
        Me.butEquation.Text = ">"
        Me.butEquation.UseVisualStyleBackColor = True
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(86, 427)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(50, 22)
        Me.txtH.TabIndex = 15
        Me.txtH.Text = "200"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 430)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 16)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "H ................"
        '
        'txtD
        '
        Me.txtD.Location = New System.Drawing.Point(86, 402)
        Me.txtD.Name = "txtD"
        Me.txtD.Size = New System.Drawing.Size(50, 22)
        Me.txtD.TabIndex = 14
        Me.txtD.Text = "300"
        Me.txtD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 405)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 16)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "D ................"
        '
        'txtR
        '
        Me.txtR.Location = New System.Drawing.Point(86, 377)
        Me.txtR.Name = "txtR"
        Me.txtR.Size = New System.Drawing.Size(50, 22)
        Me.txtR.TabIndex = 13
        Me.txtR.Text = "50"
        Me.txtR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 380)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 16)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "R ................"
        '
        'txtM
        '
        Me.txtM.Location = New System.Drawing.Point(86, 352)
        Me.txtM.Name = "txtM"
        Me.txtM.Size = New System.Drawing.Size(50, 22)
        Me.txtM.TabIndex = 12
        Me.txtM.Text = "60"
        Me.txtM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 355)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 16)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "M ................"
        '
        'txtL7
        '
        Me.txtL7.Location = New System.Drawing.Point(86, 327)
        Me.txtL7.Name = "txtL7"
        Me.txtL7.Size = New System.Drawing.Size(80, 22)
        Me.txtL7.TabIndex = 11
        Me.txtL7.Text = "1000"
        Me.txtL7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 330)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 16)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "L7 ..............."
        '
        'txtL6
        '
        Me.txtL6.Location = New System.Drawing.Point(86, 302)
        Me.txtL6.Name = "txtL6"
        Me.txtL6.Size = New System.Drawing.Size(80, 22)
        Me.txtL6.TabIndex = 10
        Me.txtL6.Text = "1000"
        Me.txtL6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 305)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "L6 ..............."
        '
        'txtL5
        '
        Me.txtL5.Location = New System.Drawing.Point(86, 277)
        Me.txtL5.Name = "txtL5"
        Me.txtL5.Size = New System.Drawing.Size(80, 22)
        Me.txtL5.TabIndex = 9
        Me.txtL5.Text = "1000"
        Me.txtL5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 280)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "L5 ..............."
        '
        'txtL4
        '
        Me.txtL4.Location = New System.Drawing.Point(86, 252)
        Me.txtL4.Name = "txtL4"
        Me.txtL4.Size = New System.Drawing.Size(80, 22)
        Me.txtL4.TabIndex = 8
        Me.txtL4.Text = "1000"
        Me.txtL4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 255)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "L4 ..............."
        '
        'txtL3
        '
        Me.txtL3.Location = New System.Drawing.Point(86, 227)
        Me.txtL3.Name = "txtL3"
        Me.txtL3.Size = New System.Drawing.Size(80, 22)
        Me.txtL3.TabIndex = 7
        Me.txtL3.Text = "1000"
        Me.txtL3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 230)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "L3 ..............."
        '
        'txtL2
        '
        Me.txtL2.Location = New System.Drawing.Point(86, 202)
        Me.txtL2.Name = "txtL2"
        Me.txtL2.Size = New System.Drawing.Size(80, 22)
        Me.txtL2.TabIndex = 6
        Me.txtL2.Text = "4000"
        Me.txtL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "L2 ..............."
        '
        'txtL1
        '
        Me.txtL1.Location = New System.Drawing.Point(86, 177)
        Me.txtL1.Name = "txtL1"
        Me.txtL1.Size = New System.Drawing.Size(80, 22)
        Me.txtL1.TabIndex = 5
        Me.txtL1.Text = "1000"
        Me.txtL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "L1 ..............."
        '
        'txtAo
        '
        Me.txtAo.Enabled = False
        Me.txtAo.Location = New System.Drawing.Point(86, 152)
        Me.txtAo.Name = "txtAo"
        Me.txtAo.Size = New System.Drawing.Size(50, 22)
        Me.txtAo.TabIndex = 4
        Me.txtAo.Text = "25"
        Me.txtAo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAo.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Lớp bảo vệ:"
        Me.Label2.Visible = False
        '
        'txtSL
        '
        Me.txtSL.Location = New System.Drawing.Point(86, 127)
        Me.txtSL.Name = "txtSL"
        Me.txtSL.Size = New System.Drawing.Size(50, 22)
        Me.txtSL.TabIndex = 3
        Me.txtSL.Text = "2"
        Me.txtSL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Số lượng:"
        '
        'txtFi
        '
        Me.txtFi.Location = New System.Drawing.Point(86, 102)
        Me.txtFi.Name = "txtFi"
        Me.txtFi.Size = New System.Drawing.Size(50, 22)
        Me.txtFi.TabIndex = 2
        Me.txtFi.Text = "18"
        Me.txtFi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDK
        '
        Me.lblDK.AutoSize = True
        Me.lblDK.Location = New System.Drawing.Point(6, 105)
        Me.lblDK.Name = "lblDK"
        Me.lblDK.Size = New System.Drawing.Size(74, 16)
        Me.lblDK.TabIndex = 2
        Me.lblDK.Text = "Đường kính"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.butCK_Mod)
        Me.GroupBox1.Controls.Add(Me.butCK_Del)
        Me.GroupBox1.Controls.Add(Me.butCK_Add)
        Me.GroupBox1.Controls.Add(Me.txtCK_Num)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtCK_Name)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(173, 126)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cấu Kiện"
        '
        'butCK_Mod
        '
        Me.butCK_Mod.Location = New System.Drawing.Point(71, 89)
        Me.butCK_Mod.Name = "butCK_Mod"
        Me.butCK_Mod.Size = New System.Drawing.Size(47, 30)
        Me.butCK_Mod.TabIndex = 36
        Me.butCK_Mod.Text = "Mod"
        Me.butCK_Mod.UseVisualStyleBackColor = True
        '
        'butCK_Del
        '
        Me.butCK_Del.Location = New System.Drawing.Point(119, 89)
        Me.butCK_Del.Name = "butCK_Del"
        Me.butCK_Del.Size = New System.Drawing.Size(47, 30)
        Me.butCK_Del.TabIndex = 35
        Me.butCK_Del.Text = "Del"
        Me.butCK_Del.UseVisualStyleBackColor = True
        '
        'butCK_Add
        '
        Me.butCK_Add.Location = New System.Drawing.Point(6, 89)
        Me.butCK_Add.Name = "butCK_Add"
        Me.butCK_Add.Size = New System.Drawing.Size(64, 30)
        Me.butCK_Add.TabIndex = 33
        Me.butCK_Add.Text = "Add"
        Me.butCK_Add.UseVisualStyleBackColor = True
        '
        'txtCK_Num
        '
        Me.txtCK_Num.Location = New System.Drawing.Point(86, 64)
        Me.txtCK_Num.Name = "txtCK_Num"
        Me.txtCK_Num.Size = New System.Drawing.Size(80, 22)
        Me.txtCK_Num.TabIndex = 1
        Me.txtCK_Num.Text = "1"
        Me.txtCK_Num.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 67)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Số lượng"
        '
        'txtCK_Name
        '
        Me.txtCK_Name.Font = New System.Drawing.Font(".VnArial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCK_Name.Location = New System.Drawing.Point(9, 37)
        Me.txtCK_Name.Name = "txtCK_Name"
        Me.txtCK_Name.Size = New System.Drawing.Size(157, 23)
        Me.txtCK_Name.TabIndex = 0
        Me.txtCK_Name.Text = "cÊu kiÖn"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Tên cấu kiện"
        '
        'chkPower_Insert
        '
        Me.chkPower_Insert.AutoSize = True
        Me.chkPower_Insert.Location = New System.Drawing.Point(186, 730)
        Me.chkPower_Insert.Name = "chkPower_Insert"
        Me.chkPower_Insert.Size = New System.Drawing.Size(100, 20)
        Me.chkPower_Insert.TabIndex = 4
        Me.chkPower_Insert.Text = "Power Insert"
        Me.chkPower_Insert.UseVisualStyleBackColor = True
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 2
        Me.VScrollBar1.Location = New System.Drawing.Point(466, 30)
        Me.VScrollBar1.Maximum = 2
        Me.VScrollBar1.Minimum = 1
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(24, 698)
        Me.VScrollBar1.TabIndex = 5
        Me.VScrollBar1.Value = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(492, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportToolStripMenuItem, Me.ToolStripSeparator2, Me.EToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(189, 6)
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(189, 6)
        '
        'EToolStripMenuItem
        '
        Me.EToolStripMenuItem.Name = "EToolStripMenuItem"
        Me.EToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.EToolStripMenuItem.Text = "Exit"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'picTK
        '
        Me.picTK.BackColor = System.Drawing.Color.White
        Me.picTK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTK.Location = New System.Drawing.Point(186, 30)
        Me.picTK.Name = "picTK"
        Me.picTK.Size = New System.Drawing.Size(280, 698)
        Me.picTK.TabIndex = 3
        Me.picTK.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmMain
        '
        Me.AcceptButton = Me.butAdd
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 756)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.chkPower_Insert)
        Me.Controls.Add(Me.picTK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpTK)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DRALETO 5.0"
        Me.grpTK.ResumeLayout(False)
        Me.grpTK.PerformLayout()
        CType(Me.picType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.picTK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpTK As System.Windows.Forms.GroupBox
    Friend WithEvents lblDK As System.Windows.Forms.Label
    Friend WithEvents txtFi As System.Windows.Forms.TextBox
    Friend WithEvents txtSL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtL1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtL2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtL3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtL4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtL5 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtL7 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtL6 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtM As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtR As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtD As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents butEquation As System.Windows.Forms.Button
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents butMod As System.Windows.Forms.Button
    Friend WithEvents butDel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCK_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCK_Num As System.Windows.Forms.TextBox
    Friend WithEvents butCK_Mod As System.Windows.Forms.Button
    Friend WithEvents butCK_Del As System.Windows.Forms.Button
    Friend WithEvents butCK_Add As System.Windows.Forms.Button
    Friend WithEvents picTK As System.Windows.Forms.PictureBox
    Friend WithEvents chkPower_Insert As System.Windows.Forms.CheckBox
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents picType As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSH As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
