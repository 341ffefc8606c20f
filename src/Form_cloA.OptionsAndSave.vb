' Keeps the form's option panels enabled in step with their check boxes, and loads or saves the
' form's settings. Each check box handler toggles its own controls and then rebuilds the shared
' state from scratch: Grp_StartNo is enabled when any of five boxes is checked, and Grp_Housen
' when any of Chk_TNo, Chk_MainPoint or Chk_No_Pitch is checked. Because of this, the result never
' depends on which box changed last. Opening passes the chosen path to Data_Open through the
' shared PathName field. Data_Seve writes every setting as "code;value" lines in Shift_JIS and
' ends with a marker line. Option Strict Off lets handlers read Checked and CheckState late bound
' from the untyped sender.
Option Strict Off
Option Explicit On
Partial Friend Class Form_cloA
    Inherits System.Windows.Forms.Form

    Private Sub Chk_MainPoint_CheckStateChanged(sender As Object, e As EventArgs) Handles Chk_MainPoint.CheckStateChanged
        ' Indeterminate counts as off here.
        If sender.CheckState = CheckState.Checked Then
            ' Grp_Enabled receives the group, the name of this check box and the new state. The
            ' last argument is empty here, whereas Chk_IP passes a text box name.
            Call Grp_Enabled(Grp_MainPoint, "Chk_MainPoint", True, "")
        Else
            Call Grp_Enabled(Grp_MainPoint, "Chk_MainPoint", False, "")
        End If
        ' The enable state comes from all five boxes, not only this one. For example, unchecking
        ' Chk_MainPoint while Chk_BL stays checked leaves Grp_StartNo enabled.
        If Chk_BL.CheckState = CheckState.Checked Or Chk_NO.CheckState = CheckState.Checked Or Chk_TNo.CheckState = CheckState.Checked Or Chk_MainPoint.CheckState = CheckState.Checked Or Chk_No_Pitch.CheckState = CheckState.Checked Then
            Grp_StartNo.Enabled = True
        Else
            Grp_StartNo.Enabled = False
        End If

        ' Grp_Housen depends on only three boxes. Chk_BL and Chk_NO never affect it, which is why
        ' their handlers skip this step.
        If Chk_TNo.CheckState = CheckState.Checked Or Chk_MainPoint.CheckState = CheckState.Checked Or Chk_No_Pitch.CheckState = CheckState.Checked Then
            Grp_Housen.Enabled = True
        Else
            Grp_Housen.Enabled = False

        End If
    End Sub

    Private Sub Chk_No_Pitch_CheckStateChanged(sender As Object, e As EventArgs) Handles Chk_No_Pitch.CheckStateChanged
        If sender.CheckState = CheckState.Checked Then
            ' This follows the same pattern as the Chk_MainPoint handler, applied to Grp_Sokuten.
            Call Grp_Enabled(Grp_Sokuten, "Chk_No_Pitch", True, "")
        Else
            Call Grp_Enabled(Grp_Sokuten, "Chk_No_Pitch", False, "")
        End If
        If Chk_BL.CheckState = CheckState.Checked Or Chk_NO.CheckState = CheckState.Checked Or Chk_TNo.CheckState = CheckState.Checked Or Chk_MainPoint.CheckState = CheckState.Checked Or Chk_No_Pitch.CheckState = CheckState.Checked Then
            Grp_StartNo.Enabled = True
        Else
            Grp_StartNo.Enabled = False
        End If

        If Chk_TNo.CheckState = CheckState.Checked Or Chk_MainPoint.CheckState = CheckState.Checked Or Chk_No_Pitch.CheckState = CheckState.Checked Then
            Grp_Housen.Enabled = True
        Else
            Grp_Housen.Enabled = False

        End If
    End Sub

    Private Sub Chk_BL_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_BL.CheckStateChanged

        ' Chk_NO2 is usable only while Chk_BL is checked. Its own check state is kept while
        ' disabled and is still saved as E07.
        If Chk_BL.CheckState = System.Windows.Forms.CheckState.Checked Then
            Text_BL.Enabled = True
            Lbl_WL1.Enabled = True
            Chk_NO2.Enabled = True
        Else
            Text_BL.Enabled = False
            Lbl_WL1.Enabled = False
            Chk_NO2.Enabled = False
        End If
        If Chk_BL.CheckState = CheckState.Checked Or Chk_NO.CheckState = CheckState.Checked Or Chk_TNo.CheckState = CheckState.Checked Or Chk_MainPoint.CheckState = CheckState.Checked Or Chk_No_Pitch.CheckState = CheckState.Checked Then
            Grp_StartNo.Enabled = True
        Else
            Grp_StartNo.Enabled = False
        End If

    End Sub

    Private Sub Chk_NO_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_NO.CheckStateChanged

        If Chk_NO.CheckState = System.Windows.Forms.CheckState.Checked Then
            Text_NO.Enabled = True
            Label18.Enabled = True
        Else
            Text_NO.Enabled = False
            Label18.Enabled = False
        End If
        If Chk_BL.CheckState = CheckState.Checked Or Chk_NO.CheckState = CheckState.Checked Or Chk_TNo.CheckState = CheckState.Checked Or Chk_MainPoint.CheckState = CheckState.Checked Or Chk_No_Pitch.CheckState = CheckState.Checked Then
            Grp_StartNo.Enabled = True
        Else
            Grp_StartNo.Enabled = False
        End If

    End Sub

    Private Sub Chk_TNo_CheckStateChanged(sender As Object, e As EventArgs) Handles Chk_TNo.CheckStateChanged
        ' Chk_TNo has no controls of its own to toggle, so this handler only refreshes the two
        ' shared groups.
        If Chk_BL.CheckState = CheckState.Checked Or Chk_NO.CheckState = CheckState.Checked Or Chk_TNo.CheckState = CheckState.Checked Or Chk_MainPoint.CheckState = CheckState.Checked Or Chk_No_Pitch.CheckState = CheckState.Checked Then
            Grp_StartNo.Enabled = True
        Else
            Grp_StartNo.Enabled = False
        End If

        If Chk_TNo.CheckState = CheckState.Checked Or Chk_MainPoint.CheckState = CheckState.Checked Or Chk_No_Pitch.CheckState = CheckState.Checked Then
            Grp_Housen.Enabled = True
        Else
            Grp_Housen.Enabled = False

        End If
    End Sub
    '外障対応↓2012.11.20
    Private Sub Chk_IP_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_IP.CheckStateChanged
        If Chk_IP.CheckState = System.Windows.Forms.CheckState.Checked Then
            Call Grp_Enabled(Grp_IP, "Chk_IP", True, "Txt_StartIP")
        Else
            Call Grp_Enabled(Grp_IP, "Chk_IP", False, "Txt_StartIP")
        End If
        ' Chk_IP is enabled again after Grp_Enabled runs, so the box stays clickable whatever that
        ' call did to the group's controls.
        Chk_IP.Enabled = True
    End Sub

    Private Sub Chk_IPNo_CheckStateChanged(sender As Object, e As EventArgs) Handles Chk_IPNo.CheckStateChanged
        ' Txt_IPNo follows Chk_IPNo, but its text is saved as E23 whether or not it is enabled.
        If Chk_IPNo.CheckState = CheckState.Checked Then
            Txt_IPNo.Enabled = True
        Else
            Txt_IPNo.Enabled = False
        End If
    End Sub

    Private Sub Chk_IPTxt_CheckStateChanged(sender As Object, e As EventArgs) Handles Chk_IPTxt.CheckStateChanged
        If Chk_IPTxt.CheckState = CheckState.Checked Then
            Txt_IPTxt.Enabled = True
        Else
            Txt_IPTxt.Enabled = False
        End If
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' TopMost is cleared first so Dialog1 can appear above this form. Show opens it modeless,
        ' so the handler returns at once and this form stays usable.
        Me.TopMost = False
        Dialog1.Show()
    End Sub

    Private Sub Opt_Suritu_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_Suritu.CheckedChanged
        ' CheckedChanged fires both when the option is checked and when it is unchecked. Only the
        ' check event passes this test.
        If eventSender.Checked Then
            If Opt_Suritu.Checked Then
                ' The checked option is shown in magenta and the other in the system ControlText
                ' colour. Only the option that becomes checked acts, and it sets both colours.
                Opt_Suritu.ForeColor = Color.Magenta
                Opt_Kousuri.ForeColor = SystemColors.ControlText
            Else
                Opt_Suritu.ForeColor = SystemColors.ControlText
                Opt_Kousuri.ForeColor = Color.Magenta
            End If
        End If
    End Sub

    Private Sub Opt_Kousuri_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_Kousuri.CheckedChanged
        ' This mirrors the Opt_Suritu handler with the roles of the two options swapped.
        If eventSender.Checked Then
            If Opt_Kousuri.Checked Then
                Opt_Kousuri.ForeColor = Color.Magenta
                Opt_Suritu.ForeColor = SystemColors.ControlText
            Else
                Opt_Kousuri.ForeColor = SystemColors.ControlText
                Opt_Suritu.ForeColor = Color.Magenta
            End If
        End If

    End Sub

    Private Sub Lbl_URLtxt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'ホームページに移動
        System.Diagnostics.Process.Start("http://www.exampleworks.example/")
        Lbl_URLtxt.ForeColor = System.Drawing.Color.Magenta
    End Sub

    Private Sub Cmd_help_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_help.Click
        ' The help file must sit beside the executable in StartupPath. A missing file makes
        ' Start_Doc throw, and this handler does not catch it.
        Start_Doc(System.Windows.Forms.Application.StartupPath & "\" & "クロソイド曲線作図.chm")
    End Sub
    Private Sub cmd_open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_open.Click
        ' The initial FileName ".alr" pre-fills the name box, and the filter offers .alr files
        ' first and .txt files second.
        With CommonDialog1Open
            .Filter = "ｸﾛｿｲﾄﾞﾌｧｲﾙ(*.alr)|*.alr|ﾃｷｽﾄﾌｧｲﾙ(*.txt)|*.txt"
            .FileName = ".alr"
            'ダイアログを表示する (選択しないで閉じられた時は中止）
            On Error GoTo L0

            ' Any error raised from here on, in the dialog or in Data_Open, jumps to L0 and ends
            ' the handler with no message. PathName then keeps the chosen path.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'ヘッダファイルLoad
                PathName = .FileName
                ' PathName holds the chosen file while Data_Open runs and is cleared afterwards,
                ' so it is set only during a load.
                Call Data_Open()
                PathName = ""
            End If

L0:
        End With
    End Sub
    Private Sub Cmd_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Save.Click
        ' Data_Seve shows its own dialog and handles its own errors. PathName is cleared
        ' afterwards whether the user saved or cancelled.
        Call Data_Seve()
        PathName = ""
    End Sub
    ''' <summary>
    ''' Asks for a target file and writes the settings as text: three header lines, then single
    ''' "code;value" lines, the E30 combo lists, and the F and H grid blocks. F rows sit between F00
    ''' and F99, and H rows between H00 and H99. An end marker closes the file. Cancelling the
    ''' dialog writes nothing.
    ''' </summary>
    Sub Data_Seve()
        Dim saveFileDialog1 As New SaveFileDialog()
        '上書き保存ダイヤログボックスを表示する
        'ダイヤログの初期設定
        '　上書き保存画面で初期表示されるファイル名を指定
        saveFileDialog1.FileName = "新しいファイル.alr"
        '　上書き保存ダイアログにファイルの種類を設定
        saveFileDialog1.Filter =
            "データファイル(*.alr;*.txt)|*.alr;*.txt|すべてのファイル(*.*)|*.*"


        '　文字列の追加が不要なため[ファイルの種類]のドロップダウン表示を実施
        saveFileDialog1.FilterIndex = 1
        '　上書き保存ダイアログのタイトルを指定
        saveFileDialog1.Title = "保存先のファイルを選択してください"

        'ダイアログを閉じた後にカレント・フォルダを元に戻す
        saveFileDialog1.RestoreDirectory = True

        '　既に存在するファイル名を指定して保存するとメッセージを表示（Default設定）
        saveFileDialog1.OverwritePrompt = True
        '   存在しないファイルを指定してときにメッセージを表示(Default設定)
        saveFileDialog1.CheckPathExists = True
        'dialogBoxを表示する
        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            'ファイルの場所を指定
            Dim FileName = saveFileDialog1.FileName
            '===ファイル出力
            Dim encSjis As System.Text.Encoding
            ' テキストファイル書込みオブジェクトＳｗを定義
            encSjis = System.Text.Encoding.GetEncoding("Shift_JIS")
            ' Opening with append False empties an existing file at once. It is opened inside the
            ' Try, so a file that cannot be written ends in the Catch. Text is written in
            ' Shift_JIS, where characters it cannot encode are replaced.
            Dim SW As System.IO.StreamWriter = Nothing
            ' oj is an untyped Object, so oj.Name can be read late bound from any kind of control
            ' in the loop below.
            Dim oj
            ' setErr1 is 0 before writing and receives the message box result only on failure, so
            ' after a save attempt a non-zero value marks a failed save.
            setErr1 = 0
            Try
                SW = New System.IO.StreamWriter(FileName, False, encSjis)
                SW.WriteLine("//" & "このファイルはクロソイド作図のデータ保存ファイルです。" & "//")
                SW.WriteLine("by_EXAMPLEWORKS")
                SW.WriteLine("//////////////////////////////////////////////////////////")
                ' Text box values are written exactly as typed, with no check or escaping. A value
                ' containing a semicolon or a line break goes into the file unchanged.
                SW.WriteLine("A01;" & Text_cloA.Text)
                SW.WriteLine("A02;" & Text_cloR1.Text)
                SW.WriteLine("A03;" & Text_cloR2.Text)
                SW.WriteLine("A04;" & Text_cloL.Text)
                SW.WriteLine("A05;" & Text_cloA2.Text)
                SW.WriteLine("A06;" & Text_cloL2.Text)
                SW.WriteLine("A07;" & Text_cloRe.Text)
                ' For each option pair, a line is written only when one of the two is checked. If
                ' neither is checked, that code, here B01, is left out of the file.
                If Opt_cloL.Checked = True Then
                    SW.WriteLine("B01;" & "cloL")
                ElseIf Opt_cloR.Checked = True Then
                    SW.WriteLine("B01;" & "cloR")
                End If
                If Opt_pit.Checked = True Then
                    SW.WriteLine("C01;" & "pit")
                ElseIf Opt_dvi.Checked = True Then
                    SW.WriteLine("C01;" & "dvi")
                End If
                SW.WriteLine("C02;" & Text_pit.Text)
                SW.WriteLine("C03;" & Text_dvi.Text)
                ' Check boxes are stored as 1 or 0, and Indeterminate is written as 0.
                If Chk_dWL.CheckState = CheckState.Checked Then
                    SW.WriteLine("D05;1")
                Else
                    SW.WriteLine("D05;0")
                End If
                SW.WriteLine("D06;" & Text_dWL1.Text)
                SW.WriteLine("D07;" & Text_dWL2.Text)

                If Chk_dWR.CheckState = CheckState.Checked Then
                    SW.WriteLine("D08;1")
                Else
                    SW.WriteLine("D08;0")
                End If
                SW.WriteLine("D09;" & Text_dWR1.Text)
                SW.WriteLine("D10;" & Text_dWR2.Text)
                If Opt_Suritu.Checked = True Then
                    SW.WriteLine("D11;" & "Suritu")
                ElseIf Opt_Kousuri.Checked = True Then
                    SW.WriteLine("D11;" & "Kousuri")
                End If
                If Chk_BL.CheckState = CheckState.Checked Then
                    SW.WriteLine("E01;1")
                Else
                    SW.WriteLine("E01;0")
                End If
                If Chk_NO.CheckState = CheckState.Checked Then
                    SW.WriteLine("E02;1")
                Else
                    SW.WriteLine("E02;0")
                End If
                SW.WriteLine("E04;" & Text_BL.Text)
                SW.WriteLine("E05;" & Text_NO.Text)
                SW.WriteLine("E06;" & Text_NOtxt.Text)
                If Chk_NO2.CheckState = CheckState.Checked Then
                    SW.WriteLine("E07;1")
                Else
                    SW.WriteLine("E07;0")
                End If
                If Chk_IP.CheckState = CheckState.Checked Then
                    SW.WriteLine("E09;1")
                Else
                    SW.WriteLine("E09;0")
                End If
                If Chk_MainPoint.CheckState = CheckState.Checked Then
                    SW.WriteLine("E13;1")
                Else
                    SW.WriteLine("E13;0")
                End If
                SW.WriteLine("E14;" & Txt_SNoOff.Text)
                SW.WriteLine("E15;" & Cmb_MaruL.Text)
                If Chk_No_Pitch.CheckState = CheckState.Checked Then
                    SW.WriteLine("E16;1")
                Else
                    SW.WriteLine("E16;0")
                End If
                ' E17 and E28 record a single option button as 1 or 0 instead of naming the chosen
                ' option.
                If Opt_No_L.Checked = True Then
                    SW.WriteLine("E17;1")
                Else
                    SW.WriteLine("E17;0")
                End If
                SW.WriteLine("E18;" & Text_NOtxt_Off.Text)
                SW.WriteLine("E19;" & Cmb_MaruNo.Text)
                SW.WriteLine("E20;" & Txt_StartIP.Text)
                If Chk_IPLine.CheckState = CheckState.Checked Then
                    SW.WriteLine("E21;1")
                Else
                    SW.WriteLine("E21;0")
                End If
                If Chk_IPNo.CheckState = CheckState.Checked Then
                    SW.WriteLine("E22;1")
                Else
                    SW.WriteLine("E22;0")
                End If
                SW.WriteLine("E23;" & Txt_IPNo.Text)
                If Chk_IPTxt.CheckState = CheckState.Checked Then
                    SW.WriteLine("E24;1")
                Else
                    SW.WriteLine("E24;0")
                End If
                SW.WriteLine("E25;" & Txt_IPTxt.Text)
                If Chk_TNo.CheckState = CheckState.Checked Then
                    SW.WriteLine("E26;1")
                Else
                    SW.WriteLine("E26;0")
                End If
                SW.WriteLine("E27;" & Txt_No_Pitch.Text)
                If Opt_KA.Checked = True Then
                    SW.WriteLine("E28;1")
                Else
                    SW.WriteLine("E28;0")
                End If
                If Chk_Yoso.Checked = True Then
                    SW.WriteLine("E29;1")
                Else
                    SW.WriteLine("E29;0")
                End If
                '測点文字
                For Each oj In Grp_Gaso.Controls
                    ' j is declared and reset to 1 inside the loop, so every combo box gets the
                    ' numbers 01 and 02. For example, Cmb_X with items A and B and text A writes
                    ' E30;01;Cmb_X;A/B/ and then E30;02;Cmb_X;A.
                    Dim j, i As Integer
                    Dim E30_Line As String
                    j = 1
                    ' Every control in Grp_Gaso needs a name of at least four characters, because
                    ' Substring(0, 4) throws on a shorter one and sends the save into the Catch.
                    ' Controls whose names do not start with Cmb_ are skipped.
                    If oj.Name.Substring(0, 4) = "Cmb_" Then
                        Dim Cmb As Windows.Forms.ComboBox
                        Cmb = oj
                        E30_Line = "E30;" & Format(j, "00") & ";" & oj.Name & ";"
                        For i = 0 To Cmb.Items.Count - 1
                            ' Each item kept is followed by a slash, so a non-empty list always
                            ' ends with one.
                            If Cmb.Items.Item(i) <> Nothing Then
                                E30_Line = E30_Line & Cmb.Items.Item(i).ToString & "/"
                            End If
                        Next
                        SW.WriteLine(E30_Line)
                        j = j + 1
                        SW.WriteLine("E30;" & Format(j, "00") & ";" & Cmb.Name & ";" & Cmb.Text)
                    End If

                Next
                '以上 測点文字
                '曲線要素全般
                'DGV-1
                SW.WriteLine("F00;")
                Dim DGV As DataGridView
                DGV = DataGridView2
                Dim oj1
                Dim i1, i2 As Integer
                i1 = -1
                ' The exit test compares the index with Rows.Count, which the index never reaches
                ' inside the loop. Every row of DataGridView2, the last one included, is therefore
                ' written.
                For Each oj1 In DGV.Rows
                    i1 = i1 + 1
                    If i1 = DGV.Rows.Count Then Exit For
                    i2 = 0
                    Do
                        Dim Cell As String
                        ' Under Option Strict Off, Value is converted to String, so a Boolean True
                        ' becomes the text True.
                        Cell = DGV.Item(i2, i1).Value
                        ' In columns 0 and 2 an empty cell is written as False, since an empty
                        ' string also equals Nothing. A row of (empty, 50, empty, L) is written as
                        ' F01;False,50,False,L.
                        If i2 = 0 OrElse i2 = 2 Then
                            If Cell = Nothing Then Cell = False
                        End If
                        If i2 = 0 Then SW.Write("F01;")
                        SW.Write(Cell)
                        If i2 <= 2 Then SW.Write(","c)
                        i2 = i2 + 1
                    Loop While i2 <= 3
                    ' Write adds no line end of its own, so this CRLF closes each F01 line.
                    SW.Write(vbCrLf)
                Next

                SW.WriteLine("F99;")
                SW.WriteLine("H00;")
                Dim DGV1 As DataGridView
                DGV1 = DataGridView1
                Dim oj2
                Dim i3, i4 As Integer
                i3 = -1

                For Each oj2 In DGV1.Rows
                    i3 = i3 + 1
                    ' This loop stops before the last row. With three rows, indexes 0 and 1 are
                    ' written as H01;first,second, and index 2 is skipped.
                    If i3 = DGV1.Rows.Count - 1 Then Exit For
                    i4 = 0
                    Do
                        Dim Cell As String
                        Cell = DGV1.Item(i4, i3).Value
                        If i4 = 0 Then SW.Write("H01;")
                        SW.Write(Cell)
                        If i4 <= 0 Then SW.Write(","c)
                        i4 = i4 + 1
                    Loop While i4 <= 1
                    SW.Write(vbCrLf)
                Next
                SW.WriteLine("H99;")
                '曲線要素全般
                If Opt_mmdrw.Checked = True Then
                    SW.WriteLine("G01;" & "mm")
                ElseIf Opt_mdrw.Checked = True Then
                    SW.WriteLine("G01;" & "m")
                End If
                If Opt_poly.Checked = True Then
                    SW.WriteLine("G02;" & "poly")
                ElseIf Opt_sply.Checked = True Then
                    SW.WriteLine("G02;" & "sply")
                End If
                If Opt_CLTr.Checked = True Then
                    SW.WriteLine("G03;" & "CLTr")
                ElseIf Opt_CLFa.Checked = True Then
                    SW.WriteLine("G03;" & "CLFa")
                End If
                SW.WriteLine("G04;" & Comb_scl.Text)

                If Opt_Side.Checked = True Then
                    SW.WriteLine("G05;" & "side")
                ElseIf Opt_BothSide.Checked = True Then
                    SW.WriteLine("G05;" & "bothside")
                End If
                ' G06 stores the Ti value of clo_main_VBA, converted with ToString.
                SW.WriteLine("G06;" & clo_main_VBA.Ti.ToString)

                SW.WriteLine("//以上設定保存ファイル終了//")
                ' Exit Sub inside Try still runs Finally, so on success the writer is closed and
                ' its buffered text is flushed to the file.
                Exit Sub
                '====エラー
            Catch ex As Exception
                ' Any failure, including failure to open the file, gets this message. Lines
                ' written before the failure stay in the file, because Finally still closes it.
                Beep()
                setErr1 = MsgBox("予期せぬエラーが発生しました、データ保存を中断します。" & vbCr & _
                      "ご迷惑をおかけして申し訳ございません。エラー「setErr1」", MsgBoxStyle.Question, "エラーが発生しました")
                Exit Sub
            Finally
                ' SW is Nothing when the constructor itself failed, and this check keeps Close
                ' from throwing a second exception in that case.
                If SW IsNot Nothing Then SW.Close()
            End Try
        End If
    End Sub

End Class
