' Prints, previews and exports the order sheet for the items in CuttingData.OrderItems whose
' Status is 手配. Each print button stores a mode label in AppState.PreviewLabel and then calls
' PrintSheet. PrintSheet selects A4 portrait paper and adds the checked MemberList entries to the
' FirstGrid rows. If that sum exceeds the row limit for FormStyle, it stops with a message.
' Otherwise it refreshes the per-member totals and either prints directly or hands the document to
' the preview form, and OnPrintPage draws each page. The export button writes a numbered text file
' in BackupFolder: a header block, then one aligned, comma-separated line per 手配 item.
Option Strict Off
Option Explicit On

Partial Public Class OrderSheetForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds QuantityTotal (the sum of TotalCount) and PiecesTotal (the sum of OrderWeight) on
    ''' each Statuses entry from the order items, so PrintSheet calls it before printing to keep the
    ''' page totals current.
    ''' </summary>
    Private Sub AccumulateTotals()

        Dim tsy As Integer
        Dim k As Integer

        '手配先件数
        '手配先行数
        For tsy = 1 To AppState.Count15

            ' Both totals are zeroed first because the next loop only adds. Calling this twice
            ' without the reset would double every total. Entries outside 1 to Count15 are not
            ' reset here.
            CuttingData.Statuses(tsy).QuantityTotal = 0
            CuttingData.Statuses(tsy).PiecesTotal = 0

        Next tsy


        Dim tni As String = ""
        Dim kin As String = ""
        Dim han As Single = 0
        Dim nag As Integer = 0
        Dim nhi As Integer = 0
        Dim suu As Integer = 0
        Dim tan As Single = 0
        Dim den As Integer = 0
        Dim den6 As Integer = 0
        Dim syo As Single = 0
        Dim tyu As Short = 0
        Dim su1 As String = ""


        '手配先
        For k = 1 To AppState.Count16
            tni = CuttingData.OrderItems(k).MemberSize
            kin = CuttingData.OrderItems(k).Material
            han = CuttingData.OrderItems(k).Length
            nag = CuttingData.OrderItems(k).Count
            nhi = CuttingData.OrderItems(k).Adjustment
            suu = CuttingData.OrderItems(k).TotalCount
            tan = CuttingData.OrderItems(k).PieceWeight
            den = CuttingData.OrderItems(k).OrderWeight
            den6 = CuttingData.OrderItems(k).CutWeight
            syo = CuttingData.OrderItems(k).WeightPerMeter
            tyu = CuttingData.OrderItems(k).SourceRecord
            su1 = CuttingData.OrderItems(k).Status

            ' Only items whose Status is exactly 手配 add to their member record's totals. SourceRecord
            ' picks the Statuses entry directly.
            If su1 = "手配" Then
                ' For example, two 手配 items pointing at record 3 with TotalCount 4 and 6 leave
                ' Statuses(3).QuantityTotal at 10. Items with any other Status leave the totals
                ' untouched.
                CuttingData.Statuses(tyu).QuantityTotal = CuttingData.Statuses(tyu).QuantityTotal + suu
                CuttingData.Statuses(tyu).PiecesTotal = CuttingData.Statuses(tyu).PiecesTotal + den
            End If

        Next k

    End Sub

    ''' <summary>
    ''' Adds one to com for each checked entry among the first Count15 entries of MemberList; com is
    ''' not reset here, so the caller must pass 0. ban is set to the grid's row count.
    ''' </summary>
    Private Sub CountCheckedRows(ByRef com As Object, ByRef ban As Object)

        Dim i As Boolean
        Dim k As Boolean
        Dim kes As Integer

        k = True

        For kes = 1 To AppState.Count15

            ' MemberList indexes from zero while kes runs from 1, hence kes - 1. Because k is
            ' True, the Case k branch is the one that counts checked entries.
            i = MemberList.GetItemChecked(kes - 1)
            Select Case i
                Case False
                Case k
                    com = com + 1
                Case Else
            End Select

        Next kes

        ' The grid's row count is returned unchanged. PrintSheet adds it to the checked count to
        ' get the total number of lines the sheet must hold.
        ban = FirstGrid.RowCount

    End Sub

    ''' <summary>
    ''' Sets the preview label before PrintSheet runs, because PrintSheet reads
    ''' AppState.PreviewLabel to choose between showing a preview and printing.
    ''' </summary>
    Private Sub PreviewButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButton.Click

        AppState.PreviewLabel = "ﾌﾟﾚﾋﾞｭｰ"
        PrintSheet()

    End Sub

    ''' <summary>
    ''' Sets the label PrintSheet recognises as a direct print.
    ''' </summary>
    Private Sub PrintButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondButton.Click

        AppState.PreviewLabel = "印刷"
        PrintSheet()

    End Sub

    ''' <summary>
    ''' Picks the paper size and orientation for OrderSheetDocument. sya takes "A3" or "A4", and hko
    ''' takes "横置き" or "縦置き". set_ng reports whether the printer offered a matching paper size.
    ''' </summary>
    Private Sub SelectPaperSize(ByVal sya As Object, ByVal hko As Object, ByRef set_ng As Object)

        Dim psk As System.Drawing.Printing.PaperKind

        '用紙のサイズ
        '<<========== 用紙のサイズ
        PrintSetup.PrintDoc.PrinterSettings.PrinterName = AppState.ValueText05
        ' The printer name goes to PrintSetup.PrintDoc, but the paper sizes searched below come
        ' from OrderSheetDocument.PrinterSettings. With any sya other than A3 or A4, psk keeps its
        ' default enum value.
        Select Case sya

            Case "A3" : psk = Drawing.Printing.PaperKind.A3
            Case "A4" : psk = Drawing.Printing.PaperKind.A4

        End Select
        ' set_ng stays "設定NG" unless a paper size of the chosen kind is found. In that case the
        ' page size is left as it was.
        set_ng = "設定NG"
        Dim unpa1 As Boolean = False
        With OrderSheetDocument.PrinterSettings
            ' Takes the first paper size of the matching kind and stops looking.
            For Each unpa2 As System.Drawing.Printing.PaperSize In .PaperSizes
                If unpa2.Kind = psk Then
                    OrderSheetDocument.DefaultPageSettings.PaperSize = unpa2
                    unpa1 = True
                    set_ng = "設定OK"
                    Exit For
                End If
            Next
        End With

        '印刷の向き
        '<<===================== 印刷の向き

        Select Case hko
            ' Any other hko value leaves the current orientation unchanged.
            Case "横置き" : OrderSheetDocument.DefaultPageSettings.Landscape = True
            Case "縦置き" : OrderSheetDocument.DefaultPageSettings.Landscape = False
        End Select

    End Sub


    ''' <summary>
    ''' Prints or previews the sheet, always on A4 portrait. Before doing so it enforces the line
    ''' limit and refreshes the totals.
    ''' </summary>
    Public Sub PrintSheet()

        Dim shi As String = "A4"    '用紙の大きさ
        Dim III As String = "縦置き"  '向き
        Dim set_ng As String = "設定NG"  '設定NG

        Dim mag_moto, mag_saki As Short
        Dim mag_all As Short

        ' set_ng is returned as "設定OK" when the printer offered A4 and "設定NG" otherwise.
        Call SelectPaperSize(shi, III, set_ng)

        ' mag_moto must start at 0 because CountCheckedRows only adds to it. Both Short locals are
        ' written back through the ByRef Object parameters.
        Call CountCheckedRows(mag_moto, mag_saki)

        mag_all = mag_moto + mag_saki

        Dim gyo_moku As Short = Nothing

        ' The row limit is 28 for 基本様式 and 25 for KM様式. Any other style leaves the limit at 0, so
        ' any non-zero count is rejected.
        Select Case FormStyle
            Case "基本様式" : gyo_moku = 28
            Case "KM様式" : gyo_moku = 25
        End Select

        Dim moj As String = Nothing
        ' Example: 20 checked members plus 10 grid rows gives 30. In 基本様式 that exceeds 28, so the
        ' breakdown is shown and nothing is printed.
        If mag_all > gyo_moku Then

            moj = "" : moj = moj + "　　　指定されたデータ数が多すぎます。" + vbCrLf + vbCrLf
            moj = moj + "印刷形式 → " & FormStyle & vbCrLf + vbCrLf
            moj = moj + "　　　　　 　　　" & FormStyle & "の許容行数： " & gyo_moku & " 行" + vbCrLf + vbCrLf
            moj = moj + "　　サイズの種類： " & mag_moto & " 行" + vbCrLf + vbCrLf
            moj = moj + "　　欄内の行数　： " & mag_saki & " 行" + vbCrLf + vbCrLf
            moj = moj + "　　合計データ数： " & mag_all & " 行" + vbCrLf + vbCrLf

            MsgBox(moj, , "8565_データ行数が多すぎる")

            Exit Sub

        End If

        '手配数
        Call AccumulateTotals()

        ' The dialog is bound to the document, and saving to a file is switched off.
        PrintOptionsDialog.Document = OrderSheetDocument

        PrintOptionsDialog.AllowPrintToFile = False

        '【予備】
        OrderSheetDocument.OriginAtMargins = False
        ' The document name shown by the print system is built from CustomerName.
        OrderSheetDocument.DocumentName = "よろずや2019 " + AppState.CustomerName + " 手配書"

        Dim mya As String = AppState.PreviewLabel

        ' If PreviewLabel holds neither label, nothing is printed or shown after the totals are
        ' updated.
        Select Case mya

            '印刷の時はプリンターに設定する
            Case "印刷"
                ' A preview shown before (here under mono) leaves its own controller on the document.
                OrderSheetDocument.PrintController = New System.Drawing.Printing.PrintDocument().PrintController
                OrderSheetDocument.Print()

                ' After a direct print, AppState.Text36 decides whether to stay on this form
                ' ("そのままの画面") or close it at once ("直ちに戻る").
                Dim mes As String = AppState.Text36

                Select Case mes
                    Case "そのままの画面"
                    Case "直ちに戻る"
                        Call CloseForm()
                End Select

            'プレビューの時はプレビュー画面へ
            Case "ﾌﾟﾚﾋﾞｭｰ"
                ' For a preview, the shared document goes to the preview form's control, and
                ' AppState.Text44 is set to "Form19". The preview form is then shown and this form
                ' is hidden rather than closed, so it keeps its state.
                My.Forms.WantedPosterPrintForm.PrintPreviewControl.Document = OrderSheetDocument
                AppState.Text44 = "Form19"
                My.Forms.WantedPosterPrintForm.Show()
                Me.Hide()

        End Select

    End Sub

    ''' <summary>
    ''' Runs the export. WriteOrderFile itself decides whether to write anything.
    ''' </summary>
    Private Sub ExportButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ResetButton.Click
        '---------------------------------------------------------------------------------------
        '機能：手配書ファイル保存
        '引数：sender As Object, e As EventArgs handles
        '戻値：なし
        '---------------------------------------------------------------------------------------
        Call WriteOrderFile()

    End Sub

    ''' <summary>
    ''' Writes the order file in two passes over OrderItems. The first pass measures the widest text
    ''' of each column across all items and counts the 手配 items. The second pass writes one padded
    ''' line per 手配 item, so every column lines up.
    ''' </summary>
    Private Sub WriteOrderFile()

        '---------------------------------------------------------------------------------------
        '機能：手配書ファイル保存
        '引数：なし
        '戻値：なし
        '---------------------------------------------------------------------------------------

        Dim hen_mei As String
        Dim hen_syo As String

        Dim hensuu As Integer

        Dim kaku_ch As String

        '<<===================================================== 変数定義
        Dim sir_tan As Single
        Dim siy_tan As Single

        '手配先
        Dim hendou As String  '品名
        Dim w_kin As String   '規格他
        Dim w_kai As String
        Dim w_sit As String
        Dim w_tan As String
        Dim w_kos As Integer
        Dim w_kosu As String
        Dim w_zei As String

        Dim kai_sou As String

        Dim hen_fil As String
        Dim dosuu As Integer

        Dim kaisou As String

        Dim modori As String

        ' Only "作成しない" stops the export. Every other CreateOption value goes on to write the file.
        Select Case CreateOption
            Case "作成しない"
                Exit Sub
            Case "作成する"
        End Select

        '========================================================================================
        '　手配用ファイル名称
        '========================================================================================

        kai_sou = "H"

        '<<========== フォルダ名

        hen_mei = AppState.ReportFolder
        hen_syo = AppState.Option07

        ' The search pattern is Option07 + ".H" followed by "??", so only earlier order files for
        ' the same base name are matched.
        kaku_ch = AppState.Option07 + "." + kai_sou + "??"

        Dim kaku_f(2) As String

        Dim ergo01, ergo04 As Integer

        '========================================================================================
        '　出力ファイル名称を決定する
        '========================================================================================
        '<<====================================================== 第1精査

        kaisou = ""
        dosuu = 0

        ' Each matching file name has its prefix removed, and the remainder is read as a number.
        ' dosuu ends as the largest number found, or 0 when no file matches.
        For Each kaisou In My.Computer.FileSystem.GetFiles(AppState.BackupFolder,
           FileIO.SearchOption.SearchTopLevelOnly,
           kaku_ch)
            hen_fil = System.IO.Path.GetFileName(kaisou)
            modori = hen_fil.Replace(AppState.Option07 + "." + kai_sou, "")

            ' Option Strict Off turns the leftover suffix text into an integer here.
            ergo04 = modori
            If dosuu < ergo04 Then
                dosuu = ergo04
            End If

            hensuu = hensuu + 1
        Next


        Dim zen_ba As String
        ' Example: existing files ending .H01 and .H03 give dosuu 3, so the new suffix is 4.
        ' PadLeft makes it "04". With no files the result is "01", and 100 stays "100", because
        ' PadLeft never shortens.
        ergo01 = dosuu + 1

        zen_ba = ergo01.ToString

        Dim hen_ban As String
        hen_ban = zen_ba.PadLeft(2, "0")


        Dim ruiF1 As Integer
        Dim ruiF2 As Integer
        Dim ruiF3 As Integer
        Dim ruiF4 As Integer
        Dim ruiF5 As Integer
        Dim ruiF6 As Integer


        Dim tyu As Short = 0
        Dim f_ni_su As Integer = 0
        Dim f_ni As String = "147tr"
        Dim f_sho_su As Integer = 0
        Dim f_sho As String = "178tr"
        Dim f_su1 As Integer '個数
        Dim f_su2_su As Integer = 0
        Dim f_su2 As String = "777tr"
        Dim f_tan_su As Integer = 0
        Dim f_tan As String = "999tr"
        Dim f_kos_su As Integer = 0
        Dim f_kos As String = "771tr"
        Dim f_den_su As Integer = 0
        Dim f_den As String = "771tr"
        Dim gyosuu As Integer = 0

        Dim ze_noH As String
        Dim ze_noR As String


        ' First pass: runs over every item, not only the 手配 items, so the column widths also allow
        ' for items that are not written.
        For bai_rei As Integer = 1 To AppState.Count16

            hendou = Trim(CuttingData.OrderItems(bai_rei).MemberSize)

            ' When PathPart06 is "----", the name is replaced by whatever
            ' RegistrationModule.FormatFirstSpacedWord leaves in its second argument. "空白" keeps
            ' the trimmed name.
            Select Case AppState.PathPart06
                Case "空白"
                Case "----"
                    w_kai = hendou : w_sit = ""
                    Call RegistrationModule.FormatFirstSpacedWord(w_kai, w_sit)
                    hendou = w_sit
            End Select

            w_kin = Trim(CuttingData.OrderItems(bai_rei).Material)

            ' Widths are measured in Shift_JIS bytes. Each f_*_su keeps the largest byte count
            ' seen for its column.
            ruiF5 = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(hendou)
            ruiF6 = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(w_kin)

            If f_ni_su < ruiF5 Then
                f_ni_su = ruiF5
                f_ni = hendou
            End If
            If f_sho_su < ruiF6 Then
                f_sho_su = ruiF6
                f_sho = w_kin
            End If

            '================================================================== 個数
            f_su1 = CuttingData.OrderItems(bai_rei).TotalCount

            '================================================================== 単価
            sir_tan = CuttingData.OrderItems(bai_rei).PieceWeight

            w_kos = CuttingData.OrderItems(bai_rei).OrderWeight

            '================================================================== 消費税率
            siy_tan = CuttingData.OrderItems(bai_rei).WeightPerMeter

            ze_noH = CuttingData.OrderItems(bai_rei).Status

            '================================================================== 個数
            ze_noR = f_su1.ToString

            ' The same maximum-width tracking is applied to TotalCount, PieceWeight, OrderWeight
            ' and WeightPerMeter, each as text.
            ruiF3 = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(ze_noR)

            If f_su2_su < ruiF3 Then
                f_su2_su = ruiF3
                f_su2 = ze_noR
            End If

            '================================================================== 単価
            w_tan = sir_tan.ToString

            ruiF2 = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(w_tan)

            If f_tan_su < ruiF2 Then
                f_tan_su = ruiF2
                f_tan = w_tan
            End If

            w_kosu = w_kos.ToString

            ruiF4 = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(w_kosu)

            If f_kos_su < ruiF4 Then
                f_kos_su = ruiF4
                f_kos = w_kosu
            End If

            '================================================================== 消費税率
            w_zei = siy_tan.ToString

            ruiF1 = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(w_zei)

            If f_den_su < ruiF1 Then
                f_den_su = ruiF1
                f_den = w_zei
            End If

            '============== 手配文字
            If ze_noH = "手配" Then
                ' gyosuu counts 手配 items. The header reports it, and it equals the number of data
                ' lines written in the second pass.
                gyosuu = gyosuu + 1
            End If

        Next bai_rei

        Dim tfil7 As String
        ' The path is BackupFolder\Option07.H plus the padded number, which matches the pattern
        ' scanned above.
        tfil7 = AppState.BackupFolder + "\" + AppState.Option07 + "." + kai_sou + hen_ban
        Dim fil_no As Integer

        '<<================================================ ファイルオープン
        fil_no = FreeFile()
        ' OpenMode.Output creates the file, or empties it if it already exists, before the header
        ' is written.
        FileOpen(fil_no, tfil7, OpenMode.Output)

        Dim mess As String

        '========================================================================================
        '　見出し格納
        '========================================================================================
        '<<======================================================== 見出し格納

        '------------------------------------------------------------
        '　見出行
        '------------------------------------------------------------

        mess = "手配先会社名：" + Trim(FirstTextBox.Text)
        PrintLine(fil_no, mess)

        mess = "手配先担当者：" + Trim(SecondTextBox.Text)
        PrintLine(fil_no, mess)

        mess = "納入先会社名：" + Trim(ThirdTextBox.Text)
        PrintLine(fil_no, mess)

        mess = "納入先担当者：" + Trim(FourthTextBox.Text)
        PrintLine(fil_no, mess)

        mess = "納入先住所　：" + Trim(FifthTextBox.Text)
        PrintLine(fil_no, mess)

        mess = "納入先電話　：" + Trim(SixthTextBox.Text)
        PrintLine(fil_no, mess)

        mess = "希望納期：" + Trim(DueDateInput.Text)
        PrintLine(fil_no, mess)

        mess = "物件名称：" + Trim(SeventhTextBox.Text)
        PrintLine(fil_no, mess)

        mess = "区分名称：" + Trim(EighthTextBox.Text)
        PrintLine(fil_no, mess)

        mess = "--------------------------------------------------------"
        PrintLine(fil_no, mess)

        mess = "ﾌｧｲﾙ名称：" + AppState.Option07
        PrintLine(fil_no, mess)

        mess = "作成日時：" + DateTime.Now.ToString()
        PrintLine(fil_no, mess)

        mess = "--------------------------------------------------------"
        PrintLine(fil_no, mess)

        ' Header values come from the form's text boxes, trimmed, followed by the base name, the
        ' current date-time and the 手配 line count.
        mess = "出力ﾃﾞｰﾀ行数：" + gyosuu.ToString
        PrintLine(fil_no, mess)

        Dim ze_no2, ze_no3, ze_no4, ze_no5 As String
        Dim ze_noA, ze_noB As String
        Dim ze_noI As Single
        Dim ze_noJ As String
        Dim ze_noK, ze_noL As Integer
        Dim ze_noM, ze_noN As String
        Dim ze_noP As String
        Dim ze_noS As String
        Dim ze_noU As String
        Dim ze_noV As Integer
        Dim ze_d1, ze_d2 As String
        Dim ukuma As Boolean

        '<<======================================================== ヒョウジ　start

        For bai_po As Integer = 1 To AppState.Count16

            ' Second pass: re-reads each item and applies the same PathPart06 name formatting as
            ' the first pass.
            hendou = CuttingData.OrderItems(bai_po).MemberSize
            Select Case AppState.PathPart06
                Case "空白"
                Case "----"
                    ze_noA = hendou : ze_noB = ""
                    Call RegistrationModule.FormatFirstSpacedWord(ze_noA, ze_noB)
                    hendou = ze_noB
            End Select

            w_kin = CuttingData.OrderItems(bai_po).Material
            ze_noI = CuttingData.OrderItems(bai_po).Length
            ze_noL = CuttingData.OrderItems(bai_po).Count
            ze_noV = CuttingData.OrderItems(bai_po).Adjustment
            f_su1 = CuttingData.OrderItems(bai_po).TotalCount
            sir_tan = CuttingData.OrderItems(bai_po).PieceWeight
            w_kos = CuttingData.OrderItems(bai_po).OrderWeight
            ze_noK = CuttingData.OrderItems(bai_po).CutWeight
            siy_tan = CuttingData.OrderItems(bai_po).WeightPerMeter
            tyu = CuttingData.OrderItems(bai_po).SourceRecord

            '============== 手配文字
            ze_noH = CuttingData.OrderItems(bai_po).Status

            '------------------------------------------------------------
            '　列項目を格納するゾーンを確定する。
            '------------------------------------------------------------

            ze_no5 = hendou.PadRight(f_ni_su + 2, " ")
            ' Text columns are left-aligned by padding on the right to their widest measured
            ' length plus 2.
            ze_no3 = w_kin.PadRight(f_sho_su + 2, " ")

            ' Length always shows a decimal point, so 6000 becomes "6000.0" while 5.5 stays "5.5".
            ' It is then right-aligned in a fixed width of 8.
            ze_noM = ze_noI.ToString
            ukuma = ze_noM.Contains(".")
            If ukuma = True Then
                ze_noN = ze_noM

            Else
                ze_noN = ze_noM + ".0"

            End If

            ze_no2 = ze_noN.PadLeft(8, " ")

            ze_noR = f_su1.ToString
            ' The numeric columns are right-aligned to their widest value plus 2, so the digits
            ' line up across all lines.
            ze_noS = ze_noR.PadLeft(f_su2_su + 2, " ")

            ze_noJ = sir_tan.ToString
            ze_no4 = ze_noJ.PadLeft(f_tan_su + 2, " ")

            ze_noU = w_kos.ToString
            ze_d1 = ze_noU.PadLeft(f_kos_su + 2, " ")

            ze_noP = siy_tan.ToString
            ze_d2 = ze_noP.PadLeft(f_den_su + 2, " ")

            '============== 手配ありの場合のみ出力する
            mess = ""
            ' Only 手配 items are written. The columns appear in this order: name, material, length,
            ' count, piece weight, order weight and weight per metre.
            If ze_noH = "手配" Then
                mess = mess + ze_no5 + ","
                mess = mess + ze_no3 + ","
                mess = mess + ze_no2 + ","
                mess = mess + ze_noS + ","
                mess = mess + ze_no4 + ","
                mess = mess + ze_d1 + ","
                mess = mess + ze_d2
                PrintLine(fil_no, mess)

            End If

        Next bai_po

        '<<======================================================== ヒョウジ　end

        '------------------------------------------------------------
        '　ファイルクローズ
        '------------------------------------------------------------

        FileClose(fil_no)

    End Sub

    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles OrderSheetDocument.PrintPage

        ' Each page is drawn in millimetres through the object returned by
        ' MillimeterGraphics.Wrap. The origin is first moved back by Measure01 and Measure02,
        ' which shifts all drawing by those offsets.
        Dim gra As Object = MillimeterGraphics.Wrap(e.Graphics)
        gra.TranslateTransform(AppState.Measure01 * -1.0F, AppState.Measure02 * -1.0F)
        gra.PageUnit = GraphicsUnit.Millimeter

        ' FormStyle picks the drawing routine. Any other style prints a blank page.
        Select Case FormStyle
            Case "基本様式" : DrawSheet(gra)
            Case "KM様式" : DrawEstimateSheet(gra)
        End Select

    End Sub

End Class
