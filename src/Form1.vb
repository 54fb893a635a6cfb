' Partial designer half of the main window: it releases the designer's component container on
' disposal and declares the form's menu items, buttons, grid control and picture box. It also
' holds the drawing constants and pixel offsets for the 2D and 3D map views, the Win32 serial-port
' handle and structures, the shared fuel map arrays, the EEPROM and program byte buffers, and the
' mouse-drag and row/column selection state.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, so managed components are
        ' left alone. The null check covers a form whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases, so the form's own window handle is released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem20 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents 貼り付けToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents 列挿入ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 列削除ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents 貼り付けToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents 行挿入ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 行削除ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As ToolStripMenuItem
    Friend WithEvents 加速設定 As Button
    Friend WithEvents 加速設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 補正値ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 始動補正ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataGridViewUserControl2 As DataGridViewUserControl
    Friend WithEvents CommentBox_Sub As TextBox
    Friend WithEvents 初期値書込ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 初期値保存ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 初期値照合ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents リミット燃料編集ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents サブコン時燃料編集ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 表示モード切替 As CheckBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents スロポジ軸反転ToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Minimum limit fuel value for full control, in 0.001 ms units, set to zero.
    ''' </summary>
    Private Const FI_min_Full = 0                       'フルコン時リミット燃料値最小設定値[0.001ms]
    ''' <summary>
    ''' The factors are negative because screen Y grows downward, so larger values plot higher. For
    ''' example, a value of 100 maps to -2 pixels here and to -6 pixels with the Sub factor, which
    ''' is three times steeper.
    ''' </summary>
    Private Const Yrate_2D_Full = -0.02F                'Min-Maxで表せる画素数 p/MIN-MAX値
    Private Const Yrate_2D_Sub = -0.06F                 'Min-Maxで表せる画素数 p/MIN-MAX値

    ''' <summary>
    ''' Pixel offsets and tick steps for the 3D view are fields rather than constants, so they can
    ''' be set at run time.
    ''' </summary>
    Private Yoffset_3D_Sub As Integer                   '表示軸上側オフセット（画素）
    Private Yoffset_3D_Full As Integer                  '表示軸上側オフセット（画素）
    Private Xoffset_3D As Integer                       '表示軸アンテナ取付側オフセット（画素）
    Private Rstep_3D As Integer                         'MIN+5%←１目盛
    Private T3Dstep_3D As Integer                       'MⅡ+5%←12目盛
    Private Tstep_3D As Integer                         'MⅡ+5%←7目盛
    Private R3Dstep_3D As Integer                       'MⅠ+5%←3目盛
    Private Yrate_3D_SUB As Single                      'Min-Maxで表せる画素数 p/MIN-MAX値
    Private Yrate_3d_Full As Single                     'Thで表せる画素数 p/Th値
    Private YStep_3D_SUB As Integer                     '描画軸Y間隔（画素）
    Private Ystep_3D_FULL As Integer                    '描画軸Y間隔（画素）

    ''' <summary>
    ''' hComm holds the Win32 serial handle. DCB, COMMTIMEOUTS and COMSTAT are the Win32 structures
    ''' for line settings, read/write timeouts and queue status.
    ''' </summary>
    Dim hComm As Integer                            'COMポートアクセス
    Dim stDCB As DCB                                'DCB宣言
    Dim timeOut As COMMTIMEOUTS                     'タイムアウト値の設定
    Dim wDATA As String                             '書き込みデータ
    Dim rDATA() As Byte                             '読み込みデータ
    Dim dLen As Integer                             'データ長
    Dim wLen As Integer                             '書き込みデータ長
    Dim rLen As Integer                             '読み込みデータ長
    Dim bRet As Boolean                             '戻り値
    Dim errno As Integer                            '制御解除用
    Dim stCOMSTAT As COMSTAT                        '耐ならし・通信用
    Dim CommName As String                          '通信PC名（COMn）
    Dim Flag As Integer                             'フラグ
    Dim mDATA() As Integer                          '文字位置
    Dim Index As Integer                            '書込・読込用インデックス

    ''' <summary>
    ''' Shared arrays belong to the class rather than to one form, so other code can reach them
    ''' without a Form1 instance. Both are two-dimensional and hold fuel times in 0.001 ms units.
    ''' </summary>
    Public Shared MapDataFI_Sub(,) As Single            'サブコン時リミット燃料マップデータ作成[0.001ms]
    Public Shared MapDataFI_Full(,) As Single           'リミット燃料マップデータ

    ''' <summary>
    ''' Byte image of the EEPROM contents handled by the form.
    ''' </summary>
    Private eeprom() As Byte                            'データ格納用EEPROM

    'Ecu本体書き込み用プログラム（32KB）
    Private program() As Byte                           'データ格納用ROM

    'アプリケーション純正本体切り替えフラグ
    Private InitFlag As Boolean

    ''' <summary>
    ''' Index of the map chosen for editing.
    ''' </summary>
    Private SelectedEditMapIndex As Integer             'マップ選択フラグ
    Private Beg_P As Point                              '左クリックした位置
    Private Mov_P As Point                              'マウスが動いた位置
    ''' <summary>
    ''' The rubber-band rectangle runs from ptFrom to ptTo and is drawn with XOR, so drawing it a
    ''' second time erases it.
    ''' </summary>
    Private ptFrom As Point                             '(ラバーバンドの矩形をXOR描画するために使う)
    Private ptTo As Point
    Private On_Drag As Boolean
    Private On_Drag_OutofArea As Boolean
    Private Target_Index As Integer
    Private Marker_X() As Integer
    Private Marker_Y() As Long
    Private Marker_Select() As Boolean
    Private Adds As Boolean
    Private selectColumnIndex As Integer                'コンテキストメニュー用の 選択列のインデックス番号を保存する
    Private Treverse_3D As Boolean                      '3Dフリップ反転フラグ
    Private comment() As String                         'バージョン表示（仮）
    ''' <summary>
    ''' Per-column and per-row selection flags; ans holds one colour per compared item as the
    ''' comparison result.
    ''' </summary>
    Private Select_Col() As Boolean                     '選択列
    Private Select_Row() As Boolean                     '選択行
    Private ans() As Color                              '照合結果

End Class
