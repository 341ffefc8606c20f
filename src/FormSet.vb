Option Strict Off
Option Explicit On

''' <summary>
''' 編集メニューと一覧表の右クリックメニューの処理。Grid が Nothing の時は、フォーカスのある
''' 一覧表 (右クリックメニューを開くとその一覧表にフォーカスが移ります) が対象です。
''' </summary>
Module FormSet

    ''' <summary>
    ''' Returns a given grid unchanged. With Nothing, it checks DataGridView1 and then
    ''' DataGridView2, returning the first that contains the focus. If neither does, it returns
    ''' Nothing and every caller below does nothing.
    ''' </summary>
    Private Function Sel_Grid(ByVal Grid As DataGridView) As DataGridView
        If Grid IsNot Nothing Then Return Grid
        With Form_cloA
            For Each Dgv As DataGridView In {.DataGridView1, .DataGridView2}
                ' ContainsFocus is also true while a cell's editing box, a child of the grid, has
                ' the focus.
                If Dgv.ContainsFocus Then Return Dgv
            Next
        End With
        Return Nothing
    End Function

    Public Sub copy_menu(ByVal Grid As DataGridView)
        Grid = Sel_Grid(Grid)
        If Grid IsNot Nothing Then Form_cloA.GridCpy(Grid)
    End Sub

    Public Sub Paste_menu(ByVal Grid As DataGridView)
        Grid = Sel_Grid(Grid)
        If Grid IsNot Nothing Then Form_cloA.GridPastKAI(Grid)
    End Sub

    Public Sub SetDele_menu(ByVal Grid As DataGridView)
        Grid = Sel_Grid(Grid)
        If Grid IsNot Nothing Then Form_cloA.GridDelete(Grid)
    End Sub

    ''' <summary>
    ''' 全消去: 追加測点は値だけを消し、幅員はチェックボックスごと行を作り直します。
    ''' </summary>
    Public Sub Dele_menu(ByVal Grid As DataGridView)
        Grid = Sel_Grid(Grid)
        ' This is a reference comparison. Only DataGridView1 takes the value-clearing path, and
        ' any other grid found, here DataGridView2, goes to GridAllDelete.
        If Grid Is Form_cloA.DataGridView1 Then
            Form_cloA.GridAllClear(Grid)
        ElseIf Grid IsNot Nothing Then
            Form_cloA.GridAllDelete(Grid)
        End If
    End Sub

    Public Sub Gyoin_menu(ByVal Grid As DataGridView)
        Grid = Sel_Grid(Grid)
        If Grid IsNot Nothing Then Form_cloA.GridInsrt(Grid)
    End Sub

    Public Sub GyoDele_menu(ByVal Grid As DataGridView)
        Grid = Sel_Grid(Grid)
        If Grid IsNot Nothing Then Form_cloA.GridGyoDel(Grid)
    End Sub

End Module
