Imports MK_clo_Arc3_REG

''' <summary>
''' Drawing the clothoid through クロソイド作図 into the AutoCAD stand-in.
''' </summary>
<Collection("App")>
Public Class DrawTests

    ''' <summary>
    ''' From the defaults in m units, sets the window up and presses クロソイド作図 (or the menu).
    ''' </summary>
    Private Shared Function Draw(SetUp As Action(Of Form_cloA), Optional ByMenu As Boolean = False) As List(Of String)
        ' Titles stays Nothing until Drawn fills it through its ByRef parameter.
        Dim Titles As List(Of String) = Nothing
        Dim Lines = App.Drawn(Sub()
                                  Dim F = App.F
                                  ' Reset gives each test the 新規作成 defaults (A=100, R2=100, L=100,
                                  ' pitch 2) with no wait between drawing steps. Metre units are
                                  ' chosen before SetUp, so SetUp may still override them.
                                  App.Reset()
                                  F.Opt_mdrw.Checked = True
                                  SetUp(F)
                                  If ByMenu Then F.クロソイド作図Menu.PerformClick() Else F.Cmd_catTxt.PerformClick()
                              End Sub, Titles)
        ' No message box may appear. A check that stopped 作図 fails here instead of passing with an
        ' empty drawing.
        Assert.Empty(Titles)
        Return Lines
    End Function

    Private Shared Function Texts(Lines As List(Of String)) As IEnumerable(Of String)
        Return Kind(Lines, "TEXT").Select(AddressOf Text)
    End Function

    <Fact>
    Sub DrawsTheCentreLineOfOneClothoid()
        Dim Lines = Draw(Sub(F) F.Opt_mdrw.Checked = True)
        Assert.Single(Lines)
        Dim CL = Kind(Lines, "LWPOLYLINE").Single
        Assert.Equal("0", Layer(CL))
        Dim P = Pts(CL)
        ' With L=100 and a pitch of 2, the centre line has 100/2 + 1 = 51 vertices. It runs from
        ' the origin along +x to the end point at index 50.
        Assert.Equal(51, P.Count)
        Near(0, 0, P(0))
        ' At 2 m the sideways offset is only 2³/(6·100²) ≈ 0.00013, inside Near's 0.001 tolerance,
        ' so the point reads as (2, 0).
        Near(2, 0, P(1))
        Near(97.529, 16.371, P(50))
    End Sub

    <Fact>
    Sub TurnsRightInMillimetresAtTheScale()
        Dim Lines = Draw(Sub(F)
                             F.Opt_cloR.Checked = True
                             F.Opt_mmdrw.Checked = True
                             F.Chk_IP.Checked = True
                         End Sub, ByMenu:=True)
        ' Millimetre units multiply each coordinate by 1000, and turning right mirrors y. The
        ' metre end point (97.529, 16.371) therefore becomes (97528.8, -16371.4).
        Near(97528.8, -16371.4, Pts(Kind(Lines, "LWPOLYLINE").Single).Last, 0.05)
        Dim IP = Kind(Lines, "TEXT").Single
        ' The IP lies where the end tangent meets the x axis. The end angle is L/(2R) = 0.5 rad,
        ' so x = 97.529 − 16.371 / tan 0.5 ≈ 67.561, here in mm.
        Near(67561, 0, Pts(IP)(0), 1)
        ' The 1250 mm height here is the 1.25 m the metre-unit station names get, times 1000.
        Assert.Equal(1250, Value(IP, "height"))
    End Sub

    <Fact>
    Sub EggShapedPieceStartsAtR1WithTheKAStation()
        Dim Lines = Draw(Sub(F)
                             F.Text_cloR1.Text = "400"
                             F.Text_cloR2.Text = "200"
                             F.Chk_MainPoint.Checked = True
                             F.Txt_StartNo.Text = "0+0.079"
                         End Sub)
        Dim P = Pts(Kind(Lines, "LWPOLYLINE").Single)
        ' For the egg-shaped piece, L = A²/R2 − A²/R1 = 50 − 25 = 25 m. At a pitch of 2 that is 12
        ' full steps and one short last step, so 14 vertices.
        Assert.Equal(14, P.Count)
        Near(24.969, 1.041, P.Last)
        ' The start number 0.079 is the station of the clothoid origin, 25 m before R1. KA
        ' therefore falls at 25.079, which is No.1+5.079 with 20 m stations, and KE 25 m later at
        ' No.2+10.079.
        Assert.Equal({"KA No.1+5.079", "KE No.2+10.079"}, Texts(Lines))
    End Sub

    <Fact>
    Sub KESideStartsFromR2()
        Dim Lines = Draw(Sub(F)
                             F.Opt_KE.Checked = True
                             F.Chk_MainPoint.Checked = True
                         End Sub)
        Near(93.438, 32.391, Pts(Kind(Lines, "LWPOLYLINE").Single).Last)
        ' On the KE side, drawing starts at the R2 end. KE takes the start station No.0, and KA
        ' comes 100 m later at No.5.
        Assert.Equal({"KE No.0", "KA No.5"}, Texts(Lines))
    End Sub

    <Fact>
    Sub BasicTypeContinuesWithTheSecondClothoid()
        Dim Lines = Draw(Sub(F)
                             F.Opt_BothSide.Checked = True
                             F.Chk_MainPoint.Checked = True
                             F.Chk_Yoso.Checked = True
                         End Sub)
        Dim P = Pts(Kind(Lines, "LWPOLYLINE").Single)
        ' The second clothoid shares its first vertex with the last vertex of the first. Two runs
        ' of 51 therefore give 101 vertices, with the joint at index 50.
        Assert.Equal(101, P.Count)
        Near(97.529, 16.371, P(50))
        Near(164.0, 89.594, P.Last)
        ' The KA and KE labels come first, then one element label for each of the two clothoids.
        Assert.Equal({"KA No.0", "KE No.5", "KA No.10", "A=100.000 R=100.000 L=100.000", "A=100.000 R=100.000 L=100.000"}, Texts(Lines))
    End Sub

    <Fact>
    Sub DivisionCountMakesEqualPartsOfASpline()
        Dim Lines = Draw(Sub(F)
                             F.Opt_dvi.Checked = True
                             F.Text_dvi.Text = "10"
                             F.Opt_sply.Checked = True
                         End Sub)
        Dim P = Pts(Kind(Lines, "SPLINE").Single)
        ' Ten equal parts give 11 points. The first lies at 10 m, where the offset is 10³/(6·100²)
        ' ≈ 0.017.
        Assert.Equal(11, P.Count)
        Near(10, 0.017, P(1))
        Near(97.529, 16.371, P.Last)
    End Sub

    <Fact>
    Sub WidthLinesFollowEachWidening()
        Dim SetUp = Sub(F As Form_cloA)
                        F.DataGridView2.Rows(0).SetValues(True, "3.500", True, "2.000")
                        F.Chk_dWL.Checked = True
                        F.Text_dWL2.Text = "1.000"
                        F.Cmb_Lay_Hukuin.Text = "W"
                    End Sub
        Dim Lines = Draw(SetUp)
        Dim L = Kind(Lines, "LWPOLYLINE").Select(AddressOf Pts).ToList
        ' The centre line stays on layer 0, while both width lines go to the W layer.
        Assert.Equal({"0", "W", "W"}, Kind(Lines, "LWPOLYLINE").Select(AddressOf Layer))
        Near(0, 3.5, L(1)(0))
        Near(0, -2, L(2)(0))
        ' Linear widening spreads the extra 1.0 along the left side only: 3.5 at the start, 4.0
        ' halfway (index 25 is 50 m) and 4.5 at the end. The right side stays 2.0.
        Assert.Equal({3.5, 4.0, 4.5, 2.0, 2.0}, {Dist(L(0)(0), L(1)(0)), Dist(L(0)(25), L(1)(25)), Dist(L(0)(50), L(1)(50)), Dist(L(0)(25), L(2)(25)), Dist(L(0)(50), L(2)(50))}.Select(Function(d) Math.Round(d, 4)))
        Lines = Draw(Sub(F)
                         SetUp(F)
                         F.Opt_Kousuri.Checked = True
                     End Sub)
        L = Kind(Lines, "LWPOLYLINE").Select(AddressOf Pts).ToList
        ' With Opt_Kousuri the widening still ends at 4.5, but the halfway value is 3.8125 instead
        ' of 4.0, so the spread is not linear.
        Assert.Equal({3.8125, 4.5}, {Dist(L(0)(25), L(1)(25)), Dist(L(0)(50), L(1)(50))}.Select(Function(d) Math.Round(d, 4)))
    End Sub

    <Fact>
    Sub StationsHaveNamesNormalsAndCircles()
        Dim SetUp = Sub(F As Form_cloA)
                        F.Chk_No_Pitch.Checked = True
                        F.Chk_TNo.Checked = True
                        F.DataGridView1.Rows(0).SetValues("30.000", "BC")
                        F.Chk_BL.Checked = True
                        F.Chk_NO.Checked = True
                        F.Cmb_Lay_NoTxt.Text = "NO"
                        F.Cmb_Lay_BL.Text = "BL"
                    End Sub
        Dim Lines = Draw(SetUp)
        Dim CL = Pts(Kind(Lines, "LWPOLYLINE").Single)
        Dim T = Kind(Lines, "TEXT")
        ' Stations every 20 m give No.0 to No.5 over 100 m. The added BC station follows them.
        Assert.Equal({"No.0", "No.1", "No.2", "No.3", "No.4", "No.5", "BC"}, T.Select(AddressOf Text))
        Assert.All(T, Sub(x)
                          Assert.Equal(1.25, Value(x, "height"))
                          Assert.Equal("NO", Layer(x))
                      End Sub)
        ' No.1 is at 20 m, vertex 10. Its tangent angle is 20²/(2·100²) = 0.02 rad, and its name
        ' sits 10 m along the left normal.
        Near(CL(10)(0) - 10 * Math.Sin(0.02), CL(10)(1) + 10 * Math.Cos(0.02), Pts(T(1))(0))
        ' BC at 30 m is vertex 15, and its name lies exactly 10 m from it.
        Assert.Equal(10, Math.Round(Dist(CL(15), Pts(T(6))(0)), 6))
        Dim Normals = Kind(Lines, "LINE")
        ' There is one normal per centre-line vertex plus one per named station (six stations plus
        ' BC). The circles are counted the same way.
        Assert.Equal(51 + 7, Normals.Count)
        ' The first normal runs from 5 m right of the start to 5 m left of it.
        Near(0, -5, Pts(Normals(0))(0))
        Near(0, 5, Pts(Normals(0))(1))
        Assert.All(Normals, Sub(x) Assert.Equal("BL", Layer(x)))
        Dim Circles = Kind(Lines, "CIRCLE")
        Assert.Equal(51 + 7, Circles.Count)
        Assert.All(Circles, Sub(x) Assert.Equal(0.25, Value(x, "radius")))
        Lines = Draw(Sub(F)
                         SetUp(F)
                         F.Chk_NO2.Checked = True
                         F.Opt_No_R.Checked = True
                     End Sub)
        ' With Chk_NO2 and Opt_No_R, the normal runs only from the centre to 10 m left, and the
        ' name moves to 10 m right.
        Near(0, 0, Pts(Kind(Lines, "LINE")(0))(0))
        Near(0, 10, Pts(Kind(Lines, "LINE")(0))(1))
        Near(0, -10, Pts(Kind(Lines, "TEXT")(0))(0))
    End Sub

    ''' <summary>
    ''' The last row with data, in a grid without the new row whose column is filled to its end.
    ''' </summary>
    <Fact>
    Sub LastDataRowOfAFullGrid()
        Dim G As New DataGridView With {.AllowUserToAddRows = False, .ColumnCount = 1, .RowCount = 2}
        G.Item(0, 0).Value = "1"
        G.Item(0, 1).Value = "2"
        ' Both row finders return index 1, the last row, when no blank row follows the data.
        Assert.Equal({1, 1}, {CInt(Func.Get_DGV_EndRow(G, 0)), CInt(Func.Get_DGV_EndRow2(G, 0))})
    End Sub

    <Fact>
    Sub IntersectionPointWithItsNameMarkAndLines()
        Dim Lines = Draw(Sub(F)
                             F.Chk_IP.Checked = True
                             F.Chk_IPLine.Checked = True
                             F.Chk_IPNo.Checked = True
                             F.Chk_IPTxt.Checked = True
                             F.Txt_IPTxt.Text = "5.0"
                             F.Txt_StartIP.Text = "3"
                             F.Cmb_Lay_IPTxt.Text = "IPN"
                             F.Cmb_Lay_IPNo.Text = "IPC"
                             F.Cmb_Lay_IPLine.Text = "IPL"
                         End Sub)
        Dim Name = Kind(Lines, "TEXT").Single
        ' Txt_StartIP 3 numbers the point IP.3, and the entered size 5.0 gives a text height of
        ' 2.5.
        Assert.Equal({"IP.3", "IPN", "2.5"}, {Text(Name), Layer(Name), Value(Name, "height").ToString})
        Near(67.561, 0, Pts(Name)(0))
        Dim Mark = Kind(Lines, "CIRCLE").Single
        Assert.Equal({"IPC", "0.25"}, {Layer(Mark), Value(Mark, "radius").ToString})
        Near(67.561, 0, Pts(Mark)(0))
        ' The IP lines are the two tangents: one from the start to the IP and one from the IP to
        ' the end point.
        Dim IPL = Kind(Lines, "LINE").Select(AddressOf Pts).ToList
        Assert.Equal(2, IPL.Count)
        Assert.All(Kind(Lines, "LINE"), Sub(x) Assert.Equal("IPL", Layer(x)))
        Near(0, 0, IPL(0)(0))
        Near(67.561, 0, IPL(0)(1))
        Near(67.561, 0, IPL(1)(0))
        Near(97.529, 16.371, IPL(1)(1))
    End Sub

End Class
