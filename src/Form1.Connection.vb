' Sets up the map editor window and the serial link to the unit. On load, the shared arrays are
' sized and two identical 29-column by 21-row map grids are built, with rpm column headers and
' throttle-percent row headers, and a color palette is filled. The serial part lists COM ports
' through WMI and opens the chosen one with Win32 calls. It then sets the line settings and
' timeouts, sends a one-byte query, and sorts the reply by its leading bytes to decide whether to
' keep the port. State passes between these methods through the shared fields hComm, wDATA/dLen,
' rDATA/rLen and bRet. The LabelSTATUS text "接続中" serves as the connected flag that each action
' handler checks before it talks to the unit.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '=========================================================================
    Public Const SPDCOLUM As Integer = 28

    '=========================================================================


    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' a indexes the palette; i and j serve as column and row counters and also carry the
        ' running header values.
        Dim a, i, j As Integer

        ' Sized before the grids are built: setting RowCount already fires CellEnter.
        ReDim rDATA(63)
        ReDim comment(1)
        ' Select_Row gets 21 entries, one per grid row; Select_Col and the three marker arrays get
        ' SPDCOLUM + 1 = 29 entries, one per grid column.
        ReDim Select_Row(20)
        ReDim Select_Col(SPDCOLUM)
        ReDim Marker_X(SPDCOLUM)
        ReDim Marker_Y(SPDCOLUM)
        ReDim Marker_Select(SPDCOLUM)
        ' Index range 0 to &H7FFF gives 32768 elements.
        ReDim program(&H7FFF)

        ' 3D chart: walls, surface and labels lie inside PictureBox5 for both maps.
        Xoffset_3D = 45
        Rstep_3D = 18
        T3Dstep_3D = 6
        Tstep_3D = 5
        R3Dstep_3D = -1
        ' The Full and Sub maps each get their own vertical offset, scale rate and step; the Sub
        ' values are a smaller offset and step with a steeper negative rate.
        Yoffset_3D_Full = 180
        Yrate_3d_Full = -0.01
        Ystep_3D_FULL = 2000
        Yoffset_3D_Sub = 120
        Yrate_3D_SUB = -0.03
        YStep_3D_SUB = 500

        ' Each array is 32 columns by 21 rows, while the loop below zeroes only columns 0 to
        ' SPDCOLUM (29 columns); the remaining columns hold the zero that ReDim already gives.
        ReDim MapDataFI_Sub(31, 20)
        ReDim MapDataFI_Full(31, 20)

        For j = 0 To 20
            For i = 0 To SPDCOLUM
                MapDataFI_Sub(i, j) = 0
                MapDataFI_Full(i, j) = 0
            Next
        Next

        '基本設定
        DataGridViewUserControl1.ReadOnly = False
        ' The grid is editable, but its shape is fixed: no resizing, adding or deleting. Clipboard
        ' copies carry only cell values, without header text.
        DataGridViewUserControl1.ColumnHeadersVisible = True
        DataGridViewUserControl1.RowHeadersVisible = True
        DataGridViewUserControl1.AllowUserToResizeColumns = False
        DataGridViewUserControl1.AllowUserToResizeRows = False
        DataGridViewUserControl1.AllowUserToAddRows = False
        DataGridViewUserControl1.AllowUserToDeleteRows = False
        DataGridViewUserControl1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewUserControl1.RowHeadersWidth = 60
        DataGridViewUserControl1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewUserControl1.TopLeftHeaderCell.Value = "TPS/rpm"
        DataGridViewUserControl1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewUserControl1.RowTemplate.Height = 20
        'データグリッド用データの作成
        DataGridViewUserControl1.ColumnCount = SPDCOLUM + 1
        ' Gives 29 columns (0 to SPDCOLUM) and 21 rows, matching the index ranges used by the
        ' arrays above.
        DataGridViewUserControl1.RowCount = 21
        '見出しの設定
        i = 1000
        ' Column headers start at 1000 and step by 500, so column 0 is 1000 and column 28 is 1000
        ' + 28 × 500 = 15000. Sorting is switched off so that column order always matches rpm
        ' order.
        For Each column As DataGridViewColumn In DataGridViewUserControl1.Columns
            column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            column.HeaderCell.SortGlyphDirection = SortOrder.None
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.HeaderText = CStr(i)
            column.Width = 40
            i = i + 500
        Next
        'Row1
        i = 0
        ' Row headers run from 0% in steps of 5, so row 20 reads 100%.
        For Each row As DataGridViewRow In DataGridViewUserControl1.Rows
            row.HeaderCell.Value = CStr(i) & "%"
            i = i + 5
        Next
        ' initinalize map
        For i = 0 To SPDCOLUM
            ' Every cell is given a numeric 0, so no cell starts out empty.
            For j = 0 To 20
                DataGridViewUserControl1.Item(i, j).Value = 0
            Next


        Next


        '基本設定
        DataGridViewUserControl2.ReadOnly = False
        ' The second grid repeats the first grid's setup line for line. Both grids share the same
        ' 29 × 21 layout and headers, so a change to one block belongs in the other as well.
        DataGridViewUserControl2.ColumnHeadersVisible = True
        DataGridViewUserControl2.RowHeadersVisible = True
        DataGridViewUserControl2.AllowUserToResizeColumns = False
        DataGridViewUserControl2.AllowUserToResizeRows = False
        DataGridViewUserControl2.AllowUserToAddRows = False
        DataGridViewUserControl2.AllowUserToDeleteRows = False
        DataGridViewUserControl2.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewUserControl2.RowHeadersWidth = 60
        DataGridViewUserControl2.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewUserControl2.TopLeftHeaderCell.Value = "TPS/rpm"
        DataGridViewUserControl2.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewUserControl2.RowTemplate.Height = 20
        'データグリッド用データの作成
        DataGridViewUserControl2.ColumnCount = SPDCOLUM + 1
        DataGridViewUserControl2.RowCount = 21
        '見出しの設定
        i = 1000
        For Each column As DataGridViewColumn In DataGridViewUserControl2.Columns
            column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            column.HeaderCell.SortGlyphDirection = SortOrder.None
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.HeaderText = CStr(i)
            column.Width = 40
            i = i + 500
        Next
        'Row1
        i = 0
        For Each row As DataGridViewRow In DataGridViewUserControl2.Rows
            row.HeaderCell.Value = CStr(i) & "%"
            i = i + 5
        Next
        ' initinalize map
        For i = 0 To SPDCOLUM
            For j = 0 To 20
                DataGridViewUserControl2.Item(i, j).Value = 0
            Next

        Next

        ' Sets the starting choices of the selection combo boxes by fixed index positions.
        ComboBoxEditTh.SelectedIndex = 21
        ComboBoxReferTh.SelectedIndex = 0
        倍率値.SelectedIndex = 5
        増減値.SelectedIndex = 2
        値変更値.Maximum = FI_max_Sub
        値変更値.Minimum = FI_min_Sub

        ' Palette, part one: for a = 0 to 63, green rises by 4 while blue falls by 4, so index 0
        ' is (0,0,255) and index 63 is (0,252,3).
        ReDim ans(256)
        For a = 0 To 63
            ans(a) = Color.FromArgb(255, 0, a * 4, 255 - a * 4)
        Next
        ' Part two: green stays at 255 while red rises by 4, so index 64 is (0,255,0) and index
        ' 127 is (252,255,0).
        For a = 0 To 63
            ans(a + 64) = Color.FromArgb(255, a * 4, 255, 0)
        Next
        ' Part three: red stays at 255 while green falls by 2, so index 128 is (255,255,0) and
        ' index 255 is (255,1,0). The three loops together fill indexes 0 to 255.
        For a = 0 To 127
            ans(a + 128) = Color.FromArgb(255, 255, 255 - a * 2, 0)
        Next

    End Sub

#Region "ツールバー"
    ''' <summary>
    ''' Passes a fixed web address to the shell, which opens it in the default browser.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click, ralviviaToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

#End Region

#Region "シリアル通信関連"

    ''' <summary>
    ''' Under the Win32 timeout rules, reads give up after 10 ms of silence between bytes, or after
    ''' a total of 30 + 10 × the requested byte count. For the 64-byte read in write_read_comm that
    ''' total is 30 + 640 = 670 ms. Writes allow 30 + 10 × bytes, so 40 ms for one byte. The result
    ''' goes to bRet, which 接続_Click tests right after the call.
    ''' </summary>
    Private Sub TimeOutSet()

        timeOut.ReadIntervalTimeout = 10
        timeOut.ReadTotalTimeoutConstant = 30
        timeOut.ReadTotalTimeoutMultiplier = 10
        timeOut.WriteTotalTimeoutMultiplier = 10
        timeOut.WriteTotalTimeoutConstant = 30
        bRet = SetCommTimeouts(hComm, timeOut)

    End Sub
    ''' <summary>
    ''' Sends wDATA (dLen bytes) and waits for a reply, making up to 11 attempts (i = 0 to 10).
    ''' Callers must set wDATA and dLen beforehand, and afterwards read rLen and rDATA. rDATA must
    ''' hold at least 64 bytes, since the read asks for 64.
    ''' </summary>
    Public Sub write_read_comm()

        Dim r As DialogResult
        Dim i, j As Integer
        ' The &HF flag combines the four purge flags, which aborts pending I/O and empties both
        ' the send and the receive buffers. This keeps stale bytes from being taken as the reply.
        bRet = PurgeComm(hComm, &HF)
        For i = 0 To 10
            ' Reset on each attempt, so that a pass where nothing arrived ends with rLen = 0.
            rLen = 0
            bRet = WriteFile(hComm, wDATA, dLen, wLen, IntPtr.Zero)
            Application.DoEvents()
            ' The empty loop is only a short pause, and its length depends on CPU speed.
            For j = 0 To 10000 'wait before sent 0d
            Next
            ' Polls the driver's input-queue count up to 600001 times. The loop stops as soon as
            ' any byte is waiting.
            For j = 0 To 600000 'wait before receive
                bRet = ClearCommError(hComm, errno, stCOMSTAT)
                rLen = stCOMSTAT.cbInQue
                If rLen <> 0 Then Exit For
            Next
            If rLen <> 0 Then
                ' rLen is overwritten with the number of bytes actually read, at most 64.
                bRet = ReadFile(hComm, rDATA, 64, rLen, IntPtr.Zero)
                Exit For
            Else
                ' When no byte arrives, the user chooses Retry, which resends, or Cancel. Cancel
                ' leaves rLen at 0, which the caller treats as no response.
                r = MessageBox.Show("通信に失敗しました。", "通信エラー", MessageBoxButtons.RetryCancel)
                If r = DialogResult.Cancel Then Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Queries WMI on the local machine (".") for serial ports and lists each port's DeviceID. The
    ''' last port found is preselected and the connect controls are enabled. If no port is found,
    ''' the list stays empty and the connect controls are left unchanged.
    ''' </summary>
    Private Sub ポート検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ポート検索.Click, ポート選択PToolStripMenuItem.Click
        bRet = ClearCommError(hComm, errno, stCOMSTAT)
        Dim objWmi, objItems, com
        Dim strComputer As String = "."
        objWmi = GetObject("winmgmts:\\" & strComputer & "\root\cimv2")
        objItems = objWmi.ExecQuery("Select * from Win32_SerialPort")
        ListBox2.Items.Clear()
        For Each com In objItems
            ListBox2.Items.Add(com.DeviceID)
        Next
        If ListBox2.Items.Count <> 0 Then
            ListBox2.SelectedIndex = ListBox2.Items.Count - 1
            接続.Enabled = True
            接続ToolStripMenuItem.Enabled = True
            接続.BackColor = Color.SkyBlue
        End If
    End Sub

    ''' <summary>
    ''' Works as a toggle: when the status says connected, it disconnects; otherwise it opens and
    ''' checks the selected port.
    ''' </summary>
    Private Sub 接続_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 接続.Click, 接続ToolStripMenuItem.Click
        Dim wf As String = ""
        If LabelSTATUS.Text = "接続中" Then
            ' A single "9" is sent before the handle is closed; no reply is read.
            wDATA = "9"
            dLen = 1
            bRet = WriteFile(hComm, wDATA, dLen, wLen, IntPtr.Zero)
            bRet = CloseHandle(hComm)
            LabelSTATUS.Text = "未接続"
            MODEL.Text = ""
            LabelSTATUS.ForeColor = Color.White
            LabelSTATUS.BackColor = Color.Gray
            接続.Text = "接続"
            接続ToolStripMenuItem.Text = "接続"
            接続.BackColor = Color.Gray
            ポート検索.BackColor = Color.Yellow
            buttonOnOFF(False)
            ' The port list is cleared and connect is disabled, so a new port search is needed
            ' before the next connection.
            ListBox2.Items.Clear()
            接続.Enabled = False
            接続ToolStripMenuItem.Enabled = False
            ポート検索.Enabled = True
            ポート選択PToolStripMenuItem.Enabled = True
            bRet = ClearCommError(hComm, errno, stCOMSTAT)
            Exit Sub
        End If
        If ListBox2.Text = "" Then
            MessageBox.Show("COMポート番号が入力されていません。")
        Else
            'デバイスを確認するシーケンス
            CommName = ListBox2.Text
            ' Opens the port for read and write (&HC0000000), with no sharing (0), as an existing
            ' device (3) with normal attributes (128). The "\\.\" prefix lets names such as COM10
            ' open. A return value of -1 marks failure.
            hComm = CreateFile("\\.\" & CommName, &HC0000000, 0, IntPtr.Zero, 3, 128, IntPtr.Zero)
            If hComm = -1 Then
                wf = "接続不可"
            Else
                ' Line settings are 115200 baud, 8 data bits, no parity (0) and one stop bit
                ' (StopBits 0). fBitFields = 1 sets the binary-mode bit.
                stDCB.BaudRate = 115200
                stDCB.fBitFields = 1
                stDCB.ByteSize = 8
                stDCB.Parity = 0
                stDCB.StopBits = 0


                'SET状態
                bRet = SetCommState(hComm, stDCB)
                ' The timeouts are set only on a port that took the line settings, so bRet is
                ' False here when either call failed.
                If bRet = True Then Call TimeOutSet()
                ' wf stays empty only on success. Each failure path stores a reason in wf, which
                ' is shown further down.
                If bRet = False Then
                    wf = "違デバイス"
                Else
                    Application.DoEvents()
                    ' A single "0" byte serves as the identification query.
                    wDATA = "0"
                    dLen = 1
                    write_read_comm()
                    ' The reply must be exactly 6 bytes long. The tests run top to bottom, and the
                    ' first match wins. Only three patterns leave wf empty and connect: the &H43
                    ' &H59 pair, the &H48 &H50 &H31 triple and the all-&H3F triple. Every other
                    ' recognized pattern names its model but is refused. Anything unlisted counts
                    ' as a different device.
                    If bRet = False Or rLen <> 6 Then
                        wf = "無応答"
                    ElseIf rDATA(0) = &H53 And rDATA(1) = &H43 Then
                        wf = "機種違い"
                        MODEL.Text = "Sub Con V125"
                    ElseIf rDATA(0) = &H43 And rDATA(1) = &H59 Then
                        MODEL.Text = "Sub Con CYGNUS-X(FI)"
                    ElseIf rDATA(0) = &H56 And rDATA(1) = &H44 Then
                        wf = "機種違い"
                        MODEL.Text = "Sub Con V125減量版"
                    ElseIf rDATA(0) = &H43 And rDATA(1) = &H44 Then
                        wf = "機種違い"
                        MODEL.Text = "Sub Con CYGNUS-X(FI)減量版"
                    ElseIf rDATA(0) = &H49 And rDATA(1) = &H47 Then
                        wf = "機種違い"
                        MODEL.Text = "デジタルイグナイタ"
                    ElseIf rDATA(0) = &H49 And rDATA(1) = &H4A Then
                        wf = "機種違い"
                        MODEL.Text = "フルコンインジェクタ"
                    ElseIf rDATA(0) = &H41 And rDATA(1) = &H56 And rDATA(2) = &H31 Then
                        MODEL.Text = "e-BREAKER V125 K9,L0"
                        wf = "機種違い"
                    ElseIf rDATA(0) = &H43 And rDATA(1) = &H58 And rDATA(2) = &H31 Then
                        MODEL.Text = "e-BREAKER CYGNUS-X"
                        wf = "機種違い"
                    ElseIf rDATA(0) = &H4B And rDATA(1) = &H52 And rDATA(2) = &H31 Then
                        MODEL.Text = "e-BREAKER Racing125"
                        wf = "機種違い"
                    ElseIf rDATA(0) = &H41 And rDATA(1) = &H37 And rDATA(2) = &H31 Then
                        MODEL.Text = "e-BREAKER V125 K5-7"
                        wf = "機種違い"
                    ElseIf rDATA(0) = &H59 And rDATA(1) = &H4A And rDATA(2) = &H31 Then
                        MODEL.Text = "e-BREAKER JOG-ZR/VOX-50"
                        wf = "機種違い"
                    ElseIf rDATA(0) = &H48 And rDATA(1) = &H50 And rDATA(2) = &H31 Then
                        MODEL.Text = "e-BREAKER PCX"
                    ElseIf rDATA(0) = &H3F And rDATA(1) = &H3F And rDATA(2) = &H3F Then
                        ' The label is built from the three reply bytes themselves.
                        MODEL.Text = "未書込" & Chr(rDATA(0)) & Chr(rDATA(1)) & Chr(rDATA(2))
                    Else
                        wf = "違デバイス"
                    End If
                End If
            End If

            If wf <> "" Then
                ' The port opened for the check is let go, so that a later connect can open it.
                If hComm <> -1 Then bRet = CloseHandle(hComm)
                ' The whole rDATA buffer is decoded as UTF-8 for display, so the message can
                ' include bytes left over from earlier replies.
                MessageBox.Show("本体と接続できません" & vbLf & wf & vbLf & System.Text.Encoding.UTF8.GetString(rDATA), "接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                '通信OK
                LabelSTATUS.Text = "接続中"
                LabelSTATUS.ForeColor = Color.White
                LabelSTATUS.BackColor = Color.Green
                接続.Text = "切断"
                接続ToolStripMenuItem.Text = "切断"
                接続.BackColor = Color.SkyBlue

                ポート検索.BackColor = Color.Gray
                buttonOnOFF(True)
                ' After a successful check, "MG" (2 bytes) is sent and no reply is read.
                wDATA = "MG"
                dLen = 2
                bRet = WriteFile(hComm, wDATA, dLen, wLen, IntPtr.Zero)
                ポート検索.Enabled = False
                ポート選択PToolStripMenuItem.Enabled = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Enables or disables the action buttons and menu items together. The map read, write, verify
    ''' and settings controls are switched only when MODEL.Text differs from the fixed
    ''' unwritten-unit label. The program-related menu items always follow en, so an unwritten unit
    ''' can still receive a program.
    ''' </summary>
    Private Sub buttonOnOFF(ByVal en As Boolean)
        If MODEL.Text <> "未書込???" Then
            読込.Enabled = en
            書込.Enabled = en
            照合.Enabled = en
            本体設定.Enabled = en
            加速設定.Enabled = en
            ' Enabled buttons get their colors. Disabled ones turn gray, except 本体設定, which stays
            ' orange in both states.
            If en = True Then
                読込.BackColor = Color.LightGray
                書込.BackColor = Color.LightGray
                照合.BackColor = Color.LightGray
                本体設定.BackColor = Color.Orange
                加速設定.BackColor = Color.Pink
            Else
                読込.BackColor = Color.Gray
                書込.BackColor = Color.Gray
                照合.BackColor = Color.Gray
                本体設定.BackColor = Color.Orange
                加速設定.BackColor = Color.Gray
            End If
            読込ToolStripMenuItem.Enabled = en
            書込ToolStripMenuItem.Enabled = en
            照合ToolStripMenuItem.Enabled = en
            本体設定ToolStripMenuItem.Enabled = en
            加速設定ToolStripMenuItem.Enabled = en
        End If
        'プログラム関連ボタン
        プログラム書込ToolStripMenuItem.Enabled = en
        プログラム照合ToolStripMenuItem.Enabled = en
        初期値書込ToolStripMenuItem.Enabled = en
        初期値照合ToolStripMenuItem.Enabled = en
        初期値保存ToolStripMenuItem.Enabled = en
        テストToolStripMenuItem.Enabled = en
    End Sub


    ''' <summary>
    ''' Needs the connected flag and a confirmation, because readdata replaces the map being edited.
    ''' The buttons are disabled while the read runs.
    ''' </summary>
    Private Sub 読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込.Click, 読込ToolStripMenuItem.Click
        Dim ret As DialogResult


        If LabelSTATUS.Text <> "接続中" Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。", "操作エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ret = MessageBox.Show("読込すると、現在編集中のデータが失われますがよろしいですか?", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)

        If ret = DialogResult.Cancel Then
            Exit Sub
        End If

        Call buttonOnOFF(False)
        Application.UseWaitCursor = True
        Call readdata()
        Application.UseWaitCursor = False
        Call buttonOnOFF(True)
        ' The file name and save-date labels are cleared, since the grid contents now come from
        ' the unit and not from a file.
        filename.Text = ""
        savedate.Text = ""
        Exit Sub



    End Sub

    ''' <summary>
    ''' writedata takes a file name rather than the grid contents, so unsaved edits would not be
    ''' sent; that is why the user is asked to save first.
    ''' </summary>
    Private Sub 書込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 書込.Click, 書込ToolStripMenuItem.Click
        Dim ret As DialogResult
        Dim OpenFileDialog1 As New OpenFileDialog
        If LabelSTATUS.Text <> "接続中" Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。", "操作エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ret = MessageBox.Show("現在編集中のマップを書き込むには、一旦保存してください", "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        If ret = DialogResult.Cancel Then
            Exit Sub
        End If

        OpenFileDialog1.Title = "データ書込"
        OpenFileDialog1.Filter = "e-BREAKER Data file(*.ebd)|*ebd"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Call buttonOnOFF(False)
            Application.UseWaitCursor = True
            Call writedata(OpenFileDialog1.FileName)
            Application.UseWaitCursor = False
            Call buttonOnOFF(True)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same guard and file-dialog pattern as 書込_Click, but passes the chosen file to
    ''' verifydata.
    ''' </summary>
    Private Sub 照合_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 照合.Click, 照合ToolStripMenuItem.Click
        Dim OpenFileDialog1 As New OpenFileDialog


        If LabelSTATUS.Text <> "接続中" Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。", "操作エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        OpenFileDialog1.Title = "データ照合"
        OpenFileDialog1.Filter = "e-BREAKER Data file(*.ebd)|*ebd"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Call buttonOnOFF(False)
            Application.UseWaitCursor = True
            Call verifydata(OpenFileDialog1.FileName)
            Application.UseWaitCursor = False
            Call buttonOnOFF(True)
        End If

    End Sub

    ''' <summary>
    ''' The line settings stored in stDCB at connect time are applied again before the hex file is
    ''' chosen and passed to loadhexfile.
    ''' </summary>
    Private Sub プログラム書込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles プログラム書込ToolStripMenuItem.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        If LabelSTATUS.Text <> "接続中" Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。", "操作エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        bRet = SetCommState(hComm, stDCB)
        OpenFileDialog1.Title = "プログラム書込"
        OpenFileDialog1.Filter = "Hex file(*.hex)|*hex"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Call buttonOnOFF(False)
            Application.UseWaitCursor = True
            Call loadhexfile(OpenFileDialog1.FileName)
            Application.UseWaitCursor = False
            Call buttonOnOFF(True)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as プログラム書込ToolStripMenuItem_Click, but hands the hex file to
    ''' checkhexfile for comparison.
    ''' </summary>
    Private Sub プログラム照合ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles プログラム照合ToolStripMenuItem.Click
        Dim OpenFileDialog1 As New OpenFileDialog


        If LabelSTATUS.Text <> "接続中" Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。", "操作エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        bRet = SetCommState(hComm, stDCB)
        OpenFileDialog1.Title = "プログラム照合"
        OpenFileDialog1.Filter = "Hex file(*.hex)|*hex"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Call buttonOnOFF(False)
            Application.UseWaitCursor = True
            Call checkhexfile(OpenFileDialog1.FileName)
            Application.UseWaitCursor = False
            Call buttonOnOFF(True)
        End If

    End Sub

#End Region


End Class
