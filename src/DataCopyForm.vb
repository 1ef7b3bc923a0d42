''' <summary>
''' Imports settings from a data folder the user picks into the application's own folders, with one
''' button for each group of files. Each copy button first checks AppState.TitleText. It then trims
''' the text box path into hwiWS23 and runs hwiSB06_確認 or hwiSB07_確認, which confirm that the
''' expected source items exist and report back through hwiCD26. Only after that check passes does a
''' button delete the current copies and copy the source files in their place. Closing the form, by
''' button or by the window, disposes it and shows three other forms.
''' </summary>
Public Class DataCopyForm

    ''' <summary>
    ''' Trimmed source folder path; hwiSB06_確認 and hwiSB07_確認 read it, so each handler sets it from
    ''' the text box before calling them.
    ''' </summary>
    Dim hwiWS23 As String
    Dim hggWS23 As String
    Dim hwiWS21 As String
    Dim hwiWS24 As String
    ''' <summary>
    ''' Result flag written by the check routines: "確認OK" when every expected item exists, "確認NG" at
    ''' the first one missing.
    ''' </summary>
    Dim hwiCD26 As String
    ''' <summary>
    ''' Set to "終了No" at load; FormClosing runs the close routine only while it holds that value.
    ''' </summary>
    Dim hwiWS25 As String

    ''' <summary>
    ''' Routes closing by the window frame through the same dispose-and-show path as the Close
    ''' button, so the other forms reappear either way.
    ''' </summary>
    Private Sub Form30_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If hwiWS25 = "終了No" Then
            Call hwiSB05_閉じる()
        End If

    End Sub

    ''' <summary>
    ''' The path box starts at AppState.ProjectFolder, and that text becomes the folder browser's
    ''' initial selection.
    ''' </summary>
    Private Sub Form30_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call CenterToScreen() 'フォームをセンタリング

        hwiWS25 = "終了No"
        hwiWS21 = "未完了"
        hwiWS24 = "未完了"
        PathTextBox.Text = AppState.ProjectFolder
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        '閉じる
        Call hwiSB05_閉じる()

    End Sub

    ''' <summary>
    ''' Disposes this form first, then shows the default instances of MainForm, MaterialMasterForm
    ''' and MaterialForm.
    ''' </summary>
    Private Sub hwiSB05_閉じる()
        'ｳｨﾝﾄﾞｳを閉じる(Me.Close)ではなく隠す（破棄する）
        Me.Dispose()

        '他の画面を表示する
        My.Forms.MainForm.Show()
        My.Forms.MaterialMasterForm.Show()
        My.Forms.MaterialForm.Show()

    End Sub

    ''' <summary>
    ''' Lets the user pick the source folder, starting from whatever path the text box holds.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles SelectFolderButton.Click

        Dim hwiWS01 As String
        Dim hwiWS09 As String
        Dim hwiWS10 As String

        hwiWS09 = hwiWS23

        hwiWS10 = hwiWS23


        '指定された初期選択パス
        FolderBrowser.SelectedPath = PathTextBox.Text


        'ダイアログに表示するメッセージ設定
        hwiWS01 = ("旧『よろずや2019』のﾃﾞｰﾀﾌｫﾙﾀﾞｰを指定した後、『OK』ﾎﾞﾀﾝを押して下さい。" & vbCrLf & vbCrLf)
        FolderBrowser.Description = hwiWS01

        'ダイアログを表示する
        Dim hwiWS11 As DialogResult = FolderBrowser.ShowDialog()
        ' Only OK updates hwiWS23 and the text box; on Cancel both keep their previous values, and
        ' the copy handlers re-read the text box anyway.
        If hwiWS11 = DialogResult.OK Then
            hwiWS23 = FolderBrowser.SelectedPath
            PathTextBox.Text = hwiWS23
        End If
    End Sub

    ''' <summary>
    ''' Replaces the template folder's top-level files with those of the source MSTDR folder,
    ''' replaces the part master and material files in MemoFolder, then reloads the dependent forms.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles CopyPartsButton.Click

        Dim hwiMSG1 As String = ""

        ' Only "未登録ﾕｰｻﾞｰ" is stopped; "登録ﾕｰｻﾞｰ" or any other title text falls through to the copy.
        Select Case AppState.TitleText
            Case "登録ﾕｰｻﾞｰ"

            Case "未登録ﾕｰｻﾞｰ"
                Call Beep()
                Call Beep()
                hwiMSG1 = "未登録ﾕｰｻﾞｰは利用できないﾒﾆｭｰです。" & vbCrLf
                MsgBox(hwiMsg1, vbOKOnly, "4152_未登録ﾕｰｻﾞｰは利用不可能")
                Exit Sub

        End Select


        hwiWS23 = Trim(PathTextBox.Text)
        ' hwiWS21 is set back to "未完了" on every click, so the folder check runs each time
        ' against the path the text box then holds.
        hwiWS21 = "未完了"
        If hwiWS21 = "未完了" Then
            hwiCD26 = "確認OK"
            Call hwiSB06_確認()

            AppState.CurrentProjectName = AppState.CurrentProjectName

            ' On "確認NG" the handler exits before any delete, so a wrong folder leaves every target
            ' file in place.
            Select Case hwiCD26
                Case "確認OK"
                    hwiWS21 = "完了"
                Case "確認NG"

                    Call Beep()
                    Call Beep()
                    hwiMsg1 = "予定のﾌｧｲﾙやﾌｫﾙﾀﾞが存在していません。" & vbCrLf & vbCrLf
                    hwiMsg1 = hwiMsg1 & "ﾌｫﾙﾀﾞの指定場所は正しいですか？。" & vbCrLf
                    MsgBox(hwiMsg1, vbOKOnly, "4199_ﾌｫﾙﾀﾞの指定場所は正しい？。")
                    Exit Sub

            End Select
        End If


        AppState.CurrentProjectName = AppState.CurrentProjectName


        Dim hwiWS0C As String

        Dim hwiWS06 As Integer
        Dim hwiWS07 As String
        Dim hwiWS08 As String
        Dim hwiWS09 As String
        Dim hwiWS10 As String
        Dim hwiCNTR As Integer

        Dim hwiWK01() As String

        Dim Pd1 As Integer

        Dim hwiWS00A As String
        Dim hwiWS00B As String
        Dim hwiWS00C As String
        Dim hwiWS0B As String


        hwiWS23 = Trim(PathTextBox.Text)   'Trimは前後の半角スペースを取り除く関数


        ' Source of the template files: the MSTDR subfolder directly under the chosen path.
        hwiWS08 = hwiWS23 & "\MSTDR"

        hwiWS0C = AppState.TemplateFolder
        ' Deletes every top-level file in AppState.TemplateFolder; subfolders and their contents
        ' stay. Emptying it first means the copy loop below never meets an existing name, which
        ' CopyFile without overwrite would reject.
        For Each hwiWS00A In My.Computer.FileSystem.GetFiles _
            (hwiWS0C, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
            'ファイル削除
            My.Computer.FileSystem.DeleteFile(hwiWS00A)
            hwiCNTR = hwiCNTR + 1
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next

        AppState.CurrentProjectName = AppState.CurrentProjectName


        '最上位階層の直下のフォルダ（ＭＳＴＤＲフォルダ）のファイルを複写
        ReDim hwiWK01(20)
        ' Copies each top-level MSTDR file into the template folder under the same file name.
        For Each hwiWS00A In My.Computer.FileSystem.GetFiles _
            (hwiWS08, FileIO.SearchOption.SearchTopLevelOnly, "*.*")

            ' The file name is the last piece after splitting on "\". Example:
            ' "D:\old\MSTDR\A.DAT" splits into 4 pieces, UBound is 3, and hwiWK01(3) is "A.DAT",
            ' giving TemplateFolder & "\A.DAT". The ReDim above is replaced by this array.
            hwiWK01 = Split(hwiWS00A, "\")

            hwiWS06 = UBound(hwiWK01)

            hwiWS00C = hwiWK01(hwiWS06)
            hwiWS07 = hwiWS0C & "\" & hwiWS00C

            My.Computer.FileSystem.CopyFile _
            (hwiWS00A, hwiWS07)
            Pd1 = Pd1 + 1
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next

        AppState.CurrentProjectName = AppState.CurrentProjectName

        '続いて複写先フォルダにおける、複写元に存在する同じ名前のファイルを削除
        'ファイルの削除ここから

        hwiWS00B = AppState.MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"
        ' Deletes the current MemoFolder copy so the later CopyFile, which does not overwrite, can
        ' write it. DeleteFile throws if the file is absent, and that ends the handler with the
        ' template folder already refreshed.
        My.Computer.FileSystem.DeleteFile _
        (hwiWS00B)

        hwiWS0B = AppState.MemoFolder & "\F03_材質.DAT"
        My.Computer.FileSystem.DeleteFile _
        (hwiWS0B)

        'ファイルのコピー先でのファイル削除ここまで

        '実行作業　部材マスタ関係ファイルのコピー

        hwiWS09 = hwiWS23 & "\" & "諸設定\F02_部材ﾏｽﾀｰNew.DAT"
        ' Sources come from the 諸設定 subfolder, whose files the check routine has just confirmed
        ' exist.
        My.Computer.FileSystem.CopyFile _
        (hwiWS09, hwiWS00B)

        hwiWS10 = hwiWS23 & "\" & "諸設定\F03_材質.DAT"
        My.Computer.FileSystem.CopyFile _
        (hwiWS10, hwiWS0B)

        AppState.CurrentProjectName = AppState.CurrentProjectName


        ' Reloads the forms from the new files in this order: MainForm's master load, then
        ' CuttingData.ceiWS10kaisi set to 1, then group materials, then MainForm's materials.
        My.Forms.MainForm.LoadMaterialMaster()
        CuttingData.ceiWS10kaisi = 1
        My.Forms.MaterialMasterForm.LoadGroupMaterials()
        My.Forms.MainForm.LoadMaterials()


        Call Beep()
        Call Beep()
        hwiMsg1 = "作業完了です。" & vbCrLf
        MsgBox(hwiMsg1, vbOKOnly, "4152_作業完了")

    End Sub
    ''' <summary>
    ''' Replaces the three F19 order-sheet files in MemoFolder with those from the source 諸設定
    ''' folder.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles CopyOrderButton.Click

        Dim hwiMsg1 As String = ""

        Select Case AppState.TitleText
            Case "登録ﾕｰｻﾞｰ"

            Case "未登録ﾕｰｻﾞｰ"
                Call Beep()
                Call Beep()
                hwiMsg1 = "未登録ﾕｰｻﾞｰは利用できないﾒﾆｭｰです。" & vbCrLf
                MsgBox(hwiMsg1, vbOKOnly, "4152_未登録ﾕｰｻﾞｰは利用不可能")
                Exit Sub
            Case Else

        End Select


        hwiWS23 = Trim(PathTextBox.Text)
        ' This shares hwiWS21 and hwiSB06 with CopyPartsButton. The check is repeated on every
        ' click, and this check also demands the MSTDR folder and the two master files.
        hwiWS21 = "未完了"
        If hwiWS21 = "未完了" Then
            hwiCD26 = "確認OK"
            Call hwiSB06_確認()


            Select Case hwiCD26
                Case "確認OK"
                    hwiWS21 = "完了"
                Case "確認NG"
                    Call Beep()
                    Call Beep()
                    hwiMsg1 = "予定のﾌｧｲﾙやﾌｫﾙﾀﾞが存在していません。" & vbCrLf & vbCrLf
                    hwiMsg1 = hwiMsg1 & "ﾌｫﾙﾀﾞの指定場所は正しいですか？。" & vbCrLf
                    MsgBox(hwiMsg1, vbOKOnly, "4199_ﾌｫﾙﾀﾞの指定場所は正しい？。")
                    Exit Sub

                Case Else

            End Select
        End If


        Dim hwiWS07 As String
        Dim hwiWS08 As String
        Dim hwiWS09 As String
        Dim hwiWS11 As String
        Dim hwiWS12 As String
        Dim hwiWS13 As String

        hwiWS23 = Trim(PathTextBox.Text)   'Trimは前後の半角スペースを取り除く関数


        hwiWS08 = hwiWS23 & "\MSTDR"

        hwiWS07 = AppState.TemplateFolder


        ' The three F19 targets are deleted before any copy, so if one delete throws, the later
        ' copies do not run.
        hwiWS11 = AppState.MemoFolder & "\F19_手配書_手配先.DAT"
        My.Computer.FileSystem.DeleteFile _
        (hwiWS11)


        hwiWS12 = AppState.MemoFolder & "\F19_手配書_納入先.DAT"
        My.Computer.FileSystem.DeleteFile _
        (hwiWS12)


        hwiWS13 = AppState.MemoFolder & "\F19_手配書の基本条件.DAT"

        My.Computer.FileSystem.DeleteFile _
        (hwiWS13)


        '実行作業　手配書関係ファイルのコピー

        hwiWS09 = hwiWS23 & "\" & "諸設定\F19_手配書_手配先.DAT"
        ' Each copy pairs a 諸設定 source with the MemoFolder target of the same name deleted above.
        My.Computer.FileSystem.CopyFile _
        (hwiWS09, hwiWS11)

        hwiWS09 = hwiWS23 & "\" & "諸設定\F19_手配書_納入先.DAT"
        My.Computer.FileSystem.CopyFile _
        (hwiWS09, hwiWS12)

        hwiWS09 = hwiWS23 & "\" & "諸設定\F19_手配書の基本条件.DAT"
        My.Computer.FileSystem.CopyFile _
        (hwiWS09, hwiWS13)

        Call Beep()
        Call Beep()
        hwiMsg1 = "作業完了です。" & vbCrLf
        MsgBox(hwiMsg1, vbOKOnly, "7489_作業完了")

    End Sub

    ''' <summary>
    ''' Checks the items in a fixed order: the MSTDR folder, then F02 and F03, then the three F19
    ''' files. The first missing item sets "確認NG" and jumps to sb_Exit, leaving the remaining items
    ''' unchecked.
    ''' </summary>
    Private Sub hwiSB06_確認()

        Dim Kakunin As Boolean

        Dim hwiWS08 As String
        Dim hwiWS09 As String

        hwiCD26 = "確認OK"


        ' Checks the folder with DirectoryExists, so a file named MSTDR does not count.
        hwiWS08 = hwiWS23 & "\MSTDR"
        Kakunin = My.Computer.FileSystem.DirectoryExists _
                            (hwiWS08)
        AppState.CurrentProjectName = AppState.CurrentProjectName

        If Kakunin = False Then
            hwiCD26 = "確認NG"
            AppState.CurrentProjectName = AppState.CurrentProjectName
            GoTo sb_Exit
        End If


        hwiWS09 = hwiWS23 & "\" & "諸設定\F02_部材ﾏｽﾀｰNew.DAT"

        Kakunin = My.Computer.FileSystem.FileExists _
                            (hwiWS09)
        If Kakunin = False Then
            hwiCD26 = "確認NG"
            GoTo sb_Exit
        End If

        hwiWS09 = hwiWS23 & "\" & "諸設定\F03_材質.DAT"

        Kakunin = My.Computer.FileSystem.FileExists _
                            (hwiWS09)
        If Kakunin = False Then
            hwiCD26 = "確認NG"
            GoTo sb_Exit
        End If


        hwiWS09 = hwiWS23 & "\" & "諸設定\F19_手配書_手配先.DAT"
        Kakunin = My.Computer.FileSystem.FileExists _
                            (hwiWS09)
        If Kakunin = False Then
            hwiCD26 = "確認NG"
            GoTo sb_Exit
        End If


        hwiWS09 = hwiWS23 & "\" & "諸設定\F19_手配書_納入先.DAT"
        Kakunin = My.Computer.FileSystem.FileExists _
                            (hwiWS09)
        If Kakunin = False Then
            hwiCD26 = "確認NG"
            GoTo sb_Exit
        End If


        hwiWS09 = hwiWS23 & "\" & "諸設定\F19_手配書の基本条件.DAT"
        Kakunin = My.Computer.FileSystem.FileExists _
                            (hwiWS09)
        If Kakunin = False Then
            hwiCD26 = "確認NG"
            GoTo sb_Exit
        End If


        AppState.CurrentProjectName = AppState.CurrentProjectName

sb_Exit:

    End Sub

    ''' <summary>
    ''' Replaces the four F31 order-sheet files in MemoFolder; it uses hwiWS24 and hwiSB07_確認,
    ''' leaving the parts and order buttons' state alone.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles CopyOrderSheetButton.Click
        Dim hwiMsg1 As String = ""
        Dim hwiWS09 As String
        Dim hwiWS10 As String
        Dim hwiWS11 As String
        Dim hwiWS12 As String
        Dim hwiWS13 As String

        Select Case AppState.TitleText
            Case "登録ﾕｰｻﾞｰ"

            Case "未登録ﾕｰｻﾞｰ"
                Call Beep()
                Call Beep()
                hwiMsg1 = "未登録ﾕｰｻﾞｰは利用できないﾒﾆｭｰです。" & vbCrLf
                MsgBox(hwiMsg1, vbOKOnly, "4152_未登録ﾕｰｻﾞｰは利用不可能")
                Exit Sub
            Case Else

        End Select



        '   実行作業　手配書(2)関係ファイルのコピー

        hwiWS23 = Trim(PathTextBox.Text)
        ' hwiWS24 is reset on every click, so the F31 check runs each time against the current
        ' text box path.
        hwiWS24 = "未完了"
        If hwiWS24 = "未完了" Then
            hwiCD26 = "確認OK"
            Call hwiSB07_確認()


            Select Case hwiCD26
                Case "確認OK"
                    hwiWS24 = "完了"
                Case "確認NG"
                    Call Beep()
                    Call Beep()
                    hwiMsg1 = "予定のﾌｧｲﾙが存在していません。" & vbCrLf & vbCrLf
                    hwiMsg1 = hwiMsg1 & "ﾌｫﾙﾀﾞの指定場所は正しいですか？。" & vbCrLf
                    MsgBox(hwiMsg1, vbOKOnly, "4149_ﾌｫﾙﾀﾞの指定場所は正しい？。")
                    Exit Sub

                Case Else

            End Select
        End If


        hwiWS23 = Trim(PathTextBox.Text)   'Trimは前後の半角スペースを取り除く関数

        ' Deletes all four current F31 files first, because the copies below do not overwrite. A
        ' missing target makes DeleteFile throw and stops the handler at that point.
        hwiWS10 = AppState.MemoFolder & "\F31_手配書_手配先.DAT"
        My.Computer.FileSystem.DeleteFile _
                          (hwiWS10)

        hwiWS11 = AppState.MemoFolder & "\F31_手配書_納入先.DAT"
        My.Computer.FileSystem.DeleteFile _
                          (hwiWS11)

        hwiWS12 = AppState.MemoFolder & "\F31_手配書の基本条件.DAT"
        My.Computer.FileSystem.DeleteFile _
                         (hwiWS12)

        hwiWS13 = AppState.MemoFolder & "\F31_手配書のﾒﾓ.DAT"
        My.Computer.FileSystem.DeleteFile _
                        (hwiWS13)


        '実行作業　手配書関係ファイルのコピー
        hwiWS09 = hwiWS23 & "\" & "諸設定\F31_手配書_手配先.DAT"
        ' Copies all four F31 files back in, each under the same name as its deleted target.
        My.Computer.FileSystem.CopyFile _
        (hwiWS09, hwiWS10)

        hwiWS09 = hwiWS23 & "\" & "諸設定\F31_手配書_納入先.DAT"
        My.Computer.FileSystem.CopyFile _
        (hwiWS09, hwiWS11)

        hwiWS09 = hwiWS23 & "\" & "諸設定\F31_手配書の基本条件.DAT"
        My.Computer.FileSystem.CopyFile _
        (hwiWS09, hwiWS12)

        hwiWS09 = hwiWS23 & "\" & "諸設定\F31_手配書のﾒﾓ.DAT"
        My.Computer.FileSystem.CopyFile _
        (hwiWS09, hwiWS13)

        Call Beep()
        Call Beep()
        hwiMsg1 = "作業完了です。" & vbCrLf  'You completed the work.
        MsgBox(hwiMsg1, vbOKOnly, "7319_作業完了")
    End Sub

    ''' <summary>
    ''' Confirms only the four F31 files under 諸設定; unlike hwiSB06_確認 it checks neither the MSTDR
    ''' folder nor the master files. The first missing file sets "確認NG" and exits.
    ''' </summary>
    Private Sub hwiSB07_確認()

        Dim Kakunin As Boolean

        Dim hwiWS08 As String
        Dim hwiWS09 As String

        hwiCD26 = "確認OK"

        hwiWS08 = hwiWS23 & "\MSTDR"

        ' Relies on hwiWS23 having been trimmed from the text box by the caller just before this
        ' call.
        hwiWS09 = hwiWS23 & "\" & "諸設定\F31_手配書_手配先.DAT"
        Kakunin = My.Computer.FileSystem.FileExists _
                            (hwiWS09)
        If Kakunin = False Then
            hwiCD26 = "確認NG"
            GoTo sb_Exit
        End If


        hwiWS09 = hwiWS23 & "\" & "諸設定\F31_手配書_納入先.DAT"
        Kakunin = My.Computer.FileSystem.FileExists _
                            (hwiWS09)
        If Kakunin = False Then
            hwiCD26 = "確認NG"
            GoTo sb_Exit
        End If


        hwiWS09 = hwiWS23 & "\" & "諸設定\F31_手配書の基本条件.DAT"
        Kakunin = My.Computer.FileSystem.FileExists _
                            (hwiWS09)
        If Kakunin = False Then
            hwiCD26 = "確認NG"
            GoTo sb_Exit
        End If


        hwiWS09 = hwiWS23 & "\" & "諸設定\F31_手配書のﾒﾓ.DAT"
        Kakunin = My.Computer.FileSystem.FileExists _
                            (hwiWS09)
        If Kakunin = False Then
            hwiCD26 = "確認NG"
            GoTo sb_Exit
        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

sb_Exit:

    End Sub
End Class
