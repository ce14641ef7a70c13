Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MainPanel = New System.Windows.Forms.TableLayoutPanel
        Me.btnAllClear = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.timeA = New System.Windows.Forms.Timer(Me.components)
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabOthr = New System.Windows.Forms.TabPage
        Me.Label54 = New System.Windows.Forms.Label
        Me.chkManyOutput = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkKnight = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkDiagonal = New System.Windows.Forms.CheckBox
        Me.chkMesAss = New System.Windows.Forms.CheckBox
        Me.chkBlock = New System.Windows.Forms.CheckBox
        Me.chkMesSave = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.chkMesAllClear = New System.Windows.Forms.CheckBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.cboInPtnBS = New System.Windows.Forms.ComboBox
        Me.cboInPtnSpace = New System.Windows.Forms.ComboBox
        Me.cboInPtn0Del = New System.Windows.Forms.ComboBox
        Me.cboInPtn1to9 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabSolv = New System.Windows.Forms.TabPage
        Me.lblC = New System.Windows.Forms.Label
        Me.lblB = New System.Windows.Forms.Label
        Me.lblZ = New System.Windows.Forms.Label
        Me.lblD = New System.Windows.Forms.Label
        Me.lblA = New System.Windows.Forms.Label
        Me.chkD = New System.Windows.Forms.CheckBox
        Me.chkZ = New System.Windows.Forms.CheckBox
        Me.chkC = New System.Windows.Forms.CheckBox
        Me.chkB = New System.Windows.Forms.CheckBox
        Me.chkA = New System.Windows.Forms.CheckBox
        Me.TabSave = New System.Windows.Forms.TabPage
        Me.btnDataOut5 = New System.Windows.Forms.Button
        Me.btnDataIn5 = New System.Windows.Forms.Button
        Me.btnDataOut4 = New System.Windows.Forms.Button
        Me.btnDataIn4 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnDataOut1 = New System.Windows.Forms.Button
        Me.btnDataIn1 = New System.Windows.Forms.Button
        Me.btnDataOut3 = New System.Windows.Forms.Button
        Me.btnDataIn2 = New System.Windows.Forms.Button
        Me.btnDataOut2 = New System.Windows.Forms.Button
        Me.btnDataIn3 = New System.Windows.Forms.Button
        Me.TabAble = New System.Windows.Forms.TabPage
        Me.cboAblChk = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabKeys = New System.Windows.Forms.TabControl
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.CheckBox22 = New System.Windows.Forms.CheckBox
        Me.CheckBox23 = New System.Windows.Forms.CheckBox
        Me.CheckBox24 = New System.Windows.Forms.CheckBox
        Me.CheckBox25 = New System.Windows.Forms.CheckBox
        Me.CheckBox26 = New System.Windows.Forms.CheckBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ファイルToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.Excel貼り付け用出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.表示ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.常に手前ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLogDtl = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGobi = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRightClose = New System.Windows.Forms.ToolStripMenuItem
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStripMenuItem
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.btnNextStep = New System.Windows.Forms.Button
        Me.btnBfrAft = New System.Windows.Forms.Button
        Me.txtFlashLog = New System.Windows.Forms.Label
        Me.btnSemiAuto = New System.Windows.Forms.Button
        Me.btnAuto = New System.Windows.Forms.Button
        Me.gbKaiseki = New System.Windows.Forms.GroupBox
        Me.lblKaiseki = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.dgvResultLog = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabOthr.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabSolv.SuspendLayout()
        Me.TabSave.SuspendLayout()
        Me.TabAble.SuspendLayout()
        Me.TabKeys.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.gbKaiseki.SuspendLayout()
        CType(Me.dgvResultLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.MainPanel, "MainPanel")
        Me.MainPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MainPanel.ForeColor = System.Drawing.Color.White
        Me.MainPanel.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.MainPanel.Name = "MainPanel"
        '
        'btnAllClear
        '
        resources.ApplyResources(Me.btnAllClear, "btnAllClear")
        Me.btnAllClear.Name = "btnAllClear"
        Me.btnAllClear.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Name = "btnClear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'timeA
        '
        Me.timeA.Interval = 1
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Gray
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.Button2)
        Me.TabPage4.Controls.Add(Me.Button3)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.Button4)
        Me.TabPage4.Controls.Add(Me.Button5)
        Me.TabPage4.Controls.Add(Me.Button6)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.Tag = ""
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.Tag = ""
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.Button5.Tag = ""
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Gray
        Me.TabPage5.Controls.Add(Me.CheckBox1)
        Me.TabPage5.Controls.Add(Me.CheckBox2)
        Me.TabPage5.Controls.Add(Me.CheckBox3)
        Me.TabPage5.Controls.Add(Me.CheckBox4)
        Me.TabPage5.Controls.Add(Me.CheckBox5)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        resources.ApplyResources(Me.CheckBox5, "CheckBox5")
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        '
        'TabOthr
        '
        Me.TabOthr.BackColor = System.Drawing.Color.Gray
        Me.TabOthr.Controls.Add(Me.Label54)
        Me.TabOthr.Controls.Add(Me.chkManyOutput)
        Me.TabOthr.Controls.Add(Me.Label33)
        Me.TabOthr.Controls.Add(Me.Label9)
        Me.TabOthr.Controls.Add(Me.Label5)
        Me.TabOthr.Controls.Add(Me.Label6)
        Me.TabOthr.Controls.Add(Me.Label53)
        Me.TabOthr.Controls.Add(Me.Label14)
        Me.TabOthr.Controls.Add(Me.Label13)
        Me.TabOthr.Controls.Add(Me.Label8)
        Me.TabOthr.Controls.Add(Me.chkKnight)
        Me.TabOthr.Controls.Add(Me.Label7)
        Me.TabOthr.Controls.Add(Me.chkDiagonal)
        Me.TabOthr.Controls.Add(Me.chkMesAss)
        Me.TabOthr.Controls.Add(Me.chkBlock)
        Me.TabOthr.Controls.Add(Me.chkMesSave)
        Me.TabOthr.Controls.Add(Me.CheckBox6)
        Me.TabOthr.Controls.Add(Me.chkMesAllClear)
        resources.ApplyResources(Me.TabOthr, "TabOthr")
        Me.TabOthr.Name = "TabOthr"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Name = "Label54"
        '
        'chkManyOutput
        '
        resources.ApplyResources(Me.chkManyOutput, "chkManyOutput")
        Me.chkManyOutput.Checked = True
        Me.chkManyOutput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkManyOutput.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkManyOutput.Name = "chkManyOutput"
        Me.chkManyOutput.TabStop = False
        Me.chkManyOutput.UseVisualStyleBackColor = True
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Name = "Label33"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Name = "Label53"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'chkKnight
        '
        resources.ApplyResources(Me.chkKnight, "chkKnight")
        Me.chkKnight.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkKnight.Name = "chkKnight"
        Me.chkKnight.TabStop = False
        Me.chkKnight.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'chkDiagonal
        '
        resources.ApplyResources(Me.chkDiagonal, "chkDiagonal")
        Me.chkDiagonal.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkDiagonal.Name = "chkDiagonal"
        Me.chkDiagonal.TabStop = False
        Me.chkDiagonal.UseVisualStyleBackColor = True
        '
        'chkMesAss
        '
        resources.ApplyResources(Me.chkMesAss, "chkMesAss")
        Me.chkMesAss.Checked = True
        Me.chkMesAss.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMesAss.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkMesAss.Name = "chkMesAss"
        Me.chkMesAss.TabStop = False
        Me.chkMesAss.UseVisualStyleBackColor = True
        '
        'chkBlock
        '
        resources.ApplyResources(Me.chkBlock, "chkBlock")
        Me.chkBlock.Checked = True
        Me.chkBlock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBlock.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkBlock.Name = "chkBlock"
        Me.chkBlock.TabStop = False
        Me.chkBlock.UseVisualStyleBackColor = True
        '
        'chkMesSave
        '
        resources.ApplyResources(Me.chkMesSave, "chkMesSave")
        Me.chkMesSave.Checked = True
        Me.chkMesSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMesSave.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkMesSave.Name = "chkMesSave"
        Me.chkMesSave.TabStop = False
        Me.chkMesSave.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        resources.ApplyResources(Me.CheckBox6, "CheckBox6")
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabStop = False
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'chkMesAllClear
        '
        resources.ApplyResources(Me.chkMesAllClear, "chkMesAllClear")
        Me.chkMesAllClear.Checked = True
        Me.chkMesAllClear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMesAllClear.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkMesAllClear.Name = "chkMesAllClear"
        Me.chkMesAllClear.TabStop = False
        Me.chkMesAllClear.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.Gray
        Me.TabPage8.Controls.Add(Me.cboInPtnBS)
        Me.TabPage8.Controls.Add(Me.cboInPtnSpace)
        Me.TabPage8.Controls.Add(Me.cboInPtn0Del)
        Me.TabPage8.Controls.Add(Me.cboInPtn1to9)
        Me.TabPage8.Controls.Add(Me.Label10)
        Me.TabPage8.Controls.Add(Me.Label34)
        Me.TabPage8.Controls.Add(Me.Label11)
        Me.TabPage8.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Name = "TabPage8"
        '
        'cboInPtnBS
        '
        Me.cboInPtnBS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInPtnBS.FormattingEnabled = True
        Me.cboInPtnBS.Items.AddRange(New Object() {resources.GetString("cboInPtnBS.Items"), resources.GetString("cboInPtnBS.Items1"), resources.GetString("cboInPtnBS.Items2"), resources.GetString("cboInPtnBS.Items3"), resources.GetString("cboInPtnBS.Items4")})
        resources.ApplyResources(Me.cboInPtnBS, "cboInPtnBS")
        Me.cboInPtnBS.Name = "cboInPtnBS"
        Me.cboInPtnBS.Tag = ""
        '
        'cboInPtnSpace
        '
        Me.cboInPtnSpace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInPtnSpace.FormattingEnabled = True
        Me.cboInPtnSpace.Items.AddRange(New Object() {resources.GetString("cboInPtnSpace.Items"), resources.GetString("cboInPtnSpace.Items1"), resources.GetString("cboInPtnSpace.Items2"), resources.GetString("cboInPtnSpace.Items3"), resources.GetString("cboInPtnSpace.Items4")})
        resources.ApplyResources(Me.cboInPtnSpace, "cboInPtnSpace")
        Me.cboInPtnSpace.Name = "cboInPtnSpace"
        Me.cboInPtnSpace.Tag = ""
        '
        'cboInPtn0Del
        '
        Me.cboInPtn0Del.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInPtn0Del.FormattingEnabled = True
        Me.cboInPtn0Del.Items.AddRange(New Object() {resources.GetString("cboInPtn0Del.Items"), resources.GetString("cboInPtn0Del.Items1"), resources.GetString("cboInPtn0Del.Items2"), resources.GetString("cboInPtn0Del.Items3"), resources.GetString("cboInPtn0Del.Items4")})
        resources.ApplyResources(Me.cboInPtn0Del, "cboInPtn0Del")
        Me.cboInPtn0Del.Name = "cboInPtn0Del"
        Me.cboInPtn0Del.Tag = ""
        '
        'cboInPtn1to9
        '
        Me.cboInPtn1to9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInPtn1to9.FormattingEnabled = True
        Me.cboInPtn1to9.Items.AddRange(New Object() {resources.GetString("cboInPtn1to9.Items"), resources.GetString("cboInPtn1to9.Items1")})
        resources.ApplyResources(Me.cboInPtn1to9, "cboInPtn1to9")
        Me.cboInPtn1to9.Name = "cboInPtn1to9"
        Me.cboInPtn1to9.Tag = ""
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Name = "Label34"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'TabSolv
        '
        Me.TabSolv.BackColor = System.Drawing.Color.Gray
        Me.TabSolv.Controls.Add(Me.lblC)
        Me.TabSolv.Controls.Add(Me.lblB)
        Me.TabSolv.Controls.Add(Me.lblZ)
        Me.TabSolv.Controls.Add(Me.lblD)
        Me.TabSolv.Controls.Add(Me.lblA)
        Me.TabSolv.Controls.Add(Me.chkD)
        Me.TabSolv.Controls.Add(Me.chkZ)
        Me.TabSolv.Controls.Add(Me.chkC)
        Me.TabSolv.Controls.Add(Me.chkB)
        Me.TabSolv.Controls.Add(Me.chkA)
        resources.ApplyResources(Me.TabSolv, "TabSolv")
        Me.TabSolv.Name = "TabSolv"
        '
        'lblC
        '
        resources.ApplyResources(Me.lblC, "lblC")
        Me.lblC.ForeColor = System.Drawing.Color.White
        Me.lblC.Name = "lblC"
        '
        'lblB
        '
        resources.ApplyResources(Me.lblB, "lblB")
        Me.lblB.ForeColor = System.Drawing.Color.White
        Me.lblB.Name = "lblB"
        '
        'lblZ
        '
        resources.ApplyResources(Me.lblZ, "lblZ")
        Me.lblZ.ForeColor = System.Drawing.Color.White
        Me.lblZ.Name = "lblZ"
        '
        'lblD
        '
        resources.ApplyResources(Me.lblD, "lblD")
        Me.lblD.ForeColor = System.Drawing.Color.White
        Me.lblD.Name = "lblD"
        '
        'lblA
        '
        resources.ApplyResources(Me.lblA, "lblA")
        Me.lblA.ForeColor = System.Drawing.Color.White
        Me.lblA.Name = "lblA"
        '
        'chkD
        '
        resources.ApplyResources(Me.chkD, "chkD")
        Me.chkD.Checked = True
        Me.chkD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkD.Name = "chkD"
        Me.chkD.TabStop = False
        Me.chkD.UseVisualStyleBackColor = True
        '
        'chkZ
        '
        resources.ApplyResources(Me.chkZ, "chkZ")
        Me.chkZ.Checked = True
        Me.chkZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkZ.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkZ.Name = "chkZ"
        Me.chkZ.TabStop = False
        Me.chkZ.UseVisualStyleBackColor = True
        '
        'chkC
        '
        resources.ApplyResources(Me.chkC, "chkC")
        Me.chkC.Checked = True
        Me.chkC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkC.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkC.Name = "chkC"
        Me.chkC.TabStop = False
        Me.chkC.UseVisualStyleBackColor = True
        '
        'chkB
        '
        resources.ApplyResources(Me.chkB, "chkB")
        Me.chkB.Checked = True
        Me.chkB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkB.Name = "chkB"
        Me.chkB.TabStop = False
        Me.chkB.UseVisualStyleBackColor = True
        '
        'chkA
        '
        resources.ApplyResources(Me.chkA, "chkA")
        Me.chkA.Checked = True
        Me.chkA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkA.Name = "chkA"
        Me.chkA.TabStop = False
        Me.chkA.UseVisualStyleBackColor = True
        '
        'TabSave
        '
        Me.TabSave.BackColor = System.Drawing.Color.Gray
        Me.TabSave.Controls.Add(Me.btnDataOut5)
        Me.TabSave.Controls.Add(Me.btnDataIn5)
        Me.TabSave.Controls.Add(Me.btnDataOut4)
        Me.TabSave.Controls.Add(Me.btnDataIn4)
        Me.TabSave.Controls.Add(Me.Label4)
        Me.TabSave.Controls.Add(Me.Label2)
        Me.TabSave.Controls.Add(Me.btnDataOut1)
        Me.TabSave.Controls.Add(Me.btnDataIn1)
        Me.TabSave.Controls.Add(Me.btnDataOut3)
        Me.TabSave.Controls.Add(Me.btnDataIn2)
        Me.TabSave.Controls.Add(Me.btnDataOut2)
        Me.TabSave.Controls.Add(Me.btnDataIn3)
        Me.TabSave.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.TabSave, "TabSave")
        Me.TabSave.Name = "TabSave"
        '
        'btnDataOut5
        '
        resources.ApplyResources(Me.btnDataOut5, "btnDataOut5")
        Me.btnDataOut5.Name = "btnDataOut5"
        Me.btnDataOut5.TabStop = False
        Me.btnDataOut5.UseVisualStyleBackColor = True
        '
        'btnDataIn5
        '
        resources.ApplyResources(Me.btnDataIn5, "btnDataIn5")
        Me.btnDataIn5.Name = "btnDataIn5"
        Me.btnDataIn5.TabStop = False
        Me.btnDataIn5.Tag = ""
        Me.btnDataIn5.UseVisualStyleBackColor = True
        '
        'btnDataOut4
        '
        resources.ApplyResources(Me.btnDataOut4, "btnDataOut4")
        Me.btnDataOut4.Name = "btnDataOut4"
        Me.btnDataOut4.TabStop = False
        Me.btnDataOut4.UseVisualStyleBackColor = True
        '
        'btnDataIn4
        '
        resources.ApplyResources(Me.btnDataIn4, "btnDataIn4")
        Me.btnDataIn4.Name = "btnDataIn4"
        Me.btnDataIn4.TabStop = False
        Me.btnDataIn4.Tag = ""
        Me.btnDataIn4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'btnDataOut1
        '
        resources.ApplyResources(Me.btnDataOut1, "btnDataOut1")
        Me.btnDataOut1.Name = "btnDataOut1"
        Me.btnDataOut1.TabStop = False
        Me.btnDataOut1.UseVisualStyleBackColor = True
        '
        'btnDataIn1
        '
        resources.ApplyResources(Me.btnDataIn1, "btnDataIn1")
        Me.btnDataIn1.Name = "btnDataIn1"
        Me.btnDataIn1.TabStop = False
        Me.btnDataIn1.Tag = ""
        Me.btnDataIn1.UseVisualStyleBackColor = True
        '
        'btnDataOut3
        '
        resources.ApplyResources(Me.btnDataOut3, "btnDataOut3")
        Me.btnDataOut3.Name = "btnDataOut3"
        Me.btnDataOut3.TabStop = False
        Me.btnDataOut3.UseVisualStyleBackColor = True
        '
        'btnDataIn2
        '
        resources.ApplyResources(Me.btnDataIn2, "btnDataIn2")
        Me.btnDataIn2.Name = "btnDataIn2"
        Me.btnDataIn2.TabStop = False
        Me.btnDataIn2.Tag = ""
        Me.btnDataIn2.UseVisualStyleBackColor = True
        '
        'btnDataOut2
        '
        resources.ApplyResources(Me.btnDataOut2, "btnDataOut2")
        Me.btnDataOut2.Name = "btnDataOut2"
        Me.btnDataOut2.TabStop = False
        Me.btnDataOut2.UseVisualStyleBackColor = True
        '
        'btnDataIn3
        '
        resources.ApplyResources(Me.btnDataIn3, "btnDataIn3")
        Me.btnDataIn3.Name = "btnDataIn3"
        Me.btnDataIn3.TabStop = False
        Me.btnDataIn3.Tag = ""
        Me.btnDataIn3.UseVisualStyleBackColor = True
        '
        'TabAble
        '
        Me.TabAble.BackColor = System.Drawing.Color.Gray
        Me.TabAble.Controls.Add(Me.cboAblChk)
        Me.TabAble.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.TabAble, "TabAble")
        Me.TabAble.Name = "TabAble"
        '
        'cboAblChk
        '
        Me.cboAblChk.AllowDrop = True
        resources.ApplyResources(Me.cboAblChk, "cboAblChk")
        Me.cboAblChk.FormattingEnabled = True
        Me.cboAblChk.Items.AddRange(New Object() {resources.GetString("cboAblChk.Items"), resources.GetString("cboAblChk.Items1"), resources.GetString("cboAblChk.Items2"), resources.GetString("cboAblChk.Items3"), resources.GetString("cboAblChk.Items4"), resources.GetString("cboAblChk.Items5"), resources.GetString("cboAblChk.Items6"), resources.GetString("cboAblChk.Items7"), resources.GetString("cboAblChk.Items8"), resources.GetString("cboAblChk.Items9")})
        Me.cboAblChk.Name = "cboAblChk"
        Me.cboAblChk.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'TabKeys
        '
        Me.TabKeys.Controls.Add(Me.TabAble)
        Me.TabKeys.Controls.Add(Me.TabSave)
        Me.TabKeys.Controls.Add(Me.TabSolv)
        Me.TabKeys.Controls.Add(Me.TabPage8)
        Me.TabKeys.Controls.Add(Me.TabOthr)
        resources.ApplyResources(Me.TabKeys, "TabKeys")
        Me.TabKeys.Name = "TabKeys"
        Me.TabKeys.SelectedIndex = 0
        Me.TabKeys.TabStop = False
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Gray
        Me.TabPage7.Controls.Add(Me.ComboBox1)
        Me.TabPage7.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Name = "TabPage7"
        '
        'ComboBox1
        '
        Me.ComboBox1.AllowDrop = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {resources.GetString("ComboBox1.Items"), resources.GetString("ComboBox1.Items1"), resources.GetString("ComboBox1.Items2"), resources.GetString("ComboBox1.Items3"), resources.GetString("ComboBox1.Items4"), resources.GetString("ComboBox1.Items5"), resources.GetString("ComboBox1.Items6"), resources.GetString("ComboBox1.Items7"), resources.GetString("ComboBox1.Items8"), resources.GetString("ComboBox1.Items9")})
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabStop = False
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.Gray
        Me.TabPage10.Controls.Add(Me.Label16)
        Me.TabPage10.Controls.Add(Me.Label17)
        Me.TabPage10.Controls.Add(Me.Button7)
        Me.TabPage10.Controls.Add(Me.Button8)
        Me.TabPage10.Controls.Add(Me.Button9)
        Me.TabPage10.Controls.Add(Me.Button10)
        Me.TabPage10.Controls.Add(Me.Button11)
        Me.TabPage10.Controls.Add(Me.Button12)
        Me.TabPage10.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.TabPage10, "TabPage10")
        Me.TabPage10.Name = "TabPage10"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'Button7
        '
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.Button7.TabStop = False
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.TabStop = False
        Me.Button8.Tag = ""
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.TabStop = False
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        resources.ApplyResources(Me.Button10, "Button10")
        Me.Button10.Name = "Button10"
        Me.Button10.TabStop = False
        Me.Button10.Tag = ""
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        resources.ApplyResources(Me.Button11, "Button11")
        Me.Button11.Name = "Button11"
        Me.Button11.TabStop = False
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        resources.ApplyResources(Me.Button12, "Button12")
        Me.Button12.Name = "Button12"
        Me.Button12.TabStop = False
        Me.Button12.Tag = ""
        Me.Button12.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.Gray
        Me.TabPage11.Controls.Add(Me.Label18)
        Me.TabPage11.Controls.Add(Me.Label19)
        Me.TabPage11.Controls.Add(Me.Label20)
        Me.TabPage11.Controls.Add(Me.Label21)
        Me.TabPage11.Controls.Add(Me.Label22)
        Me.TabPage11.Controls.Add(Me.CheckBox9)
        Me.TabPage11.Controls.Add(Me.CheckBox10)
        Me.TabPage11.Controls.Add(Me.CheckBox16)
        Me.TabPage11.Controls.Add(Me.CheckBox17)
        Me.TabPage11.Controls.Add(Me.CheckBox18)
        resources.ApplyResources(Me.TabPage11, "TabPage11")
        Me.TabPage11.Name = "TabPage11"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Name = "Label22"
        '
        'CheckBox9
        '
        resources.ApplyResources(Me.CheckBox9, "CheckBox9")
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.TabStop = False
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        resources.ApplyResources(Me.CheckBox10, "CheckBox10")
        Me.CheckBox10.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.TabStop = False
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        resources.ApplyResources(Me.CheckBox16, "CheckBox16")
        Me.CheckBox16.Checked = True
        Me.CheckBox16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox16.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.TabStop = False
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        resources.ApplyResources(Me.CheckBox17, "CheckBox17")
        Me.CheckBox17.Checked = True
        Me.CheckBox17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox17.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.TabStop = False
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        resources.ApplyResources(Me.CheckBox18, "CheckBox18")
        Me.CheckBox18.Checked = True
        Me.CheckBox18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox18.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.TabStop = False
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.Gray
        Me.TabPage12.Controls.Add(Me.Label23)
        Me.TabPage12.Controls.Add(Me.Label24)
        Me.TabPage12.Controls.Add(Me.Label25)
        Me.TabPage12.Controls.Add(Me.Label26)
        Me.TabPage12.Controls.Add(Me.Label27)
        Me.TabPage12.Controls.Add(Me.CheckBox19)
        Me.TabPage12.Controls.Add(Me.CheckBox20)
        Me.TabPage12.Controls.Add(Me.CheckBox21)
        Me.TabPage12.Controls.Add(Me.RadioButton4)
        Me.TabPage12.Controls.Add(Me.RadioButton5)
        Me.TabPage12.Controls.Add(Me.RadioButton6)
        resources.ApplyResources(Me.TabPage12, "TabPage12")
        Me.TabPage12.Name = "TabPage12"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Name = "Label27"
        '
        'CheckBox19
        '
        resources.ApplyResources(Me.CheckBox19, "CheckBox19")
        Me.CheckBox19.Checked = True
        Me.CheckBox19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox19.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.TabStop = False
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        resources.ApplyResources(Me.CheckBox20, "CheckBox20")
        Me.CheckBox20.Checked = True
        Me.CheckBox20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox20.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.TabStop = False
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        resources.ApplyResources(Me.CheckBox21, "CheckBox21")
        Me.CheckBox21.Checked = True
        Me.CheckBox21.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox21.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.TabStop = False
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        resources.ApplyResources(Me.RadioButton4, "RadioButton4")
        Me.RadioButton4.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        resources.ApplyResources(Me.RadioButton5, "RadioButton5")
        Me.RadioButton5.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        resources.ApplyResources(Me.RadioButton6, "RadioButton6")
        Me.RadioButton6.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.Gray
        Me.TabPage13.Controls.Add(Me.Label28)
        Me.TabPage13.Controls.Add(Me.Label29)
        Me.TabPage13.Controls.Add(Me.Label30)
        Me.TabPage13.Controls.Add(Me.Label31)
        Me.TabPage13.Controls.Add(Me.Label32)
        Me.TabPage13.Controls.Add(Me.CheckBox22)
        Me.TabPage13.Controls.Add(Me.CheckBox23)
        Me.TabPage13.Controls.Add(Me.CheckBox24)
        Me.TabPage13.Controls.Add(Me.CheckBox25)
        Me.TabPage13.Controls.Add(Me.CheckBox26)
        resources.ApplyResources(Me.TabPage13, "TabPage13")
        Me.TabPage13.Name = "TabPage13"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'CheckBox22
        '
        resources.ApplyResources(Me.CheckBox22, "CheckBox22")
        Me.CheckBox22.Checked = True
        Me.CheckBox22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox22.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.TabStop = False
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        resources.ApplyResources(Me.CheckBox23, "CheckBox23")
        Me.CheckBox23.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.TabStop = False
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        resources.ApplyResources(Me.CheckBox24, "CheckBox24")
        Me.CheckBox24.Checked = True
        Me.CheckBox24.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox24.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.TabStop = False
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        resources.ApplyResources(Me.CheckBox25, "CheckBox25")
        Me.CheckBox25.Checked = True
        Me.CheckBox25.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox25.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.TabStop = False
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        resources.ApplyResources(Me.CheckBox26, "CheckBox26")
        Me.CheckBox26.Checked = True
        Me.CheckBox26.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox26.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.TabStop = False
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem1, Me.表示ToolStripMenuItem1, Me.ヘルプToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ファイルToolStripMenuItem1
        '
        Me.ファイルToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開くToolStripMenuItem, Me.保存ToolStripMenuItem, Me.ToolStripSeparator5, Me.Excel貼り付け用出力ToolStripMenuItem, Me.ToolStripSeparator2, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem1.Name = "ファイルToolStripMenuItem1"
        resources.ApplyResources(Me.ファイルToolStripMenuItem1, "ファイルToolStripMenuItem1")
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        resources.ApplyResources(Me.開くToolStripMenuItem, "開くToolStripMenuItem")
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        resources.ApplyResources(Me.保存ToolStripMenuItem, "保存ToolStripMenuItem")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'Excel貼り付け用出力ToolStripMenuItem
        '
        Me.Excel貼り付け用出力ToolStripMenuItem.Name = "Excel貼り付け用出力ToolStripMenuItem"
        resources.ApplyResources(Me.Excel貼り付け用出力ToolStripMenuItem, "Excel貼り付け用出力ToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        resources.ApplyResources(Me.終了ToolStripMenuItem, "終了ToolStripMenuItem")
        '
        '表示ToolStripMenuItem1
        '
        Me.表示ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit, Me.常に手前ToolStripMenuItem, Me.ToolStripSeparator4, Me.mnuLogDtl})
        Me.表示ToolStripMenuItem1.Name = "表示ToolStripMenuItem1"
        resources.ApplyResources(Me.表示ToolStripMenuItem1, "表示ToolStripMenuItem1")
        '
        'mnuEdit
        '
        Me.mnuEdit.Checked = True
        Me.mnuEdit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuEdit.Name = "mnuEdit"
        resources.ApplyResources(Me.mnuEdit, "mnuEdit")
        '
        '常に手前ToolStripMenuItem
        '
        Me.常に手前ToolStripMenuItem.Name = "常に手前ToolStripMenuItem"
        resources.ApplyResources(Me.常に手前ToolStripMenuItem, "常に手前ToolStripMenuItem")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'mnuLogDtl
        '
        Me.mnuLogDtl.Name = "mnuLogDtl"
        resources.ApplyResources(Me.mnuLogDtl, "mnuLogDtl")
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp, Me.ToolStripSeparator3, Me.バージョン情報ToolStripMenuItem, Me.mnuGobi, Me.mnuRightClose})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        resources.ApplyResources(Me.ヘルプToolStripMenuItem, "ヘルプToolStripMenuItem")
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        resources.ApplyResources(Me.バージョン情報ToolStripMenuItem, "バージョン情報ToolStripMenuItem")
        '
        'mnuGobi
        '
        Me.mnuGobi.Name = "mnuGobi"
        resources.ApplyResources(Me.mnuGobi, "mnuGobi")
        '
        'mnuRightClose
        '
        Me.mnuRightClose.Name = "mnuRightClose"
        resources.ApplyResources(Me.mnuRightClose, "mnuRightClose")
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        resources.ApplyResources(Me.ファイルToolStripMenuItem, "ファイルToolStripMenuItem")
        '
        '表示ToolStripMenuItem
        '
        Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
        resources.ApplyResources(Me.表示ToolStripMenuItem, "表示ToolStripMenuItem")
        '
        'ToolStrip
        '
        Me.ToolStrip.Name = "ToolStrip"
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Name = "Label35"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Name = "Label36"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Name = "Label37"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Name = "Label38"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Name = "Label39"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Name = "Label40"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Name = "Label41"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Name = "Label43"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Name = "Label45"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Name = "Label46"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Name = "Label47"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Name = "Label48"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Name = "Label49"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Name = "Label50"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Name = "Label51"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Name = "Label52"
        '
        'btnNextStep
        '
        Me.btnNextStep.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btnNextStep, "btnNextStep")
        Me.btnNextStep.Name = "btnNextStep"
        Me.btnNextStep.UseVisualStyleBackColor = False
        '
        'btnBfrAft
        '
        Me.btnBfrAft.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btnBfrAft, "btnBfrAft")
        Me.btnBfrAft.Name = "btnBfrAft"
        Me.btnBfrAft.UseVisualStyleBackColor = False
        '
        'txtFlashLog
        '
        resources.ApplyResources(Me.txtFlashLog, "txtFlashLog")
        Me.txtFlashLog.ForeColor = System.Drawing.Color.Black
        Me.txtFlashLog.Name = "txtFlashLog"
        '
        'btnSemiAuto
        '
        Me.btnSemiAuto.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btnSemiAuto, "btnSemiAuto")
        Me.btnSemiAuto.Name = "btnSemiAuto"
        Me.btnSemiAuto.UseVisualStyleBackColor = False
        '
        'btnAuto
        '
        Me.btnAuto.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btnAuto, "btnAuto")
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.UseVisualStyleBackColor = False
        '
        'gbKaiseki
        '
        Me.gbKaiseki.Controls.Add(Me.lblKaiseki)
        Me.gbKaiseki.Controls.Add(Me.btnNextStep)
        Me.gbKaiseki.Controls.Add(Me.btnSemiAuto)
        Me.gbKaiseki.Controls.Add(Me.btnCancel)
        Me.gbKaiseki.Controls.Add(Me.btnBfrAft)
        Me.gbKaiseki.Controls.Add(Me.btnAuto)
        resources.ApplyResources(Me.gbKaiseki, "gbKaiseki")
        Me.gbKaiseki.Name = "gbKaiseki"
        Me.gbKaiseki.TabStop = False
        '
        'lblKaiseki
        '
        resources.ApplyResources(Me.lblKaiseki, "lblKaiseki")
        Me.lblKaiseki.Name = "lblKaiseki"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'dgvResultLog
        '
        Me.dgvResultLog.AllowUserToAddRows = False
        Me.dgvResultLog.AllowUserToDeleteRows = False
        Me.dgvResultLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResultLog.ColumnHeadersVisible = False
        Me.dgvResultLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvResultLog.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvResultLog.GridColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.dgvResultLog, "dgvResultLog")
        Me.dgvResultLog.MultiSelect = False
        Me.dgvResultLog.Name = "dgvResultLog"
        Me.dgvResultLog.ReadOnly = True
        Me.dgvResultLog.RowHeadersVisible = False
        Me.dgvResultLog.RowTemplate.Height = 24
        Me.dgvResultLog.RowTemplate.ReadOnly = True
        Me.dgvResultLog.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.dgvResultLog)
        Me.Controls.Add(Me.gbKaiseki)
        Me.Controls.Add(Me.txtFlashLog)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.TabKeys)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnAllClear)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabOthr.ResumeLayout(False)
        Me.TabOthr.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabSolv.ResumeLayout(False)
        Me.TabSolv.PerformLayout()
        Me.TabSave.ResumeLayout(False)
        Me.TabSave.PerformLayout()
        Me.TabAble.ResumeLayout(False)
        Me.TabAble.PerformLayout()
        Me.TabKeys.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.gbKaiseki.ResumeLayout(False)
        Me.gbKaiseki.PerformLayout()
        CType(Me.dgvResultLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
