Partial Class Form_cloA
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_cloA))
        Frm_clo1 = New GroupBox
        Text_cloR1 = New TextBox
        Text_cloA = New TextBox
        Label8 = New Label
        Label7 = New Label
        Label6 = New Label
        Label5 = New Label
        Text_cloL = New TextBox
        Text_cloR2 = New TextBox
        Label4 = New Label
        Lbl_R2 = New Label
        Label2 = New Label
        Label1 = New Label
        Frame1 = New GroupBox
        Opt_cloR = New RadioButton
        Opt_cloL = New RadioButton
        Frame2 = New GroupBox
        Label10 = New Label
        Label9 = New Label
        Text_dvi = New TextBox
        Text_pit = New TextBox
        Opt_dvi = New RadioButton
        Opt_pit = New RadioButton
        Frame3 = New GroupBox
        GroupBox4 = New GroupBox
        Chk_dWR = New CheckBox
        Lbl_WR1 = New Label
        Text_dWR1 = New TextBox
        Text_dWR2 = New TextBox
        Label20 = New Label
        Lbl_WR2 = New Label
        Label19 = New Label
        GroupBox3 = New GroupBox
        Chk_dWL = New CheckBox
        Text_dWL1 = New TextBox
        Text_dWL2 = New TextBox
        Lbl_WL1 = New Label
        Label18 = New Label
        Lbl_WL2 = New Label
        Label17 = New Label
        Fra_Suritu = New GroupBox
        Opt_Kousuri = New RadioButton
        Opt_Suritu = New RadioButton
        DataGridView2 = New DataGridView
        Me.Column3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Chk_WR = New CheckBox
        Label15 = New Label
        Text_WR = New TextBox
        Label16 = New Label
        Text_WL = New TextBox
        Chk_WL = New CheckBox
        Frame4 = New GroupBox
        TabControl1 = New TabControl
        TabPage1 = New TabPage
        Panel2 = New Panel
        Grp_Housen = New GroupBox
        Label34 = New Label
        Text_NOtxt = New TextBox
        Text_NO = New TextBox
        Text_NOtxt_Off = New TextBox
        Chk_NO2 = New CheckBox
        Text_BL = New TextBox
        GroupBox5 = New GroupBox
        Opt_No_R = New RadioButton
        Opt_No_L = New RadioButton
        Label23 = New Label
        Label21 = New Label
        Label30 = New Label
        Chk_NO = New CheckBox
        Chk_BL = New CheckBox
        Label22 = New Label
        Label29 = New Label
        Grp_StartNo = New GroupBox
        Opt_KE = New RadioButton
        Opt_KA = New RadioButton
        Txt_StartNo = New TextBox
        Label35 = New Label
        Grp_IP = New GroupBox
        Txt_IPTxt = New TextBox
        Txt_StartIP = New TextBox
        Chk_IPTxt = New CheckBox
        Txt_IPNo = New TextBox
        Chk_IPNo = New CheckBox
        Chk_IPLine = New CheckBox
        Chk_IP = New CheckBox
        Label37 = New Label
        Label33 = New Label
        Grp_Sokuten = New GroupBox
        Label27 = New Label
        Chk_No_Pitch = New CheckBox
        Label36 = New Label
        Txt_No_Pitch = New TextBox
        Chk_TNo = New CheckBox
        Grp_MainPoint = New GroupBox
        Chk_Yoso = New CheckBox
        Chk_MainPoint = New CheckBox
        Label28 = New Label
        Label25 = New Label
        Txt_SNoOff = New TextBox
        Cmb_MaruNo = New ComboBox
        Cmb_MaruL = New ComboBox
        Label31 = New Label
        Label32 = New Label
        TabPage2 = New TabPage
        DataGridView1 = New DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        TabPage3 = New TabPage
        Grp_Gaso = New GroupBox
        Label38 = New Label
        Cmb_Lay_NoTxt = New ComboBox
        Cmb_Lay_BL = New ComboBox
        Label44 = New Label
        Cmb_Lay_IPTxt = New ComboBox
        Label43 = New Label
        Cmb_Lay_IPNo = New ComboBox
        Label42 = New Label
        Cmb_Lay_IPLine = New ComboBox
        Label41 = New Label
        Cmb_Lay_Center = New ComboBox
        Label40 = New Label
        Cmb_Lay_Hukuin = New ComboBox
        Label39 = New Label
        Button8 = New Button
        Button10 = New Button
        Fra_Acad = New GroupBox
        Cmd_Cancel = New Button
        Lbl_URLtxt = New LinkLabel
        Frm_Side = New GroupBox
        Opt_BothSide = New RadioButton
        Opt_Side = New RadioButton
        Button16 = New Button
        Cmd_catTxt = New Button
        Fra_BL = New GroupBox
        Comb_scl = New ComboBox
        Frm_CL = New GroupBox
        Opt_CLFa = New RadioButton
        Opt_CLTr = New RadioButton
        Fra_line = New GroupBox
        Opt_sply = New RadioButton
        Opt_poly = New RadioButton
        Fra_mm = New GroupBox
        Opt_mdrw = New RadioButton
        Opt_mmdrw = New RadioButton
        Cmd_Save = New Button
        cmd_open = New Button
        Cmd_help = New Button
        Lbl_com = New Label
        Lbl_hist = New Label
        Text_Acad_1 = New TextBox
        Text_Acad_2 = New TextBox
        List_L = New ListBox
        List_kari = New ListBox
        List_txt = New ListBox
        Text_Acad_3 = New TextBox
        CommonDialog1Save = New SaveFileDialog
        CommonDialog1Open = New OpenFileDialog
        ToolTip1 = New ToolTip(Me.components)
        Fra_Var = New GroupBox
        Opt_2000 = New RadioButton
        Opt_R12 = New RadioButton
        ContextMenuStrip2 = New ContextMenuStrip(Me.components)
        コピーStrip_2 = New ToolStripMenuItem
        貼り付けStrip_2 = New ToolStripMenuItem
        ToolStripSeparator12 = New ToolStripSeparator
        選択消去Strip_2 = New ToolStripMenuItem
        全消去Strip_2 = New ToolStripMenuItem
        ToolStripSeparator13 = New ToolStripSeparator
        行を挿入Strip_2 = New ToolStripMenuItem
        行を削除Strip_2 = New ToolStripMenuItem
        ContextMenuStrip3 = New ContextMenuStrip(Me.components)
        コピーStrip_3 = New ToolStripMenuItem
        貼り付けStrip_3 = New ToolStripMenuItem
        ToolStripSeparator1 = New ToolStripSeparator
        選択消去Strip_3 = New ToolStripMenuItem
        全消去Strip_3 = New ToolStripMenuItem
        ToolStripSeparator2 = New ToolStripSeparator
        GroupBox1 = New GroupBox
        Grp_Kihon = New GroupBox
        Text_cloRe = New TextBox
        Text_cloA2 = New TextBox
        Label12 = New Label
        Label14 = New Label
        Label26 = New Label
        Label11 = New Label
        Label13 = New Label
        Text_cloL2 = New TextBox
        Lbl_Re = New Label
        MenuStrip1 = New MenuStrip
        ファイルFToolStripMenuItem = New ToolStripMenuItem
        新規作成Menu = New ToolStripMenuItem
        開くMenu = New ToolStripMenuItem
        toolStripSeparator = New ToolStripSeparator
        名前を付けて保存Menu = New ToolStripMenuItem
        ToolStripSeparator3 = New ToolStripSeparator
        終了Menu = New ToolStripMenuItem
        編集EToolStripMenuItem = New ToolStripMenuItem
        コピーMenu = New ToolStripMenuItem
        貼り付けMenu = New ToolStripMenuItem
        toolStripSeparator4 = New ToolStripSeparator
        選択消去Menu = New ToolStripMenuItem
        全消去Menu = New ToolStripMenuItem
        ToolStripSeparator5 = New ToolStripSeparator
        ToolStripSeparator6 = New ToolStripSeparator
        作図DToolStripMenuItem = New ToolStripMenuItem
        ToolStripSeparator8 = New ToolStripSeparator
        クロソイド作図Menu = New ToolStripMenuItem
        ToolStripSeparator15 = New ToolStripSeparator
        設定SToolStripMenuItem = New ToolStripMenuItem
        作図待機時間TToolStripMenuItem = New ToolStripMenuItem
        ヘルプHToolStripMenuItem = New ToolStripMenuItem
        クロソイドのヘルプHMenu = New ToolStripMenuItem
        NANKYUのホームページUMenu = New ToolStripMenuItem
        ToolStripSeparator7 = New ToolStripSeparator
        バージョン情報AMenu = New ToolStripMenuItem
        Frm_clo1.SuspendLayout()
        Frame1.SuspendLayout()
        Frame2.SuspendLayout()
        Frame3.SuspendLayout()
        GroupBox4.SuspendLayout()
        GroupBox3.SuspendLayout()
        Fra_Suritu.SuspendLayout()
        CType(DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Frame4.SuspendLayout()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        Panel2.SuspendLayout()
        Grp_Housen.SuspendLayout()
        GroupBox5.SuspendLayout()
        Grp_StartNo.SuspendLayout()
        Grp_IP.SuspendLayout()
        Grp_Sokuten.SuspendLayout()
        Grp_MainPoint.SuspendLayout()
        TabPage2.SuspendLayout()
        CType(DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        TabPage3.SuspendLayout()
        Grp_Gaso.SuspendLayout()
        Fra_Acad.SuspendLayout()
        Frm_Side.SuspendLayout()
        Fra_BL.SuspendLayout()
        Frm_CL.SuspendLayout()
        Fra_line.SuspendLayout()
        Fra_mm.SuspendLayout()
        Fra_Var.SuspendLayout()
        ContextMenuStrip2.SuspendLayout()
        ContextMenuStrip3.SuspendLayout()
        GroupBox1.SuspendLayout()
        Grp_Kihon.SuspendLayout()
        MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frm_clo1
        '
        Frm_clo1.Controls.Add(Text_cloR1)
        Frm_clo1.Controls.Add(Text_cloA)
        Frm_clo1.Controls.Add(Label8)
        Frm_clo1.Controls.Add(Label7)
        Frm_clo1.Controls.Add(Label6)
        Frm_clo1.Controls.Add(Label5)
        Frm_clo1.Controls.Add(Text_cloL)
        Frm_clo1.Controls.Add(Text_cloR2)
        Frm_clo1.Controls.Add(Label4)
        Frm_clo1.Controls.Add(Lbl_R2)
        Frm_clo1.Controls.Add(Label2)
        Frm_clo1.Controls.Add(Label1)
        Frm_clo1.Location = New System.Drawing.Point(7, 25)
        Frm_clo1.Name = "Frm_clo1"
        Frm_clo1.Size = New System.Drawing.Size(180, 98)
        Frm_clo1.TabIndex = 1
        Frm_clo1.TabStop = False
        Frm_clo1.Text = "クロソイド要素1"
        '
        'Text_cloR1
        '
        Text_cloR1.Location = New System.Drawing.Point(109, 32)
        Text_cloR1.Name = "Text_cloR1"
        Text_cloR1.ScrollBars = ScrollBars.Horizontal
        Text_cloR1.Size = New System.Drawing.Size(50, 19)
        Text_cloR1.TabIndex = 5
        Text_cloR1.Text = "0"
        Text_cloR1.TextAlign = HorizontalAlignment.Right
        '
        'Text_cloA
        '
        Text_cloA.Location = New System.Drawing.Point(109, 12)
        Text_cloA.Name = "Text_cloA"
        Text_cloA.Size = New System.Drawing.Size(50, 19)
        Text_cloA.TabIndex = 4
        Text_cloA.Text = "Text1"
        Text_cloA.TextAlign = HorizontalAlignment.Right
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(162, 76)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(14, 12)
        Label8.TabIndex = 4
        Label8.Text = "m"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(162, 56)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(14, 12)
        Label7.TabIndex = 4
        Label7.Text = "m"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(161, 36)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(14, 12)
        Label6.TabIndex = 4
        Label6.Text = "m"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(161, 15)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(14, 12)
        Label5.TabIndex = 4
        Label5.Text = "m"
        '
        'Text_cloL
        '
        Text_cloL.Location = New System.Drawing.Point(109, 72)
        Text_cloL.Name = "Text_cloL"
        Text_cloL.Size = New System.Drawing.Size(50, 19)
        Text_cloL.TabIndex = 7
        Text_cloL.Text = "Text2"
        Text_cloL.TextAlign = HorizontalAlignment.Right
        '
        'Text_cloR2
        '
        Text_cloR2.Location = New System.Drawing.Point(109, 52)
        Text_cloR2.Name = "Text_cloR2"
        Text_cloR2.Size = New System.Drawing.Size(50, 19)
        Text_cloR2.TabIndex = 6
        Text_cloR2.Text = "100"
        Text_cloR2.TextAlign = HorizontalAlignment.Right
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(5, 76)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(103, 12)
        Label4.TabIndex = 3
        Label4.Text = "曲線長           L1："
        '
        'Lbl_R2
        '
        Lbl_R2.AutoSize = True
        Lbl_R2.Location = New System.Drawing.Point(5, 56)
        Lbl_R2.Name = "Lbl_R2"
        Lbl_R2.Size = New System.Drawing.Size(101, 12)
        Lbl_R2.TabIndex = 2
        Lbl_R2.Text = "終点曲線半径 R2："
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(4, 36)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(101, 12)
        Label2.TabIndex = 1
        Label2.Text = "始点曲線半径 R1："
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(5, 15)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(99, 12)
        Label1.TabIndex = 0
        Label1.Text = "パラメータ  　　 　A："
        '
        'Frame1
        '
        Frame1.Controls.Add(Opt_cloR)
        Frame1.Controls.Add(Opt_cloL)
        Frame1.Location = New System.Drawing.Point(6, 209)
        Frame1.Name = "Frame1"
        Frame1.Size = New System.Drawing.Size(181, 40)
        Frame1.TabIndex = 3
        Frame1.TabStop = False
        Frame1.Text = "作図方向"
        '
        'Opt_cloR
        '
        Opt_cloR.AutoSize = True
        Opt_cloR.Location = New System.Drawing.Point(69, 18)
        Opt_cloR.Name = "Opt_cloR"
        Opt_cloR.Size = New System.Drawing.Size(55, 16)
        Opt_cloR.TabIndex = 1
        Opt_cloR.TabStop = True
        Opt_cloR.Text = "右曲り"
        Opt_cloR.UseVisualStyleBackColor = True
        '
        'Opt_cloL
        '
        Opt_cloL.AutoSize = True
        Opt_cloL.Location = New System.Drawing.Point(8, 18)
        Opt_cloL.Name = "Opt_cloL"
        Opt_cloL.Size = New System.Drawing.Size(55, 16)
        Opt_cloL.TabIndex = 0
        Opt_cloL.TabStop = True
        Opt_cloL.Text = "左曲り"
        Opt_cloL.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Frame2.Controls.Add(Label10)
        Frame2.Controls.Add(Label9)
        Frame2.Controls.Add(Text_dvi)
        Frame2.Controls.Add(Text_pit)
        Frame2.Controls.Add(Opt_dvi)
        Frame2.Controls.Add(Opt_pit)
        Frame2.Location = New System.Drawing.Point(6, 254)
        Frame2.Name = "Frame2"
        Frame2.Size = New System.Drawing.Size(181, 60)
        Frame2.TabIndex = 4
        Frame2.TabStop = False
        Frame2.Text = "作図ピッチ or 作図分割数"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(148, 40)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(29, 12)
        Label10.TabIndex = 2
        Label10.Text = "分割"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(150, 20)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(14, 12)
        Label9.TabIndex = 2
        Label9.Text = "m"
        '
        'Text_dvi
        '
        Text_dvi.Location = New System.Drawing.Point(94, 37)
        Text_dvi.Name = "Text_dvi"
        Text_dvi.Size = New System.Drawing.Size(50, 19)
        Text_dvi.TabIndex = 3
        Text_dvi.Text = "20"
        Text_dvi.TextAlign = HorizontalAlignment.Right
        '
        'Text_pit
        '
        Text_pit.Location = New System.Drawing.Point(94, 17)
        Text_pit.Name = "Text_pit"
        Text_pit.Size = New System.Drawing.Size(50, 19)
        Text_pit.TabIndex = 2
        Text_pit.Text = "2"
        Text_pit.TextAlign = HorizontalAlignment.Right
        '
        'Opt_dvi
        '
        Opt_dvi.AutoSize = True
        Opt_dvi.Location = New System.Drawing.Point(8, 38)
        Opt_dvi.Name = "Opt_dvi"
        Opt_dvi.Size = New System.Drawing.Size(89, 16)
        Opt_dvi.TabIndex = 1
        Opt_dvi.TabStop = True
        Opt_dvi.Text = "作図分割数："
        Opt_dvi.UseVisualStyleBackColor = True
        '
        'Opt_pit
        '
        Opt_pit.AutoSize = True
        Opt_pit.Location = New System.Drawing.Point(8, 18)
        Opt_pit.Name = "Opt_pit"
        Opt_pit.Size = New System.Drawing.Size(90, 16)
        Opt_pit.TabIndex = 0
        Opt_pit.TabStop = True
        Opt_pit.Text = "作図ピッチ   ："
        Opt_pit.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        Frame3.Controls.Add(GroupBox4)
        Frame3.Controls.Add(GroupBox3)
        Frame3.Controls.Add(Fra_Suritu)
        Frame3.Controls.Add(DataGridView2)
        Frame3.Location = New System.Drawing.Point(190, 25)
        Frame3.Name = "Frame3"
        Frame3.Size = New System.Drawing.Size(230, 289)
        Frame3.TabIndex = 5
        Frame3.TabStop = False
        Frame3.Text = "外形要素"
        '
        'GroupBox4
        '
        GroupBox4.Controls.Add(Chk_dWR)
        GroupBox4.Controls.Add(Lbl_WR1)
        GroupBox4.Controls.Add(Text_dWR1)
        GroupBox4.Controls.Add(Text_dWR2)
        GroupBox4.Controls.Add(Label20)
        GroupBox4.Controls.Add(Lbl_WR2)
        GroupBox4.Controls.Add(Label19)
        GroupBox4.Location = New System.Drawing.Point(8, 226)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(153, 58)
        GroupBox4.TabIndex = 0
        GroupBox4.TabStop = False
        '
        'Chk_dWR
        '
        Chk_dWR.AutoSize = True
        Chk_dWR.Location = New System.Drawing.Point(6, 0)
        Chk_dWR.Name = "Chk_dWR"
        Chk_dWR.Size = New System.Drawing.Size(60, 16)
        Chk_dWR.TabIndex = 0
        Chk_dWR.Text = "右拡幅"
        Chk_dWR.UseVisualStyleBackColor = True
        '
        'Lbl_WR1
        '
        Lbl_WR1.AutoSize = True
        Lbl_WR1.Location = New System.Drawing.Point(8, 18)
        Lbl_WR1.Name = "Lbl_WR1"
        Lbl_WR1.Size = New System.Drawing.Size(74, 12)
        Lbl_WR1.TabIndex = 1
        Lbl_WR1.Text = "始点 ⊿WR1："
        '
        'Text_dWR1
        '
        Text_dWR1.Location = New System.Drawing.Point(82, 14)
        Text_dWR1.Name = "Text_dWR1"
        Text_dWR1.Size = New System.Drawing.Size(50, 19)
        Text_dWR1.TabIndex = 3
        Text_dWR1.Text = "Text1"
        Text_dWR1.TextAlign = HorizontalAlignment.Right
        '
        'Text_dWR2
        '
        Text_dWR2.Location = New System.Drawing.Point(82, 34)
        Text_dWR2.Name = "Text_dWR2"
        Text_dWR2.Size = New System.Drawing.Size(50, 19)
        Text_dWR2.TabIndex = 4
        Text_dWR2.Text = "Text2"
        Text_dWR2.TextAlign = HorizontalAlignment.Right
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(135, 37)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(14, 12)
        Label20.TabIndex = 4
        Label20.Text = "m"
        '
        'Lbl_WR2
        '
        Lbl_WR2.AutoSize = True
        Lbl_WR2.Location = New System.Drawing.Point(8, 36)
        Lbl_WR2.Name = "Lbl_WR2"
        Lbl_WR2.Size = New System.Drawing.Size(74, 12)
        Lbl_WR2.TabIndex = 2
        Lbl_WR2.Text = "終点 ⊿WR2："
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Location = New System.Drawing.Point(135, 18)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(14, 12)
        Label19.TabIndex = 4
        Label19.Text = "m"
        '
        'GroupBox3
        '
        GroupBox3.Controls.Add(Chk_dWL)
        GroupBox3.Controls.Add(Text_dWL1)
        GroupBox3.Controls.Add(Text_dWL2)
        GroupBox3.Controls.Add(Lbl_WL1)
        GroupBox3.Controls.Add(Label18)
        GroupBox3.Controls.Add(Lbl_WL2)
        GroupBox3.Controls.Add(Label17)
        GroupBox3.Location = New System.Drawing.Point(8, 166)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(153, 58)
        GroupBox3.TabIndex = 6
        GroupBox3.TabStop = False
        '
        'Chk_dWL
        '
        Chk_dWL.AutoSize = True
        Chk_dWL.Location = New System.Drawing.Point(6, -1)
        Chk_dWL.Name = "Chk_dWL"
        Chk_dWL.Size = New System.Drawing.Size(60, 16)
        Chk_dWL.TabIndex = 0
        Chk_dWL.Text = "左拡幅"
        Chk_dWL.UseVisualStyleBackColor = True
        '
        'Text_dWL1
        '
        Text_dWL1.Location = New System.Drawing.Point(82, 15)
        Text_dWL1.Name = "Text_dWL1"
        Text_dWL1.Size = New System.Drawing.Size(50, 19)
        Text_dWL1.TabIndex = 3
        Text_dWL1.Text = "Text2"
        Text_dWL1.TextAlign = HorizontalAlignment.Right
        '
        'Text_dWL2
        '
        Text_dWL2.Location = New System.Drawing.Point(82, 35)
        Text_dWL2.Name = "Text_dWL2"
        Text_dWL2.Size = New System.Drawing.Size(50, 19)
        Text_dWL2.TabIndex = 4
        Text_dWL2.Text = "Text3"
        Text_dWL2.TextAlign = HorizontalAlignment.Right
        '
        'Lbl_WL1
        '
        Lbl_WL1.AutoSize = True
        Lbl_WL1.Location = New System.Drawing.Point(8, 18)
        Lbl_WL1.Name = "Lbl_WL1"
        Lbl_WL1.Size = New System.Drawing.Size(72, 12)
        Lbl_WL1.TabIndex = 1
        Lbl_WL1.Text = "始点 ⊿WL1："
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Location = New System.Drawing.Point(135, 38)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(14, 12)
        Label18.TabIndex = 4
        Label18.Text = "m"
        '
        'Lbl_WL2
        '
        Lbl_WL2.AutoSize = True
        Lbl_WL2.Location = New System.Drawing.Point(8, 38)
        Lbl_WL2.Name = "Lbl_WL2"
        Lbl_WL2.Size = New System.Drawing.Size(72, 12)
        Lbl_WL2.TabIndex = 2
        Lbl_WL2.Text = "終点 ⊿WL2："
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(135, 18)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(14, 12)
        Label17.TabIndex = 4
        Label17.Text = "m"
        '
        'Fra_Suritu
        '
        Fra_Suritu.Controls.Add(Opt_Kousuri)
        Fra_Suritu.Controls.Add(Opt_Suritu)
        Fra_Suritu.Location = New System.Drawing.Point(164, 166)
        Fra_Suritu.Name = "Fra_Suritu"
        Fra_Suritu.Size = New System.Drawing.Size(61, 118)
        Fra_Suritu.TabIndex = 1
        Fra_Suritu.TabStop = False
        '
        'Opt_Kousuri
        '
        Opt_Kousuri.Appearance = Appearance.Button
        Opt_Kousuri.Location = New System.Drawing.Point(8, 68)
        Opt_Kousuri.Name = "Opt_Kousuri"
        Opt_Kousuri.Size = New System.Drawing.Size(49, 44)
        Opt_Kousuri.TabIndex = 1
        Opt_Kousuri.TabStop = True
        Opt_Kousuri.Text = "高次" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "放物線"
        Opt_Kousuri.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_Kousuri.UseVisualStyleBackColor = True
        '
        'Opt_Suritu
        '
        Opt_Suritu.Appearance = Appearance.Button
        Opt_Suritu.Location = New System.Drawing.Point(8, 15)
        Opt_Suritu.Name = "Opt_Suritu"
        Opt_Suritu.Size = New System.Drawing.Size(49, 43)
        Opt_Suritu.TabIndex = 0
        Opt_Suritu.TabStop = True
        Opt_Suritu.Text = "一様" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "すり付 "
        Opt_Suritu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_Suritu.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        DataGridView2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView2.Columns.AddRange(New DataGridViewColumn() {Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        DataGridView2.Location = New System.Drawing.Point(7, 15)
        DataGridView2.Name = "DataGridView2"
        DataGridView2.RowHeadersWidth = 30
        DataGridView2.RowTemplate.Height = 21
        DataGridView2.Size = New System.Drawing.Size(218, 144)
        DataGridView2.TabIndex = 5
        '
        'Column3
        '
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column3.Width = 20
        '
        'Column4
        '
        Me.Column4.HeaderText = "左幅員(m)"
        Me.Column4.MaxInputLength = 8
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 70
        '
        'Column5
        '
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column5.Width = 20
        '
        'Column6
        '
        Me.Column6.HeaderText = "右幅員(m)"
        Me.Column6.MaxInputLength = 8
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 70
        '
        'Chk_WR
        '
        Chk_WR.AutoSize = True
        Chk_WR.Location = New System.Drawing.Point(268, 51)
        Chk_WR.Name = "Chk_WR"
        Chk_WR.Size = New System.Drawing.Size(95, 16)
        Chk_WR.TabIndex = 0
        Chk_WR.Text = "左側幅員WR："
        Chk_WR.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(468, 18)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(14, 12)
        Label15.TabIndex = 4
        Label15.Text = "m"
        '
        'Text_WR
        '
        Text_WR.Location = New System.Drawing.Point(370, 49)
        Text_WR.Name = "Text_WR"
        Text_WR.Size = New System.Drawing.Size(85, 19)
        Text_WR.TabIndex = 1
        Text_WR.Text = "Text1"
        Text_WR.TextAlign = HorizontalAlignment.Right
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(472, 52)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(14, 12)
        Label16.TabIndex = 4
        Label16.Text = "m"
        '
        'Text_WL
        '
        Text_WL.Location = New System.Drawing.Point(370, 15)
        Text_WL.Name = "Text_WL"
        Text_WL.Size = New System.Drawing.Size(85, 19)
        Text_WL.TabIndex = 1
        Text_WL.Text = "Text1"
        Text_WL.TextAlign = HorizontalAlignment.Right
        '
        'Chk_WL
        '
        Chk_WL.AutoSize = True
        Chk_WL.Location = New System.Drawing.Point(268, 17)
        Chk_WL.Name = "Chk_WL"
        Chk_WL.Size = New System.Drawing.Size(93, 16)
        Chk_WL.TabIndex = 0
        Chk_WL.Text = "左側幅員WL："
        Chk_WL.UseVisualStyleBackColor = True
        '
        'Frame4
        '
        Frame4.Controls.Add(TabControl1)
        Frame4.Location = New System.Drawing.Point(424, 25)
        Frame4.Name = "Frame4"
        Frame4.Size = New System.Drawing.Size(259, 387)
        Frame4.TabIndex = 7
        Frame4.TabStop = False
        Frame4.Text = "法線測点要素"
        '
        'TabControl1
        '
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Controls.Add(TabPage3)
        TabControl1.Location = New System.Drawing.Point(8, 14)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New System.Drawing.Size(250, 370)
        TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        TabPage1.BackColor = System.Drawing.SystemColors.Control
        TabPage1.Controls.Add(Panel2)
        TabPage1.Location = New System.Drawing.Point(4, 22)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New System.Windows.Forms.Padding(3)
        TabPage1.Size = New System.Drawing.Size(242, 344)
        TabPage1.TabIndex = 0
        TabPage1.Text = "測点設定"
        '
        'Panel2
        '
        Panel2.Controls.Add(Grp_Housen)
        Panel2.Controls.Add(Grp_StartNo)
        Panel2.Controls.Add(Grp_IP)
        Panel2.Controls.Add(Grp_Sokuten)
        Panel2.Controls.Add(Chk_TNo)
        Panel2.Controls.Add(Grp_MainPoint)
        Panel2.Location = New System.Drawing.Point(5, 7)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(233, 337)
        Panel2.TabIndex = 0
        '
        'Grp_Housen
        '
        Grp_Housen.Controls.Add(Label34)
        Grp_Housen.Controls.Add(Text_NOtxt)
        Grp_Housen.Controls.Add(Text_NO)
        Grp_Housen.Controls.Add(Text_NOtxt_Off)
        Grp_Housen.Controls.Add(Chk_NO2)
        Grp_Housen.Controls.Add(Text_BL)
        Grp_Housen.Controls.Add(GroupBox5)
        Grp_Housen.Controls.Add(Label23)
        Grp_Housen.Controls.Add(Label21)
        Grp_Housen.Controls.Add(Label30)
        Grp_Housen.Controls.Add(Chk_NO)
        Grp_Housen.Controls.Add(Chk_BL)
        Grp_Housen.Controls.Add(Label22)
        Grp_Housen.Controls.Add(Label29)
        Grp_Housen.Location = New System.Drawing.Point(3, 59)
        Grp_Housen.Name = "Grp_Housen"
        Grp_Housen.Size = New System.Drawing.Size(222, 94)
        Grp_Housen.TabIndex = 2
        Grp_Housen.TabStop = False
        '
        'Label34
        '
        Label34.AutoSize = True
        Label34.Location = New System.Drawing.Point(8, 12)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(59, 12)
        Label34.TabIndex = 1
        Label34.Text = "文字高   ："
        '
        'Text_NOtxt
        '
        Text_NOtxt.Location = New System.Drawing.Point(67, 8)
        Text_NOtxt.Name = "Text_NOtxt"
        Text_NOtxt.Size = New System.Drawing.Size(50, 19)
        Text_NOtxt.TabIndex = 3
        Text_NOtxt.TextAlign = HorizontalAlignment.Right
        '
        'Text_NO
        '
        Text_NO.Location = New System.Drawing.Point(95, 70)
        Text_NO.Name = "Text_NO"
        Text_NO.Size = New System.Drawing.Size(50, 19)
        Text_NO.TabIndex = 9
        Text_NO.TextAlign = HorizontalAlignment.Right
        '
        'Text_NOtxt_Off
        '
        Text_NOtxt_Off.Location = New System.Drawing.Point(67, 28)
        Text_NOtxt_Off.Name = "Text_NOtxt_Off"
        Text_NOtxt_Off.Size = New System.Drawing.Size(50, 19)
        Text_NOtxt_Off.TabIndex = 4
        Text_NOtxt_Off.TextAlign = HorizontalAlignment.Right
        '
        'Chk_NO2
        '
        Chk_NO2.AutoSize = True
        Chk_NO2.Location = New System.Drawing.Point(171, 52)
        Chk_NO2.Name = "Chk_NO2"
        Chk_NO2.Size = New System.Drawing.Size(48, 16)
        Chk_NO2.TabIndex = 10
        Chk_NO2.Text = "内側"
        Chk_NO2.UseVisualStyleBackColor = True
        '
        'Text_BL
        '
        Text_BL.Location = New System.Drawing.Point(95, 50)
        Text_BL.Name = "Text_BL"
        Text_BL.Size = New System.Drawing.Size(50, 19)
        Text_BL.TabIndex = 7
        Text_BL.TextAlign = HorizontalAlignment.Right
        '
        'GroupBox5
        '
        GroupBox5.Controls.Add(Opt_No_R)
        GroupBox5.Controls.Add(Opt_No_L)
        GroupBox5.Location = New System.Drawing.Point(147, 8)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New System.Drawing.Size(75, 41)
        GroupBox5.TabIndex = 5
        GroupBox5.TabStop = False
        GroupBox5.Text = "測点方向"
        '
        'Opt_No_R
        '
        Opt_No_R.AutoSize = True
        Opt_No_R.Location = New System.Drawing.Point(39, 17)
        Opt_No_R.Name = "Opt_No_R"
        Opt_No_R.Size = New System.Drawing.Size(35, 16)
        Opt_No_R.TabIndex = 2
        Opt_No_R.TabStop = True
        Opt_No_R.Text = "右"
        Opt_No_R.UseVisualStyleBackColor = True
        '
        'Opt_No_L
        '
        Opt_No_L.AutoSize = True
        Opt_No_L.Location = New System.Drawing.Point(6, 17)
        Opt_No_L.Name = "Opt_No_L"
        Opt_No_L.Size = New System.Drawing.Size(35, 16)
        Opt_No_L.TabIndex = 1
        Opt_No_L.TabStop = True
        Opt_No_L.Text = "左"
        Opt_No_L.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Location = New System.Drawing.Point(123, 11)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(23, 12)
        Label23.TabIndex = 2
        Label23.Text = "mm"
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Location = New System.Drawing.Point(151, 53)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(14, 12)
        Label21.TabIndex = 2
        Label21.Text = "m"
        '
        'Label30
        '
        Label30.AutoSize = True
        Label30.Location = New System.Drawing.Point(124, 31)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(23, 12)
        Label30.TabIndex = 2
        Label30.Text = "mm"
        '
        'Chk_NO
        '
        Chk_NO.AutoSize = True
        Chk_NO.Location = New System.Drawing.Point(8, 72)
        Chk_NO.Name = "Chk_NO"
        Chk_NO.Size = New System.Drawing.Size(84, 16)
        Chk_NO.TabIndex = 8
        Chk_NO.Text = "測点記号径"
        Chk_NO.UseVisualStyleBackColor = True
        '
        'Chk_BL
        '
        Chk_BL.AutoSize = True
        Chk_BL.Location = New System.Drawing.Point(8, 52)
        Chk_BL.Name = "Chk_BL"
        Chk_BL.Size = New System.Drawing.Size(84, 16)
        Chk_BL.TabIndex = 6
        Chk_BL.Text = "横断法線長"
        Chk_BL.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Location = New System.Drawing.Point(151, 73)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(23, 12)
        Label22.TabIndex = 2
        Label22.Text = "mm"
        '
        'Label29
        '
        Label29.AutoSize = True
        Label29.Location = New System.Drawing.Point(10, 31)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(58, 12)
        Label29.TabIndex = 2
        Label29.Text = "測点離れ："
        '
        'Grp_StartNo
        '
        Grp_StartNo.Controls.Add(Opt_KE)
        Grp_StartNo.Controls.Add(Opt_KA)
        Grp_StartNo.Controls.Add(Txt_StartNo)
        Grp_StartNo.Controls.Add(Label35)
        Grp_StartNo.Location = New System.Drawing.Point(5, 215)
        Grp_StartNo.Name = "Grp_StartNo"
        Grp_StartNo.Size = New System.Drawing.Size(220, 52)
        Grp_StartNo.TabIndex = 21
        Grp_StartNo.TabStop = False
        Grp_StartNo.Text = "始点測点(片側作図、卵型時はKA測点)"
        '
        'Opt_KE
        '
        Opt_KE.AutoSize = True
        Opt_KE.Location = New System.Drawing.Point(123, 34)
        Opt_KE.Name = "Opt_KE"
        Opt_KE.Size = New System.Drawing.Size(73, 16)
        Opt_KE.TabIndex = 3
        Opt_KE.TabStop = True
        Opt_KE.Text = "始点KE側"
        Opt_KE.UseVisualStyleBackColor = True
        '
        'Opt_KA
        '
        Opt_KA.AutoSize = True
        Opt_KA.Location = New System.Drawing.Point(123, 14)
        Opt_KA.Name = "Opt_KA"
        Opt_KA.Size = New System.Drawing.Size(74, 16)
        Opt_KA.TabIndex = 2
        Opt_KA.TabStop = True
        Opt_KA.Text = "始点KA側"
        Opt_KA.UseVisualStyleBackColor = True
        '
        'Txt_StartNo
        '
        Txt_StartNo.Location = New System.Drawing.Point(8, 14)
        Txt_StartNo.Name = "Txt_StartNo"
        Txt_StartNo.Size = New System.Drawing.Size(109, 19)
        Txt_StartNo.TabIndex = 1
        '
        'Label35
        '
        Label35.AutoSize = True
        Label35.Location = New System.Drawing.Point(8, 35)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(69, 12)
        Label35.TabIndex = 19
        Label35.Text = "(例：0+0.079)"
        '
        'Grp_IP
        '
        Grp_IP.Controls.Add(Txt_IPTxt)
        Grp_IP.Controls.Add(Txt_StartIP)
        Grp_IP.Controls.Add(Chk_IPTxt)
        Grp_IP.Controls.Add(Txt_IPNo)
        Grp_IP.Controls.Add(Chk_IPNo)
        Grp_IP.Controls.Add(Chk_IPLine)
        Grp_IP.Controls.Add(Chk_IP)
        Grp_IP.Controls.Add(Label37)
        Grp_IP.Controls.Add(Label33)
        Grp_IP.Location = New System.Drawing.Point(5, 267)
        Grp_IP.Name = "Grp_IP"
        Grp_IP.Size = New System.Drawing.Size(220, 67)
        Grp_IP.TabIndex = 20
        Grp_IP.TabStop = False
        '
        'Txt_IPTxt
        '
        Txt_IPTxt.Location = New System.Drawing.Point(137, 41)
        Txt_IPTxt.Name = "Txt_IPTxt"
        Txt_IPTxt.Size = New System.Drawing.Size(48, 19)
        Txt_IPTxt.TabIndex = 7
        Txt_IPTxt.TextAlign = HorizontalAlignment.Right
        '
        'Txt_StartIP
        '
        Txt_StartIP.Location = New System.Drawing.Point(60, 0)
        Txt_StartIP.Name = "Txt_StartIP"
        Txt_StartIP.Size = New System.Drawing.Size(45, 19)
        Txt_StartIP.TabIndex = 2
        Txt_StartIP.TextAlign = HorizontalAlignment.Right
        '
        'Chk_IPTxt
        '
        Chk_IPTxt.AutoSize = True
        Chk_IPTxt.Location = New System.Drawing.Point(60, 42)
        Chk_IPTxt.Name = "Chk_IPTxt"
        Chk_IPTxt.Size = New System.Drawing.Size(78, 16)
        Chk_IPTxt.TabIndex = 6
        Chk_IPTxt.Text = "IP文字高さ"
        Chk_IPTxt.UseVisualStyleBackColor = True
        '
        'Txt_IPNo
        '
        Txt_IPNo.Location = New System.Drawing.Point(136, 21)
        Txt_IPNo.Name = "Txt_IPNo"
        Txt_IPNo.Size = New System.Drawing.Size(49, 19)
        Txt_IPNo.TabIndex = 5
        Txt_IPNo.TextAlign = HorizontalAlignment.Right
        '
        'Chk_IPNo
        '
        Chk_IPNo.AutoSize = True
        Chk_IPNo.Location = New System.Drawing.Point(60, 23)
        Chk_IPNo.Name = "Chk_IPNo"
        Chk_IPNo.Size = New System.Drawing.Size(70, 16)
        Chk_IPNo.TabIndex = 4
        Chk_IPNo.Text = "IP記号径"
        Chk_IPNo.UseVisualStyleBackColor = True
        '
        'Chk_IPLine
        '
        Chk_IPLine.AutoSize = True
        Chk_IPLine.Location = New System.Drawing.Point(4, 23)
        Chk_IPLine.Name = "Chk_IPLine"
        Chk_IPLine.Size = New System.Drawing.Size(46, 16)
        Chk_IPLine.TabIndex = 3
        Chk_IPLine.Text = "IP線"
        Chk_IPLine.UseVisualStyleBackColor = True
        '
        'Chk_IP
        '
        Chk_IP.AutoSize = True
        Chk_IP.Location = New System.Drawing.Point(4, 0)
        Chk_IP.Name = "Chk_IP"
        Chk_IP.Size = New System.Drawing.Size(58, 16)
        Chk_IP.TabIndex = 1
        Chk_IP.Text = "IP番号"
        Chk_IP.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Label37.AutoSize = True
        Label37.Location = New System.Drawing.Point(187, 44)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(23, 12)
        Label37.TabIndex = 2
        Label37.Text = "mm"
        '
        'Label33
        '
        Label33.AutoSize = True
        Label33.Location = New System.Drawing.Point(187, 24)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(23, 12)
        Label33.TabIndex = 2
        Label33.Text = "mm"
        '
        'Grp_Sokuten
        '
        Grp_Sokuten.Controls.Add(Label27)
        Grp_Sokuten.Controls.Add(Chk_No_Pitch)
        Grp_Sokuten.Controls.Add(Label36)
        Grp_Sokuten.Controls.Add(Txt_No_Pitch)
        Grp_Sokuten.Location = New System.Drawing.Point(3, 22)
        Grp_Sokuten.Name = "Grp_Sokuten"
        Grp_Sokuten.Size = New System.Drawing.Size(224, 38)
        Grp_Sokuten.TabIndex = 1
        Grp_Sokuten.TabStop = False
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Location = New System.Drawing.Point(7, 19)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(59, 12)
        Label27.TabIndex = 3
        Label27.Text = "測点間隔："
        '
        'Chk_No_Pitch
        '
        Chk_No_Pitch.AutoSize = True
        Chk_No_Pitch.Location = New System.Drawing.Point(8, 0)
        Chk_No_Pitch.Name = "Chk_No_Pitch"
        Chk_No_Pitch.Size = New System.Drawing.Size(48, 16)
        Chk_No_Pitch.TabIndex = 2
        Chk_No_Pitch.Text = "測点"
        Chk_No_Pitch.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Label36.AutoSize = True
        Label36.Location = New System.Drawing.Point(124, 19)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(14, 12)
        Label36.TabIndex = 20
        Label36.Text = "m"
        '
        'Txt_No_Pitch
        '
        Txt_No_Pitch.Location = New System.Drawing.Point(67, 16)
        Txt_No_Pitch.Name = "Txt_No_Pitch"
        Txt_No_Pitch.Size = New System.Drawing.Size(50, 19)
        Txt_No_Pitch.TabIndex = 4
        Txt_No_Pitch.TextAlign = HorizontalAlignment.Right
        '
        'Chk_TNo
        '
        Chk_TNo.AutoSize = True
        Chk_TNo.Location = New System.Drawing.Point(11, 3)
        Chk_TNo.Name = "Chk_TNo"
        Chk_TNo.Size = New System.Drawing.Size(72, 16)
        Chk_TNo.TabIndex = 0
        Chk_TNo.Text = "追加測点"
        Chk_TNo.UseVisualStyleBackColor = True
        '
        'Grp_MainPoint
        '
        Grp_MainPoint.Controls.Add(Chk_Yoso)
        Grp_MainPoint.Controls.Add(Chk_MainPoint)
        Grp_MainPoint.Controls.Add(Label28)
        Grp_MainPoint.Controls.Add(Label25)
        Grp_MainPoint.Controls.Add(Txt_SNoOff)
        Grp_MainPoint.Controls.Add(Cmb_MaruNo)
        Grp_MainPoint.Controls.Add(Cmb_MaruL)
        Grp_MainPoint.Controls.Add(Label31)
        Grp_MainPoint.Controls.Add(Label32)
        Grp_MainPoint.Location = New System.Drawing.Point(3, 157)
        Grp_MainPoint.Name = "Grp_MainPoint"
        Grp_MainPoint.Size = New System.Drawing.Size(222, 56)
        Grp_MainPoint.TabIndex = 16
        Grp_MainPoint.TabStop = False
        '
        'Chk_Yoso
        '
        Chk_Yoso.AutoSize = True
        Chk_Yoso.Location = New System.Drawing.Point(9, 37)
        Chk_Yoso.Name = "Chk_Yoso"
        Chk_Yoso.Size = New System.Drawing.Size(81, 16)
        Chk_Yoso.TabIndex = 4
        Chk_Yoso.Text = "要素を作図"
        Chk_Yoso.UseVisualStyleBackColor = True
        '
        'Chk_MainPoint
        '
        Chk_MainPoint.AutoSize = True
        Chk_MainPoint.Location = New System.Drawing.Point(8, 0)
        Chk_MainPoint.Name = "Chk_MainPoint"
        Chk_MainPoint.Size = New System.Drawing.Size(60, 16)
        Chk_MainPoint.TabIndex = 1
        Chk_MainPoint.Text = "主要点"
        Chk_MainPoint.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Location = New System.Drawing.Point(121, 36)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(53, 12)
        Label28.TabIndex = 0
        Label28.Text = "長さ丸め："
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Location = New System.Drawing.Point(117, 15)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(57, 12)
        Label25.TabIndex = 21
        Label25.Text = "測点丸め："
        '
        'Txt_SNoOff
        '
        Txt_SNoOff.Location = New System.Drawing.Point(40, 16)
        Txt_SNoOff.Name = "Txt_SNoOff"
        Txt_SNoOff.Size = New System.Drawing.Size(50, 19)
        Txt_SNoOff.TabIndex = 3
        Txt_SNoOff.TextAlign = HorizontalAlignment.Right
        '
        'Cmb_MaruNo
        '
        Cmb_MaruNo.FormattingEnabled = True
        Cmb_MaruNo.Location = New System.Drawing.Point(175, 11)
        Cmb_MaruNo.Name = "Cmb_MaruNo"
        Cmb_MaruNo.Size = New System.Drawing.Size(45, 20)
        Cmb_MaruNo.TabIndex = 5
        '
        'Cmb_MaruL
        '
        Cmb_MaruL.FormattingEnabled = True
        Cmb_MaruL.Location = New System.Drawing.Point(175, 33)
        Cmb_MaruL.Name = "Cmb_MaruL"
        Cmb_MaruL.Size = New System.Drawing.Size(45, 20)
        Cmb_MaruL.TabIndex = 6
        '
        'Label31
        '
        Label31.AutoSize = True
        Label31.Location = New System.Drawing.Point(92, 19)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(23, 12)
        Label31.TabIndex = 2
        Label31.Text = "mm"
        '
        'Label32
        '
        Label32.AutoSize = True
        Label32.Location = New System.Drawing.Point(5, 19)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(34, 12)
        Label32.TabIndex = 2
        Label32.Text = "離れ："
        '
        'TabPage2
        '
        TabPage2.BackColor = System.Drawing.SystemColors.Control
        TabPage2.Controls.Add(DataGridView1)
        TabPage2.Location = New System.Drawing.Point(4, 22)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New System.Windows.Forms.Padding(3)
        TabPage2.Size = New System.Drawing.Size(242, 344)
        TabPage2.TabIndex = 1
        TabPage2.Text = "追加測点"
        '
        'DataGridView1
        '
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView1.Columns.AddRange(New DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = DataGridViewTriState.[False]
        DataGridView1.DefaultCellStyle = DataGridViewCellStyle4
        DataGridView1.Location = New System.Drawing.Point(8, 8)
        DataGridView1.Name = "DataGridView1"
        DataGridView1.RowTemplate.Height = 21
        DataGridView1.Size = New System.Drawing.Size(230, 326)
        DataGridView1.TabIndex = 6
        '
        'Column1
        '
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = "追加距離(m)"
        Me.Column1.MaxInputLength = 8
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column2.HeaderText = "測点名"
        Me.Column2.Name = "Column2"
        '
        'TabPage3
        '
        TabPage3.BackColor = System.Drawing.SystemColors.Control
        TabPage3.Controls.Add(Grp_Gaso)
        TabPage3.Controls.Add(Button8)
        TabPage3.Controls.Add(Button10)
        TabPage3.Location = New System.Drawing.Point(4, 22)
        TabPage3.Name = "TabPage3"
        TabPage3.Padding = New System.Windows.Forms.Padding(3)
        TabPage3.Size = New System.Drawing.Size(242, 344)
        TabPage3.TabIndex = 2
        TabPage3.Text = "画層"
        '
        'Grp_Gaso
        '
        Grp_Gaso.Controls.Add(Label38)
        Grp_Gaso.Controls.Add(Cmb_Lay_NoTxt)
        Grp_Gaso.Controls.Add(Cmb_Lay_BL)
        Grp_Gaso.Controls.Add(Label44)
        Grp_Gaso.Controls.Add(Cmb_Lay_IPTxt)
        Grp_Gaso.Controls.Add(Label43)
        Grp_Gaso.Controls.Add(Cmb_Lay_IPNo)
        Grp_Gaso.Controls.Add(Label42)
        Grp_Gaso.Controls.Add(Cmb_Lay_IPLine)
        Grp_Gaso.Controls.Add(Label41)
        Grp_Gaso.Controls.Add(Cmb_Lay_Center)
        Grp_Gaso.Controls.Add(Label40)
        Grp_Gaso.Controls.Add(Cmb_Lay_Hukuin)
        Grp_Gaso.Controls.Add(Label39)
        Grp_Gaso.Location = New System.Drawing.Point(3, 3)
        Grp_Gaso.Name = "Grp_Gaso"
        Grp_Gaso.Size = New System.Drawing.Size(233, 170)
        Grp_Gaso.TabIndex = 16
        Grp_Gaso.TabStop = False
        '
        'Label38
        '
        Label38.AutoSize = True
        Label38.Location = New System.Drawing.Point(12, 15)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(47, 12)
        Label38.TabIndex = 7
        Label38.Text = "測点名："
        '
        'Cmb_Lay_NoTxt
        '
        Cmb_Lay_NoTxt.FormattingEnabled = True
        Cmb_Lay_NoTxt.Location = New System.Drawing.Point(77, 12)
        Cmb_Lay_NoTxt.Name = "Cmb_Lay_NoTxt"
        Cmb_Lay_NoTxt.Size = New System.Drawing.Size(150, 20)
        Cmb_Lay_NoTxt.TabIndex = 0
        '
        'Cmb_Lay_BL
        '
        Cmb_Lay_BL.FormattingEnabled = True
        Cmb_Lay_BL.Location = New System.Drawing.Point(77, 34)
        Cmb_Lay_BL.Name = "Cmb_Lay_BL"
        Cmb_Lay_BL.Size = New System.Drawing.Size(150, 20)
        Cmb_Lay_BL.TabIndex = 1
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Location = New System.Drawing.Point(12, 147)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(35, 12)
        Label44.TabIndex = 13
        Label44.Text = "幅員："
        '
        'Cmb_Lay_IPTxt
        '
        Cmb_Lay_IPTxt.FormattingEnabled = True
        Cmb_Lay_IPTxt.Location = New System.Drawing.Point(77, 56)
        Cmb_Lay_IPTxt.Name = "Cmb_Lay_IPTxt"
        Cmb_Lay_IPTxt.Size = New System.Drawing.Size(150, 20)
        Cmb_Lay_IPTxt.TabIndex = 2
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Location = New System.Drawing.Point(12, 125)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(47, 12)
        Label43.TabIndex = 12
        Label43.Text = "中心線："
        '
        'Cmb_Lay_IPNo
        '
        Cmb_Lay_IPNo.FormattingEnabled = True
        Cmb_Lay_IPNo.Location = New System.Drawing.Point(77, 78)
        Cmb_Lay_IPNo.Name = "Cmb_Lay_IPNo"
        Cmb_Lay_IPNo.Size = New System.Drawing.Size(150, 20)
        Cmb_Lay_IPNo.TabIndex = 3
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Location = New System.Drawing.Point(12, 103)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(33, 12)
        Label42.TabIndex = 11
        Label42.Text = "IP線："
        '
        'Cmb_Lay_IPLine
        '
        Cmb_Lay_IPLine.FormattingEnabled = True
        Cmb_Lay_IPLine.Location = New System.Drawing.Point(77, 100)
        Cmb_Lay_IPLine.Name = "Cmb_Lay_IPLine"
        Cmb_Lay_IPLine.Size = New System.Drawing.Size(150, 20)
        Cmb_Lay_IPLine.TabIndex = 4
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(9, 82)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(45, 12)
        Label41.TabIndex = 10
        Label41.Text = "IP記号："
        '
        'Cmb_Lay_Center
        '
        Cmb_Lay_Center.FormattingEnabled = True
        Cmb_Lay_Center.Location = New System.Drawing.Point(77, 122)
        Cmb_Lay_Center.Name = "Cmb_Lay_Center"
        Cmb_Lay_Center.Size = New System.Drawing.Size(150, 20)
        Cmb_Lay_Center.TabIndex = 5
        '
        'Label40
        '
        Label40.AutoSize = True
        Label40.Location = New System.Drawing.Point(9, 59)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(33, 12)
        Label40.TabIndex = 9
        Label40.Text = "IP名："
        '
        'Cmb_Lay_Hukuin
        '
        Cmb_Lay_Hukuin.FormattingEnabled = True
        Cmb_Lay_Hukuin.Location = New System.Drawing.Point(77, 144)
        Cmb_Lay_Hukuin.Name = "Cmb_Lay_Hukuin"
        Cmb_Lay_Hukuin.Size = New System.Drawing.Size(150, 20)
        Cmb_Lay_Hukuin.TabIndex = 6
        '
        'Label39
        '
        Label39.AutoSize = True
        Label39.Location = New System.Drawing.Point(12, 37)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(59, 12)
        Label39.TabIndex = 8
        Label39.Text = "横断法線："
        '
        'Button8
        '
        Button8.Location = New System.Drawing.Point(134, 180)
        Button8.Margin = New System.Windows.Forms.Padding(2)
        Button8.Name = "Button8"
        Button8.Size = New System.Drawing.Size(96, 21)
        Button8.TabIndex = 8
        Button8.Text = "初期値に戻す"
        Button8.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Button10.Location = New System.Drawing.Point(17, 179)
        Button10.Margin = New System.Windows.Forms.Padding(2)
        Button10.Name = "Button10"
        Button10.Size = New System.Drawing.Size(112, 22)
        Button10.TabIndex = 7
        Button10.Text = "CADより取得"
        Button10.UseVisualStyleBackColor = True
        '
        'Fra_Acad
        '
        Fra_Acad.Controls.Add(Cmd_Cancel)
        Fra_Acad.Controls.Add(Lbl_URLtxt)
        Fra_Acad.Controls.Add(Frm_Side)
        Fra_Acad.Controls.Add(Button16)
        Fra_Acad.Controls.Add(Cmd_catTxt)
        Fra_Acad.Controls.Add(Fra_BL)
        Fra_Acad.Controls.Add(Frm_CL)
        Fra_Acad.Controls.Add(Fra_line)
        Fra_Acad.Controls.Add(Fra_mm)
        Fra_Acad.Location = New System.Drawing.Point(5, 317)
        Fra_Acad.Name = "Fra_Acad"
        Fra_Acad.Size = New System.Drawing.Size(415, 95)
        Fra_Acad.TabIndex = 6
        Fra_Acad.TabStop = False
        Fra_Acad.Text = "作図設定"
        '
        'Cmd_Cancel
        '
        Cmd_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Cmd_Cancel.Location = New System.Drawing.Point(333, 58)
        Cmd_Cancel.Name = "Cmd_Cancel"
        Cmd_Cancel.Size = New System.Drawing.Size(77, 30)
        Cmd_Cancel.TabIndex = 8
        Cmd_Cancel.Text = "終了"
        Cmd_Cancel.UseVisualStyleBackColor = False
        '
        'Lbl_URLtxt
        '
        Lbl_URLtxt.AutoSize = True
        Lbl_URLtxt.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Lbl_URLtxt.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Lbl_URLtxt.Location = New System.Drawing.Point(95, 68)
        Lbl_URLtxt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Lbl_URLtxt.Name = "Lbl_URLtxt"
        Lbl_URLtxt.Size = New System.Drawing.Size(62, 16)
        Lbl_URLtxt.TabIndex = 5
        Lbl_URLtxt.TabStop = True
        Lbl_URLtxt.Text = "BRABETRA"
        '
        'Frm_Side
        '
        Frm_Side.Controls.Add(Opt_BothSide)
        Frm_Side.Controls.Add(Opt_Side)
        Frm_Side.Location = New System.Drawing.Point(301, 18)
        Frm_Side.Name = "Frm_Side"
        Frm_Side.Size = New System.Drawing.Size(105, 37)
        Frm_Side.TabIndex = 3
        Frm_Side.TabStop = False
        Frm_Side.Text = "作図方法"
        '
        'Opt_BothSide
        '
        Opt_BothSide.Appearance = Appearance.Button
        Opt_BothSide.Location = New System.Drawing.Point(53, 14)
        Opt_BothSide.Name = "Opt_BothSide"
        Opt_BothSide.Size = New System.Drawing.Size(50, 20)
        Opt_BothSide.TabIndex = 1
        Opt_BothSide.TabStop = True
        Opt_BothSide.Text = "基本型"
        Opt_BothSide.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_BothSide.UseVisualStyleBackColor = True
        '
        'Opt_Side
        '
        Opt_Side.Appearance = Appearance.Button
        Opt_Side.Location = New System.Drawing.Point(5, 14)
        Opt_Side.Name = "Opt_Side"
        Opt_Side.Size = New System.Drawing.Size(47, 20)
        Opt_Side.TabIndex = 0
        Opt_Side.TabStop = True
        Opt_Side.Text = "片側"
        Opt_Side.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_Side.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Button16.Location = New System.Drawing.Point(162, 60)
        Button16.Name = "Button16"
        Button16.Size = New System.Drawing.Size(74, 28)
        Button16.TabIndex = 6
        Button16.Text = "製品登録"
        Button16.UseVisualStyleBackColor = True
        '
        'Cmd_catTxt
        '
        Cmd_catTxt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Cmd_catTxt.Location = New System.Drawing.Point(239, 58)
        Cmd_catTxt.Name = "Cmd_catTxt"
        Cmd_catTxt.Size = New System.Drawing.Size(91, 30)
        Cmd_catTxt.TabIndex = 7
        Cmd_catTxt.Text = "クロソイド作図"
        Cmd_catTxt.UseVisualStyleBackColor = False
        '
        'Fra_BL
        '
        Fra_BL.Controls.Add(Comb_scl)
        Fra_BL.Location = New System.Drawing.Point(8, 55)
        Fra_BL.Name = "Fra_BL"
        Fra_BL.Size = New System.Drawing.Size(85, 37)
        Fra_BL.TabIndex = 4
        Fra_BL.TabStop = False
        Fra_BL.Text = "文字尺度 1："
        '
        'Comb_scl
        '
        Comb_scl.FormattingEnabled = True
        Comb_scl.Location = New System.Drawing.Point(7, 14)
        Comb_scl.Name = "Comb_scl"
        Comb_scl.Size = New System.Drawing.Size(65, 20)
        Comb_scl.TabIndex = 0
        Comb_scl.Text = "Comb1"
        '
        'Frm_CL
        '
        Frm_CL.Controls.Add(Opt_CLFa)
        Frm_CL.Controls.Add(Opt_CLTr)
        Frm_CL.Location = New System.Drawing.Point(225, 18)
        Frm_CL.Name = "Frm_CL"
        Frm_CL.Size = New System.Drawing.Size(70, 37)
        Frm_CL.TabIndex = 2
        Frm_CL.TabStop = False
        Frm_CL.Text = "中心線"
        '
        'Opt_CLFa
        '
        Opt_CLFa.Appearance = Appearance.Button
        Opt_CLFa.Location = New System.Drawing.Point(38, 14)
        Opt_CLFa.Name = "Opt_CLFa"
        Opt_CLFa.Size = New System.Drawing.Size(30, 20)
        Opt_CLFa.TabIndex = 1
        Opt_CLFa.TabStop = True
        Opt_CLFa.Text = "無"
        Opt_CLFa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_CLFa.UseVisualStyleBackColor = True
        '
        'Opt_CLTr
        '
        Opt_CLTr.Appearance = Appearance.Button
        Opt_CLTr.Location = New System.Drawing.Point(6, 14)
        Opt_CLTr.Name = "Opt_CLTr"
        Opt_CLTr.Size = New System.Drawing.Size(30, 20)
        Opt_CLTr.TabIndex = 0
        Opt_CLTr.TabStop = True
        Opt_CLTr.Text = "有"
        Opt_CLTr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_CLTr.UseVisualStyleBackColor = True
        '
        'Fra_line
        '
        Fra_line.Controls.Add(Opt_sply)
        Fra_line.Controls.Add(Opt_poly)
        Fra_line.Location = New System.Drawing.Point(89, 18)
        Fra_line.Name = "Fra_line"
        Fra_line.Size = New System.Drawing.Size(130, 37)
        Fra_line.TabIndex = 1
        Fra_line.TabStop = False
        Fra_line.Text = "作図オブジェクト"
        '
        'Opt_sply
        '
        Opt_sply.Appearance = Appearance.Button
        Opt_sply.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_sply.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Opt_sply.Location = New System.Drawing.Point(69, 14)
        Opt_sply.Name = "Opt_sply"
        Opt_sply.Size = New System.Drawing.Size(60, 20)
        Opt_sply.TabIndex = 1
        Opt_sply.TabStop = True
        Opt_sply.Text = "スプライン"
        Opt_sply.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_sply.UseVisualStyleBackColor = True
        '
        'Opt_poly
        '
        Opt_poly.Appearance = Appearance.Button
        Opt_poly.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_poly.Location = New System.Drawing.Point(8, 14)
        Opt_poly.Name = "Opt_poly"
        Opt_poly.Size = New System.Drawing.Size(60, 20)
        Opt_poly.TabIndex = 0
        Opt_poly.TabStop = True
        Opt_poly.Text = "ポリライン"
        Opt_poly.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_poly.UseVisualStyleBackColor = True
        '
        'Fra_mm
        '
        Fra_mm.Controls.Add(Opt_mdrw)
        Fra_mm.Controls.Add(Opt_mmdrw)
        Fra_mm.Location = New System.Drawing.Point(8, 18)
        Fra_mm.Name = "Fra_mm"
        Fra_mm.Size = New System.Drawing.Size(75, 37)
        Fra_mm.TabIndex = 0
        Fra_mm.TabStop = False
        Fra_mm.Text = "作図単位"
        '
        'Opt_mdrw
        '
        Opt_mdrw.Appearance = Appearance.Button
        Opt_mdrw.Location = New System.Drawing.Point(42, 14)
        Opt_mdrw.Name = "Opt_mdrw"
        Opt_mdrw.Size = New System.Drawing.Size(32, 20)
        Opt_mdrw.TabIndex = 0
        Opt_mdrw.TabStop = True
        Opt_mdrw.Text = "m"
        Opt_mdrw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_mdrw.UseVisualStyleBackColor = True
        '
        'Opt_mmdrw
        '
        Opt_mmdrw.Appearance = Appearance.Button
        Opt_mmdrw.Location = New System.Drawing.Point(5, 14)
        Opt_mmdrw.Name = "Opt_mmdrw"
        Opt_mmdrw.Size = New System.Drawing.Size(36, 20)
        Opt_mmdrw.TabIndex = 1
        Opt_mmdrw.TabStop = True
        Opt_mmdrw.Text = "mm"
        Opt_mmdrw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Opt_mmdrw.UseVisualStyleBackColor = True
        '
        'Cmd_Save
        '
        Cmd_Save.Location = New System.Drawing.Point(905, 521)
        Cmd_Save.Name = "Cmd_Save"
        Cmd_Save.Size = New System.Drawing.Size(50, 25)
        Cmd_Save.TabIndex = 5
        Cmd_Save.Text = "書込み"
        Cmd_Save.UseVisualStyleBackColor = True
        '
        'cmd_open
        '
        cmd_open.Location = New System.Drawing.Point(905, 496)
        cmd_open.Name = "cmd_open"
        cmd_open.Size = New System.Drawing.Size(50, 25)
        cmd_open.TabIndex = 5
        cmd_open.Text = "読込み"
        cmd_open.UseVisualStyleBackColor = True
        '
        'Cmd_help
        '
        Cmd_help.Location = New System.Drawing.Point(905, 471)
        Cmd_help.Name = "Cmd_help"
        Cmd_help.Size = New System.Drawing.Size(50, 25)
        Cmd_help.TabIndex = 5
        Cmd_help.Text = "ヘルプ"
        Cmd_help.UseVisualStyleBackColor = True
        '
        'Lbl_com
        '
        Lbl_com.AutoSize = True
        Lbl_com.Location = New System.Drawing.Point(9, 15)
        Lbl_com.Name = "Lbl_com"
        Lbl_com.Size = New System.Drawing.Size(46, 12)
        Lbl_com.TabIndex = 7
        Lbl_com.Text = "コマンド："
        '
        'Lbl_hist
        '
        Lbl_hist.AutoSize = True
        Lbl_hist.Location = New System.Drawing.Point(9, 49)
        Lbl_hist.Name = "Lbl_hist"
        Lbl_hist.Size = New System.Drawing.Size(43, 12)
        Lbl_hist.TabIndex = 8
        Lbl_hist.Text = "ヒストリ："
        '
        'Text_Acad_1
        '
        Text_Acad_1.Location = New System.Drawing.Point(54, 12)
        Text_Acad_1.Multiline = True
        Text_Acad_1.Name = "Text_Acad_1"
        Text_Acad_1.Size = New System.Drawing.Size(198, 19)
        Text_Acad_1.TabIndex = 9
        Text_Acad_1.Text = "Text1"
        '
        'Text_Acad_2
        '
        Text_Acad_2.Location = New System.Drawing.Point(58, 49)
        Text_Acad_2.Multiline = True
        Text_Acad_2.Name = "Text_Acad_2"
        Text_Acad_2.ScrollBars = ScrollBars.Vertical
        Text_Acad_2.Size = New System.Drawing.Size(108, 49)
        Text_Acad_2.TabIndex = 9
        Text_Acad_2.Text = "Text2"
        '
        'List_L
        '
        List_L.FormattingEnabled = True
        List_L.ItemHeight = 12
        List_L.Location = New System.Drawing.Point(578, 515)
        List_L.Name = "List_L"
        List_L.Size = New System.Drawing.Size(95, 64)
        List_L.TabIndex = 10
        '
        'List_kari
        '
        List_kari.FormattingEnabled = True
        List_kari.ItemHeight = 12
        List_kari.Location = New System.Drawing.Point(693, 515)
        List_kari.Name = "List_kari"
        List_kari.Size = New System.Drawing.Size(95, 64)
        List_kari.TabIndex = 10
        '
        'List_txt
        '
        List_txt.FormattingEnabled = True
        List_txt.ItemHeight = 12
        List_txt.Location = New System.Drawing.Point(798, 515)
        List_txt.Name = "List_txt"
        List_txt.Size = New System.Drawing.Size(95, 64)
        List_txt.TabIndex = 10
        '
        'Text_Acad_3
        '
        Text_Acad_3.Location = New System.Drawing.Point(267, 74)
        Text_Acad_3.Multiline = True
        Text_Acad_3.Name = "Text_Acad_3"
        Text_Acad_3.ScrollBars = ScrollBars.Both
        Text_Acad_3.Size = New System.Drawing.Size(229, 74)
        Text_Acad_3.TabIndex = 9
        Text_Acad_3.Text = "Text3"
        '
        'CommonDialog1Open
        '
        CommonDialog1Open.FileName = "OpenFileDialog1"
        '
        'Fra_Var
        '
        Fra_Var.Controls.Add(Opt_2000)
        Fra_Var.Controls.Add(Opt_R12)
        Fra_Var.Location = New System.Drawing.Point(571, 462)
        Fra_Var.Name = "Fra_Var"
        Fra_Var.Size = New System.Drawing.Size(206, 47)
        Fra_Var.TabIndex = 12
        Fra_Var.TabStop = False
        Fra_Var.Text = "形式"
        '
        'Opt_2000
        '
        Opt_2000.AutoSize = True
        Opt_2000.Location = New System.Drawing.Point(97, 19)
        Opt_2000.Name = "Opt_2000"
        Opt_2000.Size = New System.Drawing.Size(71, 16)
        Opt_2000.TabIndex = 0
        Opt_2000.Text = "2000形式"
        Opt_2000.UseVisualStyleBackColor = True
        '
        'Opt_R12
        '
        Opt_R12.AutoSize = True
        Opt_R12.Checked = True
        Opt_R12.Location = New System.Drawing.Point(16, 19)
        Opt_R12.Name = "Opt_R12"
        Opt_R12.Size = New System.Drawing.Size(67, 16)
        Opt_R12.TabIndex = 0
        Opt_R12.TabStop = True
        Opt_R12.Text = "R12形式"
        Opt_R12.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip2
        '
        ContextMenuStrip2.Items.AddRange(New ToolStripItem() {コピーStrip_2, 貼り付けStrip_2, ToolStripSeparator12, 選択消去Strip_2, 全消去Strip_2, ToolStripSeparator13, 行を挿入Strip_2, 行を削除Strip_2})
        ContextMenuStrip2.Name = "ContextMenuStrip2"
        ContextMenuStrip2.Size = New System.Drawing.Size(170, 148)
        '
        'コピーStrip_2
        '
        コピーStrip_2.Name = "コピーStrip_2"
        コピーStrip_2.Size = New System.Drawing.Size(169, 22)
        コピーStrip_2.Text = "コピー(&C)"
        '
        '貼り付けStrip_2
        '
        貼り付けStrip_2.Name = "貼り付けStrip_2"
        貼り付けStrip_2.Size = New System.Drawing.Size(169, 22)
        貼り付けStrip_2.Text = "貼り付け(&P)"
        '
        'ToolStripSeparator12
        '
        ToolStripSeparator12.Name = "ToolStripSeparator12"
        ToolStripSeparator12.Size = New System.Drawing.Size(166, 6)
        '
        '選択消去Strip_2
        '
        選択消去Strip_2.Name = "選択消去Strip_2"
        選択消去Strip_2.Size = New System.Drawing.Size(169, 22)
        選択消去Strip_2.Text = "選択範囲を消去(&S)"
        '
        '全消去Strip_2
        '
        全消去Strip_2.Name = "全消去Strip_2"
        全消去Strip_2.Size = New System.Drawing.Size(169, 22)
        全消去Strip_2.Text = "全データ消去(&D)"
        '
        'ToolStripSeparator13
        '
        ToolStripSeparator13.Name = "ToolStripSeparator13"
        ToolStripSeparator13.Size = New System.Drawing.Size(166, 6)
        '
        '行を挿入Strip_2
        '
        行を挿入Strip_2.Name = "行を挿入Strip_2"
        行を挿入Strip_2.Size = New System.Drawing.Size(169, 22)
        行を挿入Strip_2.Text = "行を挿入(&I)"
        '
        '行を削除Strip_2
        '
        行を削除Strip_2.Name = "行を削除Strip_2"
        行を削除Strip_2.Size = New System.Drawing.Size(169, 22)
        行を削除Strip_2.Text = "行を削除(&B)"
        '
        'ContextMenuStrip3
        '
        ContextMenuStrip3.Items.AddRange(New ToolStripItem() {コピーStrip_3, 貼り付けStrip_3, ToolStripSeparator1, 選択消去Strip_3, 全消去Strip_3, ToolStripSeparator2})
        ContextMenuStrip3.Name = "ContextMenuStrip3"
        ContextMenuStrip3.Size = New System.Drawing.Size(170, 104)
        '
        'コピーStrip_3
        '
        コピーStrip_3.Name = "コピーStrip_3"
        コピーStrip_3.Size = New System.Drawing.Size(169, 22)
        コピーStrip_3.Text = "コピー(&C)"
        '
        '貼り付けStrip_3
        '
        貼り付けStrip_3.Name = "貼り付けStrip_3"
        貼り付けStrip_3.Size = New System.Drawing.Size(169, 22)
        貼り付けStrip_3.Text = "貼り付け(&P)"
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        '選択消去Strip_3
        '
        選択消去Strip_3.Name = "選択消去Strip_3"
        選択消去Strip_3.Size = New System.Drawing.Size(169, 22)
        選択消去Strip_3.Text = "選択範囲を消去(&S)"
        '
        '全消去Strip_3
        '
        全消去Strip_3.Name = "全消去Strip_3"
        全消去Strip_3.Size = New System.Drawing.Size(169, 22)
        全消去Strip_3.Text = "全データ消去(&D)"
        '
        'ToolStripSeparator2
        '
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(Chk_WR)
        GroupBox1.Controls.Add(Label15)
        GroupBox1.Controls.Add(Text_WR)
        GroupBox1.Controls.Add(Label16)
        GroupBox1.Controls.Add(Text_WL)
        GroupBox1.Controls.Add(Chk_WL)
        GroupBox1.Controls.Add(Text_Acad_3)
        GroupBox1.Controls.Add(Text_Acad_2)
        GroupBox1.Controls.Add(Text_Acad_1)
        GroupBox1.Controls.Add(Lbl_hist)
        GroupBox1.Controls.Add(Lbl_com)
        GroupBox1.Location = New System.Drawing.Point(12, 466)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(514, 162)
        GroupBox1.TabIndex = 13
        GroupBox1.TabStop = False
        GroupBox1.Text = "使っている"
        '
        'Grp_Kihon
        '
        Grp_Kihon.Controls.Add(Text_cloRe)
        Grp_Kihon.Controls.Add(Text_cloA2)
        Grp_Kihon.Controls.Add(Label12)
        Grp_Kihon.Controls.Add(Label14)
        Grp_Kihon.Controls.Add(Label26)
        Grp_Kihon.Controls.Add(Label11)
        Grp_Kihon.Controls.Add(Label13)
        Grp_Kihon.Controls.Add(Text_cloL2)
        Grp_Kihon.Controls.Add(Lbl_Re)
        Grp_Kihon.Location = New System.Drawing.Point(7, 126)
        Grp_Kihon.Name = "Grp_Kihon"
        Grp_Kihon.Size = New System.Drawing.Size(180, 80)
        Grp_Kihon.TabIndex = 2
        Grp_Kihon.TabStop = False
        Grp_Kihon.Text = "クロソイド要素2 (基本型作図時)"
        '
        'Text_cloRe
        '
        Text_cloRe.Location = New System.Drawing.Point(110, 34)
        Text_cloRe.Name = "Text_cloRe"
        Text_cloRe.ScrollBars = ScrollBars.Horizontal
        Text_cloRe.Size = New System.Drawing.Size(50, 19)
        Text_cloRe.TabIndex = 4
        Text_cloRe.Text = "0"
        Text_cloRe.TextAlign = HorizontalAlignment.Right
        '
        'Text_cloA2
        '
        Text_cloA2.Location = New System.Drawing.Point(110, 14)
        Text_cloA2.Name = "Text_cloA2"
        Text_cloA2.Size = New System.Drawing.Size(50, 19)
        Text_cloA2.TabIndex = 3
        Text_cloA2.Text = "Text1"
        Text_cloA2.TextAlign = HorizontalAlignment.Right
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(162, 18)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(14, 12)
        Label12.TabIndex = 8
        Label12.Text = "m"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(162, 58)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(14, 12)
        Label14.TabIndex = 4
        Label14.Text = "m"
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Location = New System.Drawing.Point(162, 37)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(14, 12)
        Label26.TabIndex = 4
        Label26.Text = "m"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(10, 17)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(97, 12)
        Label11.TabIndex = 0
        Label11.Text = "パラメータ  　　 A2："
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(10, 58)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(99, 12)
        Label13.TabIndex = 2
        Label13.Text = "曲線長          L2："
        '
        'Text_cloL2
        '
        Text_cloL2.Location = New System.Drawing.Point(110, 55)
        Text_cloL2.Name = "Text_cloL2"
        Text_cloL2.Size = New System.Drawing.Size(50, 19)
        Text_cloL2.TabIndex = 5
        Text_cloL2.Text = "Text2"
        Text_cloL2.TextAlign = HorizontalAlignment.Right
        '
        'Lbl_Re
        '
        Lbl_Re.AutoSize = True
        Lbl_Re.Location = New System.Drawing.Point(4, 37)
        Lbl_Re.Name = "Lbl_Re"
        Lbl_Re.Size = New System.Drawing.Size(105, 12)
        Lbl_Re.TabIndex = 1
        Lbl_Re.Text = "始点曲線半径  Re："
        '
        'MenuStrip1
        '
        MenuStrip1.Items.AddRange(New ToolStripItem() {ファイルFToolStripMenuItem, 編集EToolStripMenuItem, 作図DToolStripMenuItem, 設定SToolStripMenuItem, ヘルプHToolStripMenuItem})
        MenuStrip1.Location = New System.Drawing.Point(0, 0)
        MenuStrip1.Name = "MenuStrip1"
        MenuStrip1.Size = New System.Drawing.Size(687, 24)
        MenuStrip1.TabIndex = 0
        MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        ファイルFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        ファイルFToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {新規作成Menu, 開くMenu, toolStripSeparator, 名前を付けて保存Menu, ToolStripSeparator3, 終了Menu})
        ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        ファイルFToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '新規作成Menu
        '
        新規作成Menu.Image = CType(resources.GetObject("新規作成Menu.Image"), System.Drawing.Image)
        新規作成Menu.ImageTransparentColor = System.Drawing.Color.Magenta
        新規作成Menu.Name = "新規作成Menu"
        新規作成Menu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        新規作成Menu.Size = New System.Drawing.Size(216, 22)
        新規作成Menu.Text = "新規作成(&N)"
        '
        '開くMenu
        '
        開くMenu.Image = CType(resources.GetObject("開くMenu.Image"), System.Drawing.Image)
        開くMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        開くMenu.Name = "開くMenu"
        開くMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        開くMenu.Size = New System.Drawing.Size(216, 22)
        開くMenu.Text = "開く(&O)"
        '
        'toolStripSeparator
        '
        toolStripSeparator.Name = "toolStripSeparator"
        toolStripSeparator.Size = New System.Drawing.Size(213, 6)
        '
        '名前を付けて保存Menu
        '
        名前を付けて保存Menu.Image = CType(resources.GetObject("名前を付けて保存Menu.Image"), System.Drawing.Image)
        名前を付けて保存Menu.ImageTransparentColor = System.Drawing.Color.Magenta
        名前を付けて保存Menu.Name = "名前を付けて保存Menu"
        名前を付けて保存Menu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        名前を付けて保存Menu.Size = New System.Drawing.Size(216, 22)
        名前を付けて保存Menu.Text = "名前を付けて保存(&A)"
        '
        'ToolStripSeparator3
        '
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        ToolStripSeparator3.Size = New System.Drawing.Size(213, 6)
        '
        '終了Menu
        '
        終了Menu.Name = "終了Menu"
        終了Menu.Size = New System.Drawing.Size(216, 22)
        終了Menu.Text = "終了(&X)"
        '
        '編集EToolStripMenuItem
        '
        編集EToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {コピーMenu, 貼り付けMenu, toolStripSeparator4, 選択消去Menu, 全消去Menu, ToolStripSeparator5, ToolStripSeparator6})
        編集EToolStripMenuItem.Name = "編集EToolStripMenuItem"
        編集EToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        編集EToolStripMenuItem.Text = "編集(&E)"
        '
        'コピーMenu
        '
        コピーMenu.Image = CType(resources.GetObject("コピーMenu.Image"), System.Drawing.Image)
        コピーMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        コピーMenu.Name = "コピーMenu"
        コピーMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        コピーMenu.Size = New System.Drawing.Size(170, 22)
        コピーMenu.Text = "コピー(&C)"
        '
        '貼り付けMenu
        '
        貼り付けMenu.Image = CType(resources.GetObject("貼り付けMenu.Image"), System.Drawing.Image)
        貼り付けMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        貼り付けMenu.Name = "貼り付けMenu"
        貼り付けMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        貼り付けMenu.Size = New System.Drawing.Size(170, 22)
        貼り付けMenu.Text = "貼り付け(&P)"
        '
        'toolStripSeparator4
        '
        toolStripSeparator4.Name = "toolStripSeparator4"
        toolStripSeparator4.Size = New System.Drawing.Size(167, 6)
        '
        '選択消去Menu
        '
        選択消去Menu.Name = "選択消去Menu"
        選択消去Menu.Size = New System.Drawing.Size(170, 22)
        選択消去Menu.Text = "選択範囲を消去(&S)"
        '
        '全消去Menu
        '
        全消去Menu.Name = "全消去Menu"
        全消去Menu.Size = New System.Drawing.Size(170, 22)
        全消去Menu.Text = "全データ消去(&D)"
        '
        'ToolStripSeparator5
        '
        ToolStripSeparator5.Name = "ToolStripSeparator5"
        ToolStripSeparator5.Size = New System.Drawing.Size(167, 6)
        '
        'ToolStripSeparator6
        '
        ToolStripSeparator6.Name = "ToolStripSeparator6"
        ToolStripSeparator6.Size = New System.Drawing.Size(167, 6)
        '
        '作図DToolStripMenuItem
        '
        作図DToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {ToolStripSeparator8, クロソイド作図Menu, ToolStripSeparator15})
        作図DToolStripMenuItem.Name = "作図DToolStripMenuItem"
        作図DToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        作図DToolStripMenuItem.Text = "作図(&D)"
        '
        'ToolStripSeparator8
        '
        ToolStripSeparator8.Name = "ToolStripSeparator8"
        ToolStripSeparator8.Size = New System.Drawing.Size(154, 6)
        '
        'クロソイド作図Menu
        '
        クロソイド作図Menu.Name = "クロソイド作図Menu"
        クロソイド作図Menu.Size = New System.Drawing.Size(157, 22)
        クロソイド作図Menu.Text = "クロソイド作図(&X)"
        '
        'ToolStripSeparator15
        '
        ToolStripSeparator15.Name = "ToolStripSeparator15"
        ToolStripSeparator15.Size = New System.Drawing.Size(154, 6)
        '
        '設定SToolStripMenuItem
        '
        設定SToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {作図待機時間TToolStripMenuItem})
        設定SToolStripMenuItem.Name = "設定SToolStripMenuItem"
        設定SToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        設定SToolStripMenuItem.Text = "設定(&S)"
        '
        '作図待機時間TToolStripMenuItem
        '
        作図待機時間TToolStripMenuItem.Name = "作図待機時間TToolStripMenuItem"
        作図待機時間TToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        作図待機時間TToolStripMenuItem.Text = "作図待機時間(&T)"
        '
        'ヘルプHToolStripMenuItem
        '
        ヘルプHToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {クロソイドのヘルプHMenu, NANKYUのホームページUMenu, ToolStripSeparator7, バージョン情報AMenu})
        ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'クロソイドのヘルプHMenu
        '
        クロソイドのヘルプHMenu.Image = CType(resources.GetObject("クロソイドのヘルプHMenu.Image"), System.Drawing.Image)
        クロソイドのヘルプHMenu.Name = "クロソイドのヘルプHMenu"
        クロソイドのヘルプHMenu.Size = New System.Drawing.Size(203, 22)
        クロソイドのヘルプHMenu.Text = "ヘルプ(&H)"
        '
        'NANKYUのホームページUMenu
        '
        NANKYUのホームページUMenu.Name = "NANKYUのホームページUMenu"
        NANKYUのホームページUMenu.Size = New System.Drawing.Size(203, 22)
        NANKYUのホームページUMenu.Text = "NANKYUのホームページ(&U)"
        '
        'ToolStripSeparator7
        '
        ToolStripSeparator7.Name = "ToolStripSeparator7"
        ToolStripSeparator7.Size = New System.Drawing.Size(200, 6)
        '
        'バージョン情報AMenu
        '
        バージョン情報AMenu.Image = CType(resources.GetObject("バージョン情報AMenu.Image"), System.Drawing.Image)
        バージョン情報AMenu.Name = "バージョン情報AMenu"
        バージョン情報AMenu.Size = New System.Drawing.Size(203, 22)
        バージョン情報AMenu.Text = "バージョン情報(&A)..."
        '
        'Form_cloA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(687, 414)
        Me.Controls.Add(Fra_Acad)
        Me.Controls.Add(MenuStrip1)
        Me.Controls.Add(Frm_clo1)
        Me.Controls.Add(Cmd_Save)
        Me.Controls.Add(Grp_Kihon)
        Me.Controls.Add(cmd_open)
        Me.Controls.Add(GroupBox1)
        Me.Controls.Add(Cmd_help)
        Me.Controls.Add(Frame3)
        Me.Controls.Add(Frame4)
        Me.Controls.Add(Fra_Var)
        Me.Controls.Add(List_txt)
        Me.Controls.Add(List_kari)
        Me.Controls.Add(List_L)
        Me.Controls.Add(Frame2)
        Me.Controls.Add(Frame1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = MenuStrip1
        Me.Name = "Form_cloA"
        Me.Text = "クロソイド曲線作図"
        Frm_clo1.ResumeLayout(False)
        Frm_clo1.PerformLayout()
        Frame1.ResumeLayout(False)
        Frame1.PerformLayout()
        Frame2.ResumeLayout(False)
        Frame2.PerformLayout()
        Frame3.ResumeLayout(False)
        GroupBox4.ResumeLayout(False)
        GroupBox4.PerformLayout()
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        Fra_Suritu.ResumeLayout(False)
        CType(DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Frame4.ResumeLayout(False)
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        Grp_Housen.ResumeLayout(False)
        Grp_Housen.PerformLayout()
        GroupBox5.ResumeLayout(False)
        GroupBox5.PerformLayout()
        Grp_StartNo.ResumeLayout(False)
        Grp_StartNo.PerformLayout()
        Grp_IP.ResumeLayout(False)
        Grp_IP.PerformLayout()
        Grp_Sokuten.ResumeLayout(False)
        Grp_Sokuten.PerformLayout()
        Grp_MainPoint.ResumeLayout(False)
        Grp_MainPoint.PerformLayout()
        TabPage2.ResumeLayout(False)
        CType(DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage3.ResumeLayout(False)
        Grp_Gaso.ResumeLayout(False)
        Grp_Gaso.PerformLayout()
        Fra_Acad.ResumeLayout(False)
        Fra_Acad.PerformLayout()
        Frm_Side.ResumeLayout(False)
        Fra_BL.ResumeLayout(False)
        Frm_CL.ResumeLayout(False)
        Fra_line.ResumeLayout(False)
        Fra_mm.ResumeLayout(False)
        Fra_Var.ResumeLayout(False)
        Fra_Var.PerformLayout()
        ContextMenuStrip2.ResumeLayout(False)
        ContextMenuStrip3.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        Grp_Kihon.ResumeLayout(False)
        Grp_Kihon.PerformLayout()
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
