Imports System.IO

Public Class FileTests
    Inherits FormTest

    ''' <summary>
    ''' Each test resolves these folders from the test run's base directory, where Start also
    ''' creates dat. The list folder holds the shipped NX4.RAT, which SecondList copies.
    ''' </summary>
    Private Shared ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly Lists As String = Path.Combine(Here, "list")
    Private Shared ReadOnly Data As String = Path.Combine(Here, "dat")

    ''' <summary>A second machine list beside the shipped one: other primary pairs and shift rpm.</summary>
    Private Shared Function SecondList() As String
        ' The copy becomes XT9 through three text replacements: the LIST name, the primary pairs
        ' and SHIFT_NE. Each replacement needs its exact substring in NX4.RAT; if one is missing,
        ' the later assertions on the title, primary or shift rpm fail. Callers delete the file in
        ' Finally.
        Dim file1 = Path.Combine(Lists, "XT9.RAT")
        File.WriteAllText(file1, File.ReadAllText(Path.Combine(Lists, "NX4.RAT")).Replace("LIST,NX4", "LIST,XT9") _
            .Replace("PRIMARY,27,75,28,74", "PRIMARY,30,70,31,69").Replace("SHIFT_NE=9000", "SHIFT_NE=8000"))
        Return file1
    End Function

    ''' <summary>The setup saved with Save As under dat\name, and the lines written.</summary>
    Private Function Saved(ByVal f As Form_Main, ByVal name As String) As String()
        ' The old file is removed first, so the lines read back come only from this save.
        File.Delete(Path.Combine(Data, name & ".nx4"))
        ' The path goes in without an extension, yet the file is read back as name.nx4. This
        ' relies on the program adding the extension when it saves.
        Paths.Enqueue(Path.Combine(Data, name))
        ' Exactly one message must appear: the one Save As shows when the file is written.
        Assert.Equal({"保存しました"}, Answering(Sub() f.mnuDataSaveAs.PerformClick()))
        Return File.ReadAllLines(Path.Combine(Data, name & ".nx4"))
    End Function

    Private Function Opened(ByVal f As Form_Main, ByVal file1 As String) As List(Of String)
        ' The queued path is typed into the open dialog by the Answering timer. An empty result
        ' means the file was accepted, and a refusal comes back as its message.
        Paths.Enqueue(file1)
        Return Answering(Sub() f.mnuOpenData.PerformClick())
    End Function

    <Fact>
    Public Sub OpenListLoadsTheChosenListAndRefusesOtherFiles()
        Dim second = SecondList()
        Try
            Dim f = Start()
            Paths.Enqueue(second)
            ' No messages means XT9.RAT loaded without error.
            Assert.Empty(Answering(Sub() f.mnuOpenList.PerformClick()))
            Assert.Equal("ぽけぎ-XT9", f.Text)
            ' The pairs are 30-70 (ratio about 0.429) and 31-69 (about 0.449). The combo shows the
            ' higher-ratio pair, the same choice StartTests relies on for NX4.
            Assert.Equal("31-69", f.CB_Primary.Text)
            Assert.Equal("8000", f.lbShiftNe.Text)
            ' Right after a load, the reference (Org) and Change 6th speeds agree.
            Assert.Equal(f.lbSpChg6.Text, f.lbSpOrg6.Text)

            ' No 1st option holds a 1: the list's first one is chosen.
            File.WriteAllText(second, File.ReadAllText(second).Replace("STD1,14,36", "STD,14,36"))
            ' The file was rewritten above, so it is queued and opened again.
            Paths.Enqueue(second)
            Assert.Empty(Answering(Sub() f.mnuOpenList.PerformClick()))
            Assert.Equal("STD", f.CB_1st.Text)

            ' A single unrecognised line gives two messages in order, and then the program ends.
            File.WriteAllText(second, "HELLO" & vbCrLf)
            Paths.Enqueue(second)
            Assert.Equal({"認識できないファイル", "機種ファイルにエラーが発生しました" & vbCrLf & "プログラムを終了します"},
                         Answering(Sub() f.mnuOpenList.PerformClick()))
            ' A hidden form is how the end of the program shows here.
            Assert.False(f.Visible)
        Finally
            ' The folder is left holding only the shipped list, because other tests list or load
            ' its files.
            File.Delete(second)
        End Try
    End Sub

    <Fact>
    Public Sub ListMenuListsEveryListAndLoadsTheOneChosen()
        Dim second = SecondList()
        Try
            Dim f = Start()
            Dim items = f.mnuList.MenuItems.Cast(Of MenuItem).ToList()
            ' The first two items are the open entry and a separator, followed by one item per
            ' list file. Item 2 is checked because NX4 is the list in use.
            Assert.Equal({"開く", "-", "NX4", "XT9"}, items.Select(Function(m) m.Text))
            Assert.True(items(2).Checked)
            ' Clicking a list's item loads it as Open List does, and moves the check mark to it.
            items(3).PerformClick()
            Assert.Equal("ぽけぎ-XT9", f.Text)
            Assert.Equal("31-69", f.CB_Primary.Text)
            Assert.True(f.mnuList.MenuItems(3).Checked)
            Assert.False(f.mnuList.MenuItems(2).Checked)
        Finally
            File.Delete(second)
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheSetupAndNamesItInTheTitle()
        ' This shared flag adds the file name to the title. It is set back at the end so later
        ' tests see the plain title.
        Module1.blDispFileName = True
        Dim f = Start()
        f.CB_Final.SelectedItem = "15-44"
        f.CB_2nd.SelectedItem = "CL2"
        f.tbComment.Text = "rear 44"
        Dim lines = Saved(f, "saved")
        ' Index 0 of the saved lines names the list the setup came from. Indexes 11 and 12 hold
        ' the final pair, 13 joins the six gear options with '-', and 14 is the comment.
        Assert.Equal("FROM:NX4.RAT", lines(0))
        Assert.Equal({"15", "44", "STD1-CL2-STD1-STD1-STD1-STD1", "rear 44"}, lines.Skip(11).Take(4))
        ' Index 4 holds the 2nd speed. Both values are compared to one decimal place, as the label
        ' shows them.
        Assert.Equal(CSng(f.lbSpChg2.Text), CSng(lines(4)), 1)
        Assert.Equal("ぽけぎ-NX4-[saved]", f.Text)

        f.CB_2nd.SelectedItem = "WD3"
        ' No path is queued: Save writes back to saved.nx4 without a file dialog, and index 13
        ' then ends with the new 2nd option.
        Assert.Equal({"保存しました"}, Answering(Sub() f.mnuDataSave.PerformClick()))
        Assert.EndsWith("-WD3-STD1-STD1-STD1-STD1", File.ReadAllLines(Path.Combine(Data, "saved.nx4"))(13))
        Module1.blDispFileName = False
    End Sub

    <Fact>
    Public Sub OpenDataRestoresASavedSetupWithItsComment()
        Dim f = Start()
        f.CB_Primary.SelectedItem = "27-75"
        ' Non-default values are set before saving, and the boxes are reset afterwards, so the
        ' open has to restore each one.
        f.CB_6th.SelectedItem = "WD3"
        f.tbComment.Text = "wide 6th"
        ' The derived 6th speed is kept so the check below shows the speeds are recomputed from
        ' the restored boxes.
        Dim first = f.lbSpChg6.Text
        Saved(f, "restore")
        f.CB_Primary.SelectedIndex = 0
        f.CB_6th.SelectedItem = "STD1"
        f.tbComment.Text = ""
        Assert.Empty(Opened(f, Path.Combine(Data, "restore.nx4")))
        Assert.Equal("27-75", f.CB_Primary.Text)
        Assert.Equal("WD3", f.CB_6th.Text)
        Assert.Equal(first, f.lbSpChg6.Text)
        Assert.Equal("wide 6th", f.tbComment.Text)
        Assert.Equal("restore.nx4", f.lbFileName.Text)
        ' Opening a file with a comment moves the comment panel to this position.
        Assert.Equal(68, f.Pan_Comment.Top)
    End Sub

    <Fact>
    Public Sub OpenDataRefusesFilesThatDoNotFitTheList()
        Dim f = Start()
        Dim lines = Saved(f, "good")
        ' This is changed after saving good.nx4, so any refused file that altered the boxes would
        ' move it off index 3.
        f.CB_Final.SelectedIndex = 3
        Dim n = 0
        ' Each case is (line index, new text, expected start of the message). They break the
        ' header, the list name, the 1st speed, the primary teeth, the plan's part count and the
        ' 6th option.
        For Each c In {(0, "HELLO:NX4.RAT", "Err:ヘッダ"), (0, "FROM:XR2.RAT", "Err:機種"), (3, "70", "Err:1速 スピード"),
                       (9, "99", "Err:プライマリ丁数"), (13, "STD1-STD1", "Err:ギアプラン"),
                       (13, "STD1-STD1-STD1-STD1-STD1-ZZ9", "Err:6速 ギアプラン")}
            ' Each case works on a copy, so only one line differs from the good file.
            Dim changed = lines.ToArray()
            changed(c.Item1) = c.Item2
            ' A refused file stays open in the program, so each case gets its own.
            n += 1
            Dim broken = Path.Combine(Data, "broken" & n & ".nx4")
            File.WriteAllLines(broken, changed)
            ' The case's error and the abort notice come as one message joined by CRLF. The checks
            ' that follow show a refused file leaves the setup and shown file name unchanged.
            Assert.Equal({c.Item3 & vbCrLf & "データ読み込み中止"}, Opened(f, broken))
            Assert.Equal(3, f.CB_Final.SelectedIndex)
            Assert.Equal("good.nx4", f.lbFileName.Text)
        Next
    End Sub

    <Fact>
    Public Sub BeamSendsATempFileThatIsDeletedOnClosing()
        Dim f = Start()
        Dim shown = Answering(Sub() f.mnuDataBeam.PerformClick())
        ' The message names the temp file between brackets. Splitting on '[' and ']' puts that
        ' name at index 1.
        Dim name = shown.Single().Split("["c, "]"c)(1)
        Dim received = Path.Combine("/windows/inbox", name)
        ' This polls every 100 ms, for at most about 10 seconds, until the sent copy arrives.
        For i = 1 To 100
            If File.Exists(received) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(File.ReadAllText(Path.Combine("/Temp", name)), File.ReadAllText(received))
        f.Close()
        ' Closing the form removes the temp file it sent.
        Assert.False(File.Exists(Path.Combine("/Temp", name)))

        ' Renaming the exe makes its launch fail. Finally restores it for the other tests.
        File.Move("/windows/beam.exe", "/windows/beam.off")
        Try
            f = Start()
            Assert.Equal("beam.exe の起動失敗", Answering(Sub() f.mnuDataBeam.PerformClick())(0))
        Finally
            File.Move("/windows/beam.off", "/windows/beam.exe")
        End Try
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Dim f = Start()
        f.mnuExit.PerformClick()
        ' Exit hides the main form.
        Assert.False(f.Visible)
    End Sub
End Class
