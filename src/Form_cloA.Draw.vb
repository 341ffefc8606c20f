Option Strict Off
Option Explicit On

Partial Friend Class Form_cloA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 作図する点: 座標 X, Y (作図単位)、接線角 Kaku (rad)、始点からの距離 S (m)、名称 Name。
    ''' </summary>
    Private Structure Clo_Pt
        Dim X, Y, Kaku, S As Double
        Dim Name As String
    End Structure

    ' clo_cl が求める作図データ
    ''' <summary>
    ''' 要素ごとに {A, 始点の u (= A²/R), u の向き (R が小さくなる向き 1、大きくなる向き -1), 曲線長,
    ''' 曲線の始点から要素の始点までの距離, 要素の始点 X, Y, 接線角}。
    ''' </summary>
    Private Elem As List(Of Double())
    Private CL_Pt As List(Of Clo_Pt)    '中心線の点
    Private No_Pt As List(Of Clo_Pt)    '測点と追加測点
    Private Main_Pt As List(Of Clo_Pt)  '主要点と要素
    Private IP_Pt As Clo_Pt
    Private Ltot As Double              '全体の曲線長 (m)
    Private Tani As Double              '作図単位 m = 1、mm = 1000
    Private Kami As Double              '用紙上の mm を作図単位に直す倍率
    Private Muki As Integer             '左曲り 1、右曲り -1

    ''' <summary>
    ''' 曲線に沿って始点から S (m) の点。各要素はクロソイドの原点からの座標 (clo_calc.Xn, Yn) を、
    ''' 要素の始点を原点、その接線を X 軸にして置き直します。u が減る向きは Y を反転して同じ側に
    ''' 曲がります。右曲りは Y と角度を反転します。
    ''' </summary>
    Private Function Clo_Pos(ByVal S As Double) As Clo_Pt
        ' Elem is built with rising start distances E(4), so the loop keeps the last element whose
        ' start is at or before S. An S below 0 stays on element 1, and an S beyond Ltot runs on
        ' along the last element.
        Dim E As Double() = Elem(0)
        For Each E1 As Double() In Elem
            If S >= E1(4) Then E = E1
        Next
        ' u moves from the element's start u by the distance into the element, in the element's
        ' direction. With A = 100, R = 200 and E(2) = -1, E(1) is 50, and a point 10 m into the
        ' element gives u = 40, nearer the clothoid origin.
        Dim u As Double = E(1) + E(2) * (S - E(4))
        Dim Kaku0 As Double = CALC.τrg(E(1), E(0))
        Dim Bx As Double = CALC.Xn(E(1), E(0)), By As Double = E(2) * CALC.Yn(E(1), E(0))
        Dim Px As Double = CALC.Xn(u, E(0)), Py As Double = E(2) * CALC.Yn(u, E(0))
        ' When u shrinks, By was mirrored by E(2), so the local axis is turned by π − Kaku0
        ' instead of Kaku0.
        Dim Rot As Double = If(E(2) > 0, Kaku0, Math.PI - Kaku0)
        ' The local coordinates are in metres and are scaled to drawing units here. Right curves
        ' then flip Y through Muki before the point is placed at the element start E(5), E(6) with
        ' angle E(7).
        Dim Lx As Double = ChgAxis(Px, Py, Bx, By, Rot, 1) * Tani
        Dim Ly As Double = ChgAxis(Px, Py, Bx, By, Rot, 2) * Tani * Muki
        Dim Pt As New Clo_Pt
        Pt.S = S
        Pt.X = ChgAxisS(Lx, Ly, E(5), E(6), E(7), 1)
        Pt.Y = ChgAxisS(Lx, Ly, E(5), E(6), E(7), 2)
        ' The tangent turns by the change of τ between the start u and u. E(2) keeps the turn in
        ' the same sense when u decreases, and Muki reverses it for right curves.
        Pt.Kaku = E(7) + Muki * E(2) * (CALC.τrg(u, E(0)) - Kaku0)
        Return Pt
    End Function

    ''' <summary>
    ''' 点から左へ D (右は負、0 は点そのもの) 離れた点 {X, Y, 0}。
    ''' </summary>
    Private Function Yoko(ByVal Pt As Clo_Pt, ByVal D As Double) As Double()
        Return XYL90Pt(Pt.X, Pt.Y, Pt.X + Math.Cos(Pt.Kaku), Pt.Y + Math.Sin(Pt.Kaku), 0, -D)
    End Function

    ''' <summary>
    ''' 測点名 "No.k+m" (1 No = 20m)。m は Maru 桁に丸め、0 の時は "No.k"。
    ''' </summary>
    Private Function Sta_Name(ByVal Sta As Double, ByVal Maru As Integer) As String
        ' The 1e-9 keeps a sum such as 39.9999999999, meant as 40, from falling back to No.1.
        Dim No As Integer = Math.Floor(Sta / 20 + 0.000000001)
        Dim m As Double = Math.Round(Sta - No * 20, Maru, MidpointRounding.AwayFromZero)
        ' Rounding can push m up to 20. Sta = 59.996 with Maru = 2 gives No = 2 and m = 20.00,
        ' which becomes "No.3".
        If m >= 20 Then
            No += 1
            m -= 20
        End If
        If m = 0 Then Return "No." & No
        Return "No." & No & "+" & Format(m, Marume2(Maru))
    End Function

    ''' <summary>
    ''' 画面の入力から作図するもの (中心線の点、測点、主要点、IP) を求めます。
    ''' </summary>
    Private Sub clo_cl()
        CALC = New clo_calc
        Dim A As Double = Val(Text_cloA.Text)
        Dim R1 As Double = Val(Text_cloR1.Text)
        Dim R2 As Double = Val(Text_cloR2.Text)
        Dim Pt As New Clo_Pt
        ' Tani and Muki must be set before the first Clo_Pos call below, because Clo_Pos reads
        ' both.
        Tani = If(Opt_mmdrw.Checked, 1000, 1)
        Kami = Val(Comb_scl.Text) / 1000 * Tani
        Muki = If(Opt_cloR.Checked, -1, 1)

        ' 要素1: 始点KA側は R1 から R2 へ、片側の始点KE側は R2 から R1 へ
        Elem = New List(Of Double())
        ' Element 1 always starts at the drawing origin with angle 0. In the one-side KE case it
        ' starts at radius R2 and runs toward the clothoid origin. Otherwise it starts at R1, or
        ' at u = 0 when R1 is 0 or less, and runs outward.
        If Opt_Side.Checked And Opt_KE.Checked Then
            Elem.Add({A, A ^ 2 / R2, -1, Clo_Len1(), 0, 0, 0, 0})
        Else
            Elem.Add({A, If(R1 > 0, A ^ 2 / R1, 0), 1, Clo_Len1(), 0, 0, 0, 0})
        End If
        ' 基本型の要素2: 要素1の終点から同じ接線と半径で続き、R2 から Re へ
        If Opt_BothSide.Checked Then
            Dim A2 As Double = Val(Text_cloA2.Text)
            ' The junction is computed before element 2 is added. Once element 2 is in the list, S
            ' = L1 would select element 2 itself, whose start values are the ones being computed
            ' here.
            Pt = Clo_Pos(Elem(0)(3))
            Elem.Add({A2, A2 ^ 2 / R2, -1, Clo_Len2(), Elem(0)(3), Pt.X, Pt.Y, Pt.Kaku})
        End If
        Ltot = Elem.Sum(Function(E) E(3))

        ' 中心線の点: 要素ごとに作図ピッチ毎か分割数で等分、要素の終点も
        CL_Pt = New List(Of Clo_Pt)
        For Each E As Double() In Elem
            Dim n As Integer
            ' The 1e-6 stops an exact multiple from adding a step. L = 40 with pitch 10 gives n =
            ' 4 and points at 0, 10, 20, 30, 40. L = 45 gives n = 5 and points at 0 through 40,
            ' then 45.
            If Opt_pit.Checked Then n = Math.Ceiling(E(3) / Val(Text_pit.Text) - 0.000001) Else n = Val(Text_dvi.Text)
            Dim Pitch As Double = If(Opt_pit.Checked, Val(Text_pit.Text), E(3) / n)
            ' After the first element, k starts at 1, because k = 0 is the previous element's end
            ' point, which is already in the list.
            For k As Integer = If(CL_Pt.Count = 0, 0, 1) To n
                ' The last point is placed at exactly E(3), so rounding of k * Pitch never leaves
                ' the element end short.
                CL_Pt.Add(Clo_Pos(E(4) + If(k = n, E(3), k * Pitch)))
            Next
        Next

        ' 始点の測点 "No + m"。卵型を始点KA側から作図する時は KA 点の測点なので、A²/R1 先が始点です。
        Dim Sp() As String = Split(Txt_StartNo.Text & "+", "+")
        Dim Sta0 As Double = Val(Sp(0)) * 20 + Val(Sp(1))
        If Elem(0)(2) > 0 Then Sta0 += Elem(0)(1)
        Dim MaruNo As Integer = Val(Cmb_MaruNo.Text)

        No_Pt = New List(Of Clo_Pt)
        If Chk_No_Pitch.Checked Then
            Dim P As Double = Val(Txt_No_Pitch.Text)
            ' Every multiple of P between Sta0 and Sta0 + Ltot gets a point. With Sta0 = 72.5,
            ' Ltot = 60 and P = 20, k runs from 4 to 6, and stations 80, 100 and 120 land at S =
            ' 7.5, 27.5 and 47.5.
            For k As Integer = Math.Ceiling(Sta0 / P - 0.000001) To Math.Floor((Sta0 + Ltot) / P + 0.000001)
                Pt = Clo_Pos(k * P - Sta0)
                Pt.Name = Sta_Name(k * P, MaruNo)
                No_Pt.Add(Pt)
            Next
        End If
        If Chk_TNo.Checked Then
            Dim Kyori() As String = Nothing
            Dim Name() As String = Nothing
            Dim EndRow As Integer = Get_DGV_EndRow2(DataGridView1, 0)
            Get_DGV_DataStr(DataGridView1, EndRow, 0, Kyori)
            Get_DGV_DataStr(DataGridView1, EndRow, 1, Name)
            ' Table distances go straight into Clo_Pos, so they are measured from the drawing
            ' start, not from Sta0.
            For i As Integer = 0 To EndRow
                Pt = Clo_Pos(Val(Kyori(i)))
                Pt.Name = Name(i)
                No_Pt.Add(Pt)
            Next
        End If

        ' 主要点 (KA、KE) と要素 (A、R、L)
        Main_Pt = New List(Of Clo_Pt)
        If Chk_MainPoint.Checked Then
            ' The loop runs one past the last element to add the end point at Ltot, and names are
            ' taken by index. A curve starting at R1 gives KA, KE and, with a second element, KA
            ' again. A curve starting at R2 gives KE, then KA.
            Dim Names() As String = If(Elem(0)(2) > 0, {"KA", "KE", "KA"}, {"KE", "KA"})
            For i As Integer = 0 To Elem.Count
                Dim S As Double = If(i < Elem.Count, Elem(i)(4), Ltot)
                Pt = Clo_Pos(S)
                Pt.Name = Names(i) & " " & Sta_Name(Sta0 + S, MaruNo)
                Main_Pt.Add(Pt)
            Next
            If Chk_Yoso.Checked Then
                Dim MaruL As String = Marume2(Val(Cmb_MaruL.Text))
                For Each E As Double() In Elem
                    Pt = Clo_Pos(E(4) + E(3) / 2)
                    ' Each label sits at the middle of its element, and the R shown is R2 for
                    ' every element.
                    Pt.Name = "A=" & Format(E(0), MaruL) & " R=" & Format(R2, MaruL) & " L=" & Format(E(3), MaruL)
                    Main_Pt.Add(Pt)
                Next
            End If
        End If

        ' IP: 始点と終点の接線の交点
        Dim P0 As Clo_Pt = CL_Pt(0), Pe As Clo_Pt = CL_Pt.Last
        ' Each tangent is given as the point plus a point one unit along its angle, and the IP is
        ' where the start and end tangents cross.
        IP_Pt.X = LineCrsPt(P0.X, P0.Y, P0.X + Math.Cos(P0.Kaku), P0.Y + Math.Sin(P0.Kaku), Pe.X, Pe.Y, Pe.X + Math.Cos(Pe.Kaku), Pe.Y + Math.Sin(Pe.Kaku), 1)
        IP_Pt.Y = LineCrsPt(P0.X, P0.Y, P0.X + Math.Cos(P0.Kaku), P0.Y + Math.Sin(P0.Kaku), Pe.X, Pe.Y, Pe.X + Math.Cos(Pe.Kaku), Pe.Y + Math.Sin(Pe.Kaku), 2)
        IP_Pt.Name = "IP." & Txt_StartIP.Text
    End Sub

    ''' <summary>
    ''' 画層タブで選んだ画層に置きます (現在画層は図面の現在画層、図面にない画層は追加)。
    ''' </summary>
    Private Sub Set_Layer(ByVal Ent As Object, ByVal Cmb As ComboBox)
        If Cmb.Text = "現在画層" Then
            Ent.Layer = Adoc.ActiveLayer.Name
        Else
            Ent.Layer = Adoc.Layers.Add(Cmb.Text).Name
        End If
        Ent.Update()
    End Sub

    ''' <summary>
    ''' 幅員 W (m) に、左 (Side = 1) か右 (Side = -1) の拡幅を加えた、始点から S の位置の幅。
    ''' </summary>
    Private Function Haba(ByVal W As Double, ByVal Side As Integer, ByVal S As Double) As Double
        ' Without the widening box W is returned unchanged. Side > 0 reads the left boxes, and any
        ' other value reads the right ones.
        If (If(Side > 0, Chk_dWL, Chk_dWR)).Checked Then
            Dim W1 As Double = Val(If(Side > 0, Text_dWL1, Text_dWR1).Text)
            Dim W2 As Double = Val(If(Side > 0, Text_dWL2, Text_dWR2).Text)
            W += If(Opt_Kousuri.Checked, CALC.DeltaWn(W1, W2, Ltot, S), CALC.DeltaW(W1, W2, Ltot, S))
        End If
        Return W
    End Function

    ''' <summary>
    ''' 中心線 (Side = 0) か幅員 W の線を、ポリラインかスプラインで作図します。
    ''' </summary>
    Private Sub Draw_Line(ByVal W As Double, ByVal Side As Integer, ByVal Cmb As ComboBox)
        Dim Vtx As New List(Of Double)
        For Each Pt As Clo_Pt In CL_Pt
            ' Side 1 offsets to the left and -1 to the right. The width in metres is widened for
            ' the point's S and then converted to drawing units with Tani.
            Vtx.AddRange(Yoko(Pt, If(Side = 0, 0, Side * Haba(W, Side, Pt.S) * Tani)))
        Next
        If Opt_sply.Checked Then
            Dim P0 As Clo_Pt = CL_Pt(0), Pe As Clo_Pt = CL_Pt.Last
            ' The spline gets the start and end tangent directions, so its ends follow the curve.
            Set_Layer(Adoc.ModelSpace.AddSpline(Vtx.ToArray, {Math.Cos(P0.Kaku), Math.Sin(P0.Kaku), 0}, {Math.Cos(Pe.Kaku), Math.Sin(Pe.Kaku), 0}), Cmb)
        Else
            ' A light-weight polyline takes X, Y pairs, so the Z of each {X, Y, 0} is dropped:
            ' {x0, y0, 0, x1, y1, 0} becomes {x0, y0, x1, y1}.
            Set_Layer(Adoc.ModelSpace.AddLightWeightPolyline(Vtx.Where(Function(v, i) i Mod 3 <> 2).ToArray), Cmb)
        End If
        Threading.Thread.Sleep(Ti)
    End Sub

    ''' <summary>
    ''' 点の横断法線 (内側は曲線の内側だけ) と測点記号。
    ''' </summary>
    Private Sub Draw_Housen(ByVal Pt As Clo_Pt)
        If Chk_BL.Checked Then
            Dim BL As Double = Val(Text_BL.Text) * Tani
            ' With Chk_NO2 checked, the line runs BL from the point toward side Muki, which is the
            ' left for a left curve. Otherwise the line is centred, running from BL/2 right to
            ' BL/2 left.
            Set_Layer(Adoc.ModelSpace.AddLine(Yoko(Pt, If(Chk_NO2.Checked, 0, -BL / 2)), Yoko(Pt, If(Chk_NO2.Checked, Muki * BL, BL / 2))), Cmb_Lay_BL)
        End If
        ' Text_NO is a diameter in paper mm. Multiplying by Kami and halving gives the radius in
        ' drawing units.
        If Chk_NO.Checked Then Set_Layer(Adoc.ModelSpace.AddCircle(Yoko(Pt, 0), Val(Text_NO.Text) * Kami / 2), Cmb_Lay_NoTxt)
    End Sub

    ''' <summary>
    ''' 入力をチェックし、クロソイドを AutoCAD の図面に作図します。
    ''' </summary>
    Public Sub Draw_Closoid()
        Call Chek_Text()
        ' Nothing is opened or drawn when Chek_Text has left Chek_1 at 1.
        If Chek_1 = 1 Then Exit Sub
        Try
            ' These early exits still run the Finally block but skip the closing TopMost = True.
            ' TopMost is only cleared later, so it stays as it was.
            If GetAcad() Is Nothing Then
                Exit Sub
            End If
            If GetActiveDocument() Is Nothing Then
                Exit Sub
            End If
            If GetDWGName() Is Nothing Then
                Exit Sub
            End If
            TopMost = False '最前面表示を解除
            ACAD_Activate()
            ' The undo marks bracket the drawing, so one undo removes it. clo_cl must run before
            ' any drawing step, because every step below reads the lists and values it fills.
            Adoc.StartUndoMark()
            Call clo_cl()

            '中心線と幅員
            If Opt_CLTr.Checked Then Draw_Line(0, 0, Cmb_Lay_Center)
            For i As Integer = 0 To DataGridView2.RowCount - 1
                ' In each row, columns 0 and 1 hold the flag and width for the left line, and
                ' columns 2 and 3 hold them for the right line.
                If Chk_On(DataGridView2.Item(0, i).Value) Then Draw_Line(Val(DataGridView2.Item(1, i).Value), 1, Cmb_Lay_Hukuin)
                If Chk_On(DataGridView2.Item(2, i).Value) Then Draw_Line(Val(DataGridView2.Item(3, i).Value), -1, Cmb_Lay_Hukuin)
            Next

            '作図点の横断法線と測点記号
            If Chk_BL.Checked Or Chk_NO.Checked Then
                CL_Pt.ForEach(AddressOf Draw_Housen)
                Threading.Thread.Sleep(Ti)
            End If

            '測点: 名称は測点方向の側に測点離れ
            Dim Side As Integer = If(Opt_No_L.Checked, 1, -1)
            For Each Pt As Clo_Pt In No_Pt
                Set_Layer(Adoc.ModelSpace.AddText(Pt.Name, Yoko(Pt, Side * Val(Text_NOtxt_Off.Text) * Kami), Val(Text_NOtxt.Text) * Kami), Cmb_Lay_NoTxt)
                ' Station points also get the normal line and circle, just as the centre-line
                ' points do.
                Draw_Housen(Pt)
                Threading.Thread.Sleep(Ti)
            Next

            '主要点と要素
            For Each Pt As Clo_Pt In Main_Pt
                Set_Layer(Adoc.ModelSpace.AddText(Pt.Name, Yoko(Pt, Side * Val(Txt_SNoOff.Text) * Kami), Val(Text_NOtxt.Text) * Kami), Cmb_Lay_NoTxt)
                Threading.Thread.Sleep(Ti)
            Next

            'IP
            If Chk_IP.Checked Then
                Dim IP As Double() = {IP_Pt.X, IP_Pt.Y, 0}
                ' The text height is taken from Txt_IPTxt when Chk_IPTxt is checked; otherwise it
                ' uses the station text height.
                Set_Layer(Adoc.ModelSpace.AddText(IP_Pt.Name, IP, If(Chk_IPTxt.Checked, Val(Txt_IPTxt.Text), Val(Text_NOtxt.Text)) * Kami), Cmb_Lay_IPTxt)
                If Chk_IPNo.Checked Then Set_Layer(Adoc.ModelSpace.AddCircle(IP, Val(Txt_IPNo.Text) * Kami / 2), Cmb_Lay_IPNo)
                If Chk_IPLine.Checked Then
                    Set_Layer(Adoc.ModelSpace.AddLine(Yoko(CL_Pt(0), 0), IP), Cmb_Lay_IPLine)
                    Set_Layer(Adoc.ModelSpace.AddLine(IP, Yoko(CL_Pt.Last, 0)), Cmb_Lay_IPLine)
                End If
            End If
            Adoc.EndUndoMark()

        Catch ex As Exception
            Beep()
            MsgBox("予期せぬエラーが発生しました、「クロソイド作図」を終了します。" & vbCr & "ご迷惑をおかけして申し訳ございません", vbQuestion, "エラーが発生しました")

        Finally
            ACAD_Kaiho(False)
        End Try
        ' This line is reached after a successful drawing and after a caught error, but not after
        ' the early exits above.
        TopMost = True
    End Sub

End Class
