Imports System.IO
Imports System.Reflection
Imports MK_clo_Arc3_REG
Imports ProgMy = MK_clo_Arc3_REG.My

''' <summary>
''' The main window's own jobs: lengths, input checks, grid menus, wait time, saving and opening.
''' </summary>
<Collection("App")>
Public Class WindowTests

    ''' <summary>
    ''' The user leaves the field: its Leave event runs.
    ''' </summary>
    Private Shared Sub Leave(Box As TextBox, Value As String)
        Box.Text = Value
        ' OnLeave is invoked through reflection because the Leave event only fires on a real focus
        ' change, which setting Text does not cause.
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, {EventArgs.Empty})
    End Sub

    <Fact>
    Sub LeavingTheElementFieldsRefillsTheLengths()
        App.Run(Sub()
                    Dim F = App.F
                    App.Reset()
                    ' R1 = 400 and R2 = 200 with A = 100 give L = A²/R2 − A²/R1 = 50 − 25 = 25.
                    ' With Re at 0, the second length is A2²/R2 = 100²/200 = 50.
                    Leave(F.Text_cloR1, "400")
                    Leave(F.Text_cloR2, "200")
                    Assert.Equal({"400.000", "25.000", "50.000"}, {F.Text_cloR1.Text, F.Text_cloL.Text, F.Text_cloL2.Text})
                    ' With A2 = 120 and Re = 360, the second length becomes 14400/200 − 14400/360
                    ' = 72 − 40 = 32.
                    Leave(F.Text_cloA2, "120")
                    Leave(F.Text_cloRe, "360")
                    Assert.Equal("32.000", F.Text_cloL2.Text)
                    Leave(F.Text_cloA, "0")
                    ' A zero parameter yields a zero length rather than a message.
                    Assert.Equal("0.000", F.Text_cloL.Text)
                End Sub)
    End Sub

    ''' <summary>
    ''' Each check stops 作図 with its message, puts the focus on the field at fault (where it names one)
    ''' and draws nothing.
    ''' </summary>
    <Theory>
    <InlineData("R1 below R2", "曲線半径の確認", "Text_cloR1")>
    <InlineData("R1 equal to R2", "曲線半径の確認", "Text_cloR1")>
    <InlineData("no R2", "曲線半径の確認", "Text_cloR2")>
    <InlineData("Re below R2", "曲線半径の確認", "Text_cloRe")>
    <InlineData("no A", "パラメータの確認", "Text_cloA")>
    <InlineData("no A2", "パラメータの確認", "Text_cloA2")>
    <InlineData("added distance past the end", "追加測点の確認", "DataGridView1")>
    <InlineData("added distance not a number", "追加測点の確認", "DataGridView1")>
    <InlineData("added station without name", "追加測点の確認", "DataGridView1")>
    <InlineData("left width missing", "左幅員の確認", "DataGridView2")>
    <InlineData("right width zero", "右幅員の確認", "DataGridView2")>
    <InlineData("division count with names over the limit", "MKcloArc3REG", Nothing)>
    Sub EachCheckStopsABadInput(Fault As String, Title As String, Field As String)
        ' Focused stays empty for the case whose check names no field.
        Dim Focused As String = ""
        Dim Titles As List(Of String) = Nothing
        Dim Lines = App.Drawn(Sub()
                                  Dim F = App.F
                                  App.Reset()
                                  ' The grids' page is selected first, so a check can move the
                                  ' focus onto a grid.
                                  F.TabControl1.SelectedTab = F.TabPage2
                                  Select Case Fault
                                      ' R1 of 50 or 100 is not larger than the default R2 of 100,
                                      ' which the check refuses.
                                      Case "R1 below R2" : F.Text_cloR1.Text = "50"
                                      Case "R1 equal to R2" : F.Text_cloR1.Text = "100"
                                      Case "no R2" : F.Text_cloR2.Text = "0"
                                      Case "Re below R2" : F.Opt_BothSide.Checked = True : F.Text_cloRe.Text = "50"
                                      Case "no A" : F.Text_cloA.Text = "0"
                                      Case "no A2" : F.Opt_BothSide.Checked = True : F.Text_cloA2.Text = "0"
                                      ' 100.001 lies just past the 100 m end. The good-input test
                                      ' shows that a distance exactly at the end passes.
                                      Case "added distance past the end" : F.Chk_TNo.Checked = True : F.DataGridView1.Rows(0).SetValues("100.001", "P1")
                                      Case "added distance not a number" : F.Chk_TNo.Checked = True : F.DataGridView1.Rows(0).SetValues("1a", "P1")
                                      Case "added station without name" : F.Chk_TNo.Checked = True : F.DataGridView1.Rows(0).SetValues("50.000", Nothing)
                                      Case "left width missing" : F.DataGridView2.Rows(0).SetValues(True, Nothing, False, Nothing)
                                      ' The check-box cells are given as the strings "False" and
                                      ' "True" and read as unchecked and checked. Only the right
                                      ' width of zero is refused.
                                      Case "right width zero" : F.DataGridView2.Rows(1).SetValues("False", "3.000", "True", "0.000")
                                      ' 250 divisions with station names exceeds a limit whose
                                      ' message carries the application title and names no field.
                                      Case "division count with names over the limit" : F.Opt_dvi.Checked = True : F.Text_dvi.Text = "250" : F.Chk_NO.Checked = True
                                  End Select
                                  F.Cmd_catTxt.PerformClick()
                                  ' By the time the click returns, the message has been answered,
                                  ' so the focus the check left can be read.
                                  If Field IsNot Nothing Then Focused = F.ActiveControl.Name
                              End Sub, Titles)
        ' Exactly one message must appear for each bad input; a second message would make this
        ' fail.
        Assert.Equal({Title}, Titles)
        ' Once a check stops 作図, nothing is drawn.
        Assert.Empty(Lines)
        If Field IsNot Nothing Then Assert.Equal(Field, Focused)
    End Sub

    <Fact>
    Sub ChecksLetGoodInputThrough()
        Dim Titles As List(Of String) = Nothing
        Dim Lines = App.Drawn(Sub()
                                  Dim F = App.F
                                  App.Reset()
                                  ' With both sides, R1 400, R2 200, Re 300 and A = A2 = 100, L =
                                  ' 25 and L2 = 50 − 33.333 = 16.667. That makes 41.667 m in all,
                                  ' so EP sits exactly at the end.
                                  F.Opt_BothSide.Checked = True
                                  F.Text_cloR1.Text = "400" : F.Text_cloR2.Text = "200" : F.Text_cloRe.Text = "300"
                                  F.Chk_TNo.Checked = True
                                  F.DataGridView1.Rows(0).SetValues("0.000", "BP")
                                  F.DataGridView1.Rows(1).SetValues("41.667", "EP")
                                  F.DataGridView2.Rows(0).SetValues(True, "3.000", False, Nothing)
                                  ' Check-box cells written as upper-case strings must be read
                                  ' like True and False.
                                  F.DataGridView2.Rows(1).SetValues("FALSE", Nothing, "TRUE", "2.000")
                                  F.Cmd_catTxt.PerformClick()
                              End Sub, Titles)
        Assert.Empty(Titles)
        ' Three polylines are drawn: the centre line, the left width of row 0 and the right width
        ' of row 1.
        Assert.Equal(3, Kind(Lines, "LWPOLYLINE").Count)
        Assert.Equal({"BP", "EP"}, Kind(Lines, "TEXT").Select(AddressOf Text))
    End Sub

    <Fact>
    Sub EditMenuCopiesAndPastesInTheFocusedGrid()
        Dim Titles = App.Answer(Sub()
                    Dim F = App.F
                    App.Reset()
                    F.TabControl1.SelectedTab = F.TabPage2
                    F.DataGridView2.Item(1, 0).Value = "3.000"
                    ' DataGridView1 takes the focus, so the Edit menu acts on it and not on
                    ' DataGridView2.
                    F.DataGridView1.Focus()
                    F.DataGridView1.Rows(0).SetValues("12.500", "No.A")
                    F.DataGridView1.CurrentCell = F.DataGridView1.Item(0, 0)
                    F.DataGridView1.Item(1, 0).Selected = True
                    ' With the current cell and a second cell selected, copying takes both cells
                    ' of row 0.
                    F.コピーMenu.PerformClick()
                    F.DataGridView1.CurrentCell = F.DataGridView1.Item(0, 3)
                    F.貼り付けMenu.PerformClick()
                    ' Pasting starts at the current cell and fills across to the next column.
                    Assert.Equal({"12.500", "No.A"}, {F.DataGridView1.Item(0, 3).Value, F.DataGridView1.Item(1, 3).Value})
                    F.選択消去Menu.PerformClick()
                    Assert.Equal("", F.DataGridView1.Item(0, 3).Value)
                    ' Clearing touched only the focused grid.
                    Assert.Equal("3.000", F.DataGridView2.Item(1, 0).Value)
                    '表計算ソフトの範囲は改行で終わり、数値は桁区切りを持つ
                    Clipboard.SetText("1,234.5" & vbTab & "P7" & vbCrLf)
                    F.DataGridView1.CurrentCell = F.DataGridView1.Item(0, 5)
                    F.貼り付けMenu.PerformClick()
                    ' The grouping comma is dropped and the distance is formatted with three
                    ' decimals. P7 lands in the next column.
                    Assert.Equal({"1234.500", "P7"}, {F.DataGridView1.Item(0, 5).Value, F.DataGridView1.Item(1, 5).Value})
                End Sub)
        Assert.Empty(Titles)
    End Sub

    <Fact>
    Sub ContextMenuActsOnTheGridItOpenedOn()
        Dim Titles = App.Answer(Sub()
                    Dim F = App.F
                    App.Reset()
                    F.TabControl1.SelectedTab = F.TabPage2
                    F.DataGridView1.Item(0, 0).Value = "5.000"
                    F.DataGridView1.Focus()
                    F.DataGridView1.CurrentCell = F.DataGridView1.Item(0, 0)
                    F.DataGridView2.Rows(0).SetValues(True, "3.000", False, Nothing)
                    F.DataGridView2.CurrentCell = F.DataGridView2.Item(1, 0)
                    ' The grid the context menu opened on decides which grid the item acts on,
                    ' even though DataGridView1 had the focus.
                    App.RightClick(F.DataGridView2)
                    F.コピーStrip_3.PerformClick()
                    F.DataGridView2.CurrentCell = F.DataGridView2.Item(1, 2)
                    App.RightClick(F.DataGridView2)
                    F.貼り付けStrip_3.PerformClick()
                    ' The copied width lands two rows down, in the same column.
                    Assert.Equal("3.000", F.DataGridView2.Item(1, 2).Value)
                    App.RightClick(F.DataGridView2)
                    F.選択消去Strip_3.PerformClick()
                    Assert.Equal("", F.DataGridView2.Item(1, 2).Value)
                    ' DataGridView1 keeps its value, so none of the strip items acted on the
                    ' focused grid.
                    Assert.Equal("5.000", F.DataGridView1.Item(0, 0).Value)
                End Sub)
        Assert.Empty(Titles)
    End Sub

    <Fact>
    Sub ClearAllEmptiesTheGridItActsOn()
        Dim Titles = App.Answer(Sub()
                                    Dim F = App.F
                                    App.Reset()
                                    F.TabControl1.SelectedTab = F.TabPage2
                                    F.DataGridView1.Rows(0).SetValues("5.000", "P1")
                                    F.DataGridView2.Rows(0).SetValues(True, "3.000", True, "2.000")
                                    ' Opening the context menu on DataGridView1 makes 全消去 act
                                    ' there, not on DataGridView2.
                                    App.RightClick(F.DataGridView1)
                                    F.全消去Strip_2.PerformClick()
                                    Assert.Equal({"", ""}, {F.DataGridView1.Item(0, 0).Value, F.DataGridView1.Item(1, 0).Value})
                                    ' DataGridView1 is only emptied and keeps its 20 rows.
                                    Assert.Equal(20, F.DataGridView1.RowCount)
                                    Assert.Equal("3.000", F.DataGridView2.Item(1, 0).Value)
                                    F.DataGridView2.Focus()
                                    ' The Edit menu's 全消去 follows the focus to DataGridView2 and
                                    ' leaves 4 rows, unchecked and with no width.
                                    F.全消去Menu.PerformClick()
                                    Assert.Equal(4, F.DataGridView2.RowCount)
                                    Assert.False(Chk_On(F.DataGridView2.Item(0, 0).Value))
                                    Assert.Null(F.DataGridView2.Item(1, 0).Value)
                                End Sub, DialogResult.Yes)
        ' Each clear asks すべて削除確認 once, and both are answered Yes.
        Assert.Equal({"すべて削除確認", "すべて削除確認"}, Titles)
    End Sub

    <Fact>
    Sub RowsAreInsertedAndDeleted()
        Dim Titles = App.Answer(Sub()
                    Dim F = App.F
                    App.Reset()
                    F.TabControl1.SelectedTab = F.TabPage2
                    Dim G = F.DataGridView1
                    For i = 0 To 2
                        G.Rows(i).SetValues((i + 1).ToString, "P" & (i + 1))
                    Next
                    G.CurrentCell = G.Item(0, 1)
                    G.Rows(1).Selected = True
                    App.RightClick(G)
                    ' Inserting at the selected row 1 pushes P2 and P3 down one row.
                    F.行を挿入Strip_2.PerformClick()
                    Assert.Equal({"1", Nothing, "2", "3"}, Enumerable.Range(0, 4).Select(Function(i) G.Item(0, i).Value))
                    G.ClearSelection()
                    G.CurrentCell = G.Item(0, 1)
                    G.Rows(1).Selected = True
                    App.RightClick(G)
                    ' Deleting row 1 removes the blank row just inserted, restoring 1, 2, 3.
                    F.行を削除Strip_2.PerformClick()
                    Assert.Equal({"1", "2", "3"}, Enumerable.Range(0, 3).Select(Function(i) G.Item(0, i).Value))
                    '上から下へドラッグした選択: 現在行は先頭の行
                    G.ClearSelection()
                    G.CurrentCell = G.Item(0, 0)
                    G.Rows(0).Selected = True : G.Rows(1).Selected = True
                    App.RightClick(G)
                    ' With two rows selected, one blank row is inserted for each, above the
                    ' current row at the top.
                    F.行を挿入Strip_2.PerformClick()
                    Assert.Equal({Nothing, Nothing, "1", "2", "3"}, Enumerable.Range(0, 5).Select(Function(i) G.Item(0, i).Value))
                End Sub)
        Assert.Empty(Titles)
    End Sub

    <Fact>
    Sub WaitTimeIsSetThroughItsDialog()
        Dim Titles = App.Answer(Sub()
                                    App.Reset()
                                    ' Ti is set to 300 so the dialog can be seen to show the
                                    ' current wait.
                                    clo_main_VBA.Ti = 300
                                    App.F.作図待機時間TToolStripMenuItem.PerformClick()
                                    Dim T = ProgMy.MyProject.Forms.Form_Ti
                                    Assert.True(T.Visible)
                                    Assert.Equal("300", T.Combo_Ti.Text)
                                    T.Combo_Ti.Text = "500"
                                    T.Cmd_Run.PerformClick()
                                    ' Run writes the accepted value back to Ti.
                                    Assert.Equal(500, clo_main_VBA.Ti)
                                    App.F.作図待機時間TToolStripMenuItem.PerformClick()
                                    T = ProgMy.MyProject.Forms.Form_Ti
                                    ' 20000 is refused. Its confirmation 作図待機時間確認 is answered No,
                                    ' so Ti stays 500 and the dialog stays open.
                                    T.Combo_Ti.Text = "20000"
                                    T.Cmd_Run.PerformClick()
                                    Assert.Equal(500, clo_main_VBA.Ti)
                                    Assert.True(T.Visible)
                                    ' Cancel closes the dialog without changing Ti.
                                    T.Cmd_Cancel.PerformClick()
                                End Sub, DialogResult.No)
        Assert.Equal({"作図待機時間確認"}, Titles)
    End Sub

    ''' <summary>
    ''' Every value a saved file holds, as text.
    ''' </summary>
    Private Shared Function State() As List(Of String)
        Dim F = App.F
        Dim S As New List(Of String)
        ' The state covers each text box, combo box, check box and option button on the window,
        ' plus the item lists of the layer combos.
        For Each C In AllControls(F)
            If TypeOf C Is TextBox OrElse TypeOf C Is ComboBox Then S.Add(C.Name & "=" & C.Text)
            If TypeOf C Is CheckBox Then S.Add(C.Name & "=" & CType(C, CheckBox).Checked)
            If TypeOf C Is RadioButton Then S.Add(C.Name & "=" & CType(C, RadioButton).Checked)
            If TypeOf C Is ComboBox AndAlso C.Name.StartsWith("Cmb_Lay") Then S.Add(C.Name & "=" & String.Join("/", CType(C, ComboBox).Items.Cast(Of String)))
        Next
        ' The last row of DataGridView1 is left out, while every row of DataGridView2 is read.
        For r = 0 To F.DataGridView1.RowCount - 2
            S.Add("H" & r & "=" & F.DataGridView1.Item(0, r).Value & "," & F.DataGridView1.Item(1, r).Value)
        Next
        For r = 0 To F.DataGridView2.RowCount - 1
            S.Add("F" & r & "=" & Chk_On(F.DataGridView2.Item(0, r).Value) & "," & F.DataGridView2.Item(1, r).Value & "," & Chk_On(F.DataGridView2.Item(2, r).Value) & "," & F.DataGridView2.Item(3, r).Value)
        Next
        ' Ti is part of the state a file must carry back.
        S.Add("Ti=" & clo_main_VBA.Ti)
        Return S
    End Function

    <Fact>
    Sub SavedFileOpensWithEveryValue()
        Dim Path = IO.Path.Combine(IO.Path.GetTempPath(), "clo_" & Guid.NewGuid.ToString("N") & ".alr")
        Dim Saved As List(Of String) = Nothing
        Try
            App.Answer(Sub()
                           Dim F = App.F
                           App.Reset()
                           ' Values are set away from their defaults, so a value the file dropped
                           ' would show up in the comparison.
                           F.Text_cloA.Text = "120.000" : F.Text_cloR1.Text = "300.000" : F.Text_cloR2.Text = "150.000" : F.Text_cloL.Text = "72.000"
                           F.Opt_BothSide.Checked = True : F.Text_cloA2.Text = "90.000" : F.Text_cloRe.Text = "0.000" : F.Text_cloL2.Text = "54.000"
                           F.Opt_cloR.Checked = True : F.Opt_dvi.Checked = True : F.Text_dvi.Text = "30"
                           F.Chk_dWL.Checked = True : F.Text_dWL1.Text = "0.500" : F.Text_dWL2.Text = "1.000" : F.Opt_Kousuri.Checked = True
                           F.Chk_No_Pitch.Checked = True : F.Txt_No_Pitch.Text = "10.000" : F.Opt_No_R.Checked = True : F.Opt_KE.Checked = True
                           F.Chk_BL.Checked = True : F.Text_BL.Text = "8.000" : F.Chk_NO2.Checked = True : F.Chk_NO.Checked = True
                           F.Chk_MainPoint.Checked = True : F.Chk_Yoso.Checked = True : F.Cmb_MaruNo.Text = "2"
                           F.Chk_IP.Checked = True : F.Chk_IPLine.Checked = True : F.Chk_IPNo.Checked = True : F.Chk_IPTxt.Checked = True : F.Txt_StartIP.Text = "7"
                           F.Chk_TNo.Checked = True
                           F.DataGridView1.Rows(0).SetValues("12.000", "BC")
                           F.DataGridView1.Rows(1).SetValues("30.000", "EC")
                           F.DataGridView2.Rows(0).SetValues(True, "3.000", False, Nothing)
                           F.DataGridView2.Rows(2).SetValues(False, Nothing, True, "2.500")
                           F.Opt_mdrw.Checked = True : F.Opt_sply.Checked = True : F.Opt_CLFa.Checked = True : F.Comb_scl.Text = "1000"
                           ' CL is added to the centre combo's items, so the saved list holds a
                           ' layer beyond the defaults.
                           F.Cmb_Lay_Center.Items.Add("CL") : F.Cmb_Lay_Center.Text = "CL" : F.Cmb_Lay_Hukuin.Text = "0"
                           clo_main_VBA.Ti = 500
                           ' The state is taken just before saving, on the UI thread.
                           Saved = State()
                           ' The file dialog that opens is answered with Path and its Save button.
                           F.Cmd_Save.PerformClick()
                       End Sub, OnModal:=App.FileDialogWith(Path))
            Assert.True(File.Exists(Path))
            ' 新規作成 asks for confirmation, and Yes resets the window.
            Dim Titles = App.Answer(Sub() App.F.新規作成Menu.PerformClick(), DialogResult.Yes)
            Assert.Equal({"新規作成の確認"}, Titles)
            ' The state after 新規作成 must differ; otherwise the match after opening would prove
            ' nothing.
            App.Run(Sub() Assert.NotEqual(Saved, State()))
            ' Both the menu item and the button must load the file. Reset before each load makes
            ' each one start from the defaults.
            For Each ByMenu In {True, False}
                App.Answer(Sub() App.Reset())
                App.Answer(Sub()
                               If ByMenu Then App.F.開くMenu.PerformClick() Else App.F.cmd_open.PerformClick()
                           End Sub, OnModal:=App.FileDialogWith(Path))
                App.Run(Sub()
                            Assert.Equal(Saved, State())
                            ' Opening also sets the wait dialog's combo to the saved 500.
                            Assert.Equal("500", ProgMy.MyProject.Forms.Form_Ti.Combo_Ti.Text)
                        End Sub)
            Next
        Finally
            ' The temporary file is deleted even when an assertion failed.
            File.Delete(Path)
        End Try
    End Sub

End Class
