' Keeps CreateOption in step with the two order-file radio buttons; only the registered-user title
' may pick the create choice, and any other title gets a message and is switched back to the
' no-create button.
Partial Public Class OrderSheetForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the registered title may choose to create; for any other title the choice is forced
    ''' back to NoOrderFileRadio.
    ''' </summary>
    Private Sub HandleCreateChecked(sender As Object, e As EventArgs) Handles CreateOrderFileRadio.CheckedChanged
        ' CheckedChanged also fires when the button is cleared, so only the newly checked state is
        ' acted on.
        If CreateOrderFileRadio.Checked = True Then
            If AppState.TitleText = "登録ﾕｰｻﾞｰ" Then
                CreateOption = "作成する"                '2009/05/22
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Else
                Dim msg As String = ""
                msg &= "登録ﾕｰｻﾞｰのみが使用可能です。" & vbCrLf
                MsgBox(msg, , "登録ﾕｰｻﾞｰのみのﾒﾆｭｰ")
                ' Checking NoOrderFileRadio fires HandleNoCreateChecked, which leaves CreateOption
                ' unchanged for a non-registered title.
                NoOrderFileRadio.Checked = True
            End If
        End If
    End Sub
    Private Sub HandleNoCreateChecked(sender As Object, e As EventArgs) Handles NoOrderFileRadio.CheckedChanged
        If NoOrderFileRadio.Checked = True Then
            If AppState.TitleText = "登録ﾕｰｻﾞｰ" Then
                CreateOption = "作成しない"              '2009/05/22
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
        End If
    End Sub
End Class
