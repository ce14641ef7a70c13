Option Strict On
Imports System.Xml.Serialization

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Private bfrStepGrids As New List(Of Grid)

    'Backupを管理する配列
    Private backUpGrid(4) As Grid

    '一意解/1通りに決まらない問題をカウントする用の変数
    Private uniqueAnsNum As Integer = 0 '一意解
    Private severalAnsNum As Integer = 0 '複数で1つ正解になり得る

    Private bfrAssumeGrid As New Grid
    Private isCal As Boolean = False

    Public frmAbleDispFlg As Boolean = False

    '◆生成時に割り当てた番号を表示させるかどうか
    Public frmAbleCopyDispCnt As Integer = 0

    Public gOnlyChon As Boolean = False '_ ここにあることに意味って有るのかな… 

    Public gGobi As String = String.Empty '_ メッセージボックス５文字改行用

    ''' <summary>
    ''' Field initializers run before the constructor's body, so a resource value that Integer.Parse
    ''' cannot read makes constructing the form throw.
    ''' </summary>
    Public gEndOverNum As Integer = Integer.Parse(My.Resources.END_OVER_NUM)

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no designer component was added, and disposing is
            ' False on the finalizer path, where managed members must be left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this is in Finally, the base form still releases its window handle even when
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
