<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Pref
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.btnBrows1 = New System.Windows.Forms.Button()
        Me.tbListPath = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnBrows3 = New System.Windows.Forms.Button()
        Me.btnBrows2 = New System.Windows.Forms.Button()
        Me.tbDataPath = New System.Windows.Forms.TextBox()
        Me.lbDataPath = New System.Windows.Forms.Label()
        Me.tbListFile = New System.Windows.Forms.TextBox()
        Me.lbListFile = New System.Windows.Forms.Label()
        Me.lbListPath = New System.Windows.Forms.Label()
        Me.PanVer = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbVer = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PanPref = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkDispFilename = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tbTyreL = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudMaxSpeed = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudMaxNe = New System.Windows.Forms.NumericUpDown()
        Me.nudCheckNe = New System.Windows.Forms.NumericUpDown()
        Me.nudShiftNe = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.PanVer.SuspendLayout()
        Me.PanPref.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "OK"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "キャンセル"
        '
        'btnBrows1
        '
        Me.btnBrows1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrows1.Location = New System.Drawing.Point(362, 43)
        Me.btnBrows1.Name = "btnBrows1"
        Me.btnBrows1.Size = New System.Drawing.Size(55, 41)
        Me.btnBrows1.TabIndex = 0
        Me.btnBrows1.Text = "..."
        '
        'tbListPath
        '
        Me.tbListPath.Location = New System.Drawing.Point(13, 43)
        Me.tbListPath.Name = "tbListPath"
        Me.tbListPath.Size = New System.Drawing.Size(343, 41)
        Me.tbListPath.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnBrows3)
        Me.Panel1.Controls.Add(Me.btnBrows2)
        Me.Panel1.Controls.Add(Me.tbDataPath)
        Me.Panel1.Controls.Add(Me.lbDataPath)
        Me.Panel1.Controls.Add(Me.tbListFile)
        Me.Panel1.Controls.Add(Me.lbListFile)
        Me.Panel1.Controls.Add(Me.lbListPath)
        Me.Panel1.Controls.Add(Me.btnBrows1)
        Me.Panel1.Controls.Add(Me.tbListPath)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(429, 273)
        '
        'btnBrows3
        '
        Me.btnBrows3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrows3.Location = New System.Drawing.Point(362, 222)
        Me.btnBrows3.Name = "btnBrows3"
        Me.btnBrows3.Size = New System.Drawing.Size(55, 41)
        Me.btnBrows3.TabIndex = 13
        Me.btnBrows3.Text = "..."
        '
        'btnBrows2
        '
        Me.btnBrows2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrows2.Location = New System.Drawing.Point(362, 131)
        Me.btnBrows2.Name = "btnBrows2"
        Me.btnBrows2.Size = New System.Drawing.Size(55, 41)
        Me.btnBrows2.TabIndex = 12
        Me.btnBrows2.Text = "..."
        '
        'tbDataPath
        '
        Me.tbDataPath.Location = New System.Drawing.Point(13, 222)
        Me.tbDataPath.Name = "tbDataPath"
        Me.tbDataPath.Size = New System.Drawing.Size(343, 41)
        Me.tbDataPath.TabIndex = 8
        '
        'lbDataPath
        '
        Me.lbDataPath.Location = New System.Drawing.Point(3, 185)
        Me.lbDataPath.Name = "lbDataPath"
        Me.lbDataPath.Size = New System.Drawing.Size(353, 32)
        Me.lbDataPath.Text = "データファイル用フォルダ"
        '
        'tbListFile
        '
        Me.tbListFile.Location = New System.Drawing.Point(13, 131)
        Me.tbListFile.Name = "tbListFile"
        Me.tbListFile.Size = New System.Drawing.Size(343, 41)
        Me.tbListFile.TabIndex = 5
        '
        'lbListFile
        '
        Me.lbListFile.Location = New System.Drawing.Point(3, 96)
        Me.lbListFile.Name = "lbListFile"
        Me.lbListFile.Size = New System.Drawing.Size(353, 32)
        Me.lbListFile.Text = "デフォルト機種ファイル"
        '
        'lbListPath
        '
        Me.lbListPath.Location = New System.Drawing.Point(3, 8)
        Me.lbListPath.Name = "lbListPath"
        Me.lbListPath.Size = New System.Drawing.Size(353, 32)
        Me.lbListPath.Text = "機種ファイル用フォルダ"
        '
        'PanVer
        '
        Me.PanVer.Controls.Add(Me.PictureBox1)
        Me.PanVer.Controls.Add(Me.Label9)
        Me.PanVer.Controls.Add(Me.lbVer)
        Me.PanVer.Location = New System.Drawing.Point(0, 0)
        Me.PanVer.Name = "PanVer"
        Me.PanVer.Size = New System.Drawing.Size(480, 536)
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 191)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(480, 345)
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(33, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(277, 38)
        Me.Label9.Text = "ぽけっと、ぎあぎあ君"
        '
        'lbVer
        '
        Me.lbVer.Location = New System.Drawing.Point(72, 91)
        Me.lbVer.Name = "lbVer"
        Me.lbVer.Size = New System.Drawing.Size(391, 31)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PanPref
        '
        Me.PanPref.Controls.Add(Me.Panel4)
        Me.PanPref.Controls.Add(Me.Panel3)
        Me.PanPref.Controls.Add(Me.Panel1)
        Me.PanPref.Location = New System.Drawing.Point(0, 0)
        Me.PanPref.Name = "PanPref"
        Me.PanPref.Size = New System.Drawing.Size(438, 877)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel4.Controls.Add(Me.chkDispFilename)
        Me.Panel4.Location = New System.Drawing.Point(6, 824)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(429, 49)
        '
        'chkDispFilename
        '
        Me.chkDispFilename.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkDispFilename.Location = New System.Drawing.Point(0, 3)
        Me.chkDispFilename.Name = "chkDispFilename"
        Me.chkDispFilename.Size = New System.Drawing.Size(426, 49)
        Me.chkDispFilename.TabIndex = 0
        Me.chkDispFilename.Text = "タイトルバーにファイル名を表示する"
        '
        'Panel3
        '
        Me.Panel3.AutoScrollMargin = New System.Drawing.Size(10, 10)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.tbTyreL)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.nudMaxSpeed)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.nudMaxNe)
        Me.Panel3.Controls.Add(Me.nudCheckNe)
        Me.Panel3.Controls.Add(Me.nudShiftNe)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Location = New System.Drawing.Point(6, 299)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(429, 508)
        '
        'tbTyreL
        '
        Me.tbTyreL.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.tbTyreL.Location = New System.Drawing.Point(227, 389)
        Me.tbTyreL.Name = "tbTyreL"
        Me.tbTyreL.Size = New System.Drawing.Size(144, 51)
        Me.tbTyreL.TabIndex = 30
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 354)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(353, 32)
        Me.Label10.Text = "タイヤ周長(m)"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(31, 448)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(367, 60)
        Me.Label8.Text = "ここで指定した数値より、機種ファイル(rat)中で指定したものが優先されます"
        '
        'nudMaxSpeed
        '
        Me.nudMaxSpeed.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.nudMaxSpeed.Location = New System.Drawing.Point(224, 305)
        Me.nudMaxSpeed.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nudMaxSpeed.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudMaxSpeed.Name = "nudMaxSpeed"
        Me.nudMaxSpeed.Size = New System.Drawing.Size(196, 46)
        Me.nudMaxSpeed.TabIndex = 22
        Me.nudMaxSpeed.Value = New Decimal(New Integer() {320, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 270)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(353, 32)
        Me.Label7.Text = "最大表示速度(km/h)"
        '
        'nudMaxNe
        '
        Me.nudMaxNe.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.nudMaxNe.Location = New System.Drawing.Point(221, 221)
        Me.nudMaxNe.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nudMaxNe.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudMaxNe.Name = "nudMaxNe"
        Me.nudMaxNe.Size = New System.Drawing.Size(196, 46)
        Me.nudMaxNe.TabIndex = 20
        Me.nudMaxNe.Value = New Decimal(New Integer() {15000, 0, 0, 0})
        '
        'nudCheckNe
        '
        Me.nudCheckNe.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.nudCheckNe.Location = New System.Drawing.Point(221, 132)
        Me.nudCheckNe.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nudCheckNe.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudCheckNe.Name = "nudCheckNe"
        Me.nudCheckNe.Size = New System.Drawing.Size(196, 46)
        Me.nudCheckNe.TabIndex = 19
        Me.nudCheckNe.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'nudShiftNe
        '
        Me.nudShiftNe.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.nudShiftNe.Location = New System.Drawing.Point(221, 44)
        Me.nudShiftNe.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nudShiftNe.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudShiftNe.Name = "nudShiftNe"
        Me.nudShiftNe.Size = New System.Drawing.Size(196, 46)
        Me.nudShiftNe.TabIndex = 18
        Me.nudShiftNe.Value = New Decimal(New Integer() {13800, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 186)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(353, 32)
        Me.Label4.Text = "最大表示回転数(rpm)"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(353, 32)
        Me.Label5.Text = "回転増減チェック回転数(rpm)"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(353, 32)
        Me.Label6.Text = "シフトアップ回転数(rpm)"
        '
        'Form_Pref
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(192.0!, 192.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(480, 536)
        Me.Controls.Add(Me.PanPref)
        Me.Controls.Add(Me.PanVer)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 52)
        Me.Menu = Me.mainMenu1
        Me.Name = "Form_Pref"
        Me.Text = "設定"
        Me.Panel1.ResumeLayout(False)
        Me.PanVer.ResumeLayout(False)
        Me.PanPref.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnBrows1 As System.Windows.Forms.Button
    Friend WithEvents tbListPath As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbDataPath As System.Windows.Forms.TextBox
    Friend WithEvents lbDataPath As System.Windows.Forms.Label
    Friend WithEvents tbListFile As System.Windows.Forms.TextBox
    Friend WithEvents lbListFile As System.Windows.Forms.Label
    Friend WithEvents lbListPath As System.Windows.Forms.Label
    Friend WithEvents PanVer As System.Windows.Forms.Panel
    Friend WithEvents btnBrows3 As System.Windows.Forms.Button
    Friend WithEvents btnBrows2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lbVer As System.Windows.Forms.Label
    Friend WithEvents PanPref As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents nudShiftNe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudMaxSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudMaxNe As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCheckNe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents chkDispFilename As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbTyreL As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    End Class
