<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents lets any method of this class handle its events through a
    ''' Handles clause. If code assigns a new instance to one of these fields, the handlers detach
    ''' from the old control and attach to the new one, so swapping a control at run time keeps its
    ''' wiring.
    ''' </summary>
    Friend WithEvents MainPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAllClear As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can read and change the
    ''' controls of this form directly. It raises nothing until Enabled is set to True or Start is
    ''' called, and Stop or Enabled = False halts it.
    ''' </summary>
    Friend WithEvents timeA As System.Windows.Forms.Timer
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabOthr As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkMesAss As System.Windows.Forms.CheckBox
    Friend WithEvents chkMesSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkMesAllClear As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabSolv As System.Windows.Forms.TabPage
    Friend WithEvents lblC As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents lblZ As System.Windows.Forms.Label
    Friend WithEvents lblD As System.Windows.Forms.Label
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents chkD As System.Windows.Forms.CheckBox
    Friend WithEvents chkZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkC As System.Windows.Forms.CheckBox
    Friend WithEvents chkB As System.Windows.Forms.CheckBox
    Friend WithEvents chkA As System.Windows.Forms.CheckBox
    Friend WithEvents TabSave As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDataOut1 As System.Windows.Forms.Button
    Friend WithEvents btnDataIn1 As System.Windows.Forms.Button
    Friend WithEvents btnDataOut3 As System.Windows.Forms.Button
    Friend WithEvents btnDataIn2 As System.Windows.Forms.Button
    Friend WithEvents btnDataOut2 As System.Windows.Forms.Button
    Friend WithEvents btnDataIn3 As System.Windows.Forms.Button
    Friend WithEvents TabAble As System.Windows.Forms.TabPage
    Friend WithEvents cboAblChk As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' TabKeys is the only TabControl declared here. A TabPage field shows nothing until that page
    ''' has been added to the TabPages collection of a TabControl.
    ''' </summary>
    Friend WithEvents TabKeys As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkKnight As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiagonal As System.Windows.Forms.CheckBox
    Friend WithEvents chkBlock As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents btnSemiAuto As System.Windows.Forms.Button
    Friend WithEvents btnAuto As System.Windows.Forms.Button
    Friend WithEvents gbKaiseki As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblKaiseki As System.Windows.Forms.Label
    ''' <summary>
    ''' Column1 to Column3 below are text-box columns, so each cell of this grid holds and shows its
    ''' value as text. The columns keep the order in which they were added to the grid's Columns
    ''' collection.
    ''' </summary>
    Friend WithEvents dgvResultLog As System.Windows.Forms.DataGridView
    Friend WithEvents mnuLogDtl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Excel貼り付け用出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDataOut5 As System.Windows.Forms.Button
    Friend WithEvents btnDataIn5 As System.Windows.Forms.Button
    Friend WithEvents btnDataOut4 As System.Windows.Forms.Button
    Friend WithEvents btnDataIn4 As System.Windows.Forms.Button
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents chkManyOutput As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Holding the columns in fields lets code reach a column directly, instead of looking it up by
    ''' index or by name in the grid's Columns collection.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level makes these fields Private to frmMain. They keep the form's state between
    ''' event handlers, and each holds its type's default value until code assigns it.
    ''' </summary>
    Dim mainGrid As Grid
    Dim subGrid As Grid
    ''' <summary>
    ''' Integer fields start at 0. Code that reads them before the first assignment gets 0, which it
    ''' cannot tell apart from a real stored 0.
    ''' </summary>
    Dim bfrStepIdx As Integer
    Dim arrowKey As Integer
    Dim nextSolution As SOLV_ORDER
    Dim diff As Difficulty
    ''' <summary>
    ''' Declaring an array with empty parentheses gives no storage, so it is Nothing until ReDim or
    ''' an assignment. Reading Length or an element before then throws NullReferenceException.
    ''' </summary>
    Dim uniqueAns() As Grid
    Dim severalAns() As Grid
    ''' <summary>
    ''' These three Booleans start as False. They are separate from the Checked property of chkB,
    ''' chkC and chkD, so they only match those boxes when code copies the values across.
    ''' </summary>
    Dim chkBState As Boolean
    Dim chkCState As Boolean
    Dim chkDState As Boolean
    ''' <summary>
    ''' isAuto and isSemiAuto are two independent Booleans, both False at start. Nothing in these
    ''' declarations stops both from being True at once, so any code that treats them as exclusive
    ''' has to enforce that itself.
    ''' </summary>
    Dim isAuto As Boolean
    Dim isSemiAuto As Boolean
    Dim gPia As Pia

    '#1.08
    Public Property AblePanel As Object

End Class
