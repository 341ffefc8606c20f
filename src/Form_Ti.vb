Public Class Form_Ti

    Private Sub Cmd_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Cancel.Click
        Me.Close()
        Form_cloA.TopMost = True
    End Sub

    Private Sub Cmd_Run_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Run.Click
        ' Val reads the leading number, so "1.2.3" gives 1.2 and empty text gives 0. Values over
        ' 10000 (10 s) need confirmation.
        ' The wait is kept as it was when the user answers No.
        If Val(Combo_Ti.Text) > 10000 Then
            If MsgBox("作図待機時間が大きすぎます。本当によろしいですか?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "作図待機時間確認") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Ti = Val(Combo_Ti.Text)
        Me.Close()
        Form_cloA.TopMost = True
    End Sub

    Private Sub Form_Ti_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To Form_Ti_List.Count - 1
            ' Adds back only the missing list entries, so reopening the form never duplicates
            ' items.
            If Me.Combo_Ti.Items.Contains(Form_Ti_List(i)) = False Then
                Me.Combo_Ti.Items.Add(Form_Ti_List(i))
            End If
        Next
        Me.Combo_Ti.Text = Ti.ToString

    End Sub

    Private Sub Combo_Ti_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Combo_Ti.KeyPress
        ' Allows only digits, Backspace and ".".
        If ((e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack And e.KeyChar <> ".") Then
            e.Handled = True
        End If
    End Sub
End Class
