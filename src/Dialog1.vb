''' <summary>
''' 製品登録: 登録コードをライブラリに渡し、結果を知らせます。
''' </summary>
Public Class Dialog1

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' The code text is passed exactly as typed, with no trimming. The library's True or False
        ' result alone decides whether the dialog closes.
        If CALNELIA.Library.FSAEnv.AppInfo.pass_Touroku(Txt_Code.Text) Then
            MsgBox("製品登録が完了しました。", MsgBoxStyle.Information, "製品登録")
            Me.Close()
        Else
            Beep()
            MsgBox("登録コードが正しくありません。製品登録できませんでした。", MsgBoxStyle.Critical, "製品登録")
            ' On failure the dialog stays open and the focus returns to the code box, so the user
            ' can correct the code and retry.
            Txt_Code.Focus()
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub Dialog1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every close, whether by OK or Cancel, and leaves the main form above other
        ' windows.
        Form_cloA.TopMost = True
    End Sub
End Class
