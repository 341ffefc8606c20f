''' <summary>
''' Computes clothoid geometry from the parameter a, using a² = R·L between radius R and arc length
''' L from the origin. Local X and Y come from truncated series, either for a given radius or with
''' the radius derived from the length. τrgR, Xn, Yn, dXn and dYn write intermediate lengths, radii
''' and coordinates into the public fields, so one call can change what the next one sees.
''' </summary>
Class clo_calc
    Public R2, R, a, R1, L1, L2 As Single
    Public Y1, X1, X2, Y2 As Double
    Function Lo(ByVal a As Single, ByVal R As Single) As Single
        Lo = (a ^ 2) / (R)
    End Function

    Function Xo(ByVal L As Single, ByVal R As Single) As Double
        Xo = L * (1 - ((L / (R)) ^ 2) / 40 + ((L / (R)) ^ 4) / 3456 - ((L / (R)) ^ 6) / 599040)
    End Function
    Function Yo(ByVal L As Single, ByVal R As Single) As Double
        Yo = ((L ^ 2) / (6 * R)) * (1 - ((L / (R)) ^ 2) / 56 + ((L / (R)) ^ 4) / 7040 - ((L / (R)) ^ 6) / 1612800)
    End Function
    Function Xn(ByVal L As Single, ByVal a As Single) As Double
        R = ((a ^ 2) / (L))
        Xn = L * (1 - ((L / (R)) ^ 2) / 40 + ((L / (R)) ^ 4) / 3456 - ((L / (R)) ^ 6) / 599040)
    End Function
    Function Yn(ByVal L As Single, ByVal a As Single) As Double
        R = ((a ^ 2) / (L))
        Yn = ((L ^ 2) / (6 * R)) * (1 - ((L / (R)) ^ 2) / 56 + ((L / (R)) ^ 4) / 7040 - ((L / (R)) ^ 6) / 1612800)
    End Function
    ''' <summary>
    ''' Tangent angle in radians at length L is L²/(2a²); for example, a=100 and L=50 gives 0.125.
    ''' </summary>
    Function τrg(ByVal L As Single, ByVal a As Single) As Double
        τrg = ((L / (a)) ^ 2) / 2
    End Function
    Function τrgR(ByVal R1 As Single, ByVal L As Single, ByVal a As Single) As Double
        ' A non-positive R1 starts at the origin; otherwise L1 is the length already run to reach
        ' R1, and it is kept in the shared field.
        If R1 <= 0 Then
            L1 = 0
        Else
            L1 = ((a ^ 2) / (R1))
        End If
        τrgR = (((L + L1) / (a)) ^ 2) / 2
    End Function

    Function DeltaW(ByVal W1 As Single, ByVal W2 As Single, ByVal L As Single, ByVal L1 As Single) As Double
        DeltaW = W1 + ((W2 - W1) / L) * L1
    End Function
    Function DeltaWn(ByVal W1 As Single, ByVal W2 As Single, ByVal L As Single, ByVal L1 As Single) As Double
        ' j is the fraction of L covered; 4j³−3j⁴ rises from 0 to 1 with zero slope at both ends,
        ' so j=0.5 gives 0.3125.
        Dim j As Double = L1 / L
        DeltaWn = W1 + ((4 * (j ^ 3)) - (3 * (j ^ 4))) * (W2 - W1)
    End Function
    Function L(ByVal a As Single, ByVal R1 As Single, ByVal R2 As Single) As Double
        ' For a=100, R1=500 and R2=200 the length is 50−20=30; the result is 0 when R2 ≤ 0 or when
        ' a nonzero R1 is not larger than R2.
        If R2 > 0 Then
            If R1 > 0 Then
                L = (a ^ 2) / R2 - (a ^ 2) / R1
            Else
                L = (a ^ 2) / R2
            End If
            If R1 > R2 Or R1 = 0 Then L = L Else L = 0
        End If
        Return L
    End Function
#Region "微小区間"
    Function dXn(ByVal R1 As Single, ByVal L As Single, ByVal a As Single) As Double
        Dim dX As Double
        If R1 = 0 Then
            L1 = 0
            L2 = L1 + L
            R2 = ((a ^ 2) / (L2))
            X1 = 0
            X2 = L2 * (1 - ((L2 / (R2)) ^ 2) / 40 + ((L2 / (R2)) ^ 4) / 3456 - ((L2 / (R2)) ^ 6) / 599040)
            dX = X2 - X1
        ElseIf R1 > R2 Then
            L1 = ((a ^ 2) / (R1))
            L2 = L1 + L
            R2 = ((a ^ 2) / (L2))
            X1 = L1 * (1 - ((L1 / (R1)) ^ 2) / 40 + ((L1 / (R1)) ^ 4) / 3456 - ((L1 / (R1)) ^ 6) / 599040)
            X2 = L2 * (1 - ((L2 / (R2)) ^ 2) / 40 + ((L2 / (R2)) ^ 4) / 3456 - ((L2 / (R2)) ^ 6) / 599040)
            dX = X2 - X1
        End If
        dXn = dX
    End Function
    Function dYn(ByVal R1 As Single, ByVal L As Single, ByVal a As Single) As Double
        Dim dY As Double
        ' Follows dXn with the Y series, writing Y1 and Y2 and the same length and radius fields.
        If R1 = 0 Then
            L1 = 0
            L2 = L1 + L
            R2 = ((a ^ 2) / (L2))
            Y1 = 0
            Y2 = ((L2 ^ 2) / (6 * R2)) * (1 - ((L2 / (R2)) ^ 2) / 56 + ((L2 / (R2)) ^ 4) / 7040 - ((L2 / (R2)) ^ 6) / 1612800)
            dY = Y2 - Y1
        ElseIf R1 > R2 Then
            L1 = ((a ^ 2) / (R1))
            L2 = L1 + L
            R2 = ((a ^ 2) / (L2))
            Y1 = ((L1 ^ 2) / (6 * R1)) * (1 - ((L1 / (R1)) ^ 2) / 56 + ((L1 / (R1)) ^ 4) / 7040 - ((L1 / (R1)) ^ 6) / 1612800)
            Y2 = ((L2 ^ 2) / (6 * R2)) * (1 - ((L2 / (R2)) ^ 2) / 56 + ((L2 / (R2)) ^ 4) / 7040 - ((L2 / (R2)) ^ 6) / 1612800)
            dY = Y2 - Y1

        End If
        dYn = dY
    End Function
#End Region
End Class
