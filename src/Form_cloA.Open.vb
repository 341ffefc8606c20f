' Loads a saved settings file into this form's controls and grids. Data_Open opens the file named
' by PathName through the Scripting.FileSystemObject COM object, clears both grids, and then reads
' the file one line at a time. Each line begins with a three-character tag and a semicolon, and
' every tag is tested on its own. The value after the tag sets a text box, check box, option
' button or combo box, or adds a grid row. A repeated scalar tag overwrites the earlier value,
' while F01 and H01 lines append rows. Any runtime error jumps to Err_Exit2, which closes the
' file, shows a message and leaves setErr2 nonzero.
Partial Friend Class Form_cloA
    Inherits Form

    ''' <summary>
    ''' Needs PathName to be set before the call. Only controls whose tags appear in the file are
    ''' changed, except the two grids, which are always emptied once the file opens. Because each
    ''' tested prefix includes the semicolon, Split on ";" always gives at least two elements, so
    ''' index 1 exists for every tag. A value that itself contains ";" is cut at that character, and
    ''' a line such as "A01;" sets an empty text.
    ''' </summary>
    Public Sub Data_Open()
        ' Declared without a type, so it is an Object, and AtEndOfStream, readLine and Close are
        ' resolved at run time against the COM text stream.
        Dim oStreamReader
        Dim strIn As String
        Dim strInCsv As String
        Dim strInArray1() As String
        Dim i2 As Integer
        ' In VB.NET both variables are Integer. I_Row1 counts H01 lines added to DataGridView1,
        ' and I_Row2 counts F01 lines added to DataGridView2.
        Dim I_Row1, I_Row2 As Integer

        Dim strCtlName As String
        Dim cboTmp As System.Windows.Forms.ComboBox
        ' i is used only by the E30 "02" branch, where it is reset to 0 for each control in the
        ' group box.
        Dim i As Integer

        I_Row1 = 0
        I_Row2 = 0

        ' Reset here so that a nonzero value after the call shows the error path ran; the success
        ' path never assigns it.
        setErr2 = 0

        ' From here on, any runtime error jumps to Err_Exit2. This includes a missing file, a line
        ' with too few fields and a failed cast.
        On Error GoTo Err_Exit2
        ' strInCsv holds the path only until the open. Afterwards it is reused for each line and
        ' for each extracted value.
        strInCsv = PathName
        ' With only a path, OpenTextFile opens the file for reading. If it fails, control goes to
        ' the handler before the grids below are cleared.
        oStreamReader = CreateObject("Scripting.FileSystemObject").openTextFile(strInCsv)

        'データをクリアする
        DataGridView1.Rows.Clear()
        ' The grids are cleared only after the open succeeded, so a file that cannot be opened
        ' leaves the old rows in place.
        DataGridView2.Rows.Clear()

        ' Every line is compared against every tag in turn. A line that matches no tag is skipped
        ' without error.
        Do Until oStreamReader.AtEndOfStream   'ファイルの最後までループ

            strIn = oStreamReader.readLine()  'ファイル読み込み

            'A01
            If Strings.Left(strIn, 4) = "A01;" Then
                ' The scalar tags follow one pattern. For example, "A01;12.5" splits into "A01"
                ' and "12.5", and the second piece goes to the control as text, with no numeric
                ' check here.
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_cloA.Text = strInCsv
            End If
            'A02
            If Strings.Left(strIn, 4) = "A02;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_cloR1.Text = strInCsv
            End If
            'A03
            If Strings.Left(strIn, 4) = "A03;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_cloR2.Text = strInCsv
            End If
            'A04
            If Strings.Left(strIn, 4) = "A04;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_cloL.Text = strInCsv
            End If
            'A05
            If Strings.Left(strIn, 4) = "A05;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_cloA2.Text = strInCsv
            End If
            'A06
            If Strings.Left(strIn, 4) = "A06;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_cloL2.Text = strInCsv
            End If
            'A07
            If Strings.Left(strIn, 4) = "A07;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_cloRe.Text = strInCsv
            End If
            'B01
            If Strings.Left(strIn, 4) = "B01;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' For two-way option tags, a value other than the two listed ones selects neither
                ' button, and the previous selection stays.
                Select Case strInCsv
                    Case "cloL"
                        Opt_cloL.Checked = True
                    Case "cloR"
                        Opt_cloR.Checked = True
                End Select
            End If
            'C01
            If Strings.Left(strIn, 4) = "C01;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "pit"
                        Opt_pit.Checked = True
                    Case "dvi"
                        Opt_dvi.Checked = True
                End Select
            End If
            'C02
            If Strings.Left(strIn, 4) = "C02;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_pit.Text = strInCsv
            End If
            'C03
            If Strings.Left(strIn, 4) = "C03;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_dvi.Text = strInCsv
            End If


            'D05
            If Strings.Left(strIn, 4) = "D05;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' For check-box tags, "1" checks and "0" unchecks. Any other value, including an
                ' empty one, leaves the box as it was.
                Select Case strInCsv
                    Case "1"
                        Chk_dWL.CheckState = CheckState.Checked
                    Case "0"
                        Chk_dWL.CheckState = CheckState.Unchecked
                End Select
            End If
            'D06
            If Strings.Left(strIn, 4) = "D06;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_dWL1.Text = strInCsv
            End If
            'D07
            If Strings.Left(strIn, 4) = "D07;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_dWL2.Text = strInCsv
            End If
            'D08
            If Strings.Left(strIn, 4) = "D08;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_dWR.CheckState = CheckState.Checked
                    Case "0"
                        Chk_dWR.CheckState = CheckState.Unchecked
                End Select
            End If
            'D09
            If Strings.Left(strIn, 4) = "D09;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_dWR1.Text = strInCsv
            End If
            'D10
            If Strings.Left(strIn, 4) = "D10;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_dWR2.Text = strInCsv
            End If
            'D11
            If Strings.Left(strIn, 4) = "D11;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' Same rule as B01: only "Suritu" or "Kousuri" changes the selection.
                Select Case strInCsv
                    Case "Suritu"
                        Opt_Suritu.Checked = True
                    Case "Kousuri"
                        Opt_Kousuri.Checked = True
                End Select
            End If


            'E01
            If Strings.Left(strIn, 4) = "E01;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_BL.CheckState = CheckState.Checked
                    Case "0"
                        Chk_BL.CheckState = CheckState.Unchecked
                End Select
            End If
            'E02
            If Strings.Left(strIn, 4) = "E02;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_NO.CheckState = CheckState.Checked
                    Case "0"
                        Chk_NO.CheckState = CheckState.Unchecked
                End Select
            End If
            'E04
            If Strings.Left(strIn, 4) = "E04;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_BL.Text = strInCsv
            End If
            'E05
            If Strings.Left(strIn, 4) = "E05;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_NO.Text = strInCsv
            End If
            'E06
            If Strings.Left(strIn, 4) = "E06;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_NOtxt.Text = strInCsv
            End If
            'E07
            If Strings.Left(strIn, 4) = "E07;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_NO2.CheckState = CheckState.Checked
                    Case "0"
                        Chk_NO2.CheckState = CheckState.Unchecked
                End Select
            End If
            'E09
            If Strings.Left(strIn, 4) = "E09;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_IP.CheckState = CheckState.Checked
                    Case "0"
                        Chk_IP.CheckState = CheckState.Unchecked
                End Select
            End If
            'E13
            If Strings.Left(strIn, 4) = "E13;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_MainPoint.CheckState = CheckState.Checked
                    Case "0"
                        Chk_MainPoint.CheckState = CheckState.Unchecked
                End Select
            End If
            'E14
            If Strings.Left(strIn, 4) = "E14;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Txt_SNoOff.Text = strInCsv
            End If
            'E15
            If Strings.Left(strIn, 4) = "E15;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' Assigning Text directly shows the value even when it is not one of the combo
                ' box's items.
                Cmb_MaruL.Text = strInCsv
            End If
            'E16
            If Strings.Left(strIn, 4) = "E16;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_No_Pitch.CheckState = CheckState.Checked
                    Case "0"
                        Chk_No_Pitch.CheckState = CheckState.Unchecked
                End Select
            End If
            'E17
            If Strings.Left(strIn, 4) = "E17;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' Here the 1/0 flag picks one of two option buttons instead of a check box: "1"
                ' selects Opt_No_L and "0" selects Opt_No_R.
                Select Case strInCsv
                    Case "1"
                        Opt_No_L.Checked = True
                    Case "0"
                        Opt_No_R.Checked = True
                End Select
            End If
            'E18
            If Strings.Left(strIn, 4) = "E18;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Text_NOtxt_Off.Text = strInCsv
            End If
            'E19
            If Strings.Left(strIn, 4) = "E19;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Cmb_MaruNo.Text = strInCsv
            End If
            'E20
            If Strings.Left(strIn, 4) = "E20;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Txt_StartIP.Text = strInCsv
            End If
            'E21
            If Strings.Left(strIn, 4) = "E21;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_IPLine.CheckState = CheckState.Checked
                    Case "0"
                        Chk_IPLine.CheckState = CheckState.Unchecked
                End Select
            End If
            'E22
            If Strings.Left(strIn, 4) = "E22;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_IPNo.CheckState = CheckState.Checked
                    Case "0"
                        Chk_IPNo.CheckState = CheckState.Unchecked
                End Select
            End If
            'E23
            If Strings.Left(strIn, 4) = "E23;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Txt_IPNo.Text = strInCsv
            End If
            'E24
            If Strings.Left(strIn, 4) = "E24;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_IPTxt.CheckState = CheckState.Checked
                    Case "0"
                        Chk_IPTxt.CheckState = CheckState.Unchecked
                End Select
            End If
            'E25
            If Strings.Left(strIn, 4) = "E25;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Txt_IPTxt.Text = strInCsv
            End If

            'E26;TNo
            If Strings.Left(strIn, 4) = "E26;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_TNo.CheckState = CheckState.Checked
                    Case "0"
                        Chk_TNo.CheckState = CheckState.Unchecked
                End Select
            End If

            'E27
            If Strings.Left(strIn, 4) = "E27;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Txt_No_Pitch.Text = strInCsv
            End If
            'E28
            If Strings.Left(strIn, 4) = "E28;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' Same 1/0 mapping as E17: "1" selects Opt_KA and "0" selects Opt_KE.
                Select Case strInCsv
                    Case "1"
                        Opt_KA.Checked = True
                    Case "0"
                        Opt_KE.Checked = True
                End Select
            End If
            'E29;余裕値
            If Strings.Left(strIn, 4) = "E29;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                Select Case strInCsv
                    Case "1"
                        Chk_Yoso.CheckState = CheckState.Checked
                    Case "0"
                        Chk_Yoso.CheckState = CheckState.Unchecked
                End Select
            End If

            'E30;
            If Strings.Left(strIn, 4) = "E30;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                ' An E30 line has four fields: tag, kind, control name and value, as in
                ' "E30;01;Cmb_X;a/b/c/". Indexes 2 and 3 must exist, or the error handler runs.
                strCtlName = strInArray1(2)

                ' Each control is a late-bound Object, so obj.Name is looked up at run time. A
                ' name that matches no control changes nothing.
                For Each obj As Object In Grp_Gaso.Controls      'グループボックス内の全コントロール
                    i = 0
                    If obj.Name = strCtlName Then   'デフォルト値である場合

                        ' Only controls whose names start with "Cmb_" are handled; a matching
                        ' control with another prefix is ignored.
                        Select Case strCtlName.Substring(0, 4)
                            Case "Cmb_"     'コンボボックスである場合
                                ' The implicit conversion raises an error, and so reaches the
                                ' handler, if the control is not a ComboBox.
                                cboTmp = obj
                                Select Case strInArray1(1)  '項目によっては複数の処理が必要
                                    Case "01"   '追加のコンボボックスの場合
                                        cboTmp.Items.Clear()     '一旦クリア
                                        ' Kind "01" replaces the whole item list with the
                                        ' "/"-separated pieces of field 3.
                                        Dim strArray() As String = strInArray1(3).Split("/"c)   '区切り文字検索
                                        ' The loop stops one short of the last piece. For
                                        ' "a/b/c/", Split gives "a", "b", "c" and "", and indexes
                                        ' 0 to 2 add a, b and c. Without the trailing slash,
                                        ' "a/b/c" adds only a and b.
                                        For i2 = 0 To strArray.Length - 1 - 1 '三段目まで
                                            cboTmp.Items.Add(strArray(i2)) '分割された文字列を追加
                                        Next
                                    Case "02"
                                        ' Because i was set to 0 for this control just above, this
                                        ' test passes every time a control matches.
                                        If i <= 0 Then  'デフォルト値を表示
                                            ' Kind "02" sets only the displayed text, which may
                                            ' differ from every item in the list.
                                            cboTmp.Text = strInArray1(3)
                                            i = i + 1
                                        End If
                                    Case Else       '固定のコンボボックスの場合
                                End Select
                            Case Else
                        End Select
                    End If
                Next

            End If

            'F01
            If Strings.Left(strIn, 4) = "F01;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)

                ' The four declared slots are replaced by whatever Split returns. An F01 value
                ' needs at least four comma-separated parts, as in "F01;1,2,3,4"; fewer raise an
                ' index error, and extra parts are ignored.
                Dim arData(3) As String
                arData = Split(strInCsv, ",")

                ' Counts F01 rows. Unlike I_Row1, it is not used after the loop.
                I_Row2 = I_Row2 + 1
                ' Rows are appended in file order, and each row takes the first four parts.
                DataGridView2.Rows.Add(arData(0), arData(1), arData(2), arData(3))

            End If

            'H01
            If Strings.Left(strIn, 4) = "H01;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)

                ' An H01 value needs at least two comma-separated parts, and only the first two
                ' become cells.
                Dim arData(3) As String
                arData = Split(strInCsv, ",")

                I_Row1 = I_Row1 + 1
                ' Rows are appended in file order. The row count recorded in I_Row1 decides the
                ' grid's size after the loop.
                DataGridView1.Rows.Add(arData(0), arData(1))

            End If

            'G01
            If Strings.Left(strIn, 4) = "G01;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' Only "mm" or "m" changes the drawing-unit option; other values leave it
                ' unchanged.
                Select Case strInCsv
                    Case "mm"
                        Opt_mmdrw.Checked = True
                    Case "m"
                        Opt_mdrw.Checked = True
                End Select
            End If
            'G02
            If Strings.Left(strIn, 4) = "G02;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' Only "poly" or "sply" selects a button.
                Select Case strInCsv
                    Case "poly"
                        Opt_poly.Checked = True
                    Case "sply"
                        Opt_sply.Checked = True
                End Select
            End If
            'G03
            If Strings.Left(strIn, 4) = "G03;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' Only "CLTr" or "CLFa" selects a button.
                Select Case strInCsv
                    Case "CLTr"
                        Opt_CLTr.Checked = True
                    Case "CLFa"
                        Opt_CLFa.Checked = True
                End Select
            End If


            'G04;
            If Strings.Left(strIn, 4) = "G04;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' As with the other combo boxes, the text is set directly, whether or not it is a
                ' listed item.
                Comb_scl.Text = strInCsv
            End If

            'G05
            If Strings.Left(strIn, 4) = "G05;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' Only "side" or "bothside" selects a button.
                Select Case strInCsv
                    Case "side"
                        Opt_Side.Checked = True
                    Case "bothside"
                        Opt_BothSide.Checked = True
                End Select
            End If

            'G06
            If Strings.Left(strIn, 4) = "G06;" Then
                strInCsv = strIn
                strInArray1 = Split(strInCsv, ";")
                strInCsv = strInArray1(1)
                ' The wait is added to the list only when it is new. Combo_Ti and Form_Ti_List are
                ' extended together, so entries loaded from files are not duplicated.
                If Form_Ti.Combo_Ti.Items.Contains(strInCsv) = False Then
                    Form_Ti.Combo_Ti.Items.Add(strInCsv)
                    '待機時間をリストに追加
                    clo_main_VBA.Form_Ti_List.Add(strInCsv)
                End If
                ' The text is set even when the wait was already listed, so the file's wait is
                ' always the one shown.
                Form_Ti.Combo_Ti.Text = strInCsv '待機時間(最後に表示)
                ' Val reads only the leading number, so "12abc" gives 12 and a non-numeric text
                ' gives 0. A number beyond Integer range overflows in CInt and goes to the error
                ' handler.
                clo_main_VBA.Ti = CInt(Val(strInCsv))

            End If

        Loop

        ' DataGridView1 is sized after all H01 rows are in, so it always has at least 20 rows. For
        ' example, 25 H01 lines give 27 rows, two of them blank, while 5 lines give 20 rows with
        ' 15 blank. DataGridView2 is not resized.
        If I_Row1 > 20 Then
            DataGridView1.RowCount = I_Row1 + 2
        Else
            DataGridView1.RowCount = 20
        End If

        ' Closing here releases the file on the normal path; the handler below closes it on the
        ' error path.
        oStreamReader.Close()     'ファイルを閉じる
        oStreamReader = Nothing    '変数を解放

        ' Without this exit, a successful load would fall through into the handler and show the
        ' error message.
        Exit Sub        '通常時はいったん処理を抜ける

' Values read before the failing line stay in the controls. If the grids were already cleared,
' they keep only the rows added so far.
Err_Exit2:          'エラー発生時処理後、呼び出し元に返る

        ' Reached only through On Error. The message box has just an OK button, so setErr2 ends up
        ' as OK (1). The file is closed if it was opened.
        If oStreamReader IsNot Nothing Then oStreamReader.Close()
        ' The beep and the message box run only on this path, after any open file has been closed.
        Beep()
        setErr2 = MsgBox("予期せぬエラーが発生しました、データ読込みを中断します。" & vbCr & "ご迷惑をおかけして申し訳ございません。エラー「setErr2」",
                        MsgBoxStyle.Question, "エラーが発生しました")

    End Sub

End Class
