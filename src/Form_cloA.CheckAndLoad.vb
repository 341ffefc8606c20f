' Checks the clothoid drawing inputs and sets up the form when it loads. Chek_Text runs a fixed
' chain of checks. Each check either reads a shared msg flag set by a helper routine or tests a
' text box directly. At the first failure it beeps, shows a message, often moves focus to the
' field at fault, and sets Chek_1 to 1. The load handler stops a second copy of the process, sizes
' both grids by screen DPI and sets the window title. The other handlers colour the cell being
' edited, reformat numbers when editing ends, draw row numbers, filter keystrokes and send
' context-menu commands to the FormSet routines.
Option Strict Off
Option Explicit On

Imports CALNELIA.Library.FSAEnv.AppInfo

Partial Friend Class Form_cloA
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Callers read Chek_1 afterwards: 0 means every check passed and 1 means a check failed or an
    ''' error occurred. The checks run in a fixed order, and each failure jumps to 終了, so the user
    ''' sees only the first problem found.
    ''' </summary>
    Private Sub Chek_Text()
        Dim j As Integer
        ' Any runtime error in the checks jumps to L1, which reports the error and sets Chek_1 to
        ' 1, so the caller treats an unexpected error as a failed check.
        On Error GoTo L1
1:
        ' The helpers report only through these shared flags, so the flags are cleared first. A
        ' value left over from an earlier run would otherwise stop this run at once.
        Chek_1 = 0
        msg1 = 0
        msg2 = 0
        msg2_1 = 0
        msg3 = 0
        msg4 = 0
        msg5 = 0
        msg6 = 0
        ' msg1 is read after chk_R1 and is read again after chk_R2 in both-sides mode, so the two
        ' checks share one flag.
        chk_R1()
        If msg1 Then
            Chek_1 = 1
            GoTo 終了
        End If

        If Opt_BothSide.Checked = True Then
            chk_R2()
            If msg1 Then
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        chk_A()
        If msg2 Then
            Chek_1 = 1
            GoTo 終了
        End If

        If Opt_BothSide.Checked = True Then
            chk_A2()
            If msg2_1 Then
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        Dim itemp As Single
        Dim itemp1 As Integer
        Dim itemp2 As Single
        ' Val reads only the leading number in the text, and empty text gives 0. Storing the
        ' result in the Integer itemp1 rounds it, so "3.6" becomes 4.
        itemp = Val(Text_pit.Text)
        itemp1 = Val(Text_dvi.Text)

        ' A pitch of zero or an empty pitch is rejected here, before the pitch is used as a
        ' divisor in the step count below.
        If Opt_pit.Checked = True And itemp <= 0 Then
2:
            Beep()
            MsgBox("作図ピッチ長が入力されていません", MsgBoxStyle.Critical, "作図ピッチ長確認")
            Text_pit.Focus()
            Chek_1 = 1
            GoTo 終了

        End If

        ' A count below 2 is rejected here, so a value of 1 or an empty box stops the check.
        If Opt_dvi.Checked = True And itemp1 < 2 Then
3:
            Beep()
            MsgBox("分割数が少なく分割できません", MsgBoxStyle.Critical, "作図分割数確認")
            Text_dvi.Focus()
            Chek_1 = 1
            GoTo 終了

        End If

        ' In pitch mode itemp becomes the number of whole pitch steps along the longer clothoid
        ' length. Example: lengths 105 and 60 with pitch 10 give Int(10.5) = 10 and Int(6) = 6, so
        ' itemp = 10. The unused division count is set to 0.
        If Opt_pit.Checked = True And itemp > 0 Then
            itemp2 = Val(Text_cloL2.Text) / Val(Text_pit.Text)
            itemp = Val(Text_cloL.Text) / Val(Text_pit.Text)
            itemp = Int(itemp)
            itemp2 = Int(itemp2)
            If itemp2 > itemp Then itemp = itemp2
            itemp1 = 0
        End If

        ' In division mode itemp becomes the division count, so the unused pitch value is not
        ' counted.
        If Opt_dvi.Checked = True And itemp1 >= 2 Then
            ' This reloads the same count that was already checked against 2 above, so itemp and
            ' itemp1 are equal in division mode.
            itemp1 = Val(Text_dvi.Text)
            itemp = itemp1
        End If

        '入力個数のチェック
        Dim icnt As Double
        ' No_List_Cnt counts the filled rows in column 0 of DataGridView1, and the limits below
        ' add this count to the step count.
        Dim No_List_Cnt As Double
        With DataGridView1
            No_List_Cnt = 0
            For j = 0 To .RowCount - 1
                ' With Option Strict Off, a cell that was never set compares equal to "", so it is
                ' not counted either.
                If .Item(0, j).Value <> "" Then
                    No_List_Cnt += 1
                End If
            Next j
            ' icnt is built from itemp, the pitch step count or the division count. The 200 limits
            ' further down use this total.
            icnt = itemp + No_List_Cnt
        End With

        ' The cap is checked on both counts. In division mode, 9995 divisions plus 5 filled rows
        ' gives 10000, which is rejected.
        If itemp + No_List_Cnt >= 10000 Or itemp1 + No_List_Cnt >= 10000 Then
            Beep()
            MsgBox("分割数が制限値を超えています。終了します。")
            If Opt_pit.Checked = True Then
                Text_pit.Focus()
            Else
                If Opt_dvi.Checked = True Then
                    Text_dvi.Focus()
                End If
            End If
            Chek_1 = 1
            GoTo 終了

        End If

        ' Counts from 1001 to 10000 minus the row count need a Yes from the user. For example,
        ' 1200 divisions ask for one confirmation.
        If itemp > 1000 Or itemp1 > 1000 Then
            Beep()
            ' Any answer other than Yes cancels.
            If MsgBox("分割数が多くなります、作図してもよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "作図分割数確認") _
                                          <> MsgBoxResult.Yes Then
                If Opt_pit.Checked = True Then
                    Text_pit.Focus()
                Else
                    If Opt_dvi.Checked = True Then
                        Text_dvi.Focus()
                    End If
                End If
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        ' A count above 5000 also passed the 1000 check, so the user confirms twice.
        If itemp > 5000 Or itemp1 > 5000 Then
            Beep()
            If MsgBox("分割数が非常に多く5000個を超えます、本当に作図してもよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "作図分割数確認") _
                                          <> MsgBoxResult.Yes Then

                If Opt_pit.Checked = True Then
                    Text_pit.Focus()
                Else
                    If Opt_dvi.Checked = True Then
                        Text_dvi.Focus()
                    End If
                End If
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        ' This cap applies only when one of these options is checked, and it uses the combined
        ' icnt. In pitch mode, 150 steps plus 60 filled rows gives 210, which is rejected even
        ' though it is under the 1000 prompt.
        If Chk_BL.CheckState = CheckState.Checked Or Chk_NO.CheckState = CheckState.Checked Then
            If icnt > 200 Then
                Beep()
                MsgBox("追加距離が制限値(" & 200 & "個)を超えています。終了します。")
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        If Chk_TNo.CheckState = CheckState.Checked Then
            If icnt > 200 Then
                Beep()
                MsgBox("追加距離が制限値(" & 200 & "個)を超えています。終了します。")
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        ' chk_plsL runs only when additional stations are selected, and it runs before the width
        ' lists are checked. Its result comes back through msg3.
        If Chk_TNo.CheckState = CheckState.Checked Then
            Call chk_plsL()
            If msg3 = True Then
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        ' The left width list is checked whether or not the left shoulder option is set. The
        ' result comes back through msg5.
        chk_WL_List()
        If msg5 = True Then
            Chek_1 = 1
            GoTo 終了
        End If

        If Chk_dWL.CheckState = CheckState.Checked Then
            ' The check fails only when both left widening values are zero or empty. One positive
            ' value is enough to pass.
            If Val(Text_dWL1.Text) <= 0 And Val(Text_dWL2.Text) <= 0 Then

                Beep()
                MsgBox("左路肩作図を選択しましたが左拡幅量が入力されていません", MsgBoxStyle.Question, "左路肩幅員の確認")
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        ' The right side follows the same steps as the left: the list check reports through msg6,
        ' then the shoulder widening values are tested.
        chk_WR_List()
        If msg6 = True Then
            Chek_1 = 1
            GoTo 終了
        End If

        '右側路肩入力チェック
        If Chk_dWR.CheckState = CheckState.Checked Then
            If Val(Text_dWR1.Text) <= 0 And Val(Text_dWR2.Text) <= 0 Then
                Beep()
                MsgBox("右路肩作図を選択しましたが右拡幅量が入力されていません", MsgBoxStyle.Question, "右路肩幅員の確認")
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        ' The normal length is required only when Chk_BL is checked. A zero or empty entry fails.
        If Chk_BL.CheckState = CheckState.Checked And Val(Text_BL.Text) <= 0 Then
            Beep()
            MsgBox("横断法線長が入力されていません", MsgBoxStyle.Critical, "横断法線の確認")
            Chek_1 = 1
            GoTo 終了
        End If


        '追加測点チェック
        If Chk_TNo.CheckState = CheckState.Checked Then
            ' chkNO_list reports through msg4. Command24_Click calls the same routine without the
            ' surrounding checks.
            Call chkNO_list()
            If msg4 = True Then
                Chek_1 = 1
                GoTo 終了
            End If
        End If

        ' Any station interval below 1 fails, including an empty box, which Val reads as 0.
        If Chk_No_Pitch.CheckState = CheckState.Checked And Val(Txt_No_Pitch.Text) < 1 Then
            Beep()
            MsgBox("測点間隔が小さすぎます。(1m以上)", MsgBoxStyle.Critical, "測点間隔の確認")
            Chek_1 = 1
            GoTo 終了
        End If

        ' Reaching this line means every check passed, so Chek_1 keeps the 0 it was given at the
        ' start.
        Exit Sub

' This is the target of On Error GoTo for any runtime error raised in the checks above.
L1:
        Beep()
        MsgBox("予期せぬエラーが発生しました、「クロソイド作図」を終了します。" & vbCr & "ご迷惑をおかけして申し訳ございません", vbQuestion, "エラーが発生しました")
        Chek_1 = 1
        GoTo 終了

終了:
        Exit Sub

    End Sub


    Private Sub cmd_calc1_Click(eventSender As System.Object, eventArgs As System.EventArgs)
        Call clo_cl()
    End Sub

    Private Sub Command24_Click(eventSender As System.Object, eventArgs As System.EventArgs)
        Call chkNO_list()
    End Sub

    ''' <summary>
    ''' Steps run in this order: pass_Siyo, the duplicate-process check, the DPI scale, the grid
    ''' layout, New_Setting, the link label styling, the border settings and the title.
    ''' </summary>
    Private Sub Form_cloA_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load

        ' pass_Siyo runs before the duplicate-process check, so it also runs in a second copy that
        ' is about to end.
        Call pass_Siyo()

        Dim Dpi_Scale As Single

        Dim i As Integer
        ' GetProcessesByName returns every process with this executable's name, including this
        ' one. An upper bound above 0 means another copy is running, and End stops this copy at
        ' once.
        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess().ProcessName)) > 0 Then
            MsgBox("すでに起動しています")
            End
        End If

        Using G As Graphics = Panel2.CreateGraphics()
            ' The scale is measured against 120 DPI. At 96 DPI the scale is 0.8, so the 100-pixel
            ' first column becomes 80 pixels. At 144 DPI the scale is 1.2, and the same column
            ' becomes 120 pixels.
            Dpi_Scale = G.DpiX / 120
        End Using

        DataGridView1.ContextMenuStrip = ContextMenuStrip2
        DataGridView2.ContextMenuStrip = ContextMenuStrip3

        With DataGridView1
            .AllowUserToResizeRows = False          'セル行の高さ変更不可
            .Columns(0).Resizable = DataGridViewTriState.False '1列目のリサイズ不可
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing '行ヘッダーのサイズ変更不可
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing '列ヘッダーの高さ変更不可

            .RowHeadersWidth = 30 * Dpi_Scale
            .Columns(0).Width = 100 * Dpi_Scale
            .Columns(1).Width = 130 * Dpi_Scale
            ' RowTemplate affects only rows created later, so the row that already exists is sized
            ' directly, and the RowCount rows are added from the template afterwards.
            .Rows(0).Height = 25 * Dpi_Scale
            .RowTemplate.Height() = 25 * Dpi_Scale
            .RowCount = 20

            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

            For i = 0 To 1
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(i).DefaultCellStyle.WrapMode = DataGridViewTriState.False
            Next
        End With

        With DataGridView2
            .AllowUserToResizeRows = False          'セル行の高さ変更不可
            .Columns(0).Resizable = DataGridViewTriState.False '1列目のリサイズ不可
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing '行ヘッダーのサイズ変更不可
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing '列ヘッダーの高さ変更不可
            .RowHeadersWidth = 30 * Dpi_Scale
            .Columns(0).Width = 30 * Dpi_Scale
            .Columns(1).Width = 90 * Dpi_Scale
            .Columns(2).Width = 30 * Dpi_Scale
            .Columns(3).Width = 90 * Dpi_Scale

            .Rows(0).Height = 25 * Dpi_Scale
            .RowTemplate.Height() = 25 * Dpi_Scale
            .RowCount = 5

            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(1).DefaultCellStyle.WrapMode = DataGridViewTriState.False

            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(3).DefaultCellStyle.WrapMode = DataGridViewTriState.False
            ' DataGridView2 keeps exactly the five rows created above, because the user cannot add
            ' a new row.
            .AllowUserToAddRows = False

        End With

        ' The version comes from the file version of the running executable and is shown in the
        ' title bar at the end of the load.
        Dim fvi = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)

        Call New_Setting()
        With Lbl_URLtxt
            '自動サイズ
            .AutoSize = True
            '文字の色
            .ForeColor = Color.Blue
            'マウスポインタの設定
            .Cursor = Cursors.Hand

            ToolTip1.SetToolTip(Lbl_URLtxt, "http://www.maker.example")
        End With

        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' This reverses the value set in the designer instead of setting a fixed value.
        Me.MaximizeBox = Not Me.MaximizeBox

        Me.Text = My.Application.Info.Title & " Ver" & fvi.FileVersion
    End Sub

    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting

        ' Only the row header cells of data rows are drawn here: column index -1 with a row index
        ' of 0 or more. Column headers and the top-left cell keep the default drawing.
        If 0 <= e.RowIndex And e.ColumnIndex < 0 Then

            'ヘッダ部の塗りつぶし  
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描く範囲を決定する
            'e.AdvancedBorderStyleやe.CellStyle.Paddingは  
            '無視しています  
            Dim indexRect As Rectangle = e.CellBounds
            ' The number is drawn 2 pixels inside the cell edge on every side so that it does not
            ' touch the border.
            indexRect.Inflate(-2, -2)

            '行番号を描画する 
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Setting Handled stops the grid from drawing over the number with its default header
            ' drawing.
            e.Handled = True

        End If
    End Sub

    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit

        ' The cell is found through CurrentCellAddress rather than the event arguments, so the
        ' highlighted cell is the current cell.
        Dim i As Integer = DataGridView1.CurrentCellAddress.X    '列のインデックス
        Dim j As Integer = DataGridView1.CurrentCellAddress.Y   '行のインデックス
        DataGridView1.Item(i, j).Style.BackColor = Color.Aquamarine
        DataGridView1.Item(i, j).Style.ForeColor = Color.Red

    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        Dim i As Integer = DataGridView1.CurrentCellAddress.X    '列のインデックス
        Dim j As Integer = DataGridView1.CurrentCellAddress.Y   '行のインデックス
        ' Color.Empty removes the cell's own colour, so the cell returns to the colour inherited
        ' from its column or the grid.
        DataGridView1.Item(i, j).Style.BackColor = Color.Empty
        DataGridView1.Item(i, j).Style.ForeColor = Color.Empty
        If i = 0 Then
            If DataGridView1.CurrentCell.Value <> "" Then
                ' Only column 0 is reformatted, to three decimals. "12.5" becomes "12.500", and
                ' text with no leading number becomes "0.000". An empty cell stays empty.
                DataGridView1.CurrentCell.Value = Format(Val(DataGridView1.CurrentCell.Value), "0.000")
            End If
        End If
    End Sub

    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = CType(sender, DataGridView)
            Dim tb As DataGridViewTextBoxEditingControl =
                    CType(e.Control, DataGridViewTextBoxEditingControl)


            ' The grid reuses one editing text box for many cells, so the handler is removed
            ' first. This stops handlers from piling up and drops the filter when another column
            ' is edited.
            RemoveHandler tb.KeyPress, AddressOf dataGridViewTextBox_KeyPress
            '編集のために表示されているコントロールのKeyPressイベントハンドラを削除


            Select Case dgv.CurrentCell.OwningColumn.Name
                Case "Column1"
                    '現在のセルの列が"Column1"の時 
                    'KeyPressイベントハンドラを追加 
                    AddHandler tb.KeyPress, AddressOf dataGridViewTextBox_KeyPress
            End Select
        End If
    End Sub

    Private Sub DataGridView2_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting

        If 0 <= e.RowIndex And e.ColumnIndex < 0 Then

            'ヘッダ部の塗りつぶし  
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描く範囲を決定する
            'e.AdvancedBorderStyleやe.CellStyle.Paddingは  
            '無視しています  
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            '行番号を描画する 
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True

        End If
    End Sub

    Private Sub DataGridView2_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView2.CellBeginEdit

        Dim i As Integer = DataGridView2.CurrentCellAddress.X    '列のインデックス
        Dim j As Integer = DataGridView2.CurrentCellAddress.Y   '行のインデックス
        DataGridView2.Item(i, j).Style.BackColor = Color.Aquamarine
        DataGridView2.Item(i, j).Style.ForeColor = Color.Red
      End Sub

    Private Sub DataGridView2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit

        Dim i As Integer = DataGridView2.CurrentCellAddress.X    '列のインデックス
        Dim j As Integer = DataGridView2.CurrentCellAddress.Y   '行のインデックス
        DataGridView2.Item(i, j).Style.BackColor = Color.Empty
        DataGridView2.Item(i, j).Style.ForeColor = Color.Empty
        '数値に小数点表示
        If i = 1 Or i = 3 Then
            ' Only columns 1 and 3 get the three-decimal format. Columns 0 and 2 keep their text
            ' as typed.
            If DataGridView2.CurrentCell.Value <> "" Then
                DataGridView2.CurrentCell.Value = Format(Val(DataGridView2.CurrentCell.Value), "0.000")
            End If
        End If
    End Sub

    Private Sub DataGridView2_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView2.EditingControlShowing
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = CType(sender, DataGridView)
            Dim tb As DataGridViewTextBoxEditingControl =
                    CType(e.Control, DataGridViewTextBoxEditingControl)

            '編集のために表示されているコントロールのKeyPressイベントハンドラを削除
            RemoveHandler tb.KeyPress, AddressOf dataGridViewTextBox_KeyPress

            ' Only Column4 and Column6 get the keystroke filter. Other columns of this grid accept
            ' any key.
            Select Case dgv.CurrentCell.OwningColumn.Name
                Case "Column4", "Column6"
                    '現在のセルの列が"Column4"か"Column6"の時 
                    'KeyPressイベントハンドラを追加 
                    AddHandler tb.KeyPress, AddressOf dataGridViewTextBox_KeyPress
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Unlike the form's text box filters, this grid filter also accepts a minus sign, so the grid
    ''' cells can take negative values.
    ''' </summary>
    Private Sub dataGridViewTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        '0～9と、バックスペースとピリオドとマイナス以外の時は、イベントをキャンセルする  
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso
            e.KeyChar <> vbBack AndAlso e.KeyChar <> "."c _
        AndAlso e.KeyChar <> "-"c Then
            ' Marking the key as handled drops the character, so it never reaches the cell text.
            e.Handled = True
        End If
    End Sub


    Private Sub コピーStrip_2_Click(sender As Object, e As EventArgs) Handles コピーStrip_2.Click
        ' Each menu item passes Nothing to its FormSet routine. Which grid the routine acts on
        ' depends on which grid has focus when the menu opens.
        Call FormSet.copy_menu(Nothing)
    End Sub

    Private Sub 貼り付けStrip_2_Click(sender As Object, e As EventArgs) Handles 貼り付けStrip_2.Click
        Call FormSet.Paste_menu(Nothing)
    End Sub

    Private Sub 選択消去Strip_2_Click(sender As Object, e As EventArgs) Handles 選択消去Strip_2.Click
        Call FormSet.SetDele_menu(Nothing)
    End Sub

    Private Sub 全消去Strip_2_Click(sender As Object, e As EventArgs) Handles 全消去Strip_2.Click
        Call FormSet.Dele_menu(Nothing)
    End Sub

    Private Sub 行を挿入Strip_2_Click(sender As Object, e As EventArgs) Handles 行を挿入Strip_2.Click
        Call FormSet.Gyoin_menu(Nothing)
    End Sub

    Private Sub 行を削除Strip_2_Click(sender As Object, e As EventArgs) Handles 行を削除Strip_2.Click
        Call FormSet.GyoDele_menu(Nothing)
    End Sub

    Private Sub コピーStrip_3_Click(sender As Object, e As EventArgs) Handles コピーStrip_3.Click
        Call FormSet.copy_menu(Nothing)
    End Sub

    Private Sub 貼り付けStrip_3_Click(sender As Object, e As EventArgs) Handles 貼り付けStrip_3.Click
        Call FormSet.Paste_menu(Nothing)
    End Sub

    Private Sub 選択消去Strip_3_Click(sender As Object, e As EventArgs) Handles 選択消去Strip_3.Click
        Call FormSet.SetDele_menu(Nothing)
    End Sub

    Private Sub 全消去Strip_3_Click(sender As Object, e As EventArgs) Handles 全消去Strip_3.Click
        Call FormSet.Dele_menu(Nothing)
    End Sub

    ''' <summary>
    ''' The right-clicked grid takes the focus, so the FormSet routines act on it.
    ''' </summary>
    Private Sub ContextMenuStrip_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening, ContextMenuStrip3.Opening
        CType(sender, ContextMenuStrip).SourceControl.Focus()
    End Sub

  
    Private Sub Text_cloA_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text_cloA.Enter
        Dim Start As Integer

        With Me.Text_cloA
            ' Searching the text for itself returns 1 when the box has text and 0 when it is
            ' empty. So non-empty text is selected in full from position 0, and an empty box gets
            ' no selection.
            Start = InStr(.Text, .Text)
            If Start > 0 Then
                .SelectionStart = Start - 1
                .SelectionLength = Len(.Text)
            End If

        End With
    End Sub

    Private Sub Text_cloA2_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text_cloA2.Enter
        Dim Start As Integer

        With Me.Text_cloA2
            ' This handler selects all text in the same way as Text_cloA_Enter. The same holds for
            ' the other Enter handlers below.
            Start = InStr(.Text, .Text)
            If Start > 0 Then
                .SelectionStart = Start - 1
                .SelectionLength = Len(.Text)
            End If

        End With
    End Sub

    Private Sub Text_cloR1_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text_cloR1.Enter
        Dim Start As Integer

        With Me.Text_cloR1
            Start = InStr(.Text, .Text)
            If Start > 0 Then
                .SelectionStart = Start - 1
                .SelectionLength = Len(.Text)
            End If

        End With
    End Sub

    Private Sub Text_cloR2_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text_cloR2.Enter
        Dim Start As Integer

        With Me.Text_cloR2
            Start = InStr(.Text, .Text)
            If Start > 0 Then
                .SelectionStart = Start - 1
                .SelectionLength = Len(.Text)
            End If
        End With
    End Sub

    Private Sub Text_cloRe_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text_cloRe.Enter
        Dim Start As Integer

        With Me.Text_cloRe
            Start = InStr(.Text, .Text)
            If Start > 0 Then
                .SelectionStart = Start - 1
                .SelectionLength = Len(.Text)
            End If

        End With
    End Sub

    Private Sub Text_pit_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text_pit.Enter
        Dim Start As Integer

        With Me.Text_pit
            Start = InStr(.Text, .Text)
            If Start > 0 Then
                .SelectionStart = Start - 1
                .SelectionLength = Len(.Text)
            End If
        End With
    End Sub

    Private Sub Text_dvi_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text_dvi.Enter
        Dim Start As Integer

        With Me.Text_dvi
            Start = InStr(.Text, .Text)
            If Start > 0 Then
                .SelectionStart = Start - 1
                .SelectionLength = Len(.Text)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Unlike the grid filter, this filter does not accept a minus sign, so only digits, periods
    ''' and backspace reach the box. Each text box filter below works the same way.
    ''' </summary>
    Private Sub Text_cloA_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_cloA.KeyPress
        '0～9と、バックスペースとピリオド以外の時は、イベントをキャンセルする  
        If (eventArgs.KeyChar < "0"c OrElse "9"c < eventArgs.KeyChar) AndAlso
            eventArgs.KeyChar <> vbBack AndAlso eventArgs.KeyChar <> "."c Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text_cloA2_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_cloA2.KeyPress
        '0～9と、バックスペースとピリオド以外の時は、イベントをキャンセルする  
        If (eventArgs.KeyChar < "0"c OrElse "9"c < eventArgs.KeyChar) AndAlso
                eventArgs.KeyChar <> vbBack AndAlso eventArgs.KeyChar <> "."c Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text_cloR1_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_cloR1.KeyPress
        '0～9と、バックスペースとピリオド以外の時は、イベントをキャンセルする  
        If (eventArgs.KeyChar < "0"c OrElse "9"c < eventArgs.KeyChar) AndAlso
            eventArgs.KeyChar <> vbBack AndAlso eventArgs.KeyChar <> "."c Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text_cloR2_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_cloR2.KeyPress
        '0～9と、バックスペースとピリオド以外の時は、イベントをキャンセルする  
        If (eventArgs.KeyChar < "0"c OrElse "9"c < eventArgs.KeyChar) AndAlso
            eventArgs.KeyChar <> vbBack AndAlso eventArgs.KeyChar <> "."c Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text_cloRe_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_cloRe.KeyPress
        '0～9と、バックスペースとピリオド以外の時は、イベントをキャンセルする  
        If (eventArgs.KeyChar < "0"c OrElse "9"c < eventArgs.KeyChar) AndAlso
            eventArgs.KeyChar <> vbBack AndAlso eventArgs.KeyChar <> "."c Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text_pit_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_pit.KeyPress
        '0～9と、バックスペースとピリオド以外の時は、イベントをキャンセルする
        If (eventArgs.KeyChar < "0"c OrElse "9"c < eventArgs.KeyChar) AndAlso
            eventArgs.KeyChar <> vbBack AndAlso eventArgs.KeyChar <> "."c Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text_dvi_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_dvi.KeyPress
        '0～9と、バックスペースとピリオド以外の時は、イベントをキャンセルする
        If (eventArgs.KeyChar < "0"c OrElse "9"c < eventArgs.KeyChar) AndAlso
            eventArgs.KeyChar <> vbBack AndAlso eventArgs.KeyChar <> "."c Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Text_WL gets the same filter, so only digits, periods and backspace can be typed into it.
    ''' </summary>
    Private Sub Text_WL_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_WL.KeyPress
        '0～9と、バックスペースとピリオド以外の時は、イベントをキャンセルする
        If (eventArgs.KeyChar < "0"c OrElse "9"c < eventArgs.KeyChar) AndAlso
            eventArgs.KeyChar <> vbBack AndAlso eventArgs.KeyChar <> "."c Then
            eventArgs.Handled = True
        End If
    End Sub
End Class
