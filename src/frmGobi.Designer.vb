<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGobi
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGobi))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtGobi = New System.Windows.Forms.TextBox
        Me.btnGobi = New System.Windows.Forms.Button
        Me.txtEndOverNum = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkOnlyChon = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "語尾設定"
        '
        'txtGobi
        '
        Me.txtGobi.Location = New System.Drawing.Point(36, 55)
        Me.txtGobi.Name = "txtGobi"
        Me.txtGobi.Size = New System.Drawing.Size(198, 19)
        Me.txtGobi.TabIndex = 2
        '
        'btnGobi
        '
        Me.btnGobi.Location = New System.Drawing.Point(192, 238)
        Me.btnGobi.Name = "btnGobi"
        Me.btnGobi.Size = New System.Drawing.Size(66, 24)
        Me.btnGobi.TabIndex = 3
        Me.btnGobi.Text = "設定"
        Me.btnGobi.UseVisualStyleBackColor = True
        '
        'txtEndOverNum
        '
        Me.txtEndOverNum.Location = New System.Drawing.Point(37, 126)
        Me.txtEndOverNum.Name = "txtEndOverNum"
        Me.txtEndOverNum.Size = New System.Drawing.Size(198, 19)
        Me.txtEndOverNum.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "仮定法打ち切り数設定"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(242, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "※数字を大きくすると処理が終わらない可能性あり"
        '
        'chkOnlyChon
        '
        Me.chkOnlyChon.AutoSize = True
        Me.chkOnlyChon.Checked = True
        Me.chkOnlyChon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnlyChon.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkOnlyChon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkOnlyChon.Location = New System.Drawing.Point(39, 218)
        Me.chkOnlyChon.Name = "chkOnlyChon"
        Me.chkOnlyChon.Size = New System.Drawing.Size(15, 14)
        Me.chkOnlyChon.TabIndex = 47
        Me.chkOnlyChon.TabStop = False
        Me.chkOnlyChon.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 163)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 12)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "複数解のうち"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 12)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "「ここがこの数字であれば唯一解」"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 197)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 12)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "となる数字に　'　を付ける"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 12)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "ベータ版おためし機能 (Ctrl + G)"
        '
        'frmGobi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 274)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkOnlyChon)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEndOverNum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnGobi)
        Me.Controls.Add(Me.txtGobi)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmGobi"
        Me.Text = "Dokuseki -独析-"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGobi As System.Windows.Forms.TextBox
    Friend WithEvents btnGobi As System.Windows.Forms.Button
    Friend WithEvents txtEndOverNum As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkOnlyChon As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
