''' <summary>
''' Serves as either a settings editor or a version panel, chosen by the form's caption when it
''' loads. In settings mode it loads values from Module1 into the controls. The browse buttons fill
''' in paths through Form_FolderSelect, using Module1.intPathMode and strSelectedFolder as shared
''' state, or through OpenFileDialog1. TextChanged handlers tint a path box pink while it names
''' something that does not exist. Closing with OK checks the paths again and then writes them to
''' pGear.ini.
''' </summary>
Public Class Form_Pref

    ''' <summary>
    ''' Holds the last list folder typed that existed, which btnBrows2 uses as its starting folder.
    ''' </summary>
    Dim strListPathTemp As String

    Private Sub Form_Pref_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    Private Sub Form_Pref_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Checks and saving happen only on an OK close in settings mode, so Cancel and the version
        ' panel close without writing anything. Checks run in order: list folder, then list file,
        ' then data folder, and the first failure stops the rest.
        If Me.DialogResult = Windows.Forms.DialogResult.OK And Me.Text = "設定" Then

            If System.IO.Directory.Exists(tbListPath.Text) = False Then
                MsgBox(lbListPath.Text & ":" & tbListPath.Text & "は存在しません")
                tbListPath.BackColor = Color.Pink
                ' Cancelling the close keeps the form open with the bad box tinted pink, so the
                ' user can correct it and choose OK again.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                e.Cancel = True
                Exit Sub
            End If

            ' Folder and name are joined with a backslash; for example, "\Data" and "run1.rat"
            ' give "\Data\run1.rat".
            If System.IO.File.Exists(tbListPath.Text & "\" & tbListFile.Text) = False Then
                MsgBox(lbListFile.Text & ":" & tbListFile.Text & "は存在しません")
                tbListFile.BackColor = Color.Pink
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                e.Cancel = True
                Exit Sub
            End If

            If System.IO.Directory.Exists(tbDataPath.Text) = False Then
                MsgBox(lbDataPath.Text & ":" & tbDataPath.Text & "は存在しません")
                tbDataPath.BackColor = Color.Pink
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                e.Cancel = True
                Exit Sub
            End If

            Dim strMe As String
            ' The ini file is written in the executable's folder, the part of its path before the
            ' last backslash.
            strMe = System.Reflection.Assembly.GetExecutingAssembly().Location.Replace("/", "\")
            Dim strCurrentDir As String
            ' For example, "\Program Files\pGear\pGear.exe" gives "\Program Files\pGear".
            strCurrentDir = strMe.Substring(0, strMe.LastIndexOf("\"))

            Dim SW As System.IO.StreamWriter
            Try
                ' False overwrites any existing file. If writing fails, only a message is shown,
                ' and the form still closes because e.Cancel is not set.
                SW = New System.IO.StreamWriter(strCurrentDir & "\pGear.ini", False, System.Text.Encoding.GetEncoding("Shift_JIS"))

                SW.WriteLine("LIST_PATH=" & tbListPath.Text)
                SW.WriteLine("LIST_FILE=" & tbListFile.Text)
                SW.WriteLine("DATA_PATH=" & tbDataPath.Text)
                ' NumericUpDown values are converted to text implicitly, the tyre length is
                ' written exactly as typed, and the checkbox is written as "True" or "False".
                SW.WriteLine("SHIFT_NE=" & nudShiftNe.Value)
                SW.WriteLine("CHECK_NE=" & nudCheckNe.Value)
                SW.WriteLine("MAX_NE=" & nudMaxNe.Value)
                SW.WriteLine("MAX_SPEED=" & nudMaxSpeed.Value)
                SW.WriteLine("TYRE_L=" & tbTyreL.Text)
                SW.WriteLine("DISP_FILENAME=" & chkDispFilename.Checked.ToString)
                SW.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If

    End Sub

    Private Sub Form_Pref_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The caller must set the caption before showing the form; any other caption leaves both
        ' panels as they were designed.
        Select Case Me.Text
            Case "設定"
                PanPref.Left = 0
                PanPref.Visible = True
                PanVer.Visible = False

                tbListPath.Text = Module1.strListPath
                tbListFile.Text = Module1.strListFile
                tbDataPath.Text = Module1.strDataPath

                ' Three decimals match the range message in tbTyreL_Validating; for example, 1.9
                ' is shown as "1.900".
                tbTyreL.Text = Format(Module1.sngTyreL, "0.000")

                ' Setting Value throws if a stored number lies outside the control's Minimum or
                ' Maximum.
                nudShiftNe.Value = Module1.intShiftNe
                nudCheckNe.Value = Module1.intCheckNe
                nudMaxNe.Value = Module1.intMaxNe
                nudMaxSpeed.Value = Module1.intMaxSpeed

                chkDispFilename.Checked = Module1.blDispFileName

                Me.AutoScroll = True

                btnBrows1.Focus()

            Case "バージョン情報"
                PanVer.Left = 0
                PanVer.Visible = True
                PanPref.Visible = False
                Me.AutoScroll = False

                lbVer.Text = "Version:" & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString

                PictureBox1.Image = My.Resources.bg

        End Select

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Setting DialogResult closes a modal form, which runs the checks in Form_Pref_Closing.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnBrows1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrows1.Click

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim frmDlg As New Form_FolderSelect
        Dim DR As DialogResult

        ' Mode 1 marks a list-folder choice (btnBrows3 uses 2). The selection is cleared first so
        ' an earlier choice cannot leak through, and the mode is reset to 0 afterwards.
        Module1.intPathMode = 1
        Module1.strSelectedFolder = Nothing
        DR = frmDlg.ShowDialog
        If DR = Windows.Forms.DialogResult.OK Then
            ' In VB, "= Nothing" also matches an empty string, so an OK with no selection yields
            ' the root "\".
            If Module1.strSelectedFolder = Nothing Then
                Module1.strSelectedFolder = "\"
            End If
            tbListPath.Text = Module1.strSelectedFolder
        End If
        frmDlg.Dispose()

        Module1.intPathMode = 0

    End Sub

    Private Sub btnBrows2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrows2.Click

        ' Starting folder is the last existing folder typed, then the saved list folder, then the
        ' executable's folder.
        If System.IO.Directory.Exists(strListPathTemp) Then
            OpenFileDialog1.InitialDirectory = strListPathTemp
        ElseIf System.IO.Directory.Exists(Module1.strListPath) Then
            OpenFileDialog1.InitialDirectory = Module1.strListPath
        Else
            OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName _
                    (System.Reflection.Assembly.GetExecutingAssembly().Location)
        End If

        OpenFileDialog1.FileName = Nothing
        OpenFileDialog1.Filter = "Rat File|*.rat"

        Dim DR As DialogResult
        DR = OpenFileDialog1.ShowDialog()


        If DR = Windows.Forms.DialogResult.OK Then
            ' Splits the chosen file path; for example, "\Data\run1.rat" gives "\Data" and
            ' "run1.rat". The file tint is rechecked explicitly because TextChanged does not fire
            ' when the name is unchanged, but the folder may have changed.
            tbListPath.Text = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName).Replace("/", "\")
            tbListFile.Text = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            tbListFile_TextChanged(sender, e)
        End If

    End Sub

    Private Sub btnBrows3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrows3.Click

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim frmDlg As New Form_FolderSelect
        Dim DR As DialogResult

        Module1.intPathMode = 2
        Module1.strSelectedFolder = Nothing
        DR = frmDlg.ShowDialog
        If DR = Windows.Forms.DialogResult.OK Then
            If Module1.strSelectedFolder = Nothing Then
                Module1.strSelectedFolder = "\"
            End If
            tbDataPath.Text = Module1.strSelectedFolder
        End If
        frmDlg.Dispose()

        Module1.intPathMode = 0

    End Sub

    Private Sub tbTyreL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTyreL.KeyPress

        ' Only digits, backspace and "." get through; repeated dots are caught later by
        ' Validating.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
            e.KeyChar <> vbBack And _
            e.KeyChar <> "."c Then

            e.Handled = True
        End If

    End Sub

    Private Sub tbTyreL_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbTyreL.Validating

        ' OrElse keeps CSng from running on text that is not numeric. For example, "0.5" and "3.2"
        ' are rejected, "2.100" is accepted, and focus stays in the box until the value is valid.
        If IsNumeric(tbTyreL.Text) = False OrElse _
            (CSng(tbTyreL.Text) < 1.0F Or CSng(tbTyreL.Text) > 3.0F) Then
            e.Cancel = True
            MessageBox.Show("正しい数値を入力してください" & vbCrLf & _
                            "指定できる範囲は 1.000 ～ 3.000 メートル")
        End If

    End Sub

    Private Sub tbListPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbListPath.TextChanged

        If System.IO.Directory.Exists(tbListPath.Text) Then
            tbListPath.BackColor = SystemColors.Window
            ' Recorded only when the folder exists, so a half-typed path never becomes the browse
            ' start folder.
            strListPathTemp = tbListPath.Text
        Else
            tbListPath.BackColor = Color.Pink
        End If

    End Sub


    Private Sub tbDataPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDataPath.TextChanged

        If System.IO.Directory.Exists(tbDataPath.Text) Then
            tbDataPath.BackColor = SystemColors.Window
        Else
            tbDataPath.BackColor = Color.Pink
        End If

    End Sub

    Private Sub tbListFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbListFile.TextChanged

        ' Depends on the folder box as well, yet only a change to the file name or an explicit
        ' call rechecks it.
        If System.IO.File.Exists(tbListPath.Text & "\" & tbListFile.Text) Then
            tbListFile.BackColor = SystemColors.Window
        Else
            tbListFile.BackColor = Color.Pink
        End If

    End Sub
End Class
