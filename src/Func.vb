''' <summary>
''' Plane and vector geometry helpers for coordinate work, plus readers that pull column values out
''' of a DataGridView. Most scalar routines compute a whole point internally but return one
''' component picked by a selector argument (1 = X, 2 = Y, and sometimes 3 = angle, height or
''' radius), so a caller that needs a full point calls them twice with the same inputs. Failures
''' show up as a return value of 0 or a text string, and through the shared fields ClasErr1,
''' ClasErr2 and CalErr. Arc_GetPointAtDist feeds arc_p2, which relies on line_Angl and Arc_dist.
''' arc_p3 also uses Atn360 and ChgAxis, and XYL90Pt uses Atn360.
''' </summary>
Module Func

    ''' <summary>
    ''' Used for degree/radian conversion in line_Angl, arc_p2 and arc_p3, and for the half-circle
    ''' length in Arc_dist. Atn360 and ArcMidPt2D/3D use Math.PI instead, so the two groups can
    ''' differ in the last digits.
    ''' </summary>
    Private Const π = 3.14159265358979

    ''' <summary>
    ''' arc_p2, arc_p3 and Arc_dist set this to message text when they reject an input. This module
    ''' only sets it and never clears it, so a caller that wants to test it after a call must reset
    ''' it first.
    ''' </summary>
    Public ClasErr1 As String
    ''' <summary>
    ''' arc_p2 and arc_p3 set this when the RT selector is not 1, 2 or 3. It is set after the point
    ''' has already been computed.
    ''' </summary>
    Public ClasErr2 As String
    ''' <summary>
    ''' Cir_Center_2P_2 resets this to False on entry and sets it True when no circle of the given
    ''' radius passes through both points.
    ''' </summary>
    Public CalErr As Boolean

    ''' <summary>
    ''' 外積を求める
    ''' </summary>
    ''' <param name="x1">始点のX座標</param>
    ''' <param name="y1">始点のY座標</param>
    ''' <param name="z1">始点のZ座標</param>
    ''' <param name="x2">終点のX座標</param>
    ''' <param name="y2">終点のY座標</param>
    ''' <param name="z2">終点のZ座標</param>
    ''' <param name="xyz">取り出したい座標   X=1 Y=2 Z=3</param>
    Public Function MyCrossProduct(ByVal x1, ByVal y1, ByVal z1, ByVal x2, ByVal y2, ByVal z2, ByVal xyz) As Double
        Dim outx As Double
        Dim outy As Double
        Dim outz As Double

        ' Standard cross product (x1,y1,z1) × (x2,y2,z2). For example, (1,0,0) × (0,1,0) gives
        ' (0,0,1), so selector 3 returns 1.
        outx = y1 * z2 - (z1 * y2)
        outy = z1 * x2 - (x1 * z2)
        outz = x1 * y2 - (y1 * x2)

        ' A selector other than 1, 2 or 3 falls through and returns 0, which looks the same as a
        ' genuine zero component.
        MyCrossProduct = 0

        Select Case xyz
            Case 1
                MyCrossProduct = outx
            Case 2
                MyCrossProduct = outy
            Case 3
                MyCrossProduct = outz
        End Select

    End Function

    ''' <summary>
    ''' 内積
    ''' </summary>
    ''' <param name="typ">2D/3D  2/3</param>
    Public Function MyDotPuroduct(ByVal x1, ByVal y1, ByVal z1, ByVal x2, ByVal y2, ByVal z2, ByVal typ) As Double

        ' typ 2 ignores z1 and z2, so 3D points can be passed for a plane calculation; any other
        ' typ returns 0. Example: (3,4) with (4,-3) under typ 2 gives 12 - 12 = 0.
        MyDotPuroduct = 0
        Select Case typ
            Case 2
                MyDotPuroduct = x1 * x2 + y1 * y2
            Case 3
                MyDotPuroduct = x1 * x2 + y1 * y2 + z1 * z2
        End Select

    End Function

    Public Function Angle_2Line_2D(ByVal x1, ByVal y1, ByVal z1,
                                   ByVal x2, ByVal y2, ByVal z2) As Double
        '角度 radianが返る
        '2線の角度 45度=π/4 90度=π/2 180度=π 360=2π ...

        Dim bunshi As Double
        Dim subL1 As Double
        Dim subL2 As Double
        Dim bunbo As Double

        ' Both points are treated as vectors from the origin, not as the two ends of one line. The
        ' z values are passed on, but the typ 2 dot product ignores them.
        bunshi = MyDotPuroduct(x1, y1, z1, x2, y2, z2, 2)
        subL1 = Math.Sqrt(x1 ^ 2 + y1 ^ 2)
        subL2 = Math.Sqrt(x2 ^ 2 + y2 ^ 2)
        bunbo = subL1 * subL2

        ' Acos of dot/(|v1|·|v2|) gives the unsigned angle in 0..π, so the turning direction is
        ' lost: (1,0) with (0,-1) gives π/2, the same as (1,0) with (0,1). A zero-length vector
        ' makes both dot and divisor 0, and the result is NaN.
        Angle_2Line_2D = Math.Acos(bunshi / bunbo)

    End Function

    ''' <summary>
    ''' ２直線の交点を求める
    ''' </summary>
    ''' <param name="XY">X座標 ＝1、Y座標 ＝2</param>
    Public Function LineCrsPt(ByVal X1, ByVal Y1, ByVal X2, ByVal Y2, ByVal X3, ByVal Y3, ByVal X4, ByVal Y4, ByVal XY) As Double

        Dim W As Double
        Dim T As Double
        Dim S As Double
        Dim RX As Double
        Dim RY As Double

        ' W is the 2D cross product of the directions P1→P2 and P3→P4. It is zero when the lines
        ' are parallel or when either pair of points coincides.
        W = (Y2 - Y1) * (X4 - X3) - (X2 - X1) * (Y4 - Y3)

        ' Parallel or nearly parallel lines (|W| ≤ 1e-8) return 0 for both coordinates, the same
        ' value an intersection at 0 would give.
        If (Math.Abs(W) = 0 Or Math.Abs(W) <= 1.0E-08) Then
            LineCrsPt = 0
            Exit Function
        End If

        T = ((Y3 - Y1) * (X4 - X3) - (X3 - X1) * (Y4 - Y3)) / W
        S = ((Y3 - Y1) * (X2 - X1) - (X3 - X1) * (Y2 - Y1)) / W

        ' Example: P1(0,0), P2(2,2), P3(0,2), P4(2,0) give W = 2·2 - 2·(-2) = 8 and T = (2·2 -
        ' 0)/8 = 0.5, so the result is (1,1).
        RX = X1 + T * (X2 - X1)
        RY = Y1 + T * (Y2 - Y1)

        Select Case XY
            Case 1
                LineCrsPt = RX
            Case 2
                LineCrsPt = RY
            Case Else
                LineCrsPt = 0
        End Select

    End Function

    ''' <summary>
    ''' 座標変更 実座標「基準点座標」＝＞　有効数字桁数0
    ''' </summary>
    ''' <param name="X0">変更する点のX座標</param>
    ''' <param name="Y0">変更する点のY座標</param>
    ''' <param name="X1">基準点座標 X</param>
    ''' <param name="Y1">基準点座標 Y</param>
    ''' <param name="R">回転角度  Rad</param>
    ''' <param name="XY">座標指定  X座標=1  Y座標=2</param>
    Public Function ChgAxis(ByVal X0, ByVal Y0, ByVal X1, ByVal Y1, ByVal R, ByVal XY)

        Dim Dx As Double
        Dim Dy As Double
        Dim GenX As Double
        Dim GenY As Double
        Dim Xa As Double
        Dim Ya As Double

        ' Moves the point so the base point becomes the origin, then rotates by -R. This expresses
        ' a real coordinate in a frame whose X axis points at angle R; ChgAxisS reverses it.
        GenX = X0 - X1
        GenY = Y0 - Y1

        ' Example: point (1,1), base (0,0) and R = π/2 give Xa = 0 + 1 = 1 and Ya = 0 - 1 = -1.
        Xa = GenX * Math.Cos(R) + GenY * Math.Sin(R)
        Ya = GenY * Math.Cos(R) - GenX * Math.Sin(R)

        ' The result is untyped, so a bad selector returns the text "Error" instead of a number.
        ' Assigning that to a Double raises a conversion error.
        Select Case XY
            Case 1
                ChgAxis = Xa
            Case 2
                ChgAxis = Ya
            Case Else
                ChgAxis = "Error"
        End Select

    End Function

    ''' <summary>
    ''' 座標変更 基準点座標＝＞実座標 丸め 有効数字桁数 0
    ''' </summary>
    ''' <param name="X0">変更する点のX座標</param>
    ''' <param name="Y0">変更する点のY座標</param>
    ''' <param name="X1">基準点座標 X</param>
    ''' <param name="Y1">基準点座標 Y</param>
    ''' <param name="R">回転角度  Rad</param>
    ''' <param name="Xa">変更座標点X座標　写し元</param>
    ''' <param name="Ya">変更座標点Y座標　写し元</param>
    ''' <param name="Maru">-1 丸めない 0～ 小数点位置</param>
    Public Sub ChgAxisS_Ref_Maru(ByVal X0, ByVal Y0, ByVal X1, ByVal Y1, ByVal R, ByRef Xa, ByRef Ya, ByVal Maru)

        Dim RRx As Double
        Dim RRy As Double

        Dim Re1 As Double
        Dim Re2 As Double

        ' Rotates the local point by +R about the origin, then shifts it by the base point, which
        ' is the reverse of ChgAxis. Both coordinates come back through the ByRef Xa and Ya, so
        ' one call gives the whole point.
        Re1 = Math.Cos(R)
        Re2 = Math.Sin(R)

        RRx = X0 * Re1 - Y0 * Re2
        RRy = X0 * Re2 + Y0 * Re1

        RRx += X1
        RRy += Y1

        ' Maru ≥ 0 rounds to that many decimals with halves going away from zero, so 2.5 with Maru
        ' 0 becomes 3 and -2.5 becomes -3. Math.Round rejects Maru above 15 with
        ' ArgumentOutOfRangeException. Any negative Maru keeps full precision.
        If Maru >= 0 Then
            Xa = Math.Round(RRx, Maru, MidpointRounding.AwayFromZero)
            Ya = Math.Round(RRy, Maru, MidpointRounding.AwayFromZero)

        Else
            Xa = RRx
            Ya = RRy
        End If


    End Sub

    Public Function Atn360(ByVal x0, ByVal y0, ByVal X1, ByVal Y1)

        'atnが7ラジアンを超えない一本調子の逆正接関数(点aと点bの間の角を計算する。
        'atnはΠ（π）の範囲外の入力に対し値を返さない)
        'x0,y0点からみた X1,Y1へ対する角度を返します。
        'radianで出力

        Dim X As Double
        Dim Y As Double
        Dim pi0 As Double

        pi0 = Math.PI

        ' The result runs from 0 up to, but not including, 2π, counter-clockwise from +X. Points
        ' on the axes are handled before any division, so Atan never divides by a zero X, and
        ' coincident points give 0.
        X = X1 - x0
        Y = Y1 - y0

        'X Y とも０
        If X = 0 And Y = 0 Then Atn360 = 0 : Exit Function

        'X プラス側
        If X > 0 And Y = 0 Then Atn360 = 0 : Exit Function
        ' Straight up gives π/2, and straight down gives 3π/2 rather than -π/2, which keeps every
        ' result non-negative.
        If X = 0 And Y > 0 Then Atn360 = pi0 / 2 : Exit Function
        'X マイナス側
        If X < 0 And Y = 0 Then Atn360 = pi0 : Exit Function
        If X = 0 And Y < 0 Then Atn360 = pi0 * 3 / 2 : Exit Function

        '各象限
        If X > 0 And Y > 0 Then Atn360 = Math.Atan(Math.Abs(Y) / Math.Abs(X)) : Exit Function
        ' Second quadrant: π/2 - atan(|Y|/|X|) + π/2 equals π - atan(|Y|/|X|), so from (0,0) to
        ' (-1,1) gives 3π/4.
        If X < 0 And Y > 0 Then Atn360 = pi0 / 2 - Math.Atan(Math.Abs(Y) / Math.Abs(X)) + pi0 / 2 : Exit Function
        ' Third quadrant adds π to the reference angle, so (-1,-1) gives 5π/4.
        If X < 0 And Y < 0 Then Atn360 = (Math.Atan(Math.Abs(Y) / Math.Abs(X))) + pi0 : Exit Function
        ' Fourth quadrant gives 2π - atan(|Y|/|X|), so (1,-1) gives 7π/4 and the value stays below
        ' 2π.
        If X > 0 And Y < 0 Then Atn360 = pi0 / 2 - Math.Atan(Math.Abs(Y) / Math.Abs(X)) + pi0 * 3 / 2 : Exit Function


    End Function

    ''' <summary>
    ''' ２点間の距離でＬ走る
    ''' </summary>
    ''' <param name="XY">X座標 ＝1、Y座標 ＝2</param>
    Public Function Hirei(ByVal X1, ByVal Y1, ByVal x2, ByVal y2, ByVal L, ByVal XY)

        ' Moves from point 1 toward point 2 by distance L on the straight line, scaling the
        ' difference vector by L/W. An L larger than the point distance overshoots point 2, and a
        ' negative L goes backwards.
        Dim SW As Double
        Dim SH As Double
        Dim W As Double
        Dim X As Double
        Dim Y As Double

        'WとH
        SW = x2 - X1
        SH = y2 - Y1
        'WとHで斜線の長さを求めます
        'W＝（SW^2+SH^2）^(1/2)
        W = SW ^ 2 + SH ^ 2
        W = Math.Sqrt(W)

        ' Example: (0,0)→(3,4) has W = 5, so L = 10 gives (6,8). Coincident points make W zero and
        ' both coordinates NaN.
        X = (L / W) * SW + X1
        Y = (L / W) * SH + Y1

        ' A selector other than 1 or 2 leaves the untyped result as Nothing.
        If XY = 1 Then Hirei = X : Exit Function
        If XY = 2 Then Hirei = Y : Exit Function

    End Function

    ''' <summary>
    ''' 直線に対する垂線脚の座標を計算により求める
    ''' </summary>
    ''' <param name="X1">定数１ x座標</param>
    ''' <param name="Y1">定数１ y座標</param>
    ''' <param name="x2">定数２ x座標</param>
    ''' <param name="y2">定数２ y座標</param>
    ''' <param name="XP">垂線脚を求める点座標x = Xp</param>
    ''' <param name="YP">垂線脚を求める点座標y = Yp</param>
    ''' <param name="XY">Ｘ座標を求めるときに  = 1 Ｙ座標を求めるときに = 2 直線と垂線で構成する直角三角形の高さを求める  =3</param>
    Public Function Vertical_Line(X1 As Double, Y1 As Double, x2 As Double, y2 As Double, XP As Double, YP As Double, XY As Integer)

        Dim Vx As Double
        Dim Vy As Double
        Dim L As Double
        Dim FootX As Double
        Dim FootY As Double
        Dim B As Double
        Dim Ret
        'ｂを３目の確認戻り値として登録しておく

        L = Math.Sqrt((x2 - X1) ^ 2 + (y2 - Y1) ^ 2)
        ' Vx and Vy form the unit direction from point 1 to point 2. If the two points coincide, L
        ' is 0 and every result becomes NaN.
        Vx = (x2 - X1) / L
        Vy = (y2 - Y1) / L

        'Ｖx,Ｖyは点１から点２の方向ベクトルの単位ベクトル
        B = Math.Abs(-(XP - X1) * Vy + (YP - Y1) * Vx)
        ' B, computed just above, is the absolute 2D cross product of P - point 1 with the unit
        ' direction, which is the perpendicular distance to the line. L is reused here as the
        ' signed projection of P onto the direction, measured from point 1.
        L = (XP - X1) * Vx + (YP - Y1) * Vy
        ' Example: line (0,0)-(10,0) with P(3,4) gives L = 3, foot (3,0) and B = |-(3·0) + 4·1| =
        ' 4.
        FootX = L * Vx + X1
        FootY = L * Vy + Y1

        ' Selector 3 returns the distance B. A value outside 1..3 returns a text message instead
        ' of a number.
        Select Case XY
            Case 1
                Ret = FootX
            Case 2
                Ret = FootY
            Case 3
                Ret = B
            Case Else
                Ret = "引数不適"
        End Select

        Vertical_Line = Ret

    End Function

    ''' <summary>
    ''' 弧に沿って距離Ｌの点を求める
    ''' </summary>
    Public Function arc_p2(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double,
                           ByVal R0 As Double, ByVal F0 As Short, ByVal L0 As Double, ByVal V As Double, ByVal RT As Short) As Double
        ' r0 = 半径　X1,Y1 = 円弧を写す場合始点座標, X2, Y2円弧の終点座標
        ' F0=1 円弧の方向　左回り FO=-1 右回り (0は使用しない)
        ' L0 = 始点から円弧に沿って移動距離
        ' V = ラジアンで円弧の開き角度 -2π > V >2π, RT = 1 X座標 2, Y座標 3 角度
        Dim Lin As Double
        ' Walks L0 along an arc of radius R0 that joins (X1,Y1) and (X2,Y2), then returns X, Y or
        ' an angle of the reached point for RT 1, 2 or 3. It works with chords throughout. Lin is
        ' the direction of the start-to-end chord, Delta is half the central angle of the whole
        ' arc, and VR is half the central angle of the part walked. The target lies at chord
        ' distance L1 = 2·R0·sin(VR) from the start, in direction Lin ± (Delta - VR).
        Dim R00 As Double
        Dim L1 As Double
        Dim VR As Double
        Dim Cr As Double
        Dim KyoriL As Double
        Dim Dei1 As Double
        Dim Dei2 As Double
        Dim Delta As Double

        Dim PtX As Double
        Dim PtY As Double
        Dim Kakudo As Double

        '２点でできる直線の角度を求める(度　Degree)
        Lin = line_Angl(X1, Y1, X2, Y2) * π / 180

        'XY間の距離
        Dei1 = X2 - X1
        ' Coincident start and end points, or a zero distance, return 0 and set ClasErr1. Only the
        ' magnitude of L0 is used later, so -5 and 5 reach the same point.
        Dei2 = Y2 - Y1

        'XY間の距離Ｌとする
        'L=((Dei1^２　＋　Dei2^2)^1/2）

        If Dei1 = 0 And Dei2 = 0 Then
            arc_p2 = 0
            ClasErr1 = "値が適当でありません"
            Exit Function
        End If
        If L0 = 0 Then
            arc_p2 = 0
            ClasErr1 = "値が適当でありません"
            Exit Function
        End If
        KyoriL = Math.Sqrt(Dei1 ^ 2 + Dei2 ^ 2)

        'Ｌ0 = 円弧の長さL0

        Cr = Math.Sqrt(R0 ^ 2 - (KyoriL / 2) ^ 2)

        'L1 = 弦の長さ
        Delta = Arc_dist(R0, X1, Y1, X2, Y2, V) * 180 / π / R0 * π / 180 / 2
        'delta = ｶｰﾌﾞ角度の半分
        VR = Math.Abs(L0) * 180 / π / R0 * π / 180 / 2
        ' Delta and VR both reduce to arc length / R0 / 2, because the degree conversions cancel.
        ' For example, R0 = 10 and L0 = 5 give VR = 0.25 and L1 = 20·sin 0.25 ≈ 4.95. When L0
        ' equals the whole arc length, VR equals Delta, so R becomes Lin, L1 equals the chord, and
        ' the result is exactly (X2,Y2). If Arc_dist rejects its input, Delta is 0 and the walk
        ' still goes on.
        L1 = 2 * R0 * (Math.Sin(VR))

        ' V is read as the tangent of a quarter of the included angle, as Arc_GetPointAtDist
        ' passes it, so |V| ≤ 1 means an included angle of at most π. A major arc swaps which F0
        ' value gets which turning formula. An F0 other than 1 or -1 exits with the default 0 and
        ' no error text.
        If Math.Abs(V) <= 1 Then
            If F0 = 1 Then
                ' Kakudo, returned for RT 3, is the chord angle R shifted once more by VR and by a
                ' quarter turn. It is in radians and is not brought back into 0..2π.
                Dim R As Double = Lin + Delta - VR
                Kakudo = R - VR + (π / 2) '兼角度
                PtX = Math.Cos(R) * L1 + X1 'X
                PtY = Math.Sin(R) * L1 + Y1 'Y
            ElseIf F0 = -1 Then
                Dim R As Double = Lin - Delta + VR
                Kakudo = R + VR + (π / 2) '兼角度
                PtX = Math.Cos(R) * L1 + X1 'X
                PtY = Math.Sin(R) * L1 + Y1 'Y
            Else
                Exit Function
            End If
        Else
            If F0 = -1 Then
                Dim R As Double = Lin + Delta - VR
                Kakudo = R - VR + (π / 2) '兼角度
                PtX = Math.Cos(R) * L1 + X1 'X
                PtY = Math.Sin(R) * L1 + Y1 'Y
            ElseIf F0 = 1 Then
                Dim R As Double = Lin - Delta + VR
                Kakudo = R + VR + (π / 2) '兼角度
                PtX = Math.Cos(R) * L1 + X1 'X
                PtY = Math.Sin(R) * L1 + Y1 'Y
            Else
                Exit Function
            End If
        End If

        ' Return leaves with the chosen value. Only an RT outside 1..3 reaches the last two lines,
        ' which return 0 and set ClasErr2.
        Select Case RT
            Case 1
                Return PtX
            Case 2
                Return PtY
            Case 3
                Return Kakudo
        End Select

        arc_p2 = 0
        ClasErr2 = "引数エラー"
    End Function


    ''' <summary>
    ''' 円周上のlength0移動した座標を返す（長さ：円弧の形状による）
    ''' </summary>
    ''' <param name="Xr">回転の中心</param>
    ''' <param name="R0">半径</param>
    ''' <param name="F0">円弧の方向 Left=1 Right=-1</param>
    ''' <param name="L0">移動距離</param>
    ''' <param name="RT">Lenght移動      1=X 2=Y 3=角度</param>
    Public Function arc_p3(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double,
                           ByVal Xr As Double, ByVal Yr As Double,
                           ByVal R0 As Double, ByVal F0 As Short, ByVal L0 As Double, ByVal RT As Short) As Double
        ' r0 = 半径　X1,Y1 = 円弧を写す場合始点座標, X2, Y2円弧の終点座標
        ' F0=1 円弧の方向　左回り FO=-1 右回り (0は使用しない)
        ' L0 = 始点から円弧に沿って移動距離
        ' RT = 1 X座標 2, Y座標 3 角度

        Dim Lin As Double
        ' Performs the same chord-based walk as arc_p2, but derives the arc size from the centre
        ' (Xr,Yr) instead of taking V from the caller. KakeR becomes the tangent of a quarter of
        ' the included angle, and it decides minor versus major arc both here and in Arc_dist.
        Dim R00 As Double
        Dim L1 As Double
        Dim VR As Double
        Dim Cr As Double
        Dim KyoriL As Double
        Dim Dei1 As Double
        Dim Dei2 As Double
        Dim Delta As Double

        Dim Xp As Double
        Dim Yp As Double
        Dim Xs As Double
        Dim Ys As Double
        Dim KakeR As Double
        Dim Kyori As Double

        Dim PtX As Double
        Dim PtY As Double
        Dim Kakudo As Double

        'Xp = X座標を移動　Yp = Y座標を移動する
        Kyori = Atn360(Xr, Yr, X1, Y1)
        ' Kyori is the direction from the centre to the start point. Rotating the end point into a
        ' frame centred on (Xr,Yr), with its X axis through the start, makes Atn360 of the rotated
        ' end equal the counter-clockwise angle from start to end, in 0 up to 2π.
        Xp = ChgAxis(X2, Y2, Xr, Yr, Kyori, 1)
        Yp = ChgAxis(X2, Y2, Xr, Yr, Kyori, 2)

        ' Example: an end point 3π/2 counter-clockwise from the start gives tan(3π/8) ≈ 2.41, a
        ' major arc. An end point π/2 away gives tan(π/8) ≈ 0.41, a minor arc.
        KakeR = Math.Tan(Atn360(0, 0, Xp, Yp) / 4)

        '２点でできる直線の角度を求める(度　Degree)
        Lin = line_Angl(X1, Y1, X2, Y2) * π / 180

        'XY間の距離
        Dei1 = X2 - X1
        Dei2 = Y2 - Y1

        'XY間の距離Ｌとする
        'L=((Dei1^２　＋　Dei2^2)^1/2）

        If Dei1 = 0 And Dei2 = 0 Then
            arc_p3 = 0
            ClasErr1 = "値が適当でありません"
            Exit Function
        End If
        ' As in arc_p2, coincident ends or a zero distance return 0 and set ClasErr1. Only |L0| is
        ' used afterwards.
        If L0 = 0 Then
            arc_p3 = 0
            ClasErr1 = "値が適当でありません"
            Exit Function
        End If
        KyoriL = Math.Sqrt(Dei1 ^ 2 + Dei2 ^ 2)

        'Ｌ0 = 円弧の長さL0

        Cr = Math.Sqrt(R0 ^ 2 - (KyoriL / 2) ^ 2)

        'L1 = 弦の長さ
        Delta = Arc_dist(R0, X1, Y1, X2, Y2, KakeR) * 180 / π / R0 * π / 180 / 2
        'delta = ｶｰﾌﾞ角度の半分
        VR = Math.Abs(L0) * 180 / π / R0 * π / 180 / 2
        ' An R0 smaller than half the chord makes Arc_dist return 0 and set ClasErr1. Delta is
        ' then 0, but the walk still proceeds with that value.
        L1 = 2 * R0 * (Math.Sin(VR))

        ' The minor/major choice and the F0 mapping mirror arc_p2, with KakeR in place of V. An F0
        ' other than ±1 returns 0 without error text.
        If Math.Abs(KakeR) <= 1 Then    '劣弧
            If F0 = 1 Then
                Dim R As Double = Lin + Delta - VR
                Kakudo = R - VR + (π / 2) '兼角度
                PtX = Math.Cos(R) * L1 + X1 'X
                PtY = Math.Sin(R) * L1 + Y1 'Y
            ElseIf F0 = -1 Then
                Dim R As Double = Lin - Delta + VR
                Kakudo = R + VR + (π / 2) '兼角度
                PtX = Math.Cos(R) * L1 + X1 'X
                PtY = Math.Sin(R) * L1 + Y1 'Y
            Else
                Exit Function
            End If
        Else '優弧
            If F0 = -1 Then
                Dim R As Double = Lin + Delta - VR
                Kakudo = R - VR + (π / 2) '兼角度
                PtX = Math.Cos(R) * L1 + X1 'X
                PtY = Math.Sin(R) * L1 + Y1 'Y
            ElseIf F0 = 1 Then
                Dim R As Double = Lin - Delta + VR
                Kakudo = R + VR + (π / 2) '兼角度
                PtX = Math.Cos(R) * L1 + X1 'X
                PtY = Math.Sin(R) * L1 + Y1 'Y
            Else
                Exit Function
            End If
        End If

        ' RT 3 returns Kakudo in radians, not normalized. An RT outside 1..3 returns 0 and sets
        ' ClasErr2.
        Select Case RT
            Case 1
                Return PtX
            Case 2
                Return PtY
            Case 3
                Return Kakudo
        End Select

        arc_p3 = 0
        ClasErr2 = "引数エラー"
    End Function

    ''' <summary>
    ''' ２点から直線の角度を求める(度　Degree)
    ''' </summary>
    Public Function line_Angl(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double) As Double

        ' Returns the direction from point 1 to point 2 in degrees, 0 up to 360. It takes Atan of
        ' the slope and adds 180 or 360 according to the quadrant of the difference vector.
        Dim S1 As Double
        Dim S2 As Double
        Dim a As Double

        S1 = X2 - X1
        S2 = Y2 - Y1


        ' S1 = 0 is handled on its own in the two branches where S1 can be 0, so Atan never
        ' divides by zero there. Coincident points land in this first branch and give 90.
        If S1 >= 0 And S2 >= 0 Then
            '０ から９０

            If S1 = 0 Then
                a = 90
            Else
                ' Examples: S1 = 1, S2 = 1 gives 45; in the next branch, S1 = -1, S2 = 1 gives
                ' Atan(-1) = -45 plus 180 = 135.
                a = Math.Atan(S2 / S1) * 180 / π

            End If


        ElseIf S1 < 0 And S2 >= 0 Then
            a = 90
            '９０から１８０
            a = Math.Atan(S2 / S1) * 180 / π + 180

        ElseIf S1 < 0 And S2 < 0 Then
            '１８０から２７０
            a = Math.Atan(S2 / S1) * 180 / π + 180

        ElseIf S1 >= 0 And S2 < 0 Then
            '２７０から３６０
            If S1 = 0 Then
                ' S1 = 0 with S2 < 0 is straight down, which is 270.
                a = 270
            Else
                ' Example: S1 = 1, S2 = -1 gives -45 + 360 = 315.
                a = Math.Atan(S2 / S1) * 180 / π + 360

            End If

        End If

        Return (a)

    End Function

    ''' <summary>
    ''' ２点間の円弧距離 L を返す
    ''' </summary>
    Public Function Arc_dist(ByVal R As Double, ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal V As Double) As Double

        ' Returns the length along a circle of radius R between two points. It gives the minor arc
        ' when |V| ≤ 1 and the rest of the circle otherwise, with V read as in arc_p2. The half
        ' central angle is Atan((chord/2)/D1), where D1 is the distance from the centre to the
        ' chord.
        Dim X As Double
        Dim Y As Double
        Dim L1 As Double
        Dim L2 As Double
        Dim D1 As Double
        Dim a As Double

        '//// ２点間の円弧距離

        X = X2 - X1
        Y = Y2 - Y1
        L1 = 2 * R

        'XY間の直線の長さ
        L2 = Math.Sqrt(X ^ 2 + Y ^ 2)
        ' A chord longer than the diameter, or a negative R, returns 0 and sets ClasErr1.
        If L2 > L1 Or R < 0 Then
            Arc_dist = 0
            ClasErr1 = "データに誤りがあります"
            Exit Function
        Else
            '円の中心から弦までの距離
            D1 = Math.Sqrt(R ^ 2 - (L2 / 2) ^ 2)

            If (Math.Abs(V) <= 1) Then     '劣弧 a <= 1
                ' A chord equal to the diameter is a half circle, πR, in both branches. It is
                ' handled separately because D1 is 0 there and Atan would divide by it.
                If (L1 = L2) Then    '/* a= 1となる場合(π Radius) */
                    a = π * R
                Else
                    ' Example: R = 10 and chord 10 give D1 = √75 ≈ 8.66 and half angle
                    ' atan(5/8.66) = π/6. The minor arc is then 10π/3 ≈ 10.47, and the major arc
                    ' is 20π - 10.47 ≈ 52.36.
                    a = Math.Atan(L2 / 2 / D1) * 2 * R
                End If
            ElseIf (Math.Abs(V) > 1) Then    '/* 優弧の場合 */
                If (L1 = L2) Then
                    a = π * R
                Else
                    Dim wdrng As Double
                    wdrng = Math.Atan(L2 / 2 / D1) * 2 * R
                    a = (2 * π * R) - wdrng
                End If
            End If

            Arc_dist = a

        End If
    End Function


    ''' <summary>
    ''' 誤差を1.0E-09まで認める
    ''' </summary>
    Public Function NEqual(ByVal v1 As Double, ByVal v2 As Double) As Boolean
        ' Treats two values as equal when they differ by less than 1e-9 in absolute terms,
        ' whatever their size. A NaN input gives False.
        Dim Val1 As Double
        Val1 = Math.Abs(v1 - v2)
        If Val1 < 1.0E-09 Then
            NEqual = True
            Return NEqual
        End If
        NEqual = False

    End Function

    ''' <summary>
    ''' DGVのデータがある最後の行を返す
    ''' </summary>
    Public Function Get_DGV_EndRow(ByVal DGV As DataGridView,
                                  ByVal CheckColumn As Integer)
        ' EndRow starts at RowCount, so the final decrement turns "no blank found" into the last
        ' index.
        Dim RowCT As Integer = DGV.RowCount
        Dim Idx As Integer
        Dim EndRow As Integer = RowCT

        ' This stops at the first null or blank cell in CheckColumn and returns the row before it,
        ' so rows after a gap are not counted. With no blank cell it returns the last row.
        For Idx = 0 To RowCT - 1
            ' IsDBNull is tested first and OrElse short-circuits, so a DBNull value is never
            ' converted to String, a conversion VB would reject. Other values reach
            ' IsNullOrWhiteSpace through implicit conversion to their text form.
            If IsDBNull(DGV.Item(CheckColumn, Idx).Value) = True OrElse
                 String.IsNullOrWhiteSpace(DGV.Item(CheckColumn, Idx).Value) Then
                EndRow = Idx
                Exit For
            End If
        Next
        EndRow -= 1
        ' The clamp means an empty grid, or one whose first checked cell is blank, returns 0, the
        ' same as a grid with one filled row. Get_DGV_EndRow2 keeps -1 for those cases.
        If EndRow < 0 Then EndRow = 0

        Return EndRow

    End Function

    ''' <summary>
    ''' 該当データがない場合は、-1を返す
    ''' </summary>
    Public Function Get_DGV_EndRow2(ByVal DGV As DataGridView, ByVal CheckColumn As Integer)
        ' Performs the same scan as Get_DGV_EndRow without the clamp. It returns -1 for an empty
        ' grid or a blank first cell, so callers can tell "no data" from "one row".
        Dim RowCT As Integer = DGV.RowCount
        Dim Idx As Integer
        Dim EndRow As Integer = RowCT

        For Idx = 0 To RowCT - 1
            If IsDBNull(DGV.Item(CheckColumn, Idx).Value) = True OrElse
                     String.IsNullOrWhiteSpace(DGV.Item(CheckColumn, Idx).Value) Then
                EndRow = Idx
                Exit For
            End If
        Next
        ' Example: a first blank at row 3 gives 2, and five rows with no blank give 4.
        EndRow -= 1

        Return EndRow

    End Function

    ''' <summary>
    ''' データグリットビューの数値型データを取り出す
    ''' </summary>
    Public Sub Get_DGV_Data(ByVal DGV As DataGridView,
                            ByVal EndRow As Integer,
                            ByVal GetColumn As Integer,
                            ByRef Param() As Double)
        ' EndRow is an inclusive last index, as returned by the Get_DGV_EndRow functions. ReDim
        ' without Preserve discards Param's old content and sizes it to EndRow + 1, so EndRow -1
        ' yields an empty array. Blank cells leave 0 in their slot. A non-numeric text value
        ' raises a conversion error when assigned to Double.
        Dim SubIdx As Integer
        ReDim Param(EndRow)
        For SubIdx = 0 To EndRow
            If IsDBNull(DGV.Item(GetColumn, SubIdx).Value) = False AndAlso
                  Not String.IsNullOrWhiteSpace(DGV.Item(GetColumn, SubIdx).Value) Then
                Param(SubIdx) = DGV.Item(GetColumn, SubIdx).Value
            End If
        Next
    End Sub
    ''' <summary>
    ''' データグリットビューの文字列型データをAARY型で取り出す
    ''' </summary>
    Public Sub Get_DGV_DataStr(ByVal DGV As DataGridView,
                            ByVal EndRow As Integer,
                            ByVal GetColumn As Integer,
                            ByRef Param() As String)
        ' Works like Get_DGV_Data, but blank cells leave Nothing in their slot and values are
        ' stored in their String form.
        Dim SubIdx As Integer
        ReDim Param(EndRow)
        For SubIdx = 0 To EndRow
            If IsDBNull(DGV.Item(GetColumn, SubIdx).Value) = False AndAlso
                  Not String.IsNullOrWhiteSpace(DGV.Item(GetColumn, SubIdx).Value) Then
                Param(SubIdx) = DGV.Item(GetColumn, SubIdx).Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' 誤差を第３引数の小数点位置までの値まで認める
    ''' </summary>
    Public Function NEqual_D1(ByVal v1 As Double, ByVal v2 As Double, Optional ByVal Maru As Integer = -1) As Boolean

        ' True when v1 is less than or equal to v2 within the tolerance, meaning within 10^-Maru
        ' (1e-9 when Maru is -1) or strictly smaller. Example with Maru 2 and v2 = 1.0: v1 = 1.005
        ' differs by 0.005 < 0.01 and gives True, while v1 = 1.02 gives False.
        Dim Val1 As Double
        Dim Val2 As String = ""

        If Maru = -1 Then
            Val1 = 1.0E-09
        Else
            ' Any Maru other than -1 is a decimal position, so 0 gives a tolerance of 1 and -2
            ' gives 100.
            Val1 = 1 / 10 ^ Maru
        End If

        If Math.Abs(v1 - v2) < Val1 Then
            NEqual_D1 = True
        ElseIf (v1 < v2) Then
            NEqual_D1 = True
        Else
            NEqual_D1 = False
        End If

    End Function

    ''' <summary>
    ''' 誤差を第３引数の小数点位置までの値まで認める
    ''' </summary>
    Public Function NEqual_S1(ByVal v1 As Double, ByVal v2 As Double, Optional ByVal Maru As Integer = -1) As Boolean

        ' Mirrors NEqual_D1 for greater than or equal: True within the tolerance or when v1 is
        ' strictly larger. For example, Maru 2 with v1 = 0.995 and v2 = 1.0 gives True.
        Dim Val1 As Double
        Dim Val2 As String = ""

        If Maru = -1 Then
            Val1 = 1.0E-09
        Else
            Val1 = 1 / 10 ^ Maru
        End If

        If Math.Abs(v1 - v2) < Val1 Then
            NEqual_S1 = True
        ElseIf (v1 > v2) Then
            NEqual_S1 = True
        Else
            NEqual_S1 = False
        End If

    End Function

    ''' <summary>
    ''' 座標変更 基準点座標＝＞実座標
    ''' </summary>
    ''' <param name="X0">変更する点のX座標</param>
    ''' <param name="Y0">変更する点のY座標</param>
    ''' <param name="X1">基準点座標 X</param>
    ''' <param name="Y1">基準点座標 Y</param>
    ''' <param name="R">回転角度  Rad</param>
    ''' <param name="XY">座標指定  X座標=1  Y座標=2</param>
    Public Function ChgAxisS(ByVal X0, ByVal Y0, ByVal X1, ByVal Y1, ByVal R, ByVal XY)

        ' Reverses ChgAxis by rotating the local point by +R and then adding the base point.
        ' Feeding both components from ChgAxis back in, with the same base and R, restores the
        ' original point. Example: local (1,-1), base (0,0) and R = π/2 give (1,1).
        Dim Rx As Double
        Dim Ry As Double

        Dim Re1 As Double
        Dim Re2 As Double

        Re1 = Math.Cos(R)
        Re2 = Math.Sin(R)

        Rx = X0 * Re1 - Y0 * Re2
        Ry = X0 * Re2 + Y0 * Re1

        Rx += X1
        Ry += Y1

        ' Unlike ChgAxisS_Ref_Maru, this returns one component per call and does no rounding. A
        ' bad selector yields the text "Error".
        Select Case XY
            Case 1
                ChgAxisS = Rx
            Case 2
                ChgAxisS = Ry
            Case Else
                ChgAxisS = "Error"
        End Select


    End Function

    ''' <summary>
    ''' 座標から方向ベクトルとしての長さtaniを求める(省略時は単位なし)
    ''' </summary>
    ''' <param name="Tani">単位の指定 1=１ベクトル 0=実長のベクトル</param>
    Public Function GetVector(ByVal Spt, ByVal Ept, Optional Tani = 0)

        ' Spt and Ept need elements 0..2, and the result is Ept - Spt. With Tani = 1 the result is
        ' divided by its length to give a unit vector, so identical points give NaN components;
        ' any other Tani keeps the true length.
        Dim OutMat(2) As Double

        OutMat(0) = Ept(0) - Spt(0)
        OutMat(1) = Ept(1) - Spt(1)
        OutMat(2) = Ept(2) - Spt(2)

        If Tani = 1 Then
            Dim Length As Double = (OutMat(0) ^ 2 + OutMat(1) ^ 2 + OutMat(2) ^ 2)
            Length = Math.Sqrt(Length)
            OutMat(0) /= Length
            OutMat(1) /= Length
            OutMat(2) /= Length
        End If

        Return OutMat

    End Function
    ''' <summary>
    ''' ２点と半径から円の中心座標を求める
    ''' </summary>
    ''' <param name="R">半径</param>
    ''' <param name="X1">座標１のX座標</param>
    ''' <param name="Y1">座標１のY座標</param>
    ''' <param name="X2">座標２のX座標</param>
    ''' <param name="Y2">座標２のY座標</param>
    ''' <param name="F0">方向1=左 -1=右</param>
    ''' <param name="XY">1=X座標 2=Y座標</param>
    ''' <returns>求められないときは0（CalErr = True）</returns>
    Public Function Cir_Center_2P_2(ByVal R As Double, ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal F0 As Integer, ByVal XY As Integer) As Double
        Dim Dei1 As Double  '１と２のＸ座標の偏差
        Dim Dei2 As Double  '１と２のＹ座標の偏差
        Dim w1 As Double    '点１から２までの距離の２乗
        Dim Delta As Double     'Rと点１から２までの距離の1/2の差の許容値

        ' Cleared first so that a True left by an earlier call never survives a successful one.
        CalErr = False
        Dim wa As Double
        Dim wb As Double
        Dim wc As Double
        Dim Wx As Double
        Dim Wy As Double

        Delta = 0.000000001

        Dei1 = X2 - X1
        Dei2 = Y2 - Y1
        w1 = (Dei1 ^ 2 + Dei2 ^ 2)

        wb = Math.Sqrt(w1) / 2 '点１から２までの距離の1/2
        wc = R ^ 2

        ' When R is within 1e-9 of half the chord, the centre is taken as the midpoint. This
        ' avoids a tiny negative wa from rounding that would otherwise be reported as an error.
        If (Math.Abs(R - wb)) < Delta Then '中点が円の中心
            Wx = (X1 + X2) / 2
            Wy = (Y1 + Y2) / 2
        Else
            ' wa = R²/d² - 1/4, and √wa·d is the distance from the midpoint to the centre.
            ' Multiplying the perpendicular (-Dei2, Dei1), whose length is d, by √wa moves exactly
            ' that far. A negative wa means R is shorter than half the chord. Coincident points
            ' with R > 0 give NaN coordinates rather than CalErr.
            wa = wc / w1 - 1 / 4

            If (wa) >= 0 Then
                wa = Math.Sqrt(wa)
                ' F0 = 1 puts the centre on the side of (-Dei2, Dei1), to the left of 1→2; any
                ' other F0 puts it on the right. Example: (0,0)→(2,0) with R = √2 gives wa = 0.5 -
                ' 0.25 = 0.25 and √wa = 0.5, so F0 = 1 yields (1,1) and F0 = -1 yields (1,-1).
                If (F0 = 1) Then
                    Wx = (X1 + X2) / 2 - wa * Dei2
                    Wy = (Y1 + Y2) / 2 + wa * Dei1
                Else
                    Wx = (X1 + X2) / 2 + wa * Dei2
                    Wy = (Y1 + Y2) / 2 - wa * Dei1
                End If
            Else
                '  エラー
                CalErr = True
                Cir_Center_2P_2 = 0
                Exit Function
            End If
        End If

        ' Any XY other than 1 returns the Y coordinate.
        If XY = 1 Then
            Cir_Center_2P_2 = Wx
        Else
            Cir_Center_2P_2 = Wy
        End If

    End Function

    ''' <summary>
    ''' 円弧の中心と始点、終点から円弧の中間Pointを返す
    ''' </summary>
    Public Function ArcMidPt2D(ByVal ArcObj)

        ' ArcObj is late-bound and must expose Center, StartAngle, EndAngle and Radius, with
        ' angles in radians. The midpoint is taken halfway along the counter-clockwise sweep from
        ' start to end, and Z is not used.
        Dim Mid(1) As Double

        Dim Stang As Double
        Dim Endang As Double
        Dim Radi As Double '弧の半径
        Dim Angl As Double
        Dim Pt0(1) As Double

        Pt0 = ArcObj.Center
        Stang = ArcObj.StartAngle
        Endang = ArcObj.EndAngle
        Radi = ArcObj.Radius

        ' When the sweep crosses angle 0 (end not greater than start), 2π is subtracted before
        ' halving and added back if the mean is negative. Example: start 270° and end 45° give
        ' (315° - 360°)/2 = -22.5°, moved to 337.5°, which is 67.5° past the start.
        If Endang > Stang Then
            Angl = (Stang + Endang) / 2
        Else
            Angl = (Stang + Endang - (2 * Math.PI)) / 2
            If Angl < 0 Then
                Angl += (2 * Math.PI)
            End If
        End If

        [Mid](0) = Pt0(0) + (Radi * Math.Cos(Angl))
        [Mid](1) = Pt0(1) + (Radi * Math.Sin(Angl))

        Return Mid

    End Function


    ''' <summary>
    ''' 円弧の中心と始点、終点から円弧の中間Pointを返す
    ''' </summary>
    ''' <param name="ArcObj">AcDbArc</param>
    Public Function ArcMidPt3D(ByVal ArcObj)

        ' Applies the same midpoint rule as ArcMidPt2D but returns a three-element point. Its Z is
        ' always 0, whatever the Z of the arc's centre.
        Dim Mid(2) As Double

        Dim Stang As Double
        Dim Endang As Double
        Dim Radi As Double '弧の半径
        Dim Angl As Double
        Dim Pt0(2) As Double

        Pt0 = ArcObj.Center
        Stang = ArcObj.StartAngle
        Endang = ArcObj.EndAngle
        Radi = ArcObj.Radius

        If Endang > Stang Then
            Angl = (Stang + Endang) / 2
        Else
            Angl = (Stang + Endang - (2 * Math.PI)) / 2
            If Angl < 0 Then
                Angl += (2 * Math.PI)
            End If
        End If

        [Mid](0) = Pt0(0) + (Radi * Math.Cos(Angl))
        [Mid](1) = Pt0(1) + (Radi * Math.Sin(Angl))
        [Mid](2) = 0


        Return Mid

    End Function

    ''' <summary>
    ''' 任意点から方向ベクトルに距離Ｌ進んだPoint
    ''' </summary>
    ''' <param name="mai">-1 もしくは1</param>
    Public Function Vector_Plus2D(ByVal Pt1, ByVal Vec, ByVal L, ByVal mai)

        ' Uses Hirei from the origin toward (Vec(0), Vec(1)) to scale the vector to length L, then
        ' adds it to Pt1 forward (mai = 1) or backward (mai = -1). Vec's Z is ignored, the output
        ' Z is 0, and a zero vector gives NaN. Example: Pt1 (1,1), Vec (3,4), L = 10 and mai = -1
        ' give (-5,-7).
        Dim OutMat(2) As Double

        OutMat(0) = Pt1(0) + (Hirei(0, 0, Vec(0), Vec(1), L, 1) * mai)
        OutMat(1) = Pt1(1) + (Hirei(0, 0, Vec(0), Vec(1), L, 2) * mai)
        OutMat(2) = 0

        Return OutMat

    End Function

    ''' <summary>
    ''' 任意点から方向ベクトルに距離Ｌ１ベクトル進んだPoint
    ''' </summary>
    ''' <param name="mai">-1 もしくは1</param>
    Public Function Vector_Plus(ByVal Pt1, ByVal Vec, ByVal mai)

        ' Adds Vec as it stands, with mai choosing the direction, so its length is the distance
        ' moved. To move a set distance, pass a unit vector, such as GetVector with Tani = 1,
        ' scaled by Vector_Kakeru.
        Dim OutMat(2) As Double

        OutMat(0) = Pt1(0) + (Vec(0) * mai)
        OutMat(1) = Pt1(1) + (Vec(1) * mai)
        OutMat(2) = Pt1(2) + (Vec(2) * mai)

        Return OutMat

    End Function

    ''' <summary>
    ''' ベクトルを反転する
    ''' </summary>
    Public Function maiVector(ByVal Vec)

        Dim OutMat(2) As Double


        OutMat(0) = -Vec(0)
        OutMat(1) = -Vec(1)
        OutMat(2) = -Vec(2)

        Return OutMat

    End Function

    ''' <summary>
    ''' ベクトルを任意に掛ける
    ''' </summary>
    Public Function Vector_Kakeru(ByVal Vec, ByVal Kake)

        Dim OutMat(2) As Double


        OutMat(0) = Vec(0) * Kake
        OutMat(1) = Vec(1) * Kake
        OutMat(2) = Vec(2) * Kake

        Return OutMat

    End Function
    ''' <summary>
    ''' ベクトルをＸに割る
    ''' </summary>
    Public Function Vector_Waru(ByVal Vec, ByVal Waru)

        Dim OutMat(2) As Double


        OutMat(0) = Vec(0) / Waru
        OutMat(1) = Vec(1) / Waru
        OutMat(2) = Vec(2) / Waru

        Return OutMat

    End Function

    ''' <summary>
    ''' Finds the circle through three points by intersecting the perpendicular bisectors of P0P1
    ''' and P1P2. It returns the centre X, centre Y or radius for RT 1, 2 or 3.
    ''' </summary>
    Public Function Circle3P(ByVal X0, ByVal Y0, ByVal X1, ByVal Y1, ByVal X2, ByVal Y2, ByVal RT)
        '3点を通る円の中心
        Dim XY01(5)
        XY01(0) = X0
        XY01(1) = Y0
        XY01(2) = X1
        XY01(3) = Y1
        XY01(4) = X2
        XY01(5) = Y2

        '始点から、中間
        Dim w0 As Double
        Dim w1 As Double

        '中間点から 終点
        Dim w2 As Double
        Dim w3 As Double

        Dim w4 As Double
        Dim yc As Double
        Dim xc As Double
        Dim r As Double
        Dim x2x2_y1y1 As Double
        Dim x1x1_y2y2 As Double

        w0 = XY01(2) - XY01(0)
        w1 = XY01(3) - XY01(1)
        w2 = XY01(4) - XY01(2)
        w3 = XY01(5) - XY01(3)

        ' w4 is twice the negated cross product of the chord vectors P0→P1 and P1→P2. It is 0
        ' exactly when the points are collinear or two of them coincide, and then a text message
        ' is returned instead of a number.
        w4 = 2 * (w1 * w2 - w3 * w0)
        If w4 = 0 Then Circle3P = "計算不能" : Exit Function

        ' Each sum is a difference of squared distances from the origin; for example, x2x2_y1y1 =
        ' (x1² + y1²) - (x0² + y0²). These are the right-hand sides of the two bisector equations.
        x2x2_y1y1 = w0 * (XY01(2) + XY01(0)) + w1 * (XY01(3) + XY01(1))
        x1x1_y2y2 = w2 * (XY01(4) + XY01(2)) + w3 * (XY01(5) + XY01(3))

        '中心座標
        xc = (x1x1_y2y2 * w1 - x2x2_y1y1 * w3) / w4
        yc = (x2x2_y1y1 * w2 - x1x1_y2y2 * w0) / w4

        '中心から円周までの距離(半径)
        w2 = XY01(0) - xc : w3 = XY01(1) - yc
        r = Math.Sqrt(w2 * w2 + w3 * w3)

        w0 = xc : w1 = yc : w2 = r

        ' An RT outside 1..3 returns a text message.
        Select Case RT
            Case 1
                Circle3P = w0
            Case 2
                Circle3P = w1
            Case 3
                Circle3P = w2
            Case Else
                Circle3P = "引数不足"
        End Select

    End Function


    ''' <summary>
    ''' arcオブジェクトから距離Lの位置にある座標を返す（円弧に沿った距離）
    ''' </summary>
    ''' <param name="Dire">"L"の時時計逆回り "R"時計回りで進む</param>
    Public Function Arc_GetPointAtDist(ByVal ArcObj, ByVal L, ByVal Dire)

        ' ArcObj is late-bound and must expose TotalAngle, ArcLength, StartPoint, EndPoint and
        ' Radius. KakeR = tan(TotalAngle/4) is the value arc_p2 tests, with |KakeR| ≤ 1 when the
        ' total angle is at most π.
        Dim KakeR As Double
        Dim Kyokuf As Double

        KakeR = Math.Tan(ArcObj.TotalAngle / 4)
        Kyokuf = ArcObj.ArcLength

        Dim Revl As Double
        Dim Revl2 As Double
        Dim mai As Integer

        ' L is passed on as the distance along the arc from StartPoint, and arc_p2 uses only its
        ' magnitude.
        Revl = L
        If Dire = "R" Then
        End If

        ' mai becomes arc_p2's F0. A non-negative KakeR gives -1 on a minor arc and 1 on a major
        ' arc, and a negative KakeR reverses both. Because arc_p2 also swaps its F0 rules between
        ' minor and major arcs, a positive KakeR always ends in the same turning formula, Lin -
        ' Delta + VR.
        If Math.Abs(KakeR) <= 1 Then    '劣弧
            If KakeR < 0 Then
                mai = 1
            Else
                mai = -1
            End If

        ElseIf Math.Abs(KakeR) > 1 Then
            If KakeR < 0 Then
                mai = -1
            Else
                mai = 1
            End If
        Else
            mai = 1
        End If

        Dim pt1(2) As Double
        Dim point1(2) As Double
        Dim point2(2) As Double

        pt1 = ArcObj.StartPoint
        point2 = ArcObj.EndPoint

        Dim Radious As Double

        Radious = ArcObj.Radius

        ' Two arc_p2 calls supply X and Y, and the returned array's Z stays 0. If arc_p2 rejects
        ' the input, the coordinates come back as 0 and ClasErr1 or ClasErr2 is set.
        point1(0) = arc_p2(pt1(0), pt1(1), point2(0), point2(1), Radious, mai, Revl, KakeR, 1)
        point1(1) = arc_p2(pt1(0), pt1(1), point2(0), point2(1), Radious, mai, Revl, KakeR, 2)

        Return (point1)

    End Function

    ''' <summary>
    ''' 数の小数第ｎ位まで
    ''' </summary>
    Public Function Marume2(ByVal m As Integer) As String

        ' Builds a numeric format string with m fixed decimals; for example, m = 3 gives "0.000".
        ' m = 0 gives "0", and a negative m gives "0." with no zeros.
        Dim i As Integer
        Dim outst As String
        Dim bfr As String

        If m = 0 Then Return "0"

        outst = "0."
        bfr = "0"

        For i = 1 To m
            outst += bfr
        Next

        Return outst

    End Function

    ''' <summary>
    ''' ベクトルの長さを返す
    ''' </summary>
    Public Function VectorLength(ByVal Vec)
        ' Euclidean length of a vector that has at least three elements. Z must be present even
        ' for plane vectors.
        Return Math.Sqrt((Vec(0) ^ 2 + Vec(1) ^ 2 + Vec(2) ^ 2))
    End Function

    ''' <summary>
    ''' 2点間の距離が許容値未満なら同一点とみなす
    ''' </summary>
    Public Function NEqual_Pt3d(ByVal Pt1, ByVal Pt2, Optional ByVal Maru = -1)

        ' Compares two points by their 3D distance. The tolerance is 1e-9 when Maru is -1 and
        ' 10^-Maru otherwise, so Maru 0 gives 1 and Maru 3 gives 0.001. Both points need three
        ' elements because GetLengthPt reads index 2.
        Dim Val1 As Double

        If Maru = -1 Then
            Val1 = 1.0E-09
        ElseIf Maru = 0 Then
            Val1 = 1
        Else
            Val1 = 1 / 10 ^ Maru
        End If

        If GetLengthPt(Pt1, Pt2) < Val1 Then
            NEqual_Pt3d = True
        Else
            NEqual_Pt3d = False
        End If

    End Function

    ''' <summary>
    ''' 2点間の長さを返す
    ''' </summary>
    Public Function GetLengthPt(ByVal Pt1, ByVal Pt2)

        Dim kx As Double
        Dim ky As Double
        Dim kz As Double

        kx = Pt2(0) - Pt1(0)
        ky = Pt2(1) - Pt1(1)
        kz = Pt2(2) - Pt1(2)

        Return Math.Sqrt(kx ^ 2 + ky ^ 2 + kz ^ 2)

    End Function
    ''' <summary>
    ''' P２点　直線p1→p2から直角にL0,L1座標変更
    ''' （Ｚは求められない）
    ''' </summary>
    Public Function XYL90Pt(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal L0 As Double, ByVal L1 As Double)

        ' Builds a local frame on the line from point 1 to point 2. L0 moves along that direction
        ' from point 1, and L1 moves at right angles to its right, so a negative L1 goes left.
        ' Example: (0,0)→(0,5) has angle π/2, so L0 = 2 and L1 = 1 give (1,2). Z is always 0, and
        ' coincident points give angle 0, so the direction is taken as +X.
        Dim OutMat(2) As Double
        Dim Kaku As Double
        Dim Xa As Double
        Dim Ya As Double

        Dim Re1 As Double
        Dim Re2 As Double

        Kaku = Atn360(X1, Y1, X2, Y2)

        Re1 = Math.Cos(Kaku)
        Re2 = Math.Sin(Kaku)

        Xa = X1 + L0 * Re1 + L1 * Re2
        Ya = Y1 + L0 * Re2 - L1 * Re1

        OutMat(0) = Xa
        OutMat(1) = Ya
        OutMat(2) = 0

        Return OutMat

    End Function

End Module
