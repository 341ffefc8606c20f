' Declares part of a designer-managed Windows Forms form: one group box and two menu items that
' can have event handlers, a private clo_calc reference, and public fields that other code can
' read and set.
Imports System.Environment
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form_cloA
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Grp_Gaso As System.Windows.Forms.GroupBox
    Friend WithEvents 設定SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 作図待機時間TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "宣言"
    Private CALC As clo_calc

    ''' <summary>
    ''' These fields have no As clause, so each holds Object and accepts a value of any type.
    ''' </summary>
    Public Version
    Public Po
    Public P1 As String            '文字測点のタイトル
    Public X1
    Public Yo
    Public Xo
    Public Zo
    Public Y1
    Public Z1 As Single             'Z軸水平座標 Multi-PAth Polyline用 FrmSf1/Xyz_Click関数内
    Public PathName As String
    Public setErr1 As Integer
    Public setErr2 As Integer
    Public EXEName As String
    Public ACADVer As String
    Public DwgName As String


    Public FileName As String
    Public Chek_1 As Integer
    Private Chk_Draw As Integer
#End Region

End Class
