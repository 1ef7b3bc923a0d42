' Records cutting results in text logs, checks that in-memory tables still match the copies saved
' on disk, and writes a line-oriented report file. AppState.Text41 accumulates every history
' entry, and each log write replaces a file with that whole text. The normal and error log
' branches share the Mode02 sequence number and the AppendCutRows row formatting. VerifyStoredData
' loads each saved table into SavedLines or SavedRows only for the comparison, then releases it
' and shows the result in two text boxes. WriteReport groups Lines by length, sums CalculateWeight
' results, derives two yield percentages, and both writes them to the file and shows them on the
' grid labels.
Partial Public Class CuttingForm
    Inherits Form

    Private Sub WriteHistoryLog()
        Dim ts As String
        Dim fln1 As String = ""
        Dim str1 As String = ""
        Dim DirName As String
        Dim TBC1 As String
        Dim tbc2 As String
        Dim tbc3 As String
        Dim FlagExist As Boolean
        Dim strSrc1, strSrc2, strDst1, strDst2 As String

        ' Taken once and used in the header of whichever branch runs, in the current culture's
        ' default date-time format.
        ts = Date.Now.ToString

        '---------------  エラー時の記録台帳への記録
        Select Case AppState.Text39  '処理の状態

            Case "通常記録"

                ' Only "記録する" writes; "記録しない" and any other value leave the log untouched.
                Select Case AppState.Text40

                    Case "記録しない"
                    Case "記録する"
                        ' Mode02 is shared with the error branch, so normal and error entries are
                        ' numbered in one series; e.g. 6 becomes 7 and is written as "0007".
                        AppState.Mode02 = AppState.Mode02 + 1 '記録順番

                        '==========================
                        AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                        AppState.Text41 = AppState.Text41 & "  取合作業・正常終了 "
                        AppState.Text41 = AppState.Text41 & ts & "  " & "------------------------" & vbCrLf
                        '==========================

                        AppendCutRows()

                        AppState.Text41 = AppState.Text41 & "      "
                        '切断代
                        AppState.Text41 = AppState.Text41 & "(1).切断代=" & AppState.Padding17 & "mm  "
                        '余長
                        AppState.Text41 = AppState.Text41 & "(2).材料余長さ=" & AppState.Count01 & "mm  "
                        'にぎり代
                        AppState.Text41 = AppState.Text41 & "(3).にぎり代=" & AppState.Count02 & "mm" & vbCrLf

                        fln1 = AppState.MemoFolder & "\F12_取合履歴.txt"

                        ' Append is False, so the file is replaced each time, but because Text41
                        ' holds every entry accumulated so far, the file ends up with the whole
                        ' accumulated text rather than only this entry.
                        My.Computer.FileSystem.WriteAllText(fln1, AppState.Text41, False, System.Text.Encoding.Default)

                End Select

            Case "ｴﾗｰ発生"

                ' Text42 makes the error record a one-time action: it is set to "一度記録した" at the
                ' end of this branch, so later calls in the error state do nothing.
                Select Case AppState.Text42

                    Case "一度記録した"

                    Case "一度も記録していない"

                        DirName = AppState.MemoFolder & "\不具合履歴"
                        ' The folder must exist first because the copies and the error log below
                        ' are written into it.
                        FlagExist = My.Computer.FileSystem.DirectoryExists(DirName)
                        If FlagExist = False Then
                            My.Computer.FileSystem.CreateDirectory(DirName) 'フォルダが存在していない場合はフォルダを作成
                        End If

                        'コピー元のファイルのフルパス
                        strSrc1 = AppState.ReportFolder & "\" & AppState.Option07 & ".mei"
                        'コピー先のファイルのフルパス
                        strDst1 = DirName & "\" & AppState.Option07 & ".mei"
                        'コピーする
                        My.Computer.FileSystem.CopyFile(strSrc1, strDst1, True)

                        'コピー元のファイルのフルパス
                        strSrc2 = AppState.ReportFolder & "\" & AppState.Option07 & ".IND"
                        'あればコピーする
                        FlagExist = My.Computer.FileSystem.FileExists(strSrc2)
                        ' The .mei copy above has no existence check, so a missing source makes
                        ' CopyFile raise an exception and nothing below runs; the .IND copy is
                        ' optional and is saved with a lowercase extension.
                        If FlagExist = True Then
                            'コピー先のファイルのフルパス
                            strDst2 = DirName & "\" & AppState.Option07 & ".ind"
                            My.Computer.FileSystem.CopyFile(strSrc2, strDst2, True)
                        End If

                        '保存先のディレクトリのパスを指定する
                        TBC1 = Date.Now.Hour.ToString
                        ' Hour and minute are zero-padded to two digits and joined, e.g. 9:05
                        ' gives "0905", so the name becomes Option07 & " _ 0905.txt".
                        TBC1 = TBC1.PadLeft(2, "0")
                        tbc2 = Date.Now.Minute.ToString
                        tbc2 = tbc2.PadLeft(2, "0")
                        tbc3 = TBC1 & tbc2

                        fln1 = DirName & "\" & AppState.Option07 & " _ " & tbc3 & ".txt"


                        '==========================
                        AppState.Mode02 = AppState.Mode02 + 1 '記録順番

                        '==========================
                        AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                        AppState.Text41 = AppState.Text41 & "  --- ｴﾗｰ発生・異常終了 -----"
                        AppState.Text41 = AppState.Text41 & ts & "  " & "xxxxNGxxxxxNGxxxx" & vbCrLf
                        '==========================
                        AppendCutRows()
                        ' Unlike the normal entry, the error entry gets only the cut rows, not the
                        ' three allowance values; the file still receives all of Text41, including
                        ' earlier normal entries.
                        My.Computer.FileSystem.WriteAllText(fln1, AppState.Text41, False, System.Text.Encoding.Default)

                        ' Set only after the copies and the write complete, so an exception on the
                        ' way leaves the flag unset and the next call tries again.
                        AppState.Text42 = "一度記録した"

                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Appends Path13 as an indented line, then one row per cut list entry 1..Count06, built in a
    ''' local string and added to Text41 in one step; with Count06 = 0 only the Path13 line is
    ''' added.
    ''' </summary>
    Private Sub AppendCutRows()
        AppState.Text41 = AppState.Text41 & "           " & AppState.Path13 & vbCrLf

        Dim dtl1 As Single = 0
        Dim tvis As Short = 0
        Dim tvis1 As Short = 0
        Dim str1 As String = ""

        For lc1 As Integer = 1 To AppState.Count06
            dtl1 = CuttingData.CutList(lc1).Length
            tvis = CuttingData.CutList(lc1).Count
            tvis1 = CuttingData.CutList(lc1).UsedCount
            ' Length uses a thousands separator and one decimal, right-aligned in 9 chars: 1234.5
            ' gives "  1,234.5mm"; both counts are right-aligned in 5 chars and followed by 本.
            str1 = str1 & "          " & dtl1.ToString("#,##0.0").PadLeft(9, " ") & "mm" & "   "
            str1 = str1 & tvis.ToString.PadLeft(5, " ") & "本" & "   "
            str1 = str1 & tvis1.ToString.PadLeft(5, " ") & "本" & vbCrLf
        Next
        AppState.Text41 = AppState.Text41 & str1

    End Sub

    ''' <summary>
    ''' Compares in-memory Lines and LinkRecords with records stored in two random-access files,
    ''' marks each table ◎ or ×, and shows a message box if either differs.
    ''' </summary>
    Private Sub VerifyStoredData()

        Dim fileNumber As Integer

        Dim WorkFileName As String
        Dim i As Integer
        Dim irec As Integer
        Dim sti_zi_2byte As Integer
        Dim tvis As Integer
        Dim tvis2 As Integer

        '---------------  数値合わせ  加工設定で選択された枝切断寸法テーブル(MS-PWT-MAP) & MS-MA3-000

        WorkFileName = AppState.Text03
        AppState.Option06 = AppState.Text01 & "\" & WorkFileName  'パス付きファイル名

        fileNumber = FreeFile()
        ' The record length is the size of LineBuffer, so the stored records must have the same
        ' structure layout for their fields to line up.
        FileOpen(fileNumber, AppState.Option06, OpenMode.Random, , , Len(CuttingData.LineBuffer))
        ' Integer division drops any trailing partial record; e.g. 2,050 bytes with 128-byte
        ' records gives 16 records.
        sti_zi_2byte = LOF(fileNumber) \ Len(CuttingData.LineBuffer)      '「長さ」÷「レコード長」

        ' Sized by the in-memory line count rather than the file's record count; records are
        ' stored from index 1.
        ReDim CuttingData.SavedLines(CuttingData.LastLineIndex)        '枝切断寸法テーブル(MS-PWT-MAP)最大数
        For i = 1 To sti_zi_2byte
            FileGet(fileNumber, CuttingData.LineBuffer, i)

            CuttingData.SavedLines(i) = CuttingData.LineBuffer
        Next i
        FileClose(fileNumber)
        '----------- メモリ(Record)から加工設定で選択された枝切断寸法テーブル(MS-PWT-MAP) & MS-MA3-000

        Dim workstring1 As String
        Dim workstring2 As String
        Dim workstring4 As String
        workstring4 = "一致"

        ' Stops at the first line where any field differs; numeric fields compare exactly, while
        ' PartName and MachineNo are trimmed first, so differences in padding spaces alone do not
        ' count.
        For i = 1 To CuttingData.LastLineIndex
            If CuttingData.Lines(i).ActualLength <> CuttingData.SavedLines(i).ActualLength Then '[実寸法]
                workstring4 = "不一致"
            End If
            If CuttingData.Lines(i).JointCount <> CuttingData.SavedLines(i).JointCount Then 'F02  '[個数　最大999999]
                workstring4 = "不一致"
            End If
            If CuttingData.Lines(i).Code <> CuttingData.SavedLines(i).Code Then '[ｺｰﾄﾞ　最大99]
                workstring4 = "不一致"
            End If
            If CuttingData.Lines(i).Instruction1 <> CuttingData.SavedLines(i).Instruction1 Then '[加工指示　最大99]
                workstring4 = "不一致"
            End If
            If CuttingData.Lines(i).Instruction2 <> CuttingData.SavedLines(i).Instruction2 Then '[加工指示　最大99]
                workstring4 = "不一致"
            End If
            ' tvis2 and tvis are read before their comparisons, so after the loop they hold Spare1
            ' and Spare2 of the line where it stopped (the mismatching one, or the last one if all
            ' match); they appear as the start and end record numbers in the message.
            tvis2 = CuttingData.SavedLines(i).Spare1
            If CuttingData.Lines(i).Spare1 <> CuttingData.SavedLines(i).Spare1 Then '[仮１　最大99]
                workstring4 = "不一致"
            End If
            tvis = CuttingData.SavedLines(i).Spare2
            If CuttingData.Lines(i).Spare2 <> CuttingData.SavedLines(i).Spare2 Then '[仮２　最大99]
                workstring4 = "不一致"
            End If
            If CuttingData.Lines(i).LotCode <> CuttingData.SavedLines(i).LotCode Then 'F03   ’[ﾛｯﾄｺｰﾄﾞ　最大9999]
                workstring4 = "不一致"
            End If
            If CuttingData.Lines(i).LotRequest <> CuttingData.SavedLines(i).LotRequest Then 'F04  '[ロット求　最大9999]
                workstring4 = "不一致"
            End If
            workstring1 = Trim(CuttingData.Lines(i).PartName) 'F05　品名　この文字数はデータ体５文字
            workstring2 = Trim(CuttingData.SavedLines(i).PartName) 'F05　品名　この文字数はデータ体５文字
            If workstring1 <> workstring2 Then '文字列の比較
                workstring4 = "不一致"
            End If
            workstring1 = Trim(CuttingData.Lines(i).MachineNo) 'F06　機番②　文字数４
            workstring2 = Trim(CuttingData.SavedLines(i).MachineNo) 'F06　機番②　文字数４
            If workstring1 <> workstring2 Then '文字列の比較
                workstring4 = "不一致"
            End If
            If workstring4 = "不一致" Then
                Exit For
            End If
        Next

        ' The saved copy exists only for the duration of this check.
        CuttingData.SavedLines = Nothing

        Select Case workstring4
            Case "一致"
                ' A match shows ◎ on WarningColor; a mismatch shows × on red.
                NoteTextBox.BackColor = AppState.WarningColor
                NoteTextBox.Text = "◎"
            Case "不一致"
                NoteTextBox.BackColor = System.Drawing.Color.Red

                NoteTextBox.Text = "×"
        End Select


        '-------------------材料不足画面に表示される第パレットテーブル(MS-PAL-MAP)　& MS-MA3-000

        WorkFileName = AppState.Text04
        AppState.Option06 = AppState.Text01 & "\" & WorkFileName  'パス付きファイル名

        fileNumber = FreeFile()
        FileOpen(fileNumber, AppState.Option06, OpenMode.Random, , , Len(CuttingData.LinkRecordBuffer))
        sti_zi_2byte = LOF(fileNumber) \ Len(CuttingData.LinkRecordBuffer)      '「長さ」÷「レコード長」

        ' Here the array is sized by the file's record count, while the comparison below runs to
        ' LastRowIndex.
        ReDim CuttingData.SavedRows(sti_zi_2byte)
        For i = 1 To sti_zi_2byte
            FileGet(fileNumber, CuttingData.LinkRecordBuffer, i)

            CuttingData.SavedRows(i) = CuttingData.LinkRecordBuffer
        Next i
        FileClose(fileNumber)

        '----------- メモリ(Record)から材料不足画面に表示される第パレットテーブル(MS-PAL-MAP)　& MS-MA3-000
        Dim workstring24 As String
        workstring24 = "一致"
        ' Only PalletNo and PalletSize are compared, and the loop exits at the first differing
        ' record.
        For irec = 1 To CuttingData.LastRowIndex
            If CuttingData.LinkRecords(irec).PalletNo <> CuttingData.SavedRows(irec).PalletNo Then
                workstring24 = "不一致"
            End If
            If CuttingData.LinkRecords(irec).PalletSize <> CuttingData.SavedRows(irec).PalletSize Then
                workstring24 = "不一致"
            End If
            If workstring24 = "不一致" Then
                Exit For
            End If
        Next

        CuttingData.SavedRows = Nothing

        Select Case workstring24
            Case "一致"
                TitleTextBox.BackColor = AppState.WarningColor
                TitleTextBox.Text = "◎"
            Case "不一致"
                TitleTextBox.BackColor = System.Drawing.Color.Red

                TitleTextBox.Text = "×"
        End Select


        'モジュラーテーブルの案内
        If workstring4 = "不一致" Or workstring24 = "不一致" Then

            ' Shown when either table differs; Trim(Str(...)) removes the leading space Str puts
            ' before positive numbers.
            Dim chk_msgg As String
            chk_msgg = "    保存されたﾃﾞｰﾀと使用中のﾃﾞｰﾀで不一致個所がでています。" & vbCrLf & vbCrLf
            chk_msgg = chk_msgg & "『取合明細欄』の最後の行をｸﾘｯｸしたらｴﾗｰ発生の可能性があります。" & vbCrLf & vbCrLf
            chk_msgg = chk_msgg & "  最適取合を他の行に変更できるなら、他の行に変更して下さい。" & vbCrLf & vbCrLf
            chk_msgg = chk_msgg & "      印刷で保管をご希望なら、印刷の可否を試して下さい。" & vbCrLf & vbCrLf
            chk_msgg = chk_msgg & "開始ﾚｺｰﾄﾞ番号 → " & Trim(Str(tvis2)) & vbCrLf & vbCrLf
            chk_msgg = chk_msgg & "終了ﾚｺｰﾄﾞ番号 → " & Trim(Str(tvis)) & vbCrLf & vbCrLf

            MsgBox(chk_msgg, MsgBoxStyle.OkOnly, "7412_すいません、ｴﾗｰ発生です")

        End If
    End Sub

    ''' <summary>
    ''' Writes Text01\Text11 (also kept in Text05 and Option06) as a sequence of lines: header
    ''' values, the cut list, lengths grouped from Lines with their total, two yield percentages,
    ''' allowance settings and allocation mode; the percentages also go to the two grid labels.
    ''' </summary>
    Private Sub WriteReport()
        '-----------------------------------------------------------------

        Dim ekis As String
        Dim tvs2 As String
        Dim tvs3 As String
        Dim tvs4 As String
        Dim tvs5 As String
        Dim wzi As Single
        Dim wko As Single
        Dim wkz As Single
        Dim wga As Single
        Dim strko As Single
        Dim tvis As Integer
        Dim tvis1 As Integer
        Dim tvis3 As Integer
        Dim tvsw As String

        Dim dtl3 As Single
        Dim dtl1 As Single
        Dim dtl2 As Single
        Dim dtl4 As Single
        Dim dtl5 As Single
        Dim tvs6 As String
        Dim tvs7 As String
        Dim tvs8 As String
        Dim dtl6 As Single
        Dim tvis4 As Integer
        Dim tvs9 As String
        Dim tvss As String
        Dim dtl7 As Single
        Dim tvis5 As Integer
        Dim tvs10 As String
        Dim tvs11 As String
        Dim tvs12 As String
        Dim dtl8 As Single
        Dim tvs13 As String

        AppState.Text05 = AppState.Text11
        AppState.Option06 = AppState.Text01 & "\" & AppState.Text05

        ' Any existing report is removed before the file is opened for output.
        If My.Computer.FileSystem.FileExists(AppState.Option06) Then
            My.Computer.FileSystem.DeleteFile(AppState.Option06)
        End If
        'TextFile保存 テスト

        '---------------------------------------------------------------
        Dim out_fide As Integer
        tvs10 = "--------------------"
        out_fide = FreeFile()

        FileOpen(out_fide, AppState.Option06, OpenMode.Output)

        '---------------------頭の情報
        tvs13 = CuttingData.SiteRecords(AppState.Mode01).Title
        tvs11 = CuttingData.SiteRecords(AppState.Mode01).SiteName
        tvis1 = CuttingData.SiteRecords(AppState.Mode01).StockLength
        dtl2 = CuttingData.SiteRecords(AppState.Mode01).TotalLength
        dtl1 = CuttingData.SiteRecords(AppState.Mode01).UsedLength
        tvs2 = CuttingData.SiteRecords(AppState.Mode01).Material
        tvs3 = CuttingData.SiteRecords(AppState.Mode01).Shape
        tvs9 = CuttingData.SiteRecords(AppState.Mode01).Remarks
        ' Header order is title, stock length, total length, used length, material, shape, then
        ' the separator.
        PrintLine(out_fide, tvs13)
        PrintLine(out_fide, tvis1)
        PrintLine(out_fide, dtl2)
        PrintLine(out_fide, dtl1)
        PrintLine(out_fide, tvs2)
        PrintLine(out_fide, tvs3)
        PrintLine(out_fide, tvs10)
        '-------------------

        PrintLine(out_fide, AppState.Count06) '枠の情報
        ' Count06 is written just before the rows so a reader knows how many "length,count" lines
        ' follow; each length has one decimal right-aligned in 7 chars, e.g. 1500 and 3 give "
        ' 1500.0,3".
        For iw1 As Integer = 1 To AppState.Count06
            dtl6 = CuttingData.CutList(iw1).Length
            tvis4 = CuttingData.CutList(iw1).Count
            tvss = dtl6.ToString("F1").PadLeft(7, " ")
            tvss = tvss & "," & tvis4.ToString
            PrintLine(out_fide, tvss)
        Next

        PrintLine(out_fide, tvs10) '区切線

        CuttingData.CutItemCount = 0
        ' CutItems restarts empty on each call with room for 100 distinct lengths; index 0 is not
        ' used.
        ReDim CuttingData.CutItems(100)   '最大２桁でたりる
        Dim lc1 As Integer  'レコード
        ' Groups Lines by ActualLength: the first line starts a group, and each later line adds
        ' its JointCount to the group with an exactly equal length or starts a new one. E.g.
        ' 500(2), 800(1), 500(3) give 500→5 and 800→1, in first-seen order.
        For lc1 = 1 To CuttingData.LastLineIndex
            dtl8 = CuttingData.Lines(lc1).ActualLength
            tvis3 = CuttingData.Lines(lc1).JointCount

            If lc1 = 1 Then
                CuttingData.CutItemCount = CuttingData.CutItemCount + 1
                CuttingData.CutItems(CuttingData.CutItemCount).Length = dtl8
                CuttingData.CutItems(CuttingData.CutItemCount).Count = tvis3
            Else
                tvs4 = "不一致"
                For iw2 As Integer = 1 To CuttingData.CutItemCount
                    dtl7 = CuttingData.CutItems(iw2).Length
                    If dtl8 = dtl7 Then
                        tvs4 = "一致"
                        tvis5 = iw2
                        Exit For
                    End If
                Next
                Select Case tvs4
                    Case "一致"
                        CuttingData.CutItems(tvis5).Count = CuttingData.CutItems(tvis5).Count + tvis3
                    Case "不一致"
                        CuttingData.CutItemCount = CuttingData.CutItemCount + 1
                        CuttingData.CutItems(CuttingData.CutItemCount).Length = dtl8
                        CuttingData.CutItems(CuttingData.CutItemCount).Count = tvis3
                End Select
            End If
        Next
        ' Shrinks the array to exactly the groups found, keeping their values.
        ReDim Preserve CuttingData.CutItems(CuttingData.CutItemCount)
        dtl4 = 0
        PrintLine(out_fide, CuttingData.CutItemCount)
        ' Called after grouping and before the group lines are written.
        RegistrationModule.SortRecordsByFrm()
        For ig1 As Integer = 1 To CuttingData.CutItemCount
            dtl8 = CuttingData.CutItems(ig1).Length
            tvis3 = CuttingData.CutItems(ig1).Count

            tvss = dtl8.ToString("F1").PadLeft(7, " ")
            tvss = tvss & "," & tvis3.ToString
            PrintLine(out_fide, tvss)

            dtl3 = dtl1
            dtl6 = dtl8
            tvis = tvis3
            ' UsedLength from the header plus each group's length and count go to CalculateWeight;
            ' the value it leaves in dtl5 is summed into dtl4, which is written after the group
            ' lines.
            WeightCalculator.CalculateWeight(dtl3, dtl6, tvis, dtl5)
            dtl4 = dtl4 + dtl5
        Next

        PrintLine(out_fide, dtl4)
        PrintLine(out_fide, tvs10)

        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' TotalLength / dtl4 × 100, rounded to one decimal by Int(x*10+0.5)/10: 9000 / 9500 gives
        ' 94.736…, 947.86 → 947 → 94.7. A zero dtl4 gives infinity or NaN from Single division
        ' rather than an exception.
        wzi = dtl2 / dtl4 * 100
        wzi = Int(wzi * 10 + 0.5) / 10


        ShowYieldSummary(wko, wkz)

        wko = 0
        wkz = 0
        strko = BaseLength
        ' Same rounding, with dtl4 minus BaseLength as the divisor; e.g. with BaseLength 500, 9000
        ' / 9000 gives 100.0.
        wga = dtl2 / (dtl4 - strko) * 100
        wga = Int(wga * 10 + 0.5) / 10

        ' The file values are one-decimal strings padded to 6 chars, while the labels use "###.0",
        ' which drops a leading zero: 0.5 shows as ".5".
        tvs6 = wzi.ToString("F1").PadLeft(6, " ")
        tvs7 = wga.ToString("F1").PadLeft(6, " ")

        AppState.CurrentProjectName = AppState.CurrentProjectName
        tvs12 = "総合 " & Format(wzi, "###.0") & " %"
        GridFooterLabel.BackColor = System.Drawing.Color.Yellow
        GridFooterLabel.Text = tvs12

        tvs8 = "換算 " & Format(wga, "###.0") & " %"
        GridNoteLabel.BackColor = System.Drawing.Color.SkyBlue
        GridNoteLabel.Text = tvs8

        ' The two percentages are kept in form-level fields as well as shown on the labels.
        OverallPercent = wzi
        ConvertedPercent = wga

        PrintLine(out_fide, tvs6)
        PrintLine(out_fide, tvs7)
        PrintLine(out_fide, tvs10)
        '----------
        tvs4 = AppState.Padding17.ToString("F1").PadLeft(4, " ")
        PrintLine(out_fide, tvs4)

        tvs5 = AppState.Count01.ToString("F1").PadLeft(4, " ")
        PrintLine(out_fide, tvs5)

        ekis = AppState.Count02.ToString("F1").PadLeft(5, " ")
        PrintLine(out_fide, AppState.Count02)

        tvsw = AppState.Padding18.ToString("F2").PadLeft(4, " ")
        PrintLine(out_fide, AppState.Padding18)

        PrintLine(out_fide, AppState.Padding19)

        PrintLine(out_fide, AppState.Count03)

        '----------
        AppState.Path09 = "手動取合"
        ' "手動取合" is written before the Select below checks Path11, so this file line never varies;
        ' only the in-memory Path09 becomes "おまかせ取合い", for the two おまかせ sources, while every other
        ' value leaves it unchanged.
        PrintLine(out_fide, AppState.Path09)
        Select Case AppState.Path11
            Case "材料計画画面よりの自動取合い"

            Case "材料計画画面よりのおまかせ自動取合い"
                AppState.Path09 = "おまかせ取合い"
            Case "複合取合画面よりの自動取合い"

            Case "複合取合画面よりのおまかせ自動取合い"
                AppState.Path09 = "おまかせ取合い"

            Case "取合いの再編集"

            Case "手動取合い+複合取合画面よりの自動取合い"

            Case "取合いの再編集+複合取合画面よりの自動取合い"

            Case "手動取合い+複合取合画面よりのおまかせ自動取合い"

            Case "取合いの再編集+複合取合画面よりのおまかせ自動取合い"

        End Select

        ' dtl2 is reused: only the おまかせ case replaces it with Padding22; the other cases keep the
        ' preset value.
        dtl2 = 88.8
        Select Case AppState.Path09  '手動、一般取合、おまかせ取合い
            Case "一般取合い"

            Case "おまかせ取合い"
                dtl2 = AppState.Padding22

            Case "手動取合"

        End Select

        PrintLine(out_fide, dtl2) '一般取合い

        ' Path11 is the last line of the report before the file is closed.
        PrintLine(out_fide, AppState.Path11)

        'close and release file pointer
        FileClose(out_fide)
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

End Class
