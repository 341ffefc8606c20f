' Gives the form's data grids spreadsheet-like editing and connects its menus, buttons and option
' controls to their handlers. GridCpy puts the selected cells on the clipboard as tab- and
' line-separated text, and GridPastKAI reads that same layout back. GridPastKAI grows the grid by
' rows as needed and checks checkbox and numeric columns cell by cell. The other Grid routines
' clear cells, blank or rebuild the whole grid, and insert or remove whole selected rows, each
' acting only on the grid passed in. The file menu handlers share PathName with Data_Open and
' Data_Seve and reset it to empty after each call.
Option Explicit On

Partial Class Form_cloA
    Inherits System.Windows.Forms.Form

    Sub GridCpy(ByVal Grid As DataGridView) '// EXCEの内容をコピー
        ' Without header text the copy holds only cell values, tab-separated within a row and
        ' line-separated between rows, which is the layout GridPastKAI splits on.
        Grid.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        '//新ｸﾘｯﾌﾟﾎﾞｰﾄﾞにｺﾋﾟｰする.
        Clipboard.SetDataObject(Grid.GetClipboardContent)

        '//旧ｸﾘｯﾌﾟﾎﾞｰﾄﾞの中でも Textは優先的に貼り付けする
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
    End Sub

    ''' <summary>
    ''' Pastes the clipboard's Unicode text so that its top-left value lands on the current cell,
    ''' whatever other cells are selected. Cells are written as they pass their checks, so when a
    ''' later line fails, the sub exits with the earlier lines already pasted and the grid already
    ''' grown.
    ''' </summary>
    Sub GridPastKAI(ByVal Grid As DataGridView) '// 貼り付け　回

        Dim tText As String = Clipboard.GetDataObject.GetData(DataFormats.UnicodeText)

        '//貼り付け先データグリッドの縦横の数と、
        '//選択しているセルの左上のセルの行、列のインデックスを求める
        With Grid
            ' rMax is read before any rows are added, so the growth check below compares against
            ' the old row count.
            Dim rMax As Integer = .RowCount
            Dim cMax As Integer = .ColumnCount
            Dim rIndex As Integer = .CurrentCell.RowIndex
            Dim cIndex As Integer = .CurrentCell.ColumnIndex

            '//クリップボードの文字列を行ごとの配列にする
            ' A spreadsheet block ends with vbCrLf, which would add one more, empty, line to buf.
            If Strings.Right(tText, 2) = vbCrLf Then tText = Strings.Left(tText, Len(tText) - 2)
            Dim buf() As String = Split(tText, vbCrLf)
            '//貼り付けるデータグリッドにコピーした行数と同じ行数を追加
            Dim rLen As Integer = buf.Length
            ' The grid only grows. Pasting 3 lines at rIndex 5 into 6 rows sets RowCount to 8.
            If rMax < rIndex + rLen Then
                Grid.RowCount = rIndex + rLen
            End If

            '//データグリッドの貼り付ける列が足りない場合はエラーにする
            '//貼り付ける列が足りない行が一つでもあればエラーにする
            For r As Integer = 0 To UBound(buf)
                '//クリップボードの内容の行を列の配列にする
                Dim tmp() As String = Split(buf(r), vbTab)
                Dim cLen As Integer = tmp.Length
                ' Each clipboard line is checked on its own when its turn comes. With 4 columns
                ' and a paste at column 2, three fields need 2 + 3 = 5 > 4 and are refused, while
                ' two fields reach exactly 4 and fit.
                If cMax < cIndex + cLen Then
                    Beep()
                    MsgBox("列数が少なすぎます。", vbOKOnly)
                    Exit Sub
                End If

                '//データグリッド（値を貼り付け前に上書きするデータ）
                '//セルの値をクリップボードの値と置き換える
                For c As Integer = 0 To UBound(tmp)
                    ' Only these four spellings pass for a checkbox cell, so "true" or "1" is
                    ' refused. Accepted text is then stored as the string itself by the
                    ' assignments below.
                    If TypeOf Grid.Item(cIndex + c, rIndex + r) Is DataGridViewCheckBoxCell _
                AndAlso Not (tmp(c) = "FALSE" Or
                             tmp(c) = "TRUE" Or
                             tmp(c) = "False" Or
                             tmp(c) = "True") Then
                        Beep()
                        MsgBox("チェックボックスに基準外の値を貼り付けようとしています。", vbOKOnly)
                        Exit Sub
                    End If
                    ' Select Case True runs the first Case whose expression is True, which here
                    ' means matching the grid's Name. Any other grid falls to the empty Case Else,
                    ' so a paste there only validates and adds rows, writing no values.
                    Select Case True

                        Case Grid.Name = "DataGridView1"
                            If (cIndex + c) = 0 Then
                                If IsNumeric(tmp(c)) Then
                                    ' IsNumeric must pass first. The value is then stored as text
                                    ' with three decimals, so "12.3" becomes "12.300" and
                                    ' "12.3456" becomes "12.346". CDbl reads what IsNumeric
                                    ' accepts, "1,234.5" included.
                                    .Item(cIndex + c, rIndex + r).Value = Format(CDbl(tmp(c)), "0.000")
                                Else
                                    Beep()
                                    MsgBox("追加距離に、基準外の値を貼り付けようとしています。", vbOKOnly)
                                    Exit Sub
                                End If
                            Else
                                .Item(cIndex + c, rIndex + r).Value = tmp(c)
                            End If

                        Case Grid.Name = "DataGridView2"

                            ' The test uses the grid column cIndex + c, not the clipboard column,
                            ' so columns 1 and 3 stay numeric wherever the paste starts. Pasting
                            ' "a<tab>2" at column 2 puts "a" in column 2 and "2.000" in column 3.
                            Select Case cIndex + c
                                Case 1, 3 '幅員
                                    If IsNumeric(tmp(c)) Then
                                        .Item(cIndex + c, rIndex + r).Value = Format(CDbl(tmp(c)), "0.000")
                                    Else
                                        Beep()
                                        MsgBox("幅員に、基準外の値を貼り付けようとしています。", vbOKOnly)
                                        Exit Sub
                                    End If
                                Case Else
                                    .Item(cIndex + c, rIndex + r).Value = tmp(c)
                            End Select

                        Case Else

                    End Select

                Next
            Next


        End With
    End Sub '// 貼り付け　END 

    ''' <summary>
    ''' Sets each selected non-checkbox cell to an empty string. Nothing happens when every cell,
    ''' hidden ones included, is selected, or when any whole row is selected.
    ''' </summary>
    Sub GridDelete(ByVal Grid As DataGridView) '// セルの削除
        Dim i As Integer
        '//すべてのセルが選択されていない場合
        If Grid.AreAllCellsSelected(True) = False Then '// 選択されているセルの数
            If Grid.SelectedRows.Count <= 0 Then
                '//選択しているセルの列インデックスを取得
                Dim cIndex As Integer = Grid.CurrentCell.ColumnIndex
                '//選択しているセル数だけ繰り返し
                For i = 0 To Grid.SelectedCells.Count - 1
                    '//選択しているセルがチェックボックスの列でない場合は
                    '//セルの値をクリア
                    If Not TypeOf Grid.SelectedCells(i) Is DataGridViewCheckBoxCell Then
                        Grid.SelectedCells(i).Value = String.Empty
                    End If
                Next i
            End If
        End If
    End Sub '// セルの削除　END

    ''' <summary>
    ''' Removes every row and then sets RowCount back to its old value, so the grid keeps its length
    ''' but every row is new and empty. Any answer other than No goes ahead, which in a Yes/No box
    ''' means Yes.
    ''' </summary>
    Sub GridAllDelete(ByVal Grid As DataGridView) '//　データクリア
        '//すべてのデータを消去してよいか確認
        If MsgBox("すべてのデータを削除してよろしいですか？。", vbYesNo, "すべて削除確認") <> vbNo Then
            With Grid
                '//新規行の列数を記憶
                Dim gCount As Integer = .RowCount
                '//表示されているすべての行を削除
                .Rows.Clear()
                '//行のない状態で追加できる新規行を生成する
                .RowCount = gCount
            End With
        End If
    End Sub '// データクリア　END

    ''' <summary>
    ''' Unlike GridAllDelete, this keeps the existing rows and overwrites every cell, checkbox cells
    ''' included, with an empty string.
    ''' </summary>
    Sub GridAllClear(ByVal Grid As DataGridView) '//　データクリア
        '//すべてのデータを消去してよいか確認

        If MsgBox("すべてのデータを削除してよろしいですか？。", vbYesNo, "すべて削除確認") <> vbNo Then
            With Grid
                Dim rMax As Integer = .RowCount
                Dim cMax As Integer = .ColumnCount

                For r As Integer = 0 To rMax - 1
                    For c As Integer = 0 To cMax - 1
                        Grid.Item(c, r).Value = String.Empty
                    Next
                Next
            End With
        End If
    End Sub '// データクリア　END


    Sub GridInsrt(ByVal Grid As DataGridView) '// 行の挿入
        '//現在選択されている行のインデックスを取得
        Dim rIndex As Integer = Grid.CurrentCell.RowIndex
        ' SelectedRows counts only whole rows picked by their header. Cells selected on their own
        ' give 0, and the user is told to select whole rows.
        Dim rCount As Integer = Grid.SelectedRows.Count()

        If rIndex < 0 Then
            Beep()
            MsgBox("行が正しく選択されていません")
            Exit Sub
        End If
        If rCount <= 0 Then
            Beep()
            MsgBox("左の行ヘッダーをクリックして、行全体を選択してください")
            Exit Sub
        End If

        '//選択している行の上に行を挿入
        ' The current row is the first or the last selected row, by the way the selection was
        ' dragged, so the rows go above the topmost selected row.
        For Each sRow As DataGridViewRow In Grid.SelectedRows
            If sRow.Index < rIndex Then rIndex = sRow.Index
        Next

        For i As Integer = rIndex To rIndex + rCount - 1

            ' An empty row from the row template is inserted at each i (Mono's InsertCopy would put
            ' the copied row into the first cell as its value), and i runs from rIndex to
            ' rIndex + rCount - 1, so rCount rows are inserted from the topmost selected row. For
            ' example, rows 3 to 5 selected insert at 3, 4 and 5.
            Grid.Rows.Insert(i, 1)
        Next
    End Sub '// 行の挿入　END

    ''' <summary>
    ''' Removes each selected whole row except the grid's new-row placeholder, which the grid does
    ''' not allow to be removed. The same two checks as in GridInsrt run first.
    ''' </summary>
    Sub GridGyoDel(ByVal Grid As DataGridView) '// 行の削除　
        '//現在選択されている行のインデックスを取得
        Dim rIndex As Integer = Grid.CurrentCell.RowIndex
        Dim rCount As Integer = Grid.SelectedRows.Count()

        If rIndex < 0 Then
            Beep()
            MsgBox("行が正しく選択されていません")
            Exit Sub
        End If
        If rCount <= 0 Then
            Beep()
            MsgBox("左の行ヘッダーをクリックして、行全体を選択してください")
            Exit Sub
        End If
        '//選択されている行を削除する
        For Each r As DataGridViewRow In Grid.SelectedRows
            '//新しい行は削除できないので削除しないようにする
            If r.IsNewRow = False Then
                Grid.Rows.Remove(r)
            End If
        Next
    End Sub '// 行の削除　END

#Region "ﾒﾆｭｰ処理　ｸﾛｿｲﾄﾞヘルプ"
    Private Sub クロソイドのヘルプHMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クロソイドのヘルプHMenu.Click
        ' The help file is looked up in the folder that holds the running executable.
        Start_Doc(Application.StartupPath & "\クロソイド曲線作図.chm")

    End Sub

#End Region
#Region "ﾒﾆｭｰ処理　HP"

    Private Sub NANKYUのホームページUMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NANKYUのホームページUMenu.Click
        Start_Doc("http://www.vendor-site.example/")

    End Sub


    'リンクラベルがクリックされた
    Private Sub Lbl_URLtxt_LinkClicked(ByVal sender As System.Object,
     ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Lbl_URLtxt.LinkClicked
        'クリックされたことにする
        Lbl_URLtxt.LinkVisited = True
        '既定のブラウザで指定されたサイトを表示する
        Start_Doc("http://www.vendor-site.example/")
    End Sub

#End Region

#Region "ﾒﾆｭｰ処理　ファイル"

    Private Sub 開くMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くMenu.Click

        With CommonDialog1Open
            '「ファイルの種類」に表示される選択肢を指定する
            .Filter = "ｸﾛｿｲﾄﾞﾌｧｲﾙ(*.alr)|*.alr|ﾃｷｽﾄﾌｧｲﾙ(*.txt)|*.txt"

            .FileName = ".alr"
            ' Any run-time error from here on, in the dialog or in Data_Open, jumps to ERR05 and
            ' ends the sub without a message.
            On Error GoTo ERR05

            '「ファイルを開く」ダイアログボックスを表示する
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' PathName carries the chosen path into Data_Open and is emptied once Data_Open
                ' returns.
                PathName = CommonDialog1Open.FileName  'フルパス名をStringに返す
                .Dispose()     '  開く
                Data_Open()
                PathName = ""

            End If
ERR05:
        End With
    End Sub
    ''' <summary>
    ''' Data_Seve runs with whatever PathName holds at that moment, and PathName is emptied after it
    ''' returns.
    ''' </summary>
    Private Sub 名前を付けて保存Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて保存Menu.Click
        '//'//'//名前をつけて保存

        Data_Seve()

        PathName = ""
    End Sub

#End Region

#Region "ボタン処理　ｷｬﾝｾﾙ"

    Private Sub Cmd_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Cancel.Click
        ' Both this button and the exit menu item close the whole application rather than just
        ' this form.
        Application.Exit()
    End Sub

#End Region

#Region "オプションボタン処理" 'ボタン文字色　クロソイド

    Private Sub Opt_mmdrw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_mmdrw.CheckedChanged
        ' sender is typed as Object, so Checked and ForeColor are resolved at run time. The
        ' handler fires on every change, which means a control that turns off goes back to black.
        If sender.Checked = True Then
            sender.ForeColor = Color.Magenta
        Else
            sender.ForeColor = Color.Black
        End If
    End Sub

    Private Sub Opt_mdrw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_mdrw.CheckedChanged
        If sender.Checked = True Then
            sender.ForeColor = Color.Magenta
        Else
            sender.ForeColor = Color.Black
        End If
    End Sub

    Private Sub Opt_poly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_poly.CheckedChanged
        If sender.Checked = True Then
            sender.ForeColor = Color.Magenta
        Else
            sender.ForeColor = Color.Black
        End If
    End Sub

    Private Sub Opt_sply_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_sply.CheckedChanged
        If sender.Checked = True Then
            sender.ForeColor = Color.Magenta
        Else
            sender.ForeColor = Color.Black
        End If
    End Sub


#End Region

#Region "オプションボタン処理" 'ｼﾝﾎﾞﾙ処理　接線オプション

    Private Sub Opt_CLTr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_CLTr.CheckedChanged
        If sender.Checked = True Then
            sender.ForeColor = Color.Magenta
        Else
            sender.ForeColor = Color.Black
        End If
    End Sub

    Private Sub Opt_CLFa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_CLFa.CheckedChanged
        If sender.Checked = True Then
            sender.ForeColor = Color.Magenta
        Else
            sender.ForeColor = Color.Black
        End If
    End Sub


#End Region

#Region "ボタン処理　計算実行"
    '=================================================================
    '«個別処理»　作図
    '=================================================================

    Private Sub クロソイド作図Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クロソイド作図Menu.Click, Cmd_catTxt.Click


        ' One handler serves both the menu item and the Cmd_catTxt button, so both run the same
        ' Draw_Closoid.
        Draw_Closoid()

    End Sub


#End Region

#Region "ﾒﾆｭｰ処理　ﾌｧｲﾙ"
    '　ﾊﾞｰｼﾞｮﾝ情報の表示
    Private Sub バージョン情報AMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報AMenu.Click

        ' Show opens the default AboutBox1 instance without blocking this form.
        My.Forms.AboutBox1.Show()

    End Sub

    Private Sub 終了Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了Menu.Click

        Application.Exit()

    End Sub
#End Region

#Region "ﾒﾆｭｰ処理　編集"
    Private Sub コピーMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーMenu.Click


        FormSet.copy_menu(Nothing)

    End Sub

    Private Sub 貼り付けMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼り付けMenu.Click


        FormSet.Paste_menu(Nothing)

    End Sub

#End Region

#Region "ﾒﾆｭｰ処理　ﾌｧｲﾙ"

    Private Sub 新規作成Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規作成Menu.Click

        ' Unlike the grid clear routines, this check goes ahead only when the answer is Yes.
        If MsgBox("新規作成を実行すると、現在のデータは消去されます。よろしいですか" & vbCr & vbCr &
                "実行する場合は「はい」を選択してください。", vbYesNo, "新規作成の確認") <> vbYes Then
            Exit Sub
        End If

        New_Setting()


    End Sub

#End Region

End Class
