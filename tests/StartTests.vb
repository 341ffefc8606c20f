Imports MK_clo_Arc3_REG
Imports ProgMy = MK_clo_Arc3_REG.My

''' <summary>
''' The program's start, product registration and version information.
''' </summary>
<Collection("App")>
Public Class StartTests

    <Fact>
    Sub MainWindowOpensWithDefaults()
        ' AtStart was captured before any test ran, so these defaults hold whatever order the
        ' tests run in.
        Dim S = App.AtStart
        App.Run(Sub()
                    ' The window the program's Main opened is the same object as the My.Forms
                    ' default instance the tests drive.
                    Assert.Same(App.F, App.Shown)
                    Assert.Equal(ProgMy.MyProject.Application.Info.Title & " Ver3.0.0.0", S("Form_cloA"))
                End Sub)
        ' Ti is read from AtStart because App.Reset sets it to 0, so only the start value shows
        ' the default wait of 200.
        Assert.Equal({"100.000", "0.000", "100.000", "100.000", "2.000", "500", "200"}, {"Text_cloA", "Text_cloR1", "Text_cloR2", "Text_cloL", "Text_pit", "Comb_scl", "Ti"}.Select(Function(n) S(n)))
        For Each Cmb In {"Cmb_Lay_NoTxt", "Cmb_Lay_BL", "Cmb_Lay_IPTxt", "Cmb_Lay_IPNo", "Cmb_Lay_IPLine", "Cmb_Lay_Center", "Cmb_Lay_Hukuin"}
            Assert.Equal("現在画層", S(Cmb))
        Next
    End Sub

    <Fact>
    Sub RegistrationRefusesTheCode()
        ' Over the whole run, only one modal form appears, titled 製品登録.
        Dim Titles = App.Answer(Sub()
                                    App.F.Button16.PerformClick()
                                    Dim D = ProgMy.MyProject.Forms.Dialog1
                                    Assert.True(D.Visible)
                                    D.Txt_Code.Text = "1234-5678-ABCD"
                                    D.OK_Button.PerformClick()
                                    ' A refused code keeps the registration dialog open. Only
                                    ' Cancel closes it.
                                    Assert.True(D.Visible)
                                    D.Cancel_Button.PerformClick()
                                End Sub)
        Assert.Equal({"製品登録"}, Titles)
    End Sub

    <Fact>
    Sub HelpHandsTheHelpFileToTheViewer()
        Dim Dir = IO.Path.Combine(IO.Path.GetTempPath(), "viewer_" & Guid.NewGuid.ToString("N"))
        Dim Got = IO.Path.Combine(Dir, "opened")
        Dim OldPath = Environment.GetEnvironmentVariable("PATH")
        IO.Directory.CreateDirectory(Dir)
        ' A shell script named xdg-open is put first on PATH. It writes the argument it receives
        ' into the file named opened, so the test sees what the program handed to the viewer.
        IO.File.WriteAllText(IO.Path.Combine(Dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & Got & "'" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(Dir, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Dir & ":" & OldPath)
        Try
            Dim Help As String = Nothing
            App.Run(Sub()
                        App.F.クロソイドのヘルプHMenu.PerformClick()
                        Help = IO.Path.Combine(Application.StartupPath, "クロソイド曲線作図.chm")
                    End Sub)
            ' The viewer runs in another process, so the file is polled for up to 100 × 100 ms.
            For i = 1 To 100
                If IO.File.Exists(Got) AndAlso IO.File.ReadAllText(Got) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(Help, IO.File.ReadAllText(Got).Trim())
        Finally
            ' PATH is restored and the script's directory removed even when the help path does not
            ' match.
            Environment.SetEnvironmentVariable("PATH", OldPath)
            IO.Directory.Delete(Dir, True)
        End Try
    End Sub

    <Fact>
    Sub VersionInformationShowsTheVersion()
        App.Run(Sub()
                    App.F.バージョン情報AMenu.PerformClick()
                    Dim About = ProgMy.MyProject.Forms.AboutBox1
                    Assert.True(About.Visible)
                    Assert.Equal("バージョン 3.0.0.0", About.Lbl_Version.Text)
                    About.OK_Button.PerformClick()
                End Sub)
    End Sub

End Class
