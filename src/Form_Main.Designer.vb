Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuList = New System.Windows.Forms.MenuItem
        Me.mnuOpenList = New System.Windows.Forms.MenuItem
        Me.mnuData = New System.Windows.Forms.MenuItem
        Me.mnuOpenData = New System.Windows.Forms.MenuItem
        Me.mnuDataSaveAs = New System.Windows.Forms.MenuItem
        Me.mnuDataSave = New System.Windows.Forms.MenuItem
        Me.mnuDataBeam = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuPref = New System.Windows.Forms.MenuItem
        Me.mnuVerInfo = New System.Windows.Forms.MenuItem
        Me.Panel_Main = New System.Windows.Forms.Panel
        Me.Pan_Top = New System.Windows.Forms.Panel
        Me.CB_Final = New System.Windows.Forms.ComboBox
        Me.btMode = New System.Windows.Forms.Button
        Me.btOC = New System.Windows.Forms.Button
        Me.CB_Primary = New System.Windows.Forms.ComboBox
        Me.Pan_Combi = New System.Windows.Forms.Panel
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.lbM34 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.lbC6 = New System.Windows.Forms.Label
        Me.lbM6 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.lbC5 = New System.Windows.Forms.Label
        Me.lbM5 = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.lbC4 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.lbC3 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.lbC2 = New System.Windows.Forms.Label
        Me.lbM2 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.lbC1 = New System.Windows.Forms.Label
        Me.lbM1 = New System.Windows.Forms.Label
        Me.Pan_Comment = New System.Windows.Forms.Panel
        Me.lbFileName = New System.Windows.Forms.Label
        Me.btnHideComment = New System.Windows.Forms.Button
        Me.tbComment = New System.Windows.Forms.TextBox
        Me.Bou2 = New System.Windows.Forms.Panel
        Me.Bou1 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.NUD1 = New System.Windows.Forms.NumericUpDown
        Me.lbDifSpeed1 = New System.Windows.Forms.Label
        Me.lbDifNe1 = New System.Windows.Forms.Label
        Me.tbTyreL = New System.Windows.Forms.TextBox
        Me.lbChangeNe1 = New System.Windows.Forms.Label
        Me.lbDifChg1 = New System.Windows.Forms.Label
        Me.lbDifOrg1 = New System.Windows.Forms.Label
        Me.lbSpChg1 = New System.Windows.Forms.Label
        Me.lbSpOrg1 = New System.Windows.Forms.Label
        Me.lbFix1 = New System.Windows.Forms.Label
        Me.CB_1st = New System.Windows.Forms.ComboBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.NUD6 = New System.Windows.Forms.NumericUpDown
        Me.lbDifSpeed6 = New System.Windows.Forms.Label
        Me.lbDifNe6 = New System.Windows.Forms.Label
        Me.Pan_CheckNe = New System.Windows.Forms.Panel
        Me.lbCheckNe = New System.Windows.Forms.Label
        Me.Pan_ShiftNe = New System.Windows.Forms.Panel
        Me.lbShiftNe = New System.Windows.Forms.Label
        Me.lbFix7 = New System.Windows.Forms.Label
        Me.lbFix8 = New System.Windows.Forms.Label
        Me.lbSpChg6 = New System.Windows.Forms.Label
        Me.CB_6th = New System.Windows.Forms.ComboBox
        Me.lbSpOrg6 = New System.Windows.Forms.Label
        Me.lbFix6 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.NUD5 = New System.Windows.Forms.NumericUpDown
        Me.lbDifSpeed5 = New System.Windows.Forms.Label
        Me.lbDifNe5 = New System.Windows.Forms.Label
        Me.lbChangeNe5 = New System.Windows.Forms.Label
        Me.lbDifChg5 = New System.Windows.Forms.Label
        Me.lbDifOrg5 = New System.Windows.Forms.Label
        Me.lbSpChg5 = New System.Windows.Forms.Label
        Me.lbSpOrg5 = New System.Windows.Forms.Label
        Me.lbFix5 = New System.Windows.Forms.Label
        Me.CB_5th = New System.Windows.Forms.ComboBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.NUD4 = New System.Windows.Forms.NumericUpDown
        Me.lbDifSpeed4 = New System.Windows.Forms.Label
        Me.lbDifNe4 = New System.Windows.Forms.Label
        Me.lbChangeNe4 = New System.Windows.Forms.Label
        Me.lbDifChg4 = New System.Windows.Forms.Label
        Me.lbDifOrg4 = New System.Windows.Forms.Label
        Me.lbSpChg4 = New System.Windows.Forms.Label
        Me.lbSpOrg4 = New System.Windows.Forms.Label
        Me.lbFix4 = New System.Windows.Forms.Label
        Me.CB_4th = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.NUD3 = New System.Windows.Forms.NumericUpDown
        Me.lbDifSpeed3 = New System.Windows.Forms.Label
        Me.lbDifNe3 = New System.Windows.Forms.Label
        Me.lbChangeNe3 = New System.Windows.Forms.Label
        Me.lbDifChg3 = New System.Windows.Forms.Label
        Me.lbDifOrg3 = New System.Windows.Forms.Label
        Me.lbSpChg3 = New System.Windows.Forms.Label
        Me.lbSpOrg3 = New System.Windows.Forms.Label
        Me.lbFix3 = New System.Windows.Forms.Label
        Me.CB_3rd = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.NUD2 = New System.Windows.Forms.NumericUpDown
        Me.lbDifSpeed2 = New System.Windows.Forms.Label
        Me.lbDifNe2 = New System.Windows.Forms.Label
        Me.lbChangeNe2 = New System.Windows.Forms.Label
        Me.lbDifChg2 = New System.Windows.Forms.Label
        Me.lbDifOrg2 = New System.Windows.Forms.Label
        Me.lbSpChg2 = New System.Windows.Forms.Label
        Me.lbSpOrg2 = New System.Windows.Forms.Label
        Me.lbFix2 = New System.Windows.Forms.Label
        Me.CB_2nd = New System.Windows.Forms.ComboBox
        Me.Pan_TB = New System.Windows.Forms.Panel
        Me.btTBOK = New System.Windows.Forms.Button
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.Pan_Graph = New System.Windows.Forms.Panel
        Me.PB_Graph = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.tabSelect = New System.Windows.Forms.TabControl
        Me.tabViewPage = New System.Windows.Forms.TabPage
        Me.Pan_Button = New System.Windows.Forms.Panel
        Me.btSelectCansel = New System.Windows.Forms.Button
        Me.btSelectOK = New System.Windows.Forms.Button
        Me.Panel_Main.SuspendLayout()
        Me.Pan_Top.SuspendLayout()
        Me.Pan_Combi.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Pan_Comment.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Pan_CheckNe.SuspendLayout()
        Me.Pan_ShiftNe.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Pan_TB.SuspendLayout()
        Me.Pan_Graph.SuspendLayout()
        Me.tabSelect.SuspendLayout()
        Me.Pan_Button.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.mnuList)
        Me.MenuItem1.MenuItems.Add(Me.mnuData)
        Me.MenuItem1.MenuItems.Add(Me.mnuExit)
        Me.MenuItem1.Text = "ファイル"
        '
        'mnuList
        '
        Me.mnuList.MenuItems.Add(Me.mnuOpenList)
        Me.mnuList.Text = "機種ファイル"
        '
        'mnuOpenList
        '
        Me.mnuOpenList.Text = "開く"
        '
        'mnuData
        '
        Me.mnuData.MenuItems.Add(Me.mnuOpenData)
        Me.mnuData.MenuItems.Add(Me.mnuDataSaveAs)
        Me.mnuData.MenuItems.Add(Me.mnuDataSave)
        Me.mnuData.MenuItems.Add(Me.mnuDataBeam)
        Me.mnuData.Text = "データファイル"
        '
        'mnuOpenData
        '
        Me.mnuOpenData.Text = "開く"
        '
        'mnuDataSaveAs
        '
        Me.mnuDataSaveAs.Text = "保存"
        '
        'mnuDataSave
        '
        Me.mnuDataSave.Text = "上書き保存"
        '
        'mnuDataBeam
        '
        Me.mnuDataBeam.Text = "ビーム"
        '
        'mnuExit
        '
        Me.mnuExit.Text = "終了"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.mnuPref)
        Me.MenuItem2.MenuItems.Add(Me.mnuVerInfo)
        Me.MenuItem2.Text = "メニュー"
        '
        'mnuPref
        '
        Me.mnuPref.Text = "設定"
        '
        'mnuVerInfo
        '
        Me.mnuVerInfo.Text = "バージョン情報"
        '
        'Panel_Main
        '
        Me.Panel_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel_Main.Controls.Add(Me.Pan_Top)
        Me.Panel_Main.Controls.Add(Me.Pan_Combi)
        Me.Panel_Main.Controls.Add(Me.Pan_Comment)
        Me.Panel_Main.Controls.Add(Me.Bou2)
        Me.Panel_Main.Controls.Add(Me.Bou1)
        Me.Panel_Main.Controls.Add(Me.Panel1)
        Me.Panel_Main.Controls.Add(Me.Panel6)
        Me.Panel_Main.Controls.Add(Me.Panel5)
        Me.Panel_Main.Controls.Add(Me.Panel4)
        Me.Panel_Main.Controls.Add(Me.Panel3)
        Me.Panel_Main.Controls.Add(Me.Panel2)
        Me.Panel_Main.Controls.Add(Me.Pan_TB)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(480, 536)
        '
        'Pan_Top
        '
        Me.Pan_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Pan_Top.Controls.Add(Me.CB_Final)
        Me.Pan_Top.Controls.Add(Me.btMode)
        Me.Pan_Top.Controls.Add(Me.btOC)
        Me.Pan_Top.Controls.Add(Me.CB_Primary)
        Me.Pan_Top.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Top.Name = "Pan_Top"
        Me.Pan_Top.Size = New System.Drawing.Size(480, 68)
        '
        'CB_Final
        '
        Me.CB_Final.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CB_Final.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Final.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.CB_Final.Location = New System.Drawing.Point(321, 4)
        Me.CB_Final.Name = "CB_Final"
        Me.CB_Final.Size = New System.Drawing.Size(156, 64)
        Me.CB_Final.TabIndex = 1
        '
        'btMode
        '
        Me.btMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btMode.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btMode.Location = New System.Drawing.Point(3, 4)
        Me.btMode.Name = "btMode"
        Me.btMode.Size = New System.Drawing.Size(77, 60)
        Me.btMode.TabIndex = 43
        Me.btMode.Text = "Mod"
        '
        'btOC
        '
        Me.btOC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btOC.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btOC.Location = New System.Drawing.Point(83, 4)
        Me.btOC.Name = "btOC"
        Me.btOC.Size = New System.Drawing.Size(76, 60)
        Me.btOC.TabIndex = 50
        Me.btOC.Text = "O<C"
        '
        'CB_Primary
        '
        Me.CB_Primary.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CB_Primary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Primary.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.CB_Primary.Location = New System.Drawing.Point(162, 4)
        Me.CB_Primary.Name = "CB_Primary"
        Me.CB_Primary.Size = New System.Drawing.Size(156, 64)
        Me.CB_Primary.TabIndex = 0
        '
        'Pan_Combi
        '
        Me.Pan_Combi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Pan_Combi.Controls.Add(Me.Panel15)
        Me.Pan_Combi.Controls.Add(Me.Panel14)
        Me.Pan_Combi.Controls.Add(Me.Panel13)
        Me.Pan_Combi.Controls.Add(Me.Panel12)
        Me.Pan_Combi.Controls.Add(Me.Panel11)
        Me.Pan_Combi.Controls.Add(Me.Panel10)
        Me.Pan_Combi.Controls.Add(Me.Panel9)
        Me.Pan_Combi.Controls.Add(Me.Panel8)
        Me.Pan_Combi.Controls.Add(Me.Panel7)
        Me.Pan_Combi.Location = New System.Drawing.Point(-468, 68)
        Me.Pan_Combi.Name = "Pan_Combi"
        Me.Pan_Combi.Size = New System.Drawing.Size(383, 468)
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel15.Location = New System.Drawing.Point(379, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(4, 468)
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel14.Location = New System.Drawing.Point(191, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(4, 468)
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel13.Controls.Add(Me.lbM34)
        Me.Panel13.Location = New System.Drawing.Point(0, 156)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(191, 156)
        '
        'lbM34
        '
        Me.lbM34.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbM34.Location = New System.Drawing.Point(1, 57)
        Me.lbM34.Name = "lbM34"
        Me.lbM34.Size = New System.Drawing.Size(188, 42)
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel12.Controls.Add(Me.lbC6)
        Me.Panel12.Controls.Add(Me.lbM6)
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(383, 78)
        '
        'lbC6
        '
        Me.lbC6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbC6.Location = New System.Drawing.Point(194, 19)
        Me.lbC6.Name = "lbC6"
        Me.lbC6.Size = New System.Drawing.Size(188, 42)
        '
        'lbM6
        '
        Me.lbM6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbM6.Location = New System.Drawing.Point(3, 19)
        Me.lbM6.Name = "lbM6"
        Me.lbM6.Size = New System.Drawing.Size(188, 42)
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel11.Controls.Add(Me.lbC5)
        Me.Panel11.Controls.Add(Me.lbM5)
        Me.Panel11.Location = New System.Drawing.Point(0, 78)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(383, 78)
        '
        'lbC5
        '
        Me.lbC5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbC5.Location = New System.Drawing.Point(194, 19)
        Me.lbC5.Name = "lbC5"
        Me.lbC5.Size = New System.Drawing.Size(188, 42)
        '
        'lbM5
        '
        Me.lbM5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbM5.Location = New System.Drawing.Point(3, 19)
        Me.lbM5.Name = "lbM5"
        Me.lbM5.Size = New System.Drawing.Size(188, 42)
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel10.Controls.Add(Me.lbC4)
        Me.Panel10.Location = New System.Drawing.Point(0, 156)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(383, 78)
        '
        'lbC4
        '
        Me.lbC4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbC4.Location = New System.Drawing.Point(194, 19)
        Me.lbC4.Name = "lbC4"
        Me.lbC4.Size = New System.Drawing.Size(188, 42)
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel9.Controls.Add(Me.lbC3)
        Me.Panel9.Location = New System.Drawing.Point(0, 234)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(383, 78)
        '
        'lbC3
        '
        Me.lbC3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbC3.Location = New System.Drawing.Point(194, 19)
        Me.lbC3.Name = "lbC3"
        Me.lbC3.Size = New System.Drawing.Size(188, 42)
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel8.Controls.Add(Me.lbC2)
        Me.Panel8.Controls.Add(Me.lbM2)
        Me.Panel8.Location = New System.Drawing.Point(0, 312)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(383, 78)
        '
        'lbC2
        '
        Me.lbC2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbC2.Location = New System.Drawing.Point(194, 19)
        Me.lbC2.Name = "lbC2"
        Me.lbC2.Size = New System.Drawing.Size(188, 42)
        '
        'lbM2
        '
        Me.lbM2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbM2.Location = New System.Drawing.Point(3, 19)
        Me.lbM2.Name = "lbM2"
        Me.lbM2.Size = New System.Drawing.Size(188, 42)
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel7.Controls.Add(Me.lbC1)
        Me.Panel7.Controls.Add(Me.lbM1)
        Me.Panel7.Location = New System.Drawing.Point(0, 390)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(383, 78)
        '
        'lbC1
        '
        Me.lbC1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbC1.Location = New System.Drawing.Point(194, 19)
        Me.lbC1.Name = "lbC1"
        Me.lbC1.Size = New System.Drawing.Size(188, 42)
        '
        'lbM1
        '
        Me.lbM1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lbM1.Location = New System.Drawing.Point(3, 19)
        Me.lbM1.Name = "lbM1"
        Me.lbM1.Size = New System.Drawing.Size(188, 42)
        '
        'Pan_Comment
        '
        Me.Pan_Comment.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Pan_Comment.Controls.Add(Me.lbFileName)
        Me.Pan_Comment.Controls.Add(Me.btnHideComment)
        Me.Pan_Comment.Controls.Add(Me.tbComment)
        Me.Pan_Comment.Location = New System.Drawing.Point(0, -469)
        Me.Pan_Comment.Name = "Pan_Comment"
        Me.Pan_Comment.Size = New System.Drawing.Size(382, 469)
        '
        'lbFileName
        '
        Me.lbFileName.Location = New System.Drawing.Point(6, 10)
        Me.lbFileName.Name = "lbFileName"
        Me.lbFileName.Size = New System.Drawing.Size(373, 32)
        '
        'btnHideComment
        '
        Me.btnHideComment.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnHideComment.Location = New System.Drawing.Point(5, 402)
        Me.btnHideComment.Name = "btnHideComment"
        Me.btnHideComment.Size = New System.Drawing.Size(370, 60)
        Me.btnHideComment.TabIndex = 1
        Me.btnHideComment.Text = "コメントを隠す ▲"
        '
        'tbComment
        '
        Me.tbComment.AcceptsReturn = True
        Me.tbComment.AcceptsTab = True
        Me.tbComment.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.tbComment.Location = New System.Drawing.Point(5, 51)
        Me.tbComment.Multiline = True
        Me.tbComment.Name = "tbComment"
        Me.tbComment.Size = New System.Drawing.Size(371, 346)
        Me.tbComment.TabIndex = 0
        '
        'Bou2
        '
        Me.Bou2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Bou2.Location = New System.Drawing.Point(213, 68)
        Me.Bou2.Name = "Bou2"
        Me.Bou2.Size = New System.Drawing.Size(4, 468)
        '
        'Bou1
        '
        Me.Bou1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Bou1.Location = New System.Drawing.Point(113, 68)
        Me.Bou1.Name = "Bou1"
        Me.Bou1.Size = New System.Drawing.Size(4, 468)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.NUD1)
        Me.Panel1.Controls.Add(Me.lbDifSpeed1)
        Me.Panel1.Controls.Add(Me.lbDifNe1)
        Me.Panel1.Controls.Add(Me.tbTyreL)
        Me.Panel1.Controls.Add(Me.lbChangeNe1)
        Me.Panel1.Controls.Add(Me.lbDifChg1)
        Me.Panel1.Controls.Add(Me.lbDifOrg1)
        Me.Panel1.Controls.Add(Me.lbSpChg1)
        Me.Panel1.Controls.Add(Me.lbSpOrg1)
        Me.Panel1.Controls.Add(Me.lbFix1)
        Me.Panel1.Controls.Add(Me.CB_1st)
        Me.Panel1.Location = New System.Drawing.Point(0, 458)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 78)
        '
        'NUD1
        '
        Me.NUD1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NUD1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.NUD1.Location = New System.Drawing.Point(103, 35)
        Me.NUD1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD1.Name = "NUD1"
        Me.NUD1.Size = New System.Drawing.Size(110, 40)
        Me.NUD1.TabIndex = 57
        Me.NUD1.Visible = False
        '
        'lbDifSpeed1
        '
        Me.lbDifSpeed1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lbDifSpeed1.Location = New System.Drawing.Point(213, 38)
        Me.lbDifSpeed1.Name = "lbDifSpeed1"
        Me.lbDifSpeed1.Size = New System.Drawing.Size(89, 32)
        Me.lbDifSpeed1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifNe1
        '
        Me.lbDifNe1.ForeColor = System.Drawing.Color.Blue
        Me.lbDifNe1.Location = New System.Drawing.Point(297, 38)
        Me.lbDifNe1.Name = "lbDifNe1"
        Me.lbDifNe1.Size = New System.Drawing.Size(86, 32)
        Me.lbDifNe1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbTyreL
        '
        Me.tbTyreL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbTyreL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbTyreL.Location = New System.Drawing.Point(306, 9)
        Me.tbTyreL.MaxLength = 5
        Me.tbTyreL.Name = "tbTyreL"
        Me.tbTyreL.Size = New System.Drawing.Size(76, 41)
        Me.tbTyreL.TabIndex = 50
        '
        'lbChangeNe1
        '
        Me.lbChangeNe1.ForeColor = System.Drawing.Color.Red
        Me.lbChangeNe1.Location = New System.Drawing.Point(215, 9)
        Me.lbChangeNe1.Name = "lbChangeNe1"
        Me.lbChangeNe1.Size = New System.Drawing.Size(76, 32)
        Me.lbChangeNe1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifChg1
        '
        Me.lbDifChg1.ForeColor = System.Drawing.Color.Purple
        Me.lbDifChg1.Location = New System.Drawing.Point(150, 10)
        Me.lbDifChg1.Name = "lbDifChg1"
        Me.lbDifChg1.Size = New System.Drawing.Size(57, 32)
        Me.lbDifChg1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifOrg1
        '
        Me.lbDifOrg1.ForeColor = System.Drawing.Color.Purple
        Me.lbDifOrg1.Location = New System.Drawing.Point(50, 10)
        Me.lbDifOrg1.Name = "lbDifOrg1"
        Me.lbDifOrg1.Size = New System.Drawing.Size(57, 32)
        Me.lbDifOrg1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpChg1
        '
        Me.lbSpChg1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpChg1.Location = New System.Drawing.Point(120, 38)
        Me.lbSpChg1.Name = "lbSpChg1"
        Me.lbSpChg1.Size = New System.Drawing.Size(88, 32)
        Me.lbSpChg1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpOrg1
        '
        Me.lbSpOrg1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpOrg1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbSpOrg1.Location = New System.Drawing.Point(15, 38)
        Me.lbSpOrg1.Name = "lbSpOrg1"
        Me.lbSpOrg1.Size = New System.Drawing.Size(88, 32)
        Me.lbSpOrg1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbFix1
        '
        Me.lbFix1.Location = New System.Drawing.Point(0, 1)
        Me.lbFix1.Name = "lbFix1"
        Me.lbFix1.Size = New System.Drawing.Size(49, 32)
        Me.lbFix1.Text = "1st"
        '
        'CB_1st
        '
        Me.CB_1st.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CB_1st.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_1st.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.CB_1st.Location = New System.Drawing.Point(388, 10)
        Me.CB_1st.Name = "CB_1st"
        Me.CB_1st.Size = New System.Drawing.Size(88, 64)
        Me.CB_1st.TabIndex = 26
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel6.Controls.Add(Me.NUD6)
        Me.Panel6.Controls.Add(Me.lbDifSpeed6)
        Me.Panel6.Controls.Add(Me.lbDifNe6)
        Me.Panel6.Controls.Add(Me.Pan_CheckNe)
        Me.Panel6.Controls.Add(Me.Pan_ShiftNe)
        Me.Panel6.Controls.Add(Me.lbFix7)
        Me.Panel6.Controls.Add(Me.lbFix8)
        Me.Panel6.Controls.Add(Me.lbSpChg6)
        Me.Panel6.Controls.Add(Me.CB_6th)
        Me.Panel6.Controls.Add(Me.lbSpOrg6)
        Me.Panel6.Controls.Add(Me.lbFix6)
        Me.Panel6.Location = New System.Drawing.Point(0, 68)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(480, 78)
        '
        'NUD6
        '
        Me.NUD6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NUD6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.NUD6.Location = New System.Drawing.Point(103, 35)
        Me.NUD6.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD6.Name = "NUD6"
        Me.NUD6.Size = New System.Drawing.Size(110, 40)
        Me.NUD6.TabIndex = 58
        Me.NUD6.Visible = False
        '
        'lbDifSpeed6
        '
        Me.lbDifSpeed6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lbDifSpeed6.Location = New System.Drawing.Point(213, 38)
        Me.lbDifSpeed6.Name = "lbDifSpeed6"
        Me.lbDifSpeed6.Size = New System.Drawing.Size(89, 32)
        Me.lbDifSpeed6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifNe6
        '
        Me.lbDifNe6.ForeColor = System.Drawing.Color.Blue
        Me.lbDifNe6.Location = New System.Drawing.Point(297, 38)
        Me.lbDifNe6.Name = "lbDifNe6"
        Me.lbDifNe6.Size = New System.Drawing.Size(86, 32)
        Me.lbDifNe6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Pan_CheckNe
        '
        Me.Pan_CheckNe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Pan_CheckNe.Controls.Add(Me.lbCheckNe)
        Me.Pan_CheckNe.Location = New System.Drawing.Point(300, 9)
        Me.Pan_CheckNe.Name = "Pan_CheckNe"
        Me.Pan_CheckNe.Size = New System.Drawing.Size(76, 32)
        '
        'lbCheckNe
        '
        Me.lbCheckNe.ForeColor = System.Drawing.Color.Blue
        Me.lbCheckNe.Location = New System.Drawing.Point(0, 0)
        Me.lbCheckNe.Name = "lbCheckNe"
        Me.lbCheckNe.Size = New System.Drawing.Size(76, 32)
        Me.lbCheckNe.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Pan_ShiftNe
        '
        Me.Pan_ShiftNe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Pan_ShiftNe.Controls.Add(Me.lbShiftNe)
        Me.Pan_ShiftNe.Location = New System.Drawing.Point(219, 9)
        Me.Pan_ShiftNe.Name = "Pan_ShiftNe"
        Me.Pan_ShiftNe.Size = New System.Drawing.Size(76, 32)
        '
        'lbShiftNe
        '
        Me.lbShiftNe.ForeColor = System.Drawing.Color.Red
        Me.lbShiftNe.Location = New System.Drawing.Point(0, 0)
        Me.lbShiftNe.Name = "lbShiftNe"
        Me.lbShiftNe.Size = New System.Drawing.Size(76, 32)
        Me.lbShiftNe.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbFix7
        '
        Me.lbFix7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lbFix7.Location = New System.Drawing.Point(47, 3)
        Me.lbFix7.Name = "lbFix7"
        Me.lbFix7.Size = New System.Drawing.Size(67, 32)
        Me.lbFix7.Text = "Org"
        '
        'lbFix8
        '
        Me.lbFix8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lbFix8.Location = New System.Drawing.Point(125, 3)
        Me.lbFix8.Name = "lbFix8"
        Me.lbFix8.Size = New System.Drawing.Size(84, 32)
        Me.lbFix8.Text = "Change"
        '
        'lbSpChg6
        '
        Me.lbSpChg6.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpChg6.Location = New System.Drawing.Point(120, 38)
        Me.lbSpChg6.Name = "lbSpChg6"
        Me.lbSpChg6.Size = New System.Drawing.Size(88, 32)
        Me.lbSpChg6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CB_6th
        '
        Me.CB_6th.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CB_6th.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_6th.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.CB_6th.Location = New System.Drawing.Point(388, 10)
        Me.CB_6th.Name = "CB_6th"
        Me.CB_6th.Size = New System.Drawing.Size(88, 64)
        Me.CB_6th.TabIndex = 9
        '
        'lbSpOrg6
        '
        Me.lbSpOrg6.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpOrg6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbSpOrg6.Location = New System.Drawing.Point(15, 38)
        Me.lbSpOrg6.Name = "lbSpOrg6"
        Me.lbSpOrg6.Size = New System.Drawing.Size(88, 32)
        Me.lbSpOrg6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbFix6
        '
        Me.lbFix6.Location = New System.Drawing.Point(0, 1)
        Me.lbFix6.Name = "lbFix6"
        Me.lbFix6.Size = New System.Drawing.Size(49, 32)
        Me.lbFix6.Text = "6th"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel5.Controls.Add(Me.NUD5)
        Me.Panel5.Controls.Add(Me.lbDifSpeed5)
        Me.Panel5.Controls.Add(Me.lbDifNe5)
        Me.Panel5.Controls.Add(Me.lbChangeNe5)
        Me.Panel5.Controls.Add(Me.lbDifChg5)
        Me.Panel5.Controls.Add(Me.lbDifOrg5)
        Me.Panel5.Controls.Add(Me.lbSpChg5)
        Me.Panel5.Controls.Add(Me.lbSpOrg5)
        Me.Panel5.Controls.Add(Me.lbFix5)
        Me.Panel5.Controls.Add(Me.CB_5th)
        Me.Panel5.Location = New System.Drawing.Point(0, 146)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(480, 78)
        '
        'NUD5
        '
        Me.NUD5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NUD5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.NUD5.Location = New System.Drawing.Point(103, 35)
        Me.NUD5.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD5.Name = "NUD5"
        Me.NUD5.Size = New System.Drawing.Size(110, 40)
        Me.NUD5.TabIndex = 58
        Me.NUD5.Visible = False
        '
        'lbDifSpeed5
        '
        Me.lbDifSpeed5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lbDifSpeed5.Location = New System.Drawing.Point(213, 38)
        Me.lbDifSpeed5.Name = "lbDifSpeed5"
        Me.lbDifSpeed5.Size = New System.Drawing.Size(89, 32)
        Me.lbDifSpeed5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifNe5
        '
        Me.lbDifNe5.ForeColor = System.Drawing.Color.Blue
        Me.lbDifNe5.Location = New System.Drawing.Point(297, 38)
        Me.lbDifNe5.Name = "lbDifNe5"
        Me.lbDifNe5.Size = New System.Drawing.Size(86, 32)
        Me.lbDifNe5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbChangeNe5
        '
        Me.lbChangeNe5.ForeColor = System.Drawing.Color.Red
        Me.lbChangeNe5.Location = New System.Drawing.Point(215, 9)
        Me.lbChangeNe5.Name = "lbChangeNe5"
        Me.lbChangeNe5.Size = New System.Drawing.Size(76, 32)
        Me.lbChangeNe5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifChg5
        '
        Me.lbDifChg5.ForeColor = System.Drawing.Color.Purple
        Me.lbDifChg5.Location = New System.Drawing.Point(150, 10)
        Me.lbDifChg5.Name = "lbDifChg5"
        Me.lbDifChg5.Size = New System.Drawing.Size(57, 32)
        Me.lbDifChg5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifOrg5
        '
        Me.lbDifOrg5.ForeColor = System.Drawing.Color.Purple
        Me.lbDifOrg5.Location = New System.Drawing.Point(50, 10)
        Me.lbDifOrg5.Name = "lbDifOrg5"
        Me.lbDifOrg5.Size = New System.Drawing.Size(57, 32)
        Me.lbDifOrg5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpChg5
        '
        Me.lbSpChg5.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpChg5.Location = New System.Drawing.Point(120, 38)
        Me.lbSpChg5.Name = "lbSpChg5"
        Me.lbSpChg5.Size = New System.Drawing.Size(88, 32)
        Me.lbSpChg5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpOrg5
        '
        Me.lbSpOrg5.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpOrg5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbSpOrg5.Location = New System.Drawing.Point(15, 38)
        Me.lbSpOrg5.Name = "lbSpOrg5"
        Me.lbSpOrg5.Size = New System.Drawing.Size(88, 32)
        Me.lbSpOrg5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbFix5
        '
        Me.lbFix5.Location = New System.Drawing.Point(0, 1)
        Me.lbFix5.Name = "lbFix5"
        Me.lbFix5.Size = New System.Drawing.Size(49, 32)
        Me.lbFix5.Text = "5th"
        '
        'CB_5th
        '
        Me.CB_5th.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CB_5th.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_5th.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.CB_5th.Location = New System.Drawing.Point(388, 10)
        Me.CB_5th.Name = "CB_5th"
        Me.CB_5th.Size = New System.Drawing.Size(88, 64)
        Me.CB_5th.TabIndex = 22
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel4.Controls.Add(Me.NUD4)
        Me.Panel4.Controls.Add(Me.lbDifSpeed4)
        Me.Panel4.Controls.Add(Me.lbDifNe4)
        Me.Panel4.Controls.Add(Me.lbChangeNe4)
        Me.Panel4.Controls.Add(Me.lbDifChg4)
        Me.Panel4.Controls.Add(Me.lbDifOrg4)
        Me.Panel4.Controls.Add(Me.lbSpChg4)
        Me.Panel4.Controls.Add(Me.lbSpOrg4)
        Me.Panel4.Controls.Add(Me.lbFix4)
        Me.Panel4.Controls.Add(Me.CB_4th)
        Me.Panel4.Location = New System.Drawing.Point(0, 224)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(480, 78)
        '
        'NUD4
        '
        Me.NUD4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NUD4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.NUD4.Location = New System.Drawing.Point(103, 35)
        Me.NUD4.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD4.Name = "NUD4"
        Me.NUD4.Size = New System.Drawing.Size(110, 40)
        Me.NUD4.TabIndex = 58
        Me.NUD4.Visible = False
        '
        'lbDifSpeed4
        '
        Me.lbDifSpeed4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lbDifSpeed4.Location = New System.Drawing.Point(213, 38)
        Me.lbDifSpeed4.Name = "lbDifSpeed4"
        Me.lbDifSpeed4.Size = New System.Drawing.Size(89, 32)
        Me.lbDifSpeed4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifNe4
        '
        Me.lbDifNe4.ForeColor = System.Drawing.Color.Blue
        Me.lbDifNe4.Location = New System.Drawing.Point(297, 38)
        Me.lbDifNe4.Name = "lbDifNe4"
        Me.lbDifNe4.Size = New System.Drawing.Size(86, 32)
        Me.lbDifNe4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbChangeNe4
        '
        Me.lbChangeNe4.ForeColor = System.Drawing.Color.Red
        Me.lbChangeNe4.Location = New System.Drawing.Point(215, 10)
        Me.lbChangeNe4.Name = "lbChangeNe4"
        Me.lbChangeNe4.Size = New System.Drawing.Size(76, 32)
        Me.lbChangeNe4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifChg4
        '
        Me.lbDifChg4.ForeColor = System.Drawing.Color.Purple
        Me.lbDifChg4.Location = New System.Drawing.Point(150, 10)
        Me.lbDifChg4.Name = "lbDifChg4"
        Me.lbDifChg4.Size = New System.Drawing.Size(57, 32)
        Me.lbDifChg4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifOrg4
        '
        Me.lbDifOrg4.ForeColor = System.Drawing.Color.Purple
        Me.lbDifOrg4.Location = New System.Drawing.Point(50, 10)
        Me.lbDifOrg4.Name = "lbDifOrg4"
        Me.lbDifOrg4.Size = New System.Drawing.Size(57, 32)
        Me.lbDifOrg4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpChg4
        '
        Me.lbSpChg4.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpChg4.Location = New System.Drawing.Point(120, 38)
        Me.lbSpChg4.Name = "lbSpChg4"
        Me.lbSpChg4.Size = New System.Drawing.Size(88, 32)
        Me.lbSpChg4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpOrg4
        '
        Me.lbSpOrg4.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpOrg4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbSpOrg4.Location = New System.Drawing.Point(15, 38)
        Me.lbSpOrg4.Name = "lbSpOrg4"
        Me.lbSpOrg4.Size = New System.Drawing.Size(88, 32)
        Me.lbSpOrg4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbFix4
        '
        Me.lbFix4.Location = New System.Drawing.Point(0, 1)
        Me.lbFix4.Name = "lbFix4"
        Me.lbFix4.Size = New System.Drawing.Size(49, 32)
        Me.lbFix4.Text = "4th"
        '
        'CB_4th
        '
        Me.CB_4th.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CB_4th.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_4th.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.CB_4th.Location = New System.Drawing.Point(388, 10)
        Me.CB_4th.Name = "CB_4th"
        Me.CB_4th.Size = New System.Drawing.Size(88, 64)
        Me.CB_4th.TabIndex = 23
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.Controls.Add(Me.NUD3)
        Me.Panel3.Controls.Add(Me.lbDifSpeed3)
        Me.Panel3.Controls.Add(Me.lbDifNe3)
        Me.Panel3.Controls.Add(Me.lbChangeNe3)
        Me.Panel3.Controls.Add(Me.lbDifChg3)
        Me.Panel3.Controls.Add(Me.lbDifOrg3)
        Me.Panel3.Controls.Add(Me.lbSpChg3)
        Me.Panel3.Controls.Add(Me.lbSpOrg3)
        Me.Panel3.Controls.Add(Me.lbFix3)
        Me.Panel3.Controls.Add(Me.CB_3rd)
        Me.Panel3.Location = New System.Drawing.Point(0, 302)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(480, 78)
        '
        'NUD3
        '
        Me.NUD3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NUD3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.NUD3.Location = New System.Drawing.Point(103, 35)
        Me.NUD3.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD3.Name = "NUD3"
        Me.NUD3.Size = New System.Drawing.Size(110, 40)
        Me.NUD3.TabIndex = 58
        Me.NUD3.Visible = False
        '
        'lbDifSpeed3
        '
        Me.lbDifSpeed3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lbDifSpeed3.Location = New System.Drawing.Point(213, 38)
        Me.lbDifSpeed3.Name = "lbDifSpeed3"
        Me.lbDifSpeed3.Size = New System.Drawing.Size(89, 32)
        Me.lbDifSpeed3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifNe3
        '
        Me.lbDifNe3.ForeColor = System.Drawing.Color.Blue
        Me.lbDifNe3.Location = New System.Drawing.Point(297, 38)
        Me.lbDifNe3.Name = "lbDifNe3"
        Me.lbDifNe3.Size = New System.Drawing.Size(86, 32)
        Me.lbDifNe3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbChangeNe3
        '
        Me.lbChangeNe3.ForeColor = System.Drawing.Color.Red
        Me.lbChangeNe3.Location = New System.Drawing.Point(215, 10)
        Me.lbChangeNe3.Name = "lbChangeNe3"
        Me.lbChangeNe3.Size = New System.Drawing.Size(76, 32)
        Me.lbChangeNe3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifChg3
        '
        Me.lbDifChg3.ForeColor = System.Drawing.Color.Purple
        Me.lbDifChg3.Location = New System.Drawing.Point(150, 10)
        Me.lbDifChg3.Name = "lbDifChg3"
        Me.lbDifChg3.Size = New System.Drawing.Size(57, 32)
        Me.lbDifChg3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifOrg3
        '
        Me.lbDifOrg3.ForeColor = System.Drawing.Color.Purple
        Me.lbDifOrg3.Location = New System.Drawing.Point(50, 10)
        Me.lbDifOrg3.Name = "lbDifOrg3"
        Me.lbDifOrg3.Size = New System.Drawing.Size(57, 32)
        Me.lbDifOrg3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpChg3
        '
        Me.lbSpChg3.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpChg3.Location = New System.Drawing.Point(120, 38)
        Me.lbSpChg3.Name = "lbSpChg3"
        Me.lbSpChg3.Size = New System.Drawing.Size(88, 32)
        Me.lbSpChg3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpOrg3
        '
        Me.lbSpOrg3.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpOrg3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbSpOrg3.Location = New System.Drawing.Point(15, 38)
        Me.lbSpOrg3.Name = "lbSpOrg3"
        Me.lbSpOrg3.Size = New System.Drawing.Size(88, 32)
        Me.lbSpOrg3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbFix3
        '
        Me.lbFix3.Location = New System.Drawing.Point(0, 1)
        Me.lbFix3.Name = "lbFix3"
        Me.lbFix3.Size = New System.Drawing.Size(49, 32)
        Me.lbFix3.Text = "3rd"
        '
        'CB_3rd
        '
        Me.CB_3rd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CB_3rd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_3rd.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.CB_3rd.Location = New System.Drawing.Point(388, 10)
        Me.CB_3rd.Name = "CB_3rd"
        Me.CB_3rd.Size = New System.Drawing.Size(88, 64)
        Me.CB_3rd.TabIndex = 24
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.NUD2)
        Me.Panel2.Controls.Add(Me.lbDifSpeed2)
        Me.Panel2.Controls.Add(Me.lbDifNe2)
        Me.Panel2.Controls.Add(Me.lbChangeNe2)
        Me.Panel2.Controls.Add(Me.lbDifChg2)
        Me.Panel2.Controls.Add(Me.lbDifOrg2)
        Me.Panel2.Controls.Add(Me.lbSpChg2)
        Me.Panel2.Controls.Add(Me.lbSpOrg2)
        Me.Panel2.Controls.Add(Me.lbFix2)
        Me.Panel2.Controls.Add(Me.CB_2nd)
        Me.Panel2.Location = New System.Drawing.Point(0, 380)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(480, 78)
        '
        'NUD2
        '
        Me.NUD2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NUD2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.NUD2.Location = New System.Drawing.Point(103, 35)
        Me.NUD2.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD2.Name = "NUD2"
        Me.NUD2.Size = New System.Drawing.Size(110, 40)
        Me.NUD2.TabIndex = 58
        Me.NUD2.Visible = False
        '
        'lbDifSpeed2
        '
        Me.lbDifSpeed2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lbDifSpeed2.Location = New System.Drawing.Point(213, 38)
        Me.lbDifSpeed2.Name = "lbDifSpeed2"
        Me.lbDifSpeed2.Size = New System.Drawing.Size(89, 32)
        Me.lbDifSpeed2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifNe2
        '
        Me.lbDifNe2.ForeColor = System.Drawing.Color.Blue
        Me.lbDifNe2.Location = New System.Drawing.Point(297, 38)
        Me.lbDifNe2.Name = "lbDifNe2"
        Me.lbDifNe2.Size = New System.Drawing.Size(86, 32)
        Me.lbDifNe2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbChangeNe2
        '
        Me.lbChangeNe2.ForeColor = System.Drawing.Color.Red
        Me.lbChangeNe2.Location = New System.Drawing.Point(215, 6)
        Me.lbChangeNe2.Name = "lbChangeNe2"
        Me.lbChangeNe2.Size = New System.Drawing.Size(76, 32)
        Me.lbChangeNe2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifChg2
        '
        Me.lbDifChg2.ForeColor = System.Drawing.Color.Purple
        Me.lbDifChg2.Location = New System.Drawing.Point(150, 10)
        Me.lbDifChg2.Name = "lbDifChg2"
        Me.lbDifChg2.Size = New System.Drawing.Size(57, 32)
        Me.lbDifChg2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDifOrg2
        '
        Me.lbDifOrg2.ForeColor = System.Drawing.Color.Purple
        Me.lbDifOrg2.Location = New System.Drawing.Point(50, 10)
        Me.lbDifOrg2.Name = "lbDifOrg2"
        Me.lbDifOrg2.Size = New System.Drawing.Size(57, 32)
        Me.lbDifOrg2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpChg2
        '
        Me.lbSpChg2.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpChg2.Location = New System.Drawing.Point(120, 38)
        Me.lbSpChg2.Name = "lbSpChg2"
        Me.lbSpChg2.Size = New System.Drawing.Size(88, 32)
        Me.lbSpChg2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbSpOrg2
        '
        Me.lbSpOrg2.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lbSpOrg2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbSpOrg2.Location = New System.Drawing.Point(15, 38)
        Me.lbSpOrg2.Name = "lbSpOrg2"
        Me.lbSpOrg2.Size = New System.Drawing.Size(88, 32)
        Me.lbSpOrg2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbFix2
        '
        Me.lbFix2.Location = New System.Drawing.Point(0, 1)
        Me.lbFix2.Name = "lbFix2"
        Me.lbFix2.Size = New System.Drawing.Size(49, 32)
        Me.lbFix2.Text = "2nd"
        '
        'CB_2nd
        '
        Me.CB_2nd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CB_2nd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_2nd.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.CB_2nd.Location = New System.Drawing.Point(388, 10)
        Me.CB_2nd.Name = "CB_2nd"
        Me.CB_2nd.Size = New System.Drawing.Size(88, 64)
        Me.CB_2nd.TabIndex = 25
        '
        'Pan_TB
        '
        Me.Pan_TB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Pan_TB.Controls.Add(Me.btTBOK)
        Me.Pan_TB.Controls.Add(Me.TrackBar1)
        Me.Pan_TB.Location = New System.Drawing.Point(0, 146)
        Me.Pan_TB.Name = "Pan_TB"
        Me.Pan_TB.Size = New System.Drawing.Size(480, 78)
        Me.Pan_TB.Visible = False
        '
        'btTBOK
        '
        Me.btTBOK.BackColor = System.Drawing.Color.Red
        Me.btTBOK.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btTBOK.ForeColor = System.Drawing.Color.White
        Me.btTBOK.Location = New System.Drawing.Point(388, 10)
        Me.btTBOK.Name = "btTBOK"
        Me.btTBOK.Size = New System.Drawing.Size(88, 60)
        Me.btTBOK.TabIndex = 47
        Me.btTBOK.Text = "OK"
        '
        'TrackBar1
        '
        Me.TrackBar1.LargeChange = 10
        Me.TrackBar1.Location = New System.Drawing.Point(-1, 3)
        Me.TrackBar1.Maximum = 160
        Me.TrackBar1.Minimum = 50
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(380, 58)
        Me.TrackBar1.TabIndex = 46
        Me.TrackBar1.TickFrequency = 10
        '
        'Pan_Graph
        '
        Me.Pan_Graph.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Pan_Graph.Controls.Add(Me.PB_Graph)
        Me.Pan_Graph.Location = New System.Drawing.Point(0, 536)
        Me.Pan_Graph.Name = "Pan_Graph"
        Me.Pan_Graph.Size = New System.Drawing.Size(383, 468)
        '
        'PB_Graph
        '
        Me.PB_Graph.BackColor = System.Drawing.Color.Black
        Me.PB_Graph.Location = New System.Drawing.Point(3, 3)
        Me.PB_Graph.Name = "PB_Graph"
        Me.PB_Graph.Size = New System.Drawing.Size(377, 462)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'tabSelect
        '
        Me.tabSelect.Controls.Add(Me.tabViewPage)
        Me.tabSelect.Dock = System.Windows.Forms.DockStyle.None
        Me.tabSelect.Location = New System.Drawing.Point(480, 0)
        Me.tabSelect.Name = "tabSelect"
        Me.tabSelect.SelectedIndex = 0
        Me.tabSelect.Size = New System.Drawing.Size(480, 536)
        Me.tabSelect.TabIndex = 2
        Me.tabSelect.Visible = False
        '
        'tabViewPage
        '
        Me.tabViewPage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tabViewPage.Location = New System.Drawing.Point(0, 0)
        Me.tabViewPage.Name = "tabViewPage"
        Me.tabViewPage.Size = New System.Drawing.Size(480, 492)
        Me.tabViewPage.Text = "0"
        '
        'Pan_Button
        '
        Me.Pan_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Pan_Button.Controls.Add(Me.btSelectCansel)
        Me.Pan_Button.Controls.Add(Me.btSelectOK)
        Me.Pan_Button.Location = New System.Drawing.Point(528, 228)
        Me.Pan_Button.Name = "Pan_Button"
        Me.Pan_Button.Size = New System.Drawing.Size(110, 95)
        Me.Pan_Button.Visible = False
        '
        'btSelectCansel
        '
        Me.btSelectCansel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btSelectCansel.Location = New System.Drawing.Point(0, 55)
        Me.btSelectCansel.Name = "btSelectCansel"
        Me.btSelectCansel.Size = New System.Drawing.Size(109, 40)
        Me.btSelectCansel.TabIndex = 4
        Me.btSelectCansel.Text = "キャンセル"
        '
        'btSelectOK
        '
        Me.btSelectOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btSelectOK.Location = New System.Drawing.Point(0, 0)
        Me.btSelectOK.Name = "btSelectOK"
        Me.btSelectOK.Size = New System.Drawing.Size(109, 40)
        Me.btSelectOK.TabIndex = 3
        Me.btSelectOK.Text = "OK"
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(192.0!, 192.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(480, 536)
        Me.Controls.Add(Me.Pan_Button)
        Me.Controls.Add(Me.Pan_Graph)
        Me.Controls.Add(Me.Panel_Main)
        Me.Controls.Add(Me.tabSelect)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 52)
        Me.Menu = Me.mainMenu1
        Me.Name = "Form_Main"
        Me.Text = "ぎあぽけ"
        Me.Panel_Main.ResumeLayout(False)
        Me.Pan_Top.ResumeLayout(False)
        Me.Pan_Combi.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Pan_Comment.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Pan_CheckNe.ResumeLayout(False)
        Me.Pan_ShiftNe.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Pan_TB.ResumeLayout(False)
        Me.Pan_Graph.ResumeLayout(False)
        Me.tabSelect.ResumeLayout(False)
        Me.Pan_Button.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
