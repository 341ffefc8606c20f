' Stand-in for the maker's licence library (CALNELIA.Library.FSAEnv.AppInfo), which cannot be
' had here. It is not that library: it holds only the two calls the program makes, finds no
' registration and refuses every registration code, always.
Namespace CALNELIA.Library.FSAEnv

    Public Class AppInfo

        ''' <summary>
        ''' 使用許諾の確認。登録は見つからないので、プログラムは未登録のまま開きます。
        ''' </summary>
        Public Shared Sub pass_Siyo()
        End Sub

        ''' <summary>
        ''' 製品登録。どの登録コードも受け付けず、常に False を返します。
        ''' </summary>
        Public Shared Function pass_Touroku(ByVal Code As String) As Boolean
            Return False
        End Function

    End Class

End Namespace
