' Moves banks of sixteen initial values, with bank digits 0 to F, between a text data file and the
' device through write_read_comm. readinifile reads banks 0 to F from the device and writes a file
' that starts with a Version line and a SaveDate line. writeinifile sends the banks in such a file
' back to the device, and verifyinifile reads each bank and compares it with the file. Every
' exchange uses shared fields: wDATA and dLen are set before write_read_comm, then bRet, rLen and
' rDATA are checked. The two file readers show ProgDialog and stop early once its DialogResult
' becomes Abort, while two TextChanged handlers hold the comment boxes to a Shift_JIS byte limit.
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "iniファイル操作"
    ''' <summary>
    ''' Quotes are removed and each line is split on space, comma or backspace. Lines are ignored
    ''' until a Version line with eBREAKER_iniData and DATAFILEVER. After it, a line whose first
    ''' field is one hex digit is sent as a bank, and any other first field, such as SaveDate, is
    ''' skipped.
    ''' </summary>
    Private Sub writeinifile(filenames)
        Dim ErrCode As Integer = 0
        Dim blVersionCheck As Boolean = False
        Dim errMSG As String = "このプログラムのファイルではありません"
        Dim FileNum As Integer = FreeFile()
        Dim line As String
        Dim line1 As String
        Dim DataString() As String
        Dim i As Integer
        Dim idx As Integer
        FileOpen(FileNum, filenames, OpenMode.Input)
        ProgDialog.Label2.Text = "初期値書込中"
        ProgDialog.ProgressBar1.Minimum = 0
        ProgDialog.ProgressBar1.Maximum = 15
        Me.AddOwnedForm(ProgDialog)
        ProgDialog.Show()
        idx = 0
        Do Until EOF(FileNum)
            line1 = LineInput(FileNum)
            line = line1.Replace(ControlChars.Quote, "")
            '行の内容を文字列の配列に格納
            DataString = line.Split(New Char() {" "c, ","c, ControlChars.Back})
            If Not blVersionCheck Then
                If DataString(0) = "Version" And DataString.Length > 2 Then
                    If DataString(1) = "eBREAKER_iniData" And DataString(2) = DATAFILEVER Then
                        blVersionCheck = True
                    End If
                End If
            Else
                Select Case DataString(0)
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F"
                        ' Val with the &H prefix turns the digit into 0 to 15, so "B" gives 11;
                        ' the range test below always passes, and only the field count decides.
                        Dim ReadBank As Integer = CInt(Val("&H" & DataString(0)))
                        ' idx counts the banks already sent, so for a sixteen-bank file the bar
                        ' runs from 0 to 15, within its Maximum.
                        ProgDialog.ProgressBar1.Value = idx
                        ProgDialog.Label1.Text = "Bank=" & CStr(ReadBank)
                        ' DoEvents lets the dialog handle a click before its DialogResult is
                        ' tested; the test runs only on bank lines, and banks already sent stay
                        ' written.
                        Application.DoEvents()
                        If ProgDialog.DialogResult = DialogResult.Abort Then
                            MessageBox.Show("データ書込中断", "お知らせ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ProgDialog.Close()
                            FileClose(FileNum)
                            Exit Sub
                        End If
                        If DataString.Length = 17 And ReadBank >= 0 And ReadBank <= 16 Then
                            ' The command is "2", then the bank digit, then each value as two hex
                            ' digits: bank 3 with values 10, 255, 0… gives "230AFF00…" and dLen
                            ' 34. Hex converts the text to a number first, and Right keeps only
                            ' its last two digits, so 300 (12C) goes out as 2C.
                            wDATA = "2" & DataString(0)
                            For i = 1 To 16
                                wDATA = wDATA & Microsoft.VisualBasic.Right("0" & Hex(DataString(i)), 2)
                            Next i
                            dLen = Len(wDATA)
                            write_read_comm()
                            ' A write counts as acknowledged only when bRet is True and exactly 6
                            ' bytes come back; otherwise the reply is shown decoded as code page
                            ' 932.
                            If Not bRet Or (rLen <> 6) Then
                                MessageBox.Show("初期値書込失敗 " & Chr(10) & "受信データ:" & Encoding.GetEncoding(932).GetString(rDATA) & Chr(10) & Chr(10) & "本体と正しく通信できませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ProgDialog.Close()
                                FileClose(FileNum)
                                Exit Sub
                            End If
                            idx = idx + 1
                        Else
                            ' A bank line without 16 values clears blVersionCheck, so later bank
                            ' lines are skipped unless another valid Version line appears. The
                            ' final message then reports errMSG, although earlier banks were
                            ' already sent.
                            errMSG = DataString(0) & "初期値読込異常" & "(" & DataString(0) & ")"
                            blVersionCheck = False
                        End If
                End Select
            End If
        Loop
        ProgDialog.Close()
        ' blVersionCheck is False here when no valid header was seen, including an empty file, or
        ' when a malformed bank line reset it.
        If Not blVersionCheck Then
            MessageBox.Show("初期値データファイル異常" & Chr(10) & errMSG, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("初期値書込完了", "お知らせ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Uses the same header gate and line parsing as writeinifile, but requests each listed bank
    ''' from the device and compares the file's 16 values with the bytes returned. It stops at the
    ''' first mismatch, so one message names one bank and one position.
    ''' </summary>
    Private Sub verifyinifile(filenames)
        Dim ErrCode As Integer = 0
        Dim blVersionCheck As Boolean = False
        Dim errMSG As String = "このプログラムのファイルではありません"
        Dim FileNum As Integer = FreeFile()
        Dim line As String
        Dim DataString() As String
        Dim idx As Integer
        Dim i As Integer
        Dim readdat As Integer
        Dim inidat As Single
        FileOpen(FileNum, filenames, OpenMode.Input)
        ProgDialog.Label2.Text = "初期値照合中"
        ProgDialog.ProgressBar1.Minimum = 0
        ProgDialog.ProgressBar1.Maximum = 15
        Me.AddOwnedForm(ProgDialog)
        ProgDialog.Show()
        idx = 0
        Do Until EOF(FileNum)
            line = LineInput(FileNum)
            line = line.Replace(ControlChars.Quote, "")
            '行の内容を文字列の配列に格納
            DataString = line.Split(New Char() {" "c, ","c, ControlChars.Back})
            If Not blVersionCheck Then
                If DataString(0) = "Version" And DataString.Length > 2 Then
                    If DataString(1) = "eBREAKER_iniData" And DataString(2) = DATAFILEVER Then
                        blVersionCheck = True
                    End If
                End If
            Else
                Select Case DataString(0)
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F"
                        Dim ReadBank As Integer = CInt(Val("&H" & DataString(0)))
                        ProgDialog.ProgressBar1.Value = idx
                        ProgDialog.Label1.Text = "Bank=" & CStr(ReadBank)
                        Application.DoEvents()
                        If ProgDialog.DialogResult = DialogResult.Abort Then
                            MessageBox.Show("データ照合中断", "お知らせ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ProgDialog.Close()
                            FileClose(FileNum)
                            Exit Sub
                        End If
                        If DataString.Length = 17 And ReadBank >= 0 And ReadBank <= 16 Then
                            ' The read command is "1" plus the bank digit, two characters, so dLen
                            ' is 2; a valid reply puts exactly 16 bytes in rDATA.
                            wDATA = "1" & DataString(0)
                            dLen = 2
                            write_read_comm()
                            If Not bRet Or (rLen <> 16) Then
                                MessageBox.Show("初期値読込失敗" & Chr(10) & "受信データ:" & Encoding.GetEncoding(932).GetString(rDATA) & Chr(10) & Chr(10) & "本体と正しく通信できませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ProgDialog.Close()
                                FileClose(FileNum)
                                Exit Sub
                            Else
                                For i = 1 To 16
                                    ' File values are compared as Single with each byte, so "12"
                                    ' and "12.0" both match a read of 12; file position i pairs
                                    ' with rDATA(i - 1).
                                    inidat = CSng(DataString(i))
                                    readdat = rDATA(i - 1)
                                    If inidat <> readdat Then
                                        MessageBox.Show("初期値照合エラー" & Chr(10) & "初期化Data(" & CStr(ReadBank) & "," & CStr(i) & ") " & "Data=" & CStr(inidat) & " Read=" & CStr(readdat), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        ProgDialog.Close()
                                        FileClose(FileNum)
                                        Exit Sub
                                    End If
                                Next i
                            End If
                            idx = idx + 1
                        Else
                            errMSG = "MAP番号" & CStr(ErrCode) & " " & DataString(0) & " データ異常"
                            ' As in writeinifile, clearing the flag skips the remaining bank lines
                            ' and turns the final report into a file error.
                            blVersionCheck = False
                        End If
                End Select
            End If
        Loop
        ProgDialog.Close()
        If Not blVersionCheck Then
            MessageBox.Show("初期値データファイル異常" & Chr(10) & errMSG, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("初期値照合完了", "お知らせ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Fills the file from the device: OpenMode.Output replaces any existing file, and the file
    ''' gets the header lines that writeinifile and verifyinifile look for. No progress dialog is
    ''' shown.
    ''' </summary>
    Private Sub readinifile(filenames)
        Dim idx As Integer
        Dim i As Integer
        Dim FileNum As Integer
        idx = 0
        FileNum = FreeFile()
        FileOpen(FileNum, filenames, OpenMode.Output)
        ' After quote removal and splitting, this line gives the three fields Version,
        ' eBREAKER_iniData and DATAFILEVER that the readers require.
        PrintLine(FileNum, """Version"",""eBREAKER_iniData"",""" & DATAFILEVER & """")
        Dim Datet As Object = DateTime.Now.ToString("yyyy/MM/dd (ddd) HH:mm:ss")
        ' The readers skip this line because its first field is not a hex digit.
        PrintLine(FileNum, """SaveDate"",""" & Datet & """")
        For idx = 0 To 15
            wDATA = "1" & Hex(idx)
            dLen = 2
            write_read_comm()
            ' On a failed read, the file is closed with the header and any banks already written
            ' left in it.
            If Not bRet Or (rLen <> 16) Then
                MessageBox.Show("初期値読込失敗" & Chr(10) & "受信データ:" & Encoding.GetEncoding(932).GetString(rDATA) & Chr(10) & Chr(10) & "本体と正しく通信できませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ProgDialog.Close()
                FileClose(FileNum)
                Exit Sub
            End If
            ' Each line is the quoted bank digit followed by the 16 received bytes in decimal,
            ' such as "A",0,12,255,…, which splits into the 17 fields the readers need.
            Dim strLine As String = """" & Hex(idx) & """"
            For i = 0 To 15
                strLine = strLine & "," & rDATA(i)
            Next i
            PrintLine(FileNum, strLine)
        Next idx
        FileClose(FileNum)
        MessageBox.Show("初期値の保存が完了しました", "保存完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region
    ''' <summary>
    ''' Takes a substring by Shift_JIS byte positions, with iStart counting from 1: MidB("aあb", 2,
    ''' 2) selects bytes 2 and 3 and returns "あ". GetString throws ArgumentOutOfRangeException when
    ''' the range runs past the byte count.
    ''' </summary>
    Public Shared Function MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String
        Dim arBytes() As Byte
        With System.Text.Encoding.GetEncoding("Shift_JIS")
            arBytes = .GetBytes(stTarget)
            Return .GetString(arBytes, iStart - 1, iByteSize)
        End With
    End Function
    ''' <summary>
    ''' Counts Shift_JIS bytes, where a full-width character takes two, so LenB("aあ") is 3.
    ''' </summary>
    Public Shared Function LenB(ByVal stTarget As String) As Integer
        With System.Text.Encoding.GetEncoding("Shift_JIS")
            Return .GetByteCount(stTarget)
        End With
    End Function

    ''' <summary>
    ''' MaxLength is treated as a byte limit in code page 932, so a full-width character counts
    ''' twice; text within the limit is left unchanged.
    ''' </summary>
    Private Sub CommentBox_Sub_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentBox_Sub.TextChanged
        Dim intByte As Integer
        intByte = Encoding.GetEncoding(932).GetByteCount(CommentBox_Sub.Text)
        If CommentBox_Sub.MaxLength < intByte Then
            Dim bArr As Byte() = Encoding.GetEncoding(932).GetBytes(CommentBox_Sub.Text)
            Dim cArr(CommentBox_Sub.MaxLength - 1) As Char
            ' Keeps the whole characters within the first MaxLength bytes: a decoder that is not
            ' flushed holds back a double-byte character cut at the limit. With MaxLength 10,
            ' "あいうえおか" (12 bytes) becomes "あいうえお". Assigning Text raises TextChanged again.
            CommentBox_Sub.Text = New String(cArr, 0, Encoding.GetEncoding(932).GetDecoder().GetChars(bArr, 0, CommentBox_Sub.MaxLength, cArr, 0, False))
            ' SelectionStart is a character index, so after truncation MaxLength can exceed the
            ' text length, and the caret is then placed at the end.
            CommentBox_Sub.SelectionStart = CommentBox_Sub.MaxLength
        End If
    End Sub

    ''' <summary>
    ''' Applies CommentBox_Sub's byte limit and truncation to CommentBox_Full; the Text assignment
    ''' raises this handler again, and that call finds the text within the limit and changes
    ''' nothing.
    ''' </summary>
    Private Sub CommentBox_Full_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentBox_Full.TextChanged
        Dim intByte As Integer
        intByte = Encoding.GetEncoding(932).GetByteCount(CommentBox_Full.Text)
        If CommentBox_Full.MaxLength < intByte Then
            Dim bArr As Byte() = Encoding.GetEncoding(932).GetBytes(CommentBox_Full.Text)
            Dim cArr(CommentBox_Full.MaxLength - 1) As Char
            CommentBox_Full.Text = New String(cArr, 0, Encoding.GetEncoding(932).GetDecoder().GetChars(bArr, 0, CommentBox_Full.MaxLength, cArr, 0, False))
            CommentBox_Full.SelectionStart = CommentBox_Full.MaxLength
        End If
    End Sub
End Class
