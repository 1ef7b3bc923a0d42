' Lets the user pick a part from per-group master files and passes the choice to MainForm and
' PlateEntryForm. Picking a group in GroupListBox reads that group's random-access .DAT file into
' the shared CuttingData.部材文字テーブル, which is 1-based and kept in file order. MaterialListBox gets
' one padded line per record, so list index i-1 maps to table row i. Selecting a line copies its
' text and 型062 value to the other forms and remembers the row in the group table; in entry modes
' it also opens the input forms. Typed digits form a prefix search, and the "MySpGr" group file is
' rewritten to keep chosen parts at its top. Blank part names are stored in the files as "Non99"
' and turned back into "" whenever a file is read.
Imports System.Windows.Forms    'これを書いておくとForm枠名などの入力に便利


Public Class MaterialMasterForm
    ''' <summary>
    ''' 1-based table row of the last selected line; the reorder and add-to-special routines use it
    ''' to know which record to move or copy.
    ''' </summary>
    Private テンポラリーインデックス As Short
    ''' <summary>
    ''' Key of the group last loaded by LoadGroupMaterials. When a selection follows a user pick,
    ''' "MySpGr" allows reordering, "Non99" does nothing and any other key reaches Stop.
    ''' </summary>
    Private Key特殊2のグループ As String
    ''' <summary>
    ''' Records what caused the previous selection change. LoadGroupMaterials sets the group value,
    ''' so the row it restores never reorders the file; the selection handler sets the part value
    ''' after it finishes.
    ''' </summary>
    Private 前画面のtoggle As String

    Private Sub MaterialMasterForm_Click(sender As Object, e As EventArgs) Handles Me.Click
        'フォームをクリックされたら
        CuttingData.Key検索文字 = ""               '今は部材を全件検索中であることを示す
        KeyBufferLabel.Text = ""                     '入力中検索文字を消去
        MaterialListBox.Focus()                            'ListBox2にフォーカスを与える
        ' If PlateEntryForm is already showing, focus goes back to it so typing continues there;
        ' otherwise the list keeps focus.
        Select Case AppState.Caption01       '_____②
            Case "ﾌｫｰﾑ非表示中"
                '何も起きさせるな
            Case "ﾌｫｰﾑ表示中"
                My.Forms.PlateEntryForm.Focus()         '他のフォームにﾌｫｰｶｽを与える
        End Select
    End Sub

    Private Sub MaterialMasterForm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        '検索文字を校正しこれを示す        '_____③
        Dim Key_In_Stg As String = e.KeyChar
        ' Only Enter, digits and '*' are acted on and every other key is ignored; focus returns to
        ' the list in every case.
        Select Case e.KeyChar
            Case Chr(13)            'ﾘﾀｰﾝﾁｪｯｸ
                検索開始()            'これを実行
            Case "0"c To "9"c         '整数値(数値キー・テンキー）の時
                CuttingData.Key検索文字 &= e.KeyChar   '数字なら数字を検索文字文字列の末尾に追加し、
                KeyBufferLabel.Text = CuttingData.Key検索文字   '検索文字状態表示を更新
            Case "*"c
                ' '*' is stored as "x", so typing 200*100 and then Enter searches for "200x100".
                CuttingData.Key検索文字 &= "x"     '環境依存文字を嫌い
                KeyBufferLabel.Text = CuttingData.Key検索文字   '検索文字状態表示を更新
        End Select
        MaterialListBox.Focus() 'フォーカスを戻す
    End Sub
    Private Sub 検索開始()
        '文字列の一部を検索して一致があった時、ListBox2のSelectedIndexをその行に替える
        Dim ループ_1, 桁数_文字数 As Short
        ' The flag stays "不一致" when no row matches, and then the current selection is left
        ' unchanged.
        Dim 出だし1文字 As String = "不一致"
        Dim 対象検索位置 As Short
        '----以下、処理　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　'_____④
        '■桁数_文字数（左から指定桁数文字数)取得
        桁数_文字数 = CShort(Len(CuttingData.Key検索文字))
        '■左から指定桁数文字数が一致する行を探し出す処理
        For ループ_1 = 1 To CuttingData.部材レコード件数
            '■対象文字列
            Dim 対象文字列 As String = Mid(Trim(CuttingData.部材文字テーブル(ループ_1).型061),
                                   1, 桁数_文字数)
            '■対比較
            If 対象文字列 = CuttingData.Key検索文字 Then
                対象検索位置 = ループ_1
                出だし1文字 = "一致"
                ' Exit For keeps the first row in file order whose trimmed 型061 starts with the
                ' typed text; for example, "200" matches an earlier "200x100" before a later
                ' "200x200". With an empty buffer Mid returns "" for length 0, so row 1 matches.
                Exit For
            End If
        Next
        Select Case 出だし1文字
            Case "不一致"
                '何もしない
            Case Else
                ' Table rows are 1-based and list rows 0-based, hence the -1. Changing
                ' SelectedIndex raises MaterialListBox_SelectedIndexChanged, which passes on the
                ' found part.
                MaterialListBox.SelectedIndex = (対象検索位置 - 1)  'ListBox2で示されている選択された行を
        End Select
        ' The buffer is cleared after every Enter, whether or not a row matched.
        CuttingData.Key検索文字 = ""
        KeyBufferLabel.Text = ""
        MaterialListBox.Focus()
    End Sub
    Private Sub MaterialMasterForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LayoutControls()
        ' The timer picks the initial group 100 ms after loading; its handler disables it so it
        ' runs once.
        SelectTimer.Interval = 100
        SelectTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Stacks the controls up from the bottom edge. For example, Height 600 with 20-pixel labels
    ''' gives the count row at 520 and CalcMethodLabel at 490. The lists stop at 460 and start at
    ''' 40, so their height is 420 minus 8, which is 412.
    ''' </summary>
    Public Sub LayoutControls()
        Dim 四段目_Top, 三段目_Top, 二段目_下左右伸縮 As Single
        Dim ListBox02_Height, ListBox02_Top As Single
        Dim エキストラ As Single
        四段目_Top = Me.Height - (CountLabel.Height * 4)
        CountLabel.Top = 四段目_Top
        SearchLabel.Top = 四段目_Top
        KeyBufferLabel.Top = 四段目_Top
        '
        三段目_Top = 四段目_Top - (CalcMethodLabel.Height * 1.5)
        CalcMethodLabel.Top = 三段目_Top
        '
        二段目_下左右伸縮 = 三段目_Top - (CalcMethodLabel.Height * 1.5)
        '
        ListBox02_Top = RegisteredMaterialLabel.Height * 2.0
        ListBox02_Height = 二段目_下左右伸縮 - ListBox02_Top
        エキストラ = 8
        MaterialListBox.Top = ListBox02_Top
        MaterialListBox.Height = ListBox02_Height - エキストラ
        GroupListBox.Top = ListBox02_Top
        GroupListBox.Height = ListBox02_Height - エキストラ
    End Sub


    Private Sub GroupListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GroupListBox.SelectedIndexChanged
        '画面右コントロールListBox1の内容が変わったので、全ての項目を再表示する
        CuttingData.Form2_Group区分 = CShort(GroupListBox.SelectedIndex + 1)   '選択されたグル－プ区分の格納
        LoadGroupMaterials()             '新しいレコード一覧を画面表示する
    End Sub

    Private Sub GroupListBox_MouseClick(sender As Object, e As MouseEventArgs) Handles GroupListBox.MouseClick
        ' The user's pick of the BH group opens the BH・BT entry.
        If Trim(GroupListBox.SelectedItem) = "BH" Then
            My.Forms.InputForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list for group Form2_Group区分. It copies the group's settings into shared state,
    ''' reads its file into 部材文字テーブル, formats one line per record and then restores the remembered
    ''' row.
    ''' </summary>
    Public Sub LoadGroupMaterials()
        MaterialListBox.Items.Clear()
        Dim 文字数_2 As Short
        Dim 部材_新計算結果 As String = ""
        Dim 型の一致不一致 As String
        Dim 整数値 As Single

        CuttingData.部材計算方法 = Trim(CuttingData.グループテーブル(CuttingData.Form2_Group区分).グループ計算方法)
        CuttingData.部材_初期位置 = CShort(CuttingData.グループテーブル(CuttingData.Form2_Group区分).グループ_SelectedIndex)
        CuttingData.部材単位重量 = Trim(CuttingData.グループテーブル(CuttingData.Form2_Group区分).グループ単位重量)
        AppState.PathPart03 = Trim(CuttingData.グループテーブル(CuttingData.Form2_Group区分).グループ単位)
        ' The toggle set next marks the coming restore as a group load, so the selection handler
        ' will not reorder the file for it.
        Key特殊2のグループ = Trim(CuttingData.グループテーブル(CuttingData.Form2_Group区分).グループKey)
        前画面のtoggle = "ｸﾞﾙｰﾌﾟ区分ｸﾘｯｸ"

        ' The calculation-method text chooses the label colour; a method outside these four
        ' reaches Stop.
        Select Case CuttingData.部材計算方法
            Case "単位重量(Kg/m)に、長さを掛ける"
                CalcMethodLabel.BackColor = Color.LightGray
            Case "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
                CalcMethodLabel.BackColor = Color.Yellow
            Case "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
                CalcMethodLabel.BackColor = Color.Aquamarine
            Case "本数（数量）に、重量(Kg/本)を掛ける"
                CalcMethodLabel.BackColor = Color.GreenYellow
            Case Else                           '以下は部材の異常を告げる
                Stop
        End Select
        GroupListBox.Refresh()
        CalcMethodLabel.Text = CuttingData.部材計算方法
        ' The path is TemplateFolder followed by "\", the group's file name and ".DAT".
        Dim ファイル名部分 As String = "\" & Trim(CuttingData.グループテーブル(CuttingData.Form2_Group区分).グループファイル名) & ".DAT"
        CuttingData.部材ファイル名 = AppState.TemplateFolder & ファイル名部分       'この変数にﾌｧｲﾙ名をｾｯﾄ
        Dim ファイルハンドル As Short = CShort(FreeFile())
        ' The table is sized to 1000 before reading and trimmed to the real count by ReDim
        ' Preserve after the file is closed.
        ReDim CuttingData.部材文字テーブル(1000)
        ファイルハンドル = CShort(FreeFile())
        FileOpen(FileNumber:=ファイルハンドル, FileName:=CuttingData.部材ファイル名, Mode:=OpenMode.Random, RecordLength:=Len(CuttingData.部材レコード))
        ' The record count is file length divided by record length with integer division, so a
        ' trailing partial record is not counted.
        CuttingData.部材レコード件数 = CShort(LOF(ファイルハンドル) \ Len(CuttingData.部材レコード))       'ﾚｺｰﾄﾞ件数を取得し
        For ファイルの順に読む_ループ = 1 To CuttingData.部材レコード件数
            FileGet(ファイルハンドル, CuttingData.部材レコード, ファイルの順に読む_ループ)     'FILEを読み込みその結果を部材レコードに格納
            CuttingData.部材文字テーブル(ファイルの順に読む_ループ) = CuttingData.部材レコード        'ファイルの順に部材文字テーブルに格納
            型の一致不一致 = Trim(CuttingData.部材文字テーブル(ファイルの順に読む_ループ).部材名)
            ' "Non99" is the stored form of a blank name; it becomes "" here so that the display
            ' code adds no bracket.
            If 型の一致不一致 = "Non99" Then
                CuttingData.部材文字テーブル(ファイルの順に読む_ループ).部材名 = ""
            End If
        Next
        FileClose(ファイルハンドル)
        ReDim Preserve CuttingData.部材文字テーブル(CuttingData.部材レコード件数)
        For ループ_1ﾙｰﾌﾟ = 1 To CuttingData.部材レコード件数
            Dim Temp部材文字列 As String = Trim(CuttingData.部材文字テーブル(ループ_1ﾙｰﾌﾟ).型060) & " "
            Dim ListBox2外部材 As String = CuttingData.部材文字テーブル(ループ_1ﾙｰﾌﾟ).型061
            Dim ListBox2部材 As String = Trim(Temp部材文字列 & ListBox2外部材)     'ListBox2部材にTemp部材文字列とListBox2外部材を加えてなる文字列を求める
            '
            '部材名がNULLでないなら、副次的な文字を付加
            If Trim(CuttingData.部材文字テーブル(ループ_1ﾙｰﾌﾟ).部材名) = "" Then
            Else
                ListBox2部材 &= "(" & Trim(CuttingData.部材文字テーブル(ループ_1ﾙｰﾌﾟ).部材名) & ")"
            End If
            文字数_2 = CShort(Len(ListBox2部材))
            整数値 = CuttingData.部材文字テーブル(ループ_1ﾙｰﾌﾟ).型062
            ' Lines are padded to 25 characters so the value column lines up. For example, "H
            ' 200x100" (9 characters) gets 16 spaces before the trimmed Str of 型062, while text
            ' longer than 25 gets a single space.
            If 文字数_2 <= 25 Then
                部材_新計算結果 = ListBox2部材 & New String(" "c, 25 - 文字数_2)
            Else
                部材_新計算結果 = ListBox2部材 & New String(" "c, 1)
            End If
            部材_新計算結果 &= Trim(Str(整数値))
            ' Items are added in table order, which keeps each list index one less than its table
            ' row.
            MaterialListBox.Items.Add(部材_新計算結果)       'ListBox2 を更新
        Next

        Try
            ' A remembered row past the end makes the SelectedIndex setter throw. A remembered 0
            ' gives -1, which clears the selection without an error.
            MaterialListBox.SelectedIndex = CuttingData.部材_初期位置 - 1
        Catch ex As Exception
            Dim msg As String = ""
            msg &= "登録部材に異常があります。" & vbCrLf & vbCrLf
            MsgBox(msg, MsgBoxStyle.OkOnly, "4152_登録部材に異常あり")
            ' Resetting to the first group reloads through GroupListBox_SelectedIndexChanged when
            ' that changes the index; then the first part is selected.
            GroupListBox.SelectedIndex = 0
            MaterialListBox.SelectedIndex = 0
        End Try

        ' Shows the remembered position over the total, for example "(3/42)".
        CountLabel.Text = "(" & Trim(Str(CuttingData.部材_初期位置)) & "/" &
                             Trim(Str(CuttingData.部材レコード件数)) & ")"        'ListBox2の現在位置表示
        '－－－－ListBox2の表示更新完了

    End Sub
    Private Sub MaterialListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MaterialListBox.SelectedIndexChanged
        ' Key_2 is the 1-based table row of the chosen line.
        Dim Key_2 As Short = CShort(MaterialListBox.SelectedIndex + 1)     'ListBox2が選択された時の選択ｲﾝﾃﾞｯｸｽを格納
        テンポラリーインデックス = Key_2
        Dim 部材前半 As String = Trim(CuttingData.部材文字テーブル(Key_2).型060) & " "
        Dim 部材後半 As String = CuttingData.部材文字テーブル(Key_2).型061
        CuttingData.部材画面状態表示文字列 = Trim(部材前半 & 部材後半)   'データ列2つの文字列を結合し格納
        If Trim(CuttingData.部材文字テーブル(Key_2).部材名) = "" Then
        Else
            CuttingData.部材画面状態表示文字列 &= "(" & Trim(CuttingData.部材文字テーブル(Key_2).部材名) & ")"  'さらに部材名を加える
        End If
        ' 型062 is passed on as the selected size and shown on MainForm.Label8 and PlateEntryForm.
        CuttingData.選択された部材寸法 = CuttingData.部材文字テーブル(Key_2).型062
        My.Forms.MainForm.TextBox4.Text = CuttingData.部材画面状態表示文字列
        My.Forms.MainForm.Label8.Text = CStr(CuttingData.選択された部材寸法)
        CountLabel.Text = "(" & Trim(Str(Key_2)) & "/" &
                             Trim(Str(CuttingData.部材レコード件数)) & ")"        'ListBox2の現在位置表示
        ' Stored as text in the group table so that LoadGroupMaterials restores this row the next
        ' time the group is loaded.
        CuttingData.グループテーブル(CuttingData.Form2_Group区分).グループ_SelectedIndex = CStr(Key_2)

        ' Only the four entry modes drive the input forms. The load state does nothing, and any
        ' other mode reaches Stop.
        Select Case AppState.OutputFolderName
            Case "新規物件入力中", "後ろに追加中", "最後に追加中", "その行を修正"    '通常動作
                ' CopyCount drops by one per selection but is not taken below 0.
                If AppState.CopyCount >= 1 Then           'レコード開始番号より大きいなら
                    AppState.CopyCount -= 1S                 '１を差っ引く
                End If
                If My.Forms.MainForm.TextBox12.Visible Then    'ﾘｽﾄﾎﾞﾂｸｽが表に出ているなら
                    My.Forms.MainForm.TextBox12.Visible = False       'ﾘｽﾄﾎﾞﾂｸｽをしまう
                End If
                マーク画面状態表示()
                My.Forms.MainForm.ShowInputForm()
            Case "ﾌｫｰﾑﾛｰﾄﾞ状態"      'ｱﾌﾟﾘ起動時ﾌｫｰﾑを読み込んだ時に起きる状態
            Case Else
                Stop                'おかしな状態です。
        End Select

        CuttingData.Key検索文字 = ""   '部材一覧に対して検索文字が皆無であることを確認して抜ける。
        KeyBufferLabel.Text = ""  'Label7の内容を消去
        ' Reordering needs a previous user selection in the same loaded group, group key "MySpGr"
        ' and a row of 15 or more. The row restored by a load always sees the group value and is
        ' skipped.
        Select Case 前画面のtoggle         '部材一覧グループから以外の場合はフォーカスは移行しない.
            Case "ｸﾞﾙｰﾌﾟ区分ｸﾘｯｸ"
            Case "部材明細ｸﾘｯｸ"     '
                Select Case Key特殊2のグループ
                    Case "MySpGr"       'マイスペシャルグループの時だけ
                        ' For example, picking row 16 of 17 rewrites the file as 16, 1–15, 17. The
                        ' reorder then sets SelectedIndex to 0, which re-enters this handler for
                        ' row 1; that row is below 15, so it does not reorder again.
                        If テンポラリーインデックス >= 15 Then
                            マｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに以後追加()
                        End If
                        '
                    Case "Non99"
                    Case Else
                        Stop
                End Select
        End Select

        前画面のtoggle = "部材明細ｸﾘｯｸ"  'toggleを設定
        ' When PlateEntryForm is showing, it receives the new name, value and unit label, and
        ' weight is recalculated only if it had already been calculated.
        Select Case AppState.Caption01
            Case "ﾌｫｰﾑ非表示中"
            Case "ﾌｫｰﾑ表示中"
                My.Forms.PlateEntryForm.PartNameLabel.Text = CuttingData.部材画面状態表示文字列
                My.Forms.PlateEntryForm.QuantityLabel.Text = CStr(CuttingData.選択された部材寸法)
                My.Forms.PlateEntryForm.UnitModeLabel.Text = AppState.LabelText04
                Select Case AppState.Caption02     '重量計算済みか否か
                    Case "重量計算前"
                    Case "重量計算済"
                        My.Forms.PlateEntryForm.CalculateWeight()
                End Select
                My.Forms.PlateEntryForm.Focus()
        End Select
        ' A part of the 縦・横 method (group PL) opens the plate entry while a row is entered.
        If CuttingData.部材計算方法 = "縦・横寸法に、単位重量(Kg/㎡)を掛ける" And AppState.Caption01 <> "ﾌｫｰﾑ表示中" Then
            Select Case AppState.OutputFolderName
                Case "新規物件入力中", "後ろに追加中", "最後に追加中", "その行を修正"
                    My.Forms.PlateEntryForm.Show()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Moves row テンポラリーインデックス to the top of the current group's file. It builds a reordered copy,
    ''' deletes and rewrites the file, reads it back and rebuilds the list.
    ''' </summary>
    Private Sub マｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに以後追加()
        '選択行を一番上に置き、残りの行をその後ろに並べてファイルに書き戻す
        ReDim CuttingData.部材レコード入替片肺分(CuttingData.部材レコード件数)
        Dim 入替ポインタ As Short = 1
        ' Row 1 holds the selected record, and the others follow in their old order without it, so
        ' the record count is unchanged.
        CuttingData.部材レコード入替片肺分(入替ポインタ) = CuttingData.部材文字テーブル(テンポラリーインデックス)    '一番上に選択行を置く
        For 読込ポインタ = 1 To CuttingData.部材レコード件数
            If 読込ポインタ <> テンポラリーインデックス Then   '選択行以外なら
                入替ポインタ += 1S
                CuttingData.部材レコード入替片肺分(入替ポインタ) = CuttingData.部材文字テーブル(読込ポインタ)   '2行目以降
            End If

        Next
        Dim MySpGrファイル名 As String = CuttingData.部材ファイル名
        ' The file is deleted before it is reopened, so the rewritten file holds exactly the
        ' reordered records.
        My.Computer.FileSystem.DeleteFile(CuttingData.部材ファイル名)
        Dim out_文字 As String = ""
        Dim ファイルハンドル As Short = CShort(FreeFile())
        FileOpen(FileNumber:=ファイルハンドル, FileName:=CuttingData.部材ファイル名, Mode:=OpenMode.Random, RecordLength:=Len(CuttingData.部材レコード))
        For 書込ポインタ = 1 To CuttingData.部材レコード件数
            CuttingData.部材レコード = CuttingData.部材レコード入替片肺分(書込ポインタ)
            out_文字 = Trim(CuttingData.部材レコード入替片肺分(書込ポインタ).部材名)
            ' Blank names are written as "Non99", the same marker that the readers turn back into
            ' "".
            Select Case out_文字    'もし部材名 = ""なら、"Non99"に書き換えてからファイルする
                Case ""
                    out_文字 = "Non99"
            End Select
            CuttingData.部材レコード.部材名 = out_文字
            FilePut(ファイルハンドル, CuttingData.部材レコード, 書込ポインタ)      'MySpGrのファイルを１レコードアップデート
        Next
        FileClose(ファイルハンドル)

        'すべての件数がアップデートされた
        'ファイルからデータを取得し書き込み
        ファイルハンドル = CShort(FreeFile())
        ' The file is read back with the same steps as LoadGroupMaterials, so table and list match
        ' the file on disk.
        ReDim CuttingData.部材文字テーブル(1000)
        ファイルハンドル = CShort(FreeFile())
        FileOpen(FileNumber:=ファイルハンドル, FileName:=CuttingData.部材ファイル名, Mode:=OpenMode.Random, RecordLength:=Len(CuttingData.部材レコード))
        CuttingData.部材レコード件数 = CShort(LOF(ファイルハンドル) \ Len(CuttingData.部材レコード))       'ﾚｺｰﾄﾞ件数を取得し

        For ファイルの順に読む_ループ = 1 To CuttingData.部材レコード件数
            FileGet(ファイルハンドル, CuttingData.部材レコード, ファイルの順に読む_ループ)     'FILEを読み込みその結果を部材レコードに格納
            CuttingData.部材文字テーブル(ファイルの順に読む_ループ) = CuttingData.部材レコード        'ファイルの順に部材文字テーブルに格納
            Dim B_生 As String = Trim(CuttingData.部材文字テーブル(ファイルの順に読む_ループ).部材名)
            Select Case B_生        'これが部材名なら
                Case "Non99"        '“なんでもない”ならNullにする
                    CuttingData.部材文字テーブル(ファイルの順に読む_ループ).部材名 = ""
            End Select
        Next
        FileClose(ファイルハンドル)
        ReDim Preserve CuttingData.部材文字テーブル(CuttingData.部材レコード件数)  '件数にすり合わせ
        Dim 表示文字列 As String = ""
        Dim 桁数_文字数 As Short
        Dim 整数値 As Single
        MaterialListBox.Items.Clear()       'ListBox2を更新
        For 表示ポインタ = 1 To CuttingData.部材レコード件数                        'このテーブルの全件について
            Dim Temp部材文字列 As String = Trim(CuttingData.部材文字テーブル(表示ポインタ).型060) & " "
            Dim ListBox2外部材 As String = CuttingData.部材文字テーブル(表示ポインタ).型061
            Dim ListBox2デフォルト As String = Trim(Temp部材文字列 & ListBox2外部材)
            If Trim(CuttingData.部材文字テーブル(表示ポインタ).部材名) = "" Then
            Else
                ListBox2デフォルト &= "(" & Trim(CuttingData.部材文字テーブル(表示ポインタ).部材名) & ")"
            End If
            桁数_文字数 = CShort(Len(ListBox2デフォルト))
            整数値 = CuttingData.部材文字テーブル(表示ポインタ).型062
            ' The same 25-character padding as LoadGroupMaterials keeps the value column aligned.
            If 桁数_文字数 <= 25 Then
                表示文字列 = ListBox2デフォルト & New String(" "c, 25 - 桁数_文字数)
            Else
                表示文字列 = ListBox2デフォルト & New String(" "c, 1)
            End If
            表示文字列 &= Trim(Str(整数値))
            MaterialListBox.Items.Add(表示文字列)           'ListBox2 を更新
        Next
        ' Position 1 is chosen because the moved part is now first. Setting SelectedIndex
        ' re-raises the selection handler, which stores "1" as the group's remembered row.
        CuttingData.部材_初期位置 = 1
        MaterialListBox.SelectedIndex = CuttingData.部材_初期位置 - 1        'ListBox2を所定の初期位置に表示させる
        CountLabel.Text = "(" & Trim(Str(CuttingData.部材_初期位置)) & "/" & Trim(Str(CuttingData.部材レコード件数)) & ")"
    End Sub

    ''' <summary>
    ''' Sets up MainForm's mark box according to NoteText06. "Keep all" puts the caret at the end
    ''' and "clear" empties the box. "Keep head" empties it and, when LabelText01 is "行う", copies
    ''' TextBox1's text in. DetailText02 becomes "戻り指示" in every case.
    ''' </summary>
    Private Sub マーク画面状態表示()
        Select Case AppState.NoteText06
            Case "全ﾏｰｸを保持"
                My.Forms.MainForm.TextBox3.Focus() 'TextBox3にfocusを寄せる
                My.Forms.MainForm.TextBox3.SelectionStart = My.Forms.MainForm.TextBox3.Text.Length         'カーソルを最後尾に移動
            Case "ﾏｰｸを消去"
                My.Forms.MainForm.TextBox3.Text = ""           'ﾏｰｸ文字ボックス上の文字を消去し、
                My.Forms.MainForm.TextBox3.Focus()             ' Focusを設定。
            Case "頭ﾏｰｸを保持"
                My.Forms.MainForm.TextBox3.Text = ""
                Select Case AppState.LabelText01
                    Case "行う"
                        My.Forms.MainForm.TextBox3.Text = My.Forms.MainForm.TextBox1.Text            '部材_名種類を
                        My.Forms.MainForm.TextBox3.Focus()                     'ﾏｰｸに移し
                        My.Forms.MainForm.TextBox3.SelectionStart = My.Forms.MainForm.TextBox3.Text.Length       'Caretを右端に寄せ
                    Case "行わない"

                End Select
        End Select
        AppState.DetailText02 = "戻り指示"
    End Sub
    Private Sub SelectTimer_Tick(sender As Object, e As EventArgs) Handles SelectTimer.Tick     'フォームが表示されるに際してのGroup区分に合わせてListBox1のSelectedIndexを合わせる
        Dim GROUPING_KEY As String
        Dim 選択位置 As Integer = 1
        ' Every group is checked and the last one whose unit equals PathPart03 wins; with no
        ' match, the first group is used.
        For グループループ As Integer = 1 To CuttingData.グループ件数
            GROUPING_KEY = Trim(CuttingData.グループテーブル(グループループ).グループ単位)
            If AppState.PathPart03 = GROUPING_KEY Then
                選択位置 = グループループ
            End If
        Next
        ' Setting the index loads that group through GroupListBox_SelectedIndexChanged.
        GroupListBox.SelectedIndex = 選択位置 - 1    'ListBox1のSelectedIndexを合わせる
        SelectTimer.Enabled = False
    End Sub
    Private Sub MaterialMasterForm_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        '
        If AppState.StartupStatus = "起動完了" Then
            LayoutControls()
            AppState.ShortSetting10 = CShort(Me.Top)
            AppState.ShortSetting11 = CShort(Me.Left)
            AppState.ShortSetting12 = CShort(Me.Height)
        End If
    End Sub


    Private Sub AddSpecialGroupMenuItem_Click(sender As Object, e As EventArgs) Handles AddSpecialGroupMenuItem.Click
        ' Only groups using the per-metre weight method can be added. Any other method beeps,
        ' shows the message and returns without touching the file.
        Select Case CuttingData.部材計算方法
            Case "単位重量(Kg/m)に、長さを掛ける"      '
                '
            Case Else       '4つの計算方法のうち、『単位長さ当り重量を求める方法』以外のグループを選択してしまっていた時
                Beep()
                Dim msg As String = ""
                msg &= "　　　　今の部材をﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに追加出来るのは" & vbCrLf & vbCrLf
                msg &= "　　　　　計算方法が、以下の方法の時だけです。" & vbCrLf & vbCrLf
                msg &= "指定の計算方法　→　『　単位重量(Kg/m)に、長さを掛ける　』" & vbCrLf & vbCrLf
                msg &= "　　　従って今のｸﾞﾙｰﾌﾟは、追加の対象とはなり得ません。" & vbCrLf & vbCrLf
                MsgBox(msg, MsgBoxStyle.OkOnly, "指定外の計算方法です。")
                Exit Sub
        End Select
        'MySpGrファイルの1行目に今の部材を置き、以前の内容をその後ろに書き直す
        Dim 選択片グループKey, 型060Temp, 型061Temp, 部材名Temp As String
        Dim 単位長さ当り重量Temp As Single
        Dim 低MySpGr As Short
        低MySpGr = 0 : 型060Temp = "" : 型061Temp = "" : 部材名Temp = "" : 単位長さ当り重量Temp = 0        '一旦初期値を与え、カラの様態に復す
        型060Temp = Trim(CuttingData.部材文字テーブル(テンポラリーインデックス).型060)
        型061Temp = Trim(CuttingData.部材文字テーブル(テンポラリーインデックス).型061)
        部材名Temp = Trim(CuttingData.部材文字テーブル(テンポラリーインデックス).部材名)
        単位長さ当り重量Temp = CuttingData.部材文字テーブル(テンポラリーインデックス).型062
        Dim ファイル名部分 As String = ""
        ' The first group whose key is "MySpGr" supplies both the file name and the table row that
        ' is updated afterwards.
        For ループ_1 = 1 To CuttingData.グループ件数                        'このテーブルの全件について
            選択片グループKey = Trim(CuttingData.グループテーブル(ループ_1).グループKey)
            Select Case 選択片グループKey
                Case "MySpGr"       '2019.4
                    ファイル名部分 = "\" & Trim(CuttingData.グループテーブル(ループ_1).グループファイル名) & ".DAT"
                    低MySpGr = CShort(ループ_1)
                    Exit For
            End Select
        Next

        'ファイル開く
        Dim fpn As String = AppState.TemplateFolder & ファイル名部分             'フルパスﾌｧｲﾙ名
        Dim dtn As String                                       '対象値
        Dim Nnn As Short                                        'ﾚｺｰﾄﾞ番号
        Dim 総レコード数 As Short                               'File全体の総合レコード数を取得
        Dim ワーク部材_dbf As Short = CShort(FreeFile())
        ワーク部材_dbf = CShort(FreeFile())
        FileOpen(FileNumber:=ワーク部材_dbf, FileName:=fpn, Mode:=OpenMode.Random, RecordLength:=Len(CuttingData.部材レコード))
        総レコード数 = CShort(LOF(ワーク部材_dbf) \ Len(CuttingData.部材レコード))       'ﾚｺｰﾄﾞ件数を取得し
        ' TempTable is one row larger and is filled from row 2, leaving row 1 for the part being
        ' added.
        ReDim CuttingData.TempTable部材文字テーブル(総レコード数 + 1)
        dtn = ""
        For ファイルの順に読む_ループ = 1 To 総レコード数                         '1行目は空けておく
            FileGet(ワーク部材_dbf, CuttingData.部材レコード, ファイルの順に読む_ループ)     'FILEを読み込みその結果を部材レコードに格納
            CuttingData.TempTable部材文字テーブル(ファイルの順に読む_ループ + 1) = CuttingData.部材レコード        'ファイルの順にTempTable部材文字テーブルに格納
            dtn = Trim(CuttingData.TempTable部材文字テーブル(ファイルの順に読む_ループ + 1).部材名)
            Select Case dtn        'これが部材名なら
                Case "Non99"        '“なんでもない”ならNullにする
                    CuttingData.TempTable部材文字テーブル(ファイルの順に読む_ループ + 1).部材名 = ""
            End Select
        Next
        FileClose(ワーク部材_dbf)
        ' The file is deleted once it has been read, so the loop below writes it from empty.
        My.Computer.FileSystem.DeleteFile(fpn)
        '
        'ファイルに書き込み
        '
        Nnn = 0                         'この変数が書き込む部材件数となる
        ' At most 20 records are written; candidates beyond that are dropped.
        Dim Forループ_1Max As Short = 20
        Dim 一致不一致 As String = ""
        ワーク部材_dbf = CShort(FreeFile())
        FileOpen(FileNumber:=ワーク部材_dbf, FileName:=fpn, Mode:=OpenMode.Random, RecordLength:=Len(CuttingData.部材レコード))
        '----
        CuttingData.TempTable部材文字テーブル(1).型060 = 型060Temp
        CuttingData.TempTable部材文字テーブル(1).型061 = 型061Temp
        CuttingData.TempTable部材文字テーブル(1).部材名 = 部材名Temp
        CuttingData.TempTable部材文字テーブル(1).型062 = 単位長さ当り重量Temp
        '----
        総レコード数 += 1S
        ' Row 1 is always written. Later rows are written only if they differ from row 1 in 型060,
        ' 型061, 部材名 or 型062, so an older copy of the same part is removed. Blank names become
        ' "Non99" before the comparison, so a blank matches a blank. For example, a 20-record file
        ' already holding the part at row 5 becomes the new part plus 19 others.
        For 書込ループ = 1 To 総レコード数
            If CuttingData.TempTable部材文字テーブル(書込ループ).部材名 = "" Then
                CuttingData.TempTable部材文字テーブル(書込ループ).部材名 = "Non99"
            End If
            '排除検査
            Select Case 書込ループ
                Case 1  '　第1件はデフォルトで書き込む
                    一致不一致 = "不一致"
                Case Else   '　以下の件数では第1件と同じかどうか
                    一致不一致 = "一致"
                    If Trim(CuttingData.TempTable部材文字テーブル(書込ループ).型060) <>
                       Trim(CuttingData.TempTable部材文字テーブル(1).型060) Then
                        一致不一致 = "不一致"
                    End If
                    If Trim(CuttingData.TempTable部材文字テーブル(書込ループ).型061) <>
                       Trim(CuttingData.TempTable部材文字テーブル(1).型061) Then
                        一致不一致 = "不一致"
                    End If
                    If Trim(CuttingData.TempTable部材文字テーブル(書込ループ).部材名) <>
                       Trim(CuttingData.TempTable部材文字テーブル(1).部材名) Then
                        一致不一致 = "不一致"
                    End If
                    If CuttingData.TempTable部材文字テーブル(書込ループ).型062 <>
                       CuttingData.TempTable部材文字テーブル(1).型062 Then
                        一致不一致 = "不一致"
                    End If
            End Select
            If 一致不一致 = "不一致" Then
                CuttingData.部材レコード = CuttingData.TempTable部材文字テーブル(書込ループ)
                Nnn = Nnn + 1S
                ' Nnn is the next record number in the new file; it still counts past 20, but
                ' nothing more is written once it does.
                If Nnn <= Forループ_1Max Then
                    FilePut(ワーク部材_dbf, CuttingData.部材レコード, Nnn)     'MySpGrのファイルの次の件数を１レコードアップデート
                End If
            End If
        Next
        FileClose(ワーク部材_dbf)
        ' Row 1, the part just added, is saved as the remembered selection. The list reloads
        ' through SelectedIndexChanged, which fires only when the group index actually changes,
        ' so it is reloaded directly when the special group is already selected.
        CuttingData.グループテーブル(低MySpGr).グループ_SelectedIndex = CStr(1)
        If GroupListBox.SelectedIndex = 低MySpGr - 1 Then
            LoadGroupMaterials()
        Else
            GroupListBox.SelectedIndex = 低MySpGr - 1
        End If
    End Sub


End Class
