''' <summary>
''' バージョン情報: アセンブリのタイトル、バージョン、著作権、説明を表示します。
''' </summary>
Public Class AboutBox1

    ''' <summary>
    ''' Every label is refilled from the assembly information each time the box loads, so changing
    ''' those attributes updates this box with no form edits.
    ''' </summary>
    Private Sub AboutBox1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Me.Text = .Title & " のバージョン情報"
            Lbl_Title.Text = .Title
            Lbl_Version.Text = "バージョン " & .Version.ToString
            Lbl_Copyright.Text = .Copyright
            Lbl_Description.Text = .Description
        End With
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub
End Class
