Option Strict Off
Option Explicit On

''' <summary>
''' 作図待機時間、クロソイド長さ、入力チェック、AutoCAD との接続。
''' </summary>
Module clo_main_VBA

    ''' <summary>
    ''' 作図から次の作図までの待機時間 (1/1000 秒)。
    ''' </summary>
    Public Ti As Integer
    ''' <summary>
    ''' Form_Ti.Combo_Ti の項目の写し。Form_Ti を開くたびに戻します。
    ''' </summary>
    Public Form_Ti_List As New List(Of String)

    ' 入力チェックの結果。Chek_Text がクリアして読みます。
    Public msg1, msg2, msg2_1, msg3, msg4, msg5, msg6 As Boolean

    ''' <summary>
    ''' GetAcad fills AcadApp and GetActiveDocument fills Adoc from it, while ACAD_Kaiho clears
    ''' them, so GetActiveDocument, GetDWGName, ACAD_Activate and Extra_Gaso need those earlier
    ''' calls to have succeeded first.
    ''' </summary>
    Public AcadApp As Object
    Public Adoc As Object

    ''' <summary>
    ''' ファイルや URL をシステムの既定のアプリで開きます。Mono の Process.Start は文書を開けない
    ''' (Win32Exception) ので、その時は xdg-open に渡します。
    ''' </summary>
    Public Sub Start_Doc(ByVal Doc As String)
        Try
            Process.Start(Doc)
        Catch ex As System.ComponentModel.Win32Exception
            ' Backslashes become the platform separator and the whole path is wrapped in double
            ' quotes, so a path with spaces reaches xdg-open as one argument; e.g. "docs\help.pdf"
            ' becomes "docs/help.pdf" where the separator is "/".
            Process.Start("xdg-open", """" & Doc.Replace("\"c, IO.Path.DirectorySeparatorChar) & """")
        End Try
    End Sub

#Region "曲線長"
    ''' <summary>
    ''' クロソイド要素1の曲線長 (A で R1 から R2 まで、R1 = 0 は直線から)。
    ''' </summary>
    Public Function Clo_Len1() As Double
        With Form_cloA
            ' Val gives 0 for blank or non-numeric text, so an empty box passes 0 to L instead of
            ' raising an error.
            Return New clo_calc().L(Val(.Text_cloA.Text), Val(.Text_cloR1.Text), Val(.Text_cloR2.Text))
        End With
    End Function

    ''' <summary>
    ''' クロソイド要素2の曲線長 (A2 で R2 から終点半径 Re まで、Re = 0 は直線まで)。
    ''' </summary>
    Public Function Clo_Len2() As Double
        With Form_cloA
            ' The arguments go as A2, Re, R2, in the same slots as Clo_Len1's A, R1, R2, so Re
            ' takes the start-radius place and R2 the end.
            Return New clo_calc().L(Val(.Text_cloA2.Text), Val(.Text_cloRe.Text), Val(.Text_cloR2.Text))
        End With
    End Function

    Public Sub clo_L()
        ' The box shows the length rounded to 0.001, the same precision chk_plsL rounds its upper
        ' bound to, so a distance equal to the shown length passes.
        Form_cloA.Text_cloL.Text = Format(Clo_Len1(), "0.000")
    End Sub

    Public Sub clo_L2()
        Form_cloA.Text_cloL2.Text = Format(Clo_Len2(), "0.000")
    End Sub
#End Region

#Region "入力チェック"
    ''' <summary>
    ''' チェック不可の項目を知らせ、その入力欄にフォーカスを移します。
    ''' </summary>
    Private Sub Chk_Msg(ByVal Msg As String, ByVal Title As String, ByVal Ctl As Control)
        Beep()
        MsgBox(Msg, MsgBoxStyle.Critical, Title)
        ' Focus moves only after the message box is closed, leaving the cursor in the field to
        ' correct.
        Ctl.Focus()
    End Sub

    ''' <summary>
    ''' 要素1の曲線半径: R2 は 0 より大きく、R1 は 0 か R2 より大きいこと。
    ''' </summary>
    Public Sub chk_R1()
        With Form_cloA
            ' The first failing rule wins, so one message is shown per call; with R2 = 0, R2 is
            ' reported even if R1 is also wrong.
            If Val(.Text_cloR2.Text) <= 0 Then
                Chk_Msg("曲線半径 R2 が入力されていません", "曲線半径の確認", .Text_cloR2)
                msg1 = True
            ElseIf Val(.Text_cloR1.Text) <> 0 And Val(.Text_cloR1.Text) <= Val(.Text_cloR2.Text) Then
                Chk_Msg("始点曲線半径 R1 は 0 か、終点曲線半径 R2 より大きくしてください", "曲線半径の確認", .Text_cloR1)
                msg1 = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' 要素2の終点曲線半径: Re は 0 か R2 より大きいこと。
    ''' </summary>
    Public Sub chk_R2()
        With Form_cloA
            ' Sets the same msg1 as chk_R1, so either radius error shows in one flag; with R2 =
            ' 100, Re = 0 or 120 passes and Re = 80 fails.
            If Val(.Text_cloRe.Text) <> 0 And Val(.Text_cloRe.Text) <= Val(.Text_cloR2.Text) Then
                Chk_Msg("終点曲線半径 Re は 0 か、曲線半径 R より大きくしてください", "曲線半径の確認", .Text_cloRe)
                msg1 = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' 要素1のパラメータ A は 0 より大きく、曲線長も 0 より大きいこと。
    ''' </summary>
    Public Sub chk_A()
        With Form_cloA
            ' Or evaluates both sides, so Clo_Len1 runs even when A is 0; a positive A whose radii
            ' give a length of 0 or less is still reported as a missing A.
            If Val(.Text_cloA.Text) <= 0 Or Clo_Len1() <= 0 Then
                Chk_Msg("パラメータ A が入力されていません", "パラメータの確認", .Text_cloA)
                msg2 = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' 要素2のパラメータ A2 は 0 より大きく、曲線長も 0 より大きいこと。
    ''' </summary>
    Public Sub chk_A2()
        With Form_cloA
            If Val(.Text_cloA2.Text) <= 0 Or Clo_Len2() <= 0 Then
                Chk_Msg("パラメータ A2 が入力されていません", "パラメータの確認", .Text_cloA2)
                msg2_1 = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' 追加測点の追加距離が数値で、曲線上 (0 から L1、基本型は L1 + L2 まで) にあること。
    ''' </summary>
    Public Sub chk_plsL()
        Dim Kyori() As String = Nothing
        With Form_cloA
            ' For the both-side layout the bound is the sum of both lengths; L1 = 50.000 and L2 =
            ' 25.000 give Lmax = 75.000.
            Dim Lmax As Double = Clo_Len1()
            If .Opt_BothSide.Checked Then Lmax += Clo_Len2()
            Lmax = Math.Round(Lmax, 3)   '曲線長の表示と同じ桁
            Get_DGV_DataStr(.DataGridView1, Get_DGV_EndRow2(.DataGridView1, 0), 0, Kyori)
            For i As Integer = 0 To UBound(Kyori)
                ' OrElse stops at the IsNumeric test, so text like "abc" is never passed to Val;
                ' with Lmax = 75.000, 75.001 fails and -0.001 fails.
                If Not IsNumeric(Kyori(i)) OrElse Val(Kyori(i)) < 0 OrElse Val(Kyori(i)) > Lmax Then
                    .DataGridView1.CurrentCell = .DataGridView1.Item(0, i)
                    Chk_Msg((i + 1) & "行目の追加距離が曲線上にありません (0～" & Format(Lmax, "0.000") & "m)", "追加測点の確認", .DataGridView1)
                    msg3 = True
                    ' Only the first bad row is reported and selected.
                    Exit Sub
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' 追加距離のある行に測点名があること。
    ''' </summary>
    Public Sub chkNO_list()
        Dim Name() As String = Nothing
        With Form_cloA
            Get_DGV_DataStr(.DataGridView1, Get_DGV_EndRow2(.DataGridView1, 0), 1, Name)
            For i As Integer = 0 To UBound(Name)
                ' Only an exactly empty string fails; a name made of spaces passes.
                If Name(i) = "" Then
                    .DataGridView1.CurrentCell = .DataGridView1.Item(1, i)
                    Chk_Msg((i + 1) & "行目の測点名が入力されていません", "追加測点の確認", .DataGridView1)
                    msg4 = True
                    Exit Sub
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' 幅員グリッドのチェックボックス (空、"True"、"FALSE" なども) が付いているか。
    ''' </summary>
    Public Function Chk_On(ByVal Value As Object) As Boolean
        ' The AndAlso order means Nothing, DBNull and "" return False before CBool runs, and CBool
        ' reads "True" or "FALSE" text regardless of case.
        Return Value IsNot Nothing AndAlso Not IsDBNull(Value) AndAlso Value.ToString <> "" AndAlso CBool(Value)
    End Function

    ''' <summary>
    ''' 幅員グリッドのチェックした行の幅員 (Col 列) が 0 より大きいこと。
    ''' </summary>
    Private Function chk_W_List(ByVal Chk As Integer, ByVal Col As Integer, ByVal Side As String) As Boolean
        With Form_cloA.DataGridView2
            For i As Integer = 0 To .RowCount - 1
                ' The left side uses columns 0 and 1, the right side 2 and 3, and every row up to
                ' RowCount is scanned.
                If Chk_On(.Item(Chk, i).Value) AndAlso Val(.Item(Col, i).Value) <= 0 Then
                    .CurrentCell = .Item(Col, i)
                    Chk_Msg((i + 1) & "行目の" & Side & "幅員が入力されていません", Side & "幅員の確認", Form_cloA.DataGridView2)
                    Return True
                End If
            Next
        End With
        Return False
    End Function

    Public Sub chk_WL_List()
        ' Unlike the other checks, msg5 is assigned the result, so a passing check also resets it
        ' to False.
        msg5 = chk_W_List(0, 1, "左")
    End Sub

    Public Sub chk_WR_List()
        msg6 = chk_W_List(2, 3, "右")
    End Sub
#End Region

#Region "AutoCAD"
    ''' <summary>
    ''' 起動中の AutoCAD、なければ新しく起動します。次の呼び出しまで ACAD_Kaiho(True) まで保持します。
    ''' </summary>
    Public Function GetAcad() As Object
        If AcadApp Is Nothing Then
            Try
                ' GetObject without a path attaches to a running instance; if none answers it
                ' throws, and CreateObject starts a new one.
                AcadApp = GetObject(, "AutoCAD.Application")
            Catch
                Try
                    AcadApp = CreateObject("AutoCAD.Application")
                Catch
                    AcadApp = Nothing
                End Try
            End Try
            If AcadApp Is Nothing Then
                Beep()
                MsgBox("AutoCADを起動できません。AutoCADを確認してください。", MsgBoxStyle.Critical, "AutoCADの確認")
                Return Nothing
            End If
            ' Version is read only when a new reference is obtained; later calls return the kept
            ' AcadApp without touching ACADVer.
            Form_cloA.ACADVer = AcadApp.Version
        End If
        Return AcadApp
    End Function

    ''' <summary>
    ''' 作図する図面 (アクティブドキュメント) を Adoc に取得します。
    ''' </summary>
    Public Function GetActiveDocument() As Object
        Try
            ' GetAcad must have returned an instance before this call; the Catch turns any failure
            ' to read the document into Nothing.
            Adoc = AcadApp.ActiveDocument
        Catch
            Adoc = Nothing
        End Try
        If Adoc Is Nothing Then
            Beep()
            MsgBox("図面が開かれていません。AutoCADで図面を開いてください。", MsgBoxStyle.Critical, "図面の確認")
        End If
        Return Adoc
    End Function

    ''' <summary>
    ''' 図面名。名前がなければ Nothing。
    ''' </summary>
    Public Function GetDWGName() As String
        Form_cloA.DwgName = Adoc.Name
        ' An empty name becomes Nothing, which Button10_Click takes as a reason to stop.
        If Form_cloA.DwgName = "" Then Return Nothing
        Return Form_cloA.DwgName
    End Function

    ''' <summary>
    ''' AutoCAD を表示して前面に出します。
    ''' </summary>
    Public Sub ACAD_Activate()
        AcadApp.Visible = True
    End Sub

    ''' <summary>
    ''' 図面のオブジェクトを解放します。True の時は AutoCAD のアプリケーションも解放します。
    ''' </summary>
    Public Sub ACAD_Kaiho(ByVal App As Boolean)
        Adoc = Nothing
        ' FormClosed passes True and drops the application too; Button10_Click passes False, so
        ' AcadApp is kept for the next GetAcad while Adoc must be fetched again.
        If App Then AcadApp = Nothing
    End Sub

    ''' <summary>
    ''' 図面の画層名を画層タブのコンボボックスに読み込みます (先頭は現在画層)。
    ''' </summary>
    Public Sub Extra_Gaso()
        With Form_cloA
            ' These are the seven combos Button8_Click and New_Setting reset; each is rebuilt with
            ' "現在画層" first and then every layer name in the order Adoc.Layers enumerates them.
            For Each Cmb As ComboBox In {.Cmb_Lay_NoTxt, .Cmb_Lay_BL, .Cmb_Lay_IPTxt, .Cmb_Lay_IPNo, .Cmb_Lay_IPLine, .Cmb_Lay_Center, .Cmb_Lay_Hukuin}
                Cmb.Items.Clear()
                Cmb.Items.Add("現在画層")
                For Each Lay In Adoc.Layers
                    Cmb.Items.Add(Lay.Name)
                Next
                Cmb.Text = "現在画層"
            Next
        End With
    End Sub
#End Region

End Module
