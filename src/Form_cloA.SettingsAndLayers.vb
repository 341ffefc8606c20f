' Resets the clothoid-calculation form to its default inputs and handles its layer lists, its menu
' commands and its link to AutoCAD. New_Setting clears both grids and gives each numeric box a
' formatted default, a length limit and IME off. It sets the option buttons, then enables or
' disables the dependent controls to match check boxes it has just unchecked. It also fills the
' wait-time list shared with Form_Ti and sets the global Ti. The layer combos get the same two
' entries in New_Setting and Button8, and Button10 runs Extra_Gaso inside an undo mark after a
' confirmation that layers will be read from AutoCAD.
Partial Class Form_cloA
    Inherits System.Windows.Forms.Form
Public Sub New_Setting()
    '一覧表クリア
    DataGridView1.Rows.Clear()
    ' Clearing the rows and then setting RowCount leaves a fixed set of empty rows: 20 here and 4
    ' in DataGridView2.
    DataGridView1.RowCount = 20
    DataGridView2.Rows.Clear()
    DataGridView2.RowCount = 4

    With Text_cloA
        .Text = Format(100, "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    With Text_cloR1
        .Text = Format(0, "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    With Text_cloR2
        .Text = Format(100, "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    With Text_cloL
        .Text = Format("", "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    ' Text_cloL is disabled so the user cannot type in it. The line after clo_L rewrites whatever
    ' text it holds in 0.000 form, and Val turns text with no leading number into 0.000.
    Text_cloL.Enabled = False
    clo_L()
    Text_cloL.Text = Format(Val(Text_cloL.Text), "0.000")
    Opt_Side.Checked = True     '横断測点
    Lbl_Re.Text = "終点曲線半径 R2："     '終点曲線半径 表示
    With Text_cloRe
        .Text = Format(0, "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    With Text_cloA2
        .Text = Format(100, "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    With Text_cloL2
        .Text = Format("", "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    ' Text_cloL2 follows the same pattern: it is disabled, clo_L2 runs, and its text is rewritten
    ' in 0.000 form.
    Text_cloL2.Enabled = False
    clo_L2()
    Text_cloL2.Text = Format(Val(Text_cloL2.Text), "0.000")
    Opt_cloL.Checked = True     'ｸﾛｿｲﾄﾞ長さ入力
    Opt_pit.Checked = True     '測点間隔
    ' Opt_pit was checked on the previous line, so only the Else branch runs here. Text_dvi and
    ' Label9 are disabled, while Text_pit stays usable.
    If Opt_pit.Checked = False Then
        Text_pit.Enabled = False
        Label10.Enabled = False
    Else
        Text_dvi.Enabled = False
        Label9.Enabled = False
    End If
    With Text_pit
        .Text = Format(2, "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    With Text_dvi
        .Text = Format(50, "0")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    '拡幅計算
    Chk_WL.CheckState = CheckState.Unchecked '左側拡幅
    ' Each check box is set to Unchecked just before it is tested, so these tests take the Else
    ' branch here and leave the related labels disabled. Lbl_WL1, Lbl_WL2, Lbl_WR1 and Lbl_WR2 are
    ' written by several blocks, and the last write wins.
    If Chk_WL.CheckState = CheckState.Checked Then
        Lbl_WL2.Enabled = True
    Else
        Lbl_WL2.Enabled = False
    End If
    Chk_WR.CheckState = CheckState.Unchecked '右側拡幅
    If Chk_WR.CheckState = CheckState.Checked Then
        Lbl_WR1.Enabled = True
    Else
        Lbl_WR1.Enabled = False
    End If
    Chk_dWL.CheckState = CheckState.Unchecked '左側用地
    With Text_dWL1
        If Chk_dWL.CheckState = CheckState.Checked Then
            Text_dWL1.Enabled = True
        Else
            Text_dWL1.Enabled = False
        End If
        Text_dWL1.Text = Format(0, "0.000")
        Text_dWL1.MaxLength = 8
        Text_dWL1.ImeMode = ImeMode.Off
    End With
    With Text_dWL2
        If Chk_dWL.CheckState = CheckState.Checked Then
            Text_dWL2.Enabled = True
        Else
            Text_dWL2.Enabled = False
        End If
        Text_dWL2.Text = Format(0, "0.000")
        Text_dWL2.MaxLength = 8
        Text_dWL2.ImeMode = ImeMode.Off
    End With
    If Chk_dWL.CheckState = CheckState.Checked Then
        Lbl_WL1.Enabled = True
        Lbl_WL2.Enabled = True
        Lbl_WR2.Enabled = True
        Label15.Enabled = True

    Else
        Lbl_WL1.Enabled = False
        Lbl_WL2.Enabled = False
        Lbl_WR2.Enabled = False
        Label15.Enabled = False
    End If
    Chk_dWR.CheckState = CheckState.Unchecked '右側用地
    With Text_dWR1
        If Chk_dWR.CheckState = CheckState.Checked Then
            Text_dWR1.Enabled = True
        Else
            Text_dWR1.Enabled = False
        End If
        Text_dWR1.Text = Format(0, "0.000")
        Text_dWR1.MaxLength = 8
        Text_dWR1.ImeMode = ImeMode.Off
    End With
    With Text_dWR2
        If Chk_dWR.CheckState = CheckState.Checked Then
            Text_dWR2.Enabled = True
        Else
            Text_dWR2.Enabled = False
        End If
        Text_dWR2.Text = Format(0, "0.000")
        Text_dWR2.MaxLength = 8
        Text_dWR2.ImeMode = ImeMode.Off
    End With
    If Chk_dWR.CheckState = CheckState.Checked Then
        Lbl_WR1.Enabled = True
        Lbl_WR2.Enabled = True
        Label16.Enabled = True
        Label17.Enabled = True
    Else
        Lbl_WR1.Enabled = False
        Lbl_WR2.Enabled = False
        Label16.Enabled = False
        Label17.Enabled = False
    End If
    ' The two quantity options are usable only while at least one land-width box is checked. Both
    ' are unchecked here, so the options are disabled, but Opt_Suritu is still selected next so a
    ' default is in place once they are enabled.
    If Chk_dWL.CheckState = CheckState.Checked Or Chk_dWR.CheckState = CheckState.Checked Then
        Opt_Suritu.Enabled = True '摺付数量の有効化
        Opt_Kousuri.Enabled = True
    Else
        Opt_Suritu.Enabled = False
        Opt_Kousuri.Enabled = False
    End If
    Opt_Suritu.Checked = True '摺付数量
    Chk_BL.CheckState = CheckState.Unchecked '左側BL
    Cmb_MaruL.Items.Clear()
    Cmb_MaruNo.Items.Clear()
    ' k runs from 0 to 8, which gives nine entries, "0" through "8", in both combos. Both then
    ' default to "3".
    For k As Integer = 0 To 8
        Cmb_MaruNo.Items.Add(CStr(k))
        Cmb_MaruL.Items.Add(CStr(k))
    Next
    Cmb_MaruNo.Text = "3" '補間測点丸数字
    Cmb_MaruL.Text = "3" '補間測点丸数字
    Chk_WL.CheckState = CheckState.Unchecked '横断左側BL 

    With Text_BL
        If Chk_BL.CheckState = CheckState.Checked Then
            Text_BL.Enabled = True
        Else
            Text_BL.Enabled = False
        End If
        Text_BL.Text = Format(10, "0.000")
        Text_BL.MaxLength = 8
        Text_BL.ImeMode = ImeMode.Off
    End With
    If Chk_BL.CheckState = CheckState.Checked Then
        Lbl_WL1.Enabled = True
        Chk_NO2.Enabled = True
    Else
        Lbl_WL1.Enabled = False
        Chk_NO2.Enabled = False
    End If
    Chk_NO.CheckState = CheckState.Unchecked '検尺管
    With Text_NO
        If Chk_NO.CheckState = CheckState.Checked Then
            Text_NO.Enabled = True
        Else
            Text_NO.Enabled = False
        End If
        ' Text_NO takes at most 4 characters and shows one decimal, for example 1.0.
        Text_NO.Text = Format(1, "0.0")
        Text_NO.MaxLength = 4
        Text_NO.ImeMode = ImeMode.Off
    End With
    If Chk_NO.CheckState = CheckState.Checked Then
        Label18.Enabled = True
    Else
        Label18.Enabled = False
    End If
    Chk_TNo.Checked = False '測点表示なし
    Chk_MainPoint.CheckState = CheckState.Unchecked '主要点
    Chk_No_Pitch.CheckState = CheckState.Unchecked '測点ピッチ
    Chk_IP.CheckState = CheckState.Unchecked '補間測点
    Chk_IPLine.CheckState = CheckState.Unchecked '補間測点ライン
    Chk_IPNo.CheckState = CheckState.Unchecked '補間測点丸数字
    Txt_IPNo.Enabled = False '補間測点丸数字の入力可否
    Chk_IPTxt.CheckState = CheckState.Unchecked '補間測点NO表示
    Txt_IPTxt.Enabled = False '補間測点NO表示
    Grp_StartNo.Enabled = False 'NO0の画面測点NO
    Opt_KA.Checked = True '停車場回転
    Chk_MainPoint.Enabled = True
    Chk_No_Pitch.Enabled = True
    Chk_IP.Enabled = True
    Chk_Yoso.CheckState = CheckState.Unchecked '予想図の書込み

    Txt_StartNo.Text = "0 + 0.000"
    ' Grp_Enabled disables every control in the group except the named check box, so the user can
    ' still tick that box. Grp_IP also keeps Txt_StartIP enabled.
    Grp_Enabled(Grp_MainPoint, "Chk_MainPoint", False)
    Grp_Enabled(Grp_Sokuten, "Chk_No_Pitch", False)
    Grp_Enabled(Grp_IP, "Chk_IP", False, "Txt_StartIP")
    Grp_Kihon.Enabled = False '基本設定選択枠無効
    Grp_Housen.Enabled = False '補線選択枠無効
    Chk_IP.CheckState = CheckState.Unchecked
    With Text_NOtxt
        .Text = Format(2.5, "0.0")
        .MaxLength = 4
        .ImeMode = ImeMode.Off
    End With
    With Txt_IPNo
        .Text = Format(1, "0")
        .MaxLength = 4
        .ImeMode = ImeMode.Off
    End With
    With Txt_IPTxt
        .Text = Format(2.5, "0.0")
        .MaxLength = 4
        .ImeMode = ImeMode.Off
    End With
    '測量計算書の書込み
    With Text_NOtxt_Off
        .Text = Format(20, "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    With Txt_SNoOff
        .Text = Format(50, "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    With Txt_No_Pitch
        .Text = Format(20, "0.000")
        .MaxLength = 8
        .ImeMode = ImeMode.Off
    End With
    With Txt_StartIP
        .Text = Format(1, "0")
        .MaxLength = 4
        .ImeMode = ImeMode.Off
    End With
    Opt_mmdrw.Checked = True

    Opt_poly.Checked = True
    Opt_CLTr.Checked = True 'CLｲﾝﾎﾟｰﾄ B1/3、B1/4 有効。
    Opt_No_L.Checked = True '測点Noは左から（基本設定）

    ' Twelve scale entries are offered, from 1 to 1000, and the text is set to 500 directly rather
    ' than by index.
    With Comb_scl
        .Items.Clear()
        .Items.Add("1")
        .Items.Add("5")
        .Items.Add("10")
        .Items.Add("20")
        .Items.Add("30")
        .Items.Add("50")
        .Items.Add("100")
        .Items.Add("200")
        .Items.Add("250")
        .Items.Add("500")
        .Items.Add("800")
        .Items.Add("1000")
        .Text = "500"
        .ImeMode = ImeMode.Off
    End With
    '各がってんに共通する画層
    Cmb_Lay_NoTxt.Items.Clear()
    Cmb_Lay_BL.Items.Clear()
    Cmb_Lay_IPTxt.Items.Clear()
    Cmb_Lay_IPNo.Items.Clear()
    Cmb_Lay_IPLine.Items.Clear()
    Cmb_Lay_Center.Items.Clear()
    Cmb_Lay_Hukuin.Items.Clear()

    Cmb_Lay_NoTxt.Items.Add("現在画層")
    Cmb_Lay_NoTxt.Items.Add("0")
    Cmb_Lay_BL.Items.Add("現在画層")
    Cmb_Lay_BL.Items.Add("0")
    Cmb_Lay_IPTxt.Items.Add("現在画層")
    Cmb_Lay_IPTxt.Items.Add("0")
    Cmb_Lay_IPNo.Items.Add("現在画層")
    Cmb_Lay_IPNo.Items.Add("0")
    Cmb_Lay_IPLine.Items.Add("現在画層")
    Cmb_Lay_IPLine.Items.Add("0")
    Cmb_Lay_Center.Items.Add("現在画層")
    Cmb_Lay_Center.Items.Add("0")
    Cmb_Lay_Hukuin.Items.Add("現在画層")
    Cmb_Lay_Hukuin.Items.Add("0")

    Cmb_Lay_NoTxt.Text = "現在画層"
    Cmb_Lay_BL.Text = "現在画層"
    Cmb_Lay_IPTxt.Text = "現在画層"
    Cmb_Lay_IPNo.Text = "現在画層"
    Cmb_Lay_IPLine.Text = "現在画層"
    Cmb_Lay_Center.Text = "現在画層"
    Cmb_Lay_Hukuin.Text = "現在画層"

    ' The entries 100, 200, …, 1000 are added to Form_Ti's combo, and the same strings go into
    ' Form_Ti_List. Form_Ti_Load re-adds any list entry its combo lacks, so both must hold the
    ' same values. Ti starts at 200, which Val reads from the text.
    With Form_Ti.Combo_Ti
        .Items.Clear()
        Form_Ti_List.Clear()
        For j As Integer = 1 To 10
            .Items.Add((j * 100).ToString)
            Form_Ti_List.Add((j * 100).ToString)
        Next
        .Text = "200"
        Ti = Val(.Text)
    End With
    ' The tooltip belongs to this form's ToolTip1 but is attached to a control on Form_Ti.
    ToolTip1.SetToolTip(Form_Ti.Combo_Ti, "作図から次の作図に移行する待機時間を設定します。")

End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        ' On Yes, all seven lists are rebuilt and reset to "現在画層". On No, they are left as they
        ' are.
        If MsgBox("現在の画層設定はクリアされます、よろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "設定クリア確認") = MsgBoxResult.Yes Then
            Cmb_Lay_NoTxt.Items.Clear()
            Cmb_Lay_BL.Items.Clear()
            Cmb_Lay_IPTxt.Items.Clear()
            Cmb_Lay_IPNo.Items.Clear()
            Cmb_Lay_IPLine.Items.Clear()
            Cmb_Lay_Center.Items.Clear()
            Cmb_Lay_Hukuin.Items.Clear()

            Cmb_Lay_NoTxt.Items.Add("現在画層")
            Cmb_Lay_NoTxt.Items.Add("0")
            Cmb_Lay_BL.Items.Add("現在画層")
            Cmb_Lay_BL.Items.Add("0")
            Cmb_Lay_IPTxt.Items.Add("現在画層")
            Cmb_Lay_IPTxt.Items.Add("0")
            Cmb_Lay_IPNo.Items.Add("現在画層")
            Cmb_Lay_IPNo.Items.Add("0")
            Cmb_Lay_IPLine.Items.Add("現在画層")
            Cmb_Lay_IPLine.Items.Add("0")
            Cmb_Lay_Center.Items.Add("現在画層")
            Cmb_Lay_Center.Items.Add("0")
            Cmb_Lay_Hukuin.Items.Add("現在画層")
            Cmb_Lay_Hukuin.Items.Add("0")

            Cmb_Lay_NoTxt.Text = "現在画層"
            Cmb_Lay_BL.Text = "現在画層"
            Cmb_Lay_IPTxt.Text = "現在画層"
            Cmb_Lay_IPNo.Text = "現在画層"
            Cmb_Lay_IPLine.Text = "現在画層"
            Cmb_Lay_Center.Text = "現在画層"
            Cmb_Lay_Hukuin.Text = "現在画層"
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Try
            ' The three lookups are checked in order, and the handler returns silently when any of
            ' them gives Nothing, before the confirmation is shown. Because these exits come
            ' before TopMost is cleared, skipping the final TopMost line does no harm, and the
            ' Finally block still runs ACAD_Kaiho(False).
            If GetAcad() Is Nothing Then
                Exit Sub
            End If
            If GetActiveDocument() Is Nothing Then
                Exit Sub
            End If
            If GetDWGName() Is Nothing Then
                Exit Sub
            End If

            If MsgBox("AutoCADより画層を読み込みます、現在の値はクリアされます、よろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "データ読込み確認") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' TopMost is cleared so the AutoCAD window can come in front once ACAD_Activate has
            ' run.
            TopMost = False '最前面表示を解除
            ACAD_Activate()
            ' The undo marks group whatever Extra_Gaso does in the drawing into one undo step, and
            ' the mark is ended even when Extra_Gaso fails.
            Adoc.StartUndoMark()
            Try
                Call Extra_Gaso()
            Finally
                Adoc.EndUndoMark()
            End Try

        Catch ex As Exception
            ' Any exception ends here, including one raised by Extra_Gaso after its undo mark has
            ' been closed. The user then gets a message, and TopMost is restored after the Finally
            ' block.
            Beep()
            MsgBox("予期せぬエラーが発生しました、「CADより取得」を終了します。" & vbCr & "ご迷惑をおかけして申し訳ございません", vbQuestion, "エラーが発生しました")

        Finally
            ' ACAD_Kaiho(False) runs on every path through this handler: after success, after an
            ' error and after an early exit.
            ACAD_Kaiho(False)
        End Try
        TopMost = True
    End Sub

    Private Sub 作図待機時間TToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 作図待機時間TToolStripMenuItem.Click
        ' TopMost is cleared so the form opened next is not hidden behind this one. Show is
        ' modeless, and Form_Ti's buttons set Form_cloA.TopMost back to True when it closes.
        TopMost = False
        Form_Ti.Show()

    End Sub

    Private Sub Form_cloA_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing the form calls ACAD_Kaiho with True, while Button10 uses False.
        ACAD_Kaiho(True)
    End Sub

    Private Sub 選択消去Menu_Click(sender As System.Object, e As System.EventArgs) Handles 選択消去Menu.Click
        SetDele_menu(Nothing)
    End Sub

    Private Sub 全消去Menu_Click(sender As System.Object, e As System.EventArgs) Handles 全消去Menu.Click
        Dele_menu(Nothing)
    End Sub

    Private Sub 行を挿入Menu_Click(sender As System.Object, e As System.EventArgs)
        Gyoin_menu(Nothing)
    End Sub

    Private Sub 行を削除Menu_Click(sender As System.Object, e As System.EventArgs)
        GyoDele_menu(Nothing)
    End Sub
    ''' <summary>
    ''' The parameters are Object and the calls are late-bound. Only the direct children in
    ''' Grp.Controls are visited, and each one is compared by Name as a string. When ObjName2 is
    ''' left out it is "", so a control with an empty Name is skipped as well.
    ''' </summary>
    Public Sub Grp_Enabled(Grp As Object, ObjName As Object, Bool As Object, Optional ObjName2 As Object = "")
        For Each ctlObj In Grp.Controls
            If ctlObj.name <> ObjName And ctlObj.name <> ObjName2 Then
                ctlObj.enabled = Bool
            End If
        Next
    End Sub
End Class
