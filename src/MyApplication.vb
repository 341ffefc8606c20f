Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The main window is Form_cloA's default instance, the one the modules and Form_Ti use.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MK_clo_Arc3_REG.Form_cloA
        End Sub

    End Class

End Namespace
