Imports MK_clo_Arc3_REG

''' <summary>
''' The AutoCAD link: the connection helpers and reading layers (CADより取得).
''' </summary>
<Collection("App")>
Public Class AcadTests

    <Fact>
    Sub CadLayersFillEveryLayerCombo()
        ' AutoCAD is released first, and the centre layer is named CL before drawing, so the
        ' drawing holds a CL layer besides 0 when the layers are read back.
        App.Drawn(Sub()
                      App.Reset()
                      clo_main_VBA.ACAD_Kaiho(True)
                      App.F.Cmb_Lay_Center.Text = "CL"
                      App.F.Cmd_catTxt.PerformClick()
                  End Sub)
        ' Both confirmations are answered Yes. The titles show that reading the layers asks
        ' データ読込み確認 once and clearing asks 設定クリア確認 once.
        Dim Titles = App.Answer(Sub()
                                    Dim F = App.F
                                    Dim Combos = {F.Cmb_Lay_NoTxt, F.Cmb_Lay_BL, F.Cmb_Lay_IPTxt, F.Cmb_Lay_IPNo, F.Cmb_Lay_IPLine, F.Cmb_Lay_Center, F.Cmb_Lay_Hukuin}
                                    F.TabControl1.SelectedTab = F.TabPage3
                                    ' Reading fills all seven layer combos the same way: 現在画層
                                    ' first, then the drawing's layers. Each combo then shows
                                    ' 現在画層.
                                    F.Button10.PerformClick()
                                    For Each Cmb In Combos
                                        Assert.Equal({"現在画層", "0", "CL"}, Cmb.Items.Cast(Of String))
                                        Assert.Equal("現在画層", Cmb.Text)
                                    Next
                                    ' Clearing drops CL from every combo but keeps 現在画層 and 0.
                                    F.Button8.PerformClick()
                                    For Each Cmb In Combos
                                        Assert.Equal({"現在画層", "0"}, Cmb.Items.Cast(Of String))
                                    Next
                                End Sub, DialogResult.Yes)
        Assert.Equal({"データ読込み確認", "設定クリア確認"}, Titles)
    End Sub

    <Fact>
    Sub AutoCADIsKeptUntilReleasedAndNeedsADrawing()
        Dim Titles = App.Answer(Sub()
                                    Try
                                        clo_main_VBA.ACAD_Kaiho(True)
                                        ' GetAcad hands back the same object on each call until
                                        ' ACAD_Kaiho releases it. After that, a fresh one is
                                        ' fetched.
                                        Dim First = clo_main_VBA.GetAcad()
                                        Assert.NotNull(First)
                                        Assert.Same(First, clo_main_VBA.GetAcad())
                                        Assert.NotNull(clo_main_VBA.GetActiveDocument())
                                        Assert.Equal("Drawing1.dwg", clo_main_VBA.GetDWGName())
                                        clo_main_VBA.ACAD_Kaiho(True)
                                        Dim Second = clo_main_VBA.GetAcad()
                                        Assert.NotSame(First, Second)
                                        ' With no drawing open, reading the layers must stop with
                                        ' 図面の確認 rather than read from a null document.
                                        Second.ActiveDocument = Nothing
                                        Assert.Null(clo_main_VBA.GetActiveDocument())
                                        App.F.TabControl1.SelectedTab = App.F.TabPage3
                                        App.F.Button10.PerformClick()
                                        ' OnFormClosed is invoked directly, so the window stays
                                        ' open for the later tests while its close handling still
                                        ' releases AcadApp.
                                        GetType(Form).GetMethod("OnFormClosed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App.F, {New FormClosedEventArgs(CloseReason.UserClosing)})
                                        Assert.Null(clo_main_VBA.AcadApp)
                                    Finally
                                        ' Releasing again in Finally leaves no AutoCAD held for
                                        ' the next test, even when an assertion failed.
                                        clo_main_VBA.ACAD_Kaiho(True)
                                    End Try
                                End Sub, DialogResult.Yes)
        Assert.Equal({"図面の確認", "図面の確認"}, Titles)
    End Sub

End Class
