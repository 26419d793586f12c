Imports System.IO

Public Class PrefTests
    Inherits FormTest

    Private Shared ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' The settings file lives beside the exe. Tests delete it to start without saved settings, and
    ''' again in Finally so later starts are not affected.
    ''' </summary>
    Private Shared ReadOnly Ini As String = Path.Combine(Here, "pGear.ini")

    ''' <summary>Opens 設定 and runs steps on Form_Pref; returns the messages of the whole visit.</summary>
    Private Function Settings(ByVal f As Form_Main, ByVal steps As Action(Of Form_Pref), Optional ByVal picker As Action(Of Form_FolderSelect) = Nothing) As List(Of String)
        ' One OnForm handles the whole visit: Form_Pref goes to steps and Form_FolderSelect to
        ' picker. If picker was not given and a folder picker opens, the call throws; Answer
        ' records the error and closes that form, and the test fails at Dispose.
        OnForm = Sub(o)
                     If TypeOf o Is Form_Pref Then steps(CType(o, Form_Pref)) Else picker(CType(o, Form_FolderSelect))
                 End Sub
        ' Answering covers the modal Form_Pref and every dialog it opens, so the result holds all
        ' messages of the visit.
        Return Answering(Sub() f.mnuPref.PerformClick())
    End Function

    <Fact>
    Public Sub SettingsShowTheCurrentValuesAndMarkWhatIsMissing()
        ' With no settings file, the values shown are the defaults and the list's own.
        File.Delete(Ini)
        Dim f = Start()
        Dim shown = Settings(f, Sub(p)
                                    Assert.True(p.PanPref.Visible)
                                    Assert.Equal(Module1.strListPath, p.tbListPath.Text)
                                    Assert.Equal("NX4.RAT", p.tbListFile.Text)
                                    Assert.Equal(Module1.strDataPath, p.tbDataPath.Text)
                                    ' The D suffix is needed because NumericUpDown.Value is a
                                    ' Decimal.
                                    Assert.Equal({9000D, 6000D, 10000D, 200D}, {p.nudShiftNe.Value, p.nudCheckNe.Value, p.nudMaxNe.Value, p.nudMaxSpeed.Value})
                                    Assert.Equal("1.950", p.tbTyreL.Text)
                                    ' The normal back colour is kept to check that the pink mark
                                    ' clears once the path is valid again.
                                    Dim window = p.tbListPath.BackColor
                                    p.tbListPath.Text = "\nowhere"
                                    Assert.Equal(Color.Pink, p.tbListPath.BackColor)
                                    p.tbListPath.Text = Module1.strListPath
                                    Assert.Equal(window, p.tbListPath.BackColor)
                                    p.tbListFile.Text = "NONE.RAT"
                                    Assert.Equal(Color.Pink, p.tbListFile.BackColor)
                                    p.tbDataPath.Text = "\nowhere"
                                    Assert.Equal(Color.Pink, p.tbDataPath.BackColor)
                                    Dim key As New KeyPressEventArgs("x"c)
                                    ' OnKeyPress is protected and is reached through Handler. A
                                    ' letter is marked handled, so it never reaches the text.
                                    Handler(p.tbTyreL, "OnKeyPress", key)
                                    Assert.True(key.Handled)
                                    p.tbTyreL.Text = "3.5"
                                    Dim e As New ComponentModel.CancelEventArgs
                                    ' 3.5 lies outside the allowed range, so Validating cancels
                                    ' and shows the one message checked after the visit.
                                    Handler(p, "tbTyreL_Validating", p.tbTyreL, e)
                                    Assert.True(e.Cancel)
                                    ' MenuItem2 leaves without saving, which is why no settings
                                    ' file exists afterwards.
                                    p.MenuItem2.PerformClick()
                                End Sub)
        Assert.Equal({"正しい数値を入力してください" & vbCrLf & "指定できる範囲は 1.000 ～ 3.000 メートル"}, shown)
        Assert.False(File.Exists(Ini))
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheFolderAndFileFields()
        Dim f = Start()
        ' This cuts the path at its last backslash to get the list folder's parent, the folder the
        ' first picker moves up to.
        Dim parent = Module1.strListPath.Substring(0, Module1.strListPath.LastIndexOf("\"))
        Dim data = Module1.strDataPath
        Dim picks As Integer
        ' This path answers the file dialog of btnBrows2, which opens no folder picker and so does
        ' not add to picks.
        Paths.Enqueue(Path.Combine(Here, "list", "NX4.RAT"))
        Settings(f, Sub(p)
                        p.btnBrows1.PerformClick()
                        Assert.Equal(parent, p.tbListPath.Text)
                        p.btnBrows3.PerformClick()
                        Assert.Equal(data, p.tbDataPath.Text)
                        ' OK with no folder chosen gives the root, not the folder picked before.
                        p.btnBrows3.PerformClick()
                        Assert.Equal("\", p.tbDataPath.Text)
                        p.btnBrows2.PerformClick()
                        Assert.Equal(Module1.strListPath, p.tbListPath.Text)
                        Assert.Equal("NX4.RAT", p.tbListFile.Text)
                        p.MenuItem2.PerformClick()
                    End Sub,
                    Sub(picker)
                        picks += 1
                        Dim tree = picker.TreeView1
                        ' Picks 1 opens on the list folder. Picks 2 and 3 open on the data folder,
                        ' since picks 2 cancels and leaves it unchanged.
                        Assert.Equal("\" & If(picks = 1, Module1.strListPath, data), tree.SelectedNode.FullPath)
                        If picks = 1 Then
                            tree.SelectedNode = tree.SelectedNode.Parent
                            picker.MenuItem1.PerformClick()
                        ElseIf picks = 3 Then
                            tree.SelectedNode = Nothing
                            picker.MenuItem1.PerformClick()
                        Else
                            picker.MenuItem2.PerformClick()
                        End If
                    End Sub)
        Assert.Equal(3, picks)
    End Sub

    <Fact>
    Public Sub OKChecksThePathsAndSavedSettingsApplyFromTheNextStart()
        ' The existing list folder serves as a valid data folder.
        Dim other = Path.Combine(Here, "list")
        Try
            Dim f = Start()
            Dim shown = Settings(f, Sub(p)
                                        p.tbDataPath.Text = "\nowhere"
                                        p.MenuItem1.PerformClick()
                                        ' OK with a missing folder shows a message and keeps the
                                        ' form open with the field marked.
                                        Assert.True(p.Visible)
                                        Assert.Equal(Color.Pink, p.tbDataPath.BackColor)
                                        p.tbDataPath.Text = other
                                        p.nudShiftNe.Value = 8500
                                        p.chkDispFilename.Checked = True
                                        p.MenuItem1.PerformClick()
                                    End Sub)
            Assert.Equal({"データファイル用フォルダ:\nowhereは存在しません", "設定を保存しました" & vbCrLf & "次回起動時から設定が有効になります"}, shown)
            Assert.Contains("DATA_PATH=" & other, File.ReadAllLines(Ini))
            ' Disposing lets the next Start build a new Form_Main that reads the saved file.
            f.Dispose()

            f = Start()
            Assert.Equal(other, Module1.strDataPath)
            ' The saved check box is in force on this start, so the flag is reset in Finally.
            Assert.True(Module1.blDispFileName)
            ' The list's own SHIFT_NE wins over the one saved.
            Assert.Equal("9000", f.lbShiftNe.Text)
        Finally
            File.Delete(Ini)
            Module1.blDispFileName = False
        End Try
    End Sub

    <Fact>
    Public Sub ShiftRpmFromTheIniIsAlsoTheReference()
        ' A list without SHIFT_NE leaves the saved one in force, for Org as for Change.
        Dim list = Path.Combine(Here, "list", "XT9.RAT")
        ' This XT9 has no SHIFT_NE line. The settings file selects XT9 and sets 9500 and CHECK_NE
        ' 7000.
        File.WriteAllLines(list, File.ReadAllLines(Path.Combine(Here, "list", "NX4.RAT")).Where(Function(l) Not l.StartsWith("SHIFT_NE")))
        File.WriteAllLines(Ini, {"LIST_FILE=XT9.RAT", "SHIFT_NE=9500", "CHECK_NE=7000"})
        Try
            Dim f = Start()
            Assert.Equal("9500", f.lbShiftNe.Text)
            ' Every gap is ±0 because the reference and the change both use 9500.
            Assert.All({f.lbDifNe1, f.lbDifNe2, f.lbDifNe3, f.lbDifNe4, f.lbDifNe5, f.lbDifNe6}, Sub(l) Assert.Equal("±0", l.Text))
        Finally
            File.Delete(Ini)
            File.Delete(list)
        End Try
    End Sub

    <Fact>
    Public Sub VersionInfoShowsTheProgramsVersion()
        Dim f = Start()
        ' OnForm is set directly because the version entry opens Form_Pref on its version panel,
        ' with no settings steps.
        OnForm = Sub(o)
                     Dim p = CType(o, Form_Pref)
                     Assert.True(p.PanVer.Visible)
                     Assert.False(p.PanPref.Visible)
                     Assert.Equal("Version:" & GetType(Form_Main).Assembly.GetName().Version.ToString(), p.lbVer.Text)
                     Assert.NotNull(p.PictureBox1.Image)
                     p.MenuItem2.PerformClick()
                 End Sub
        ' Showing the version gives no messages.
        Assert.Empty(Answering(Sub() f.mnuVerInfo.PerformClick()))
    End Sub
End Class
