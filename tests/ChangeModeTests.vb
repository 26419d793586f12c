''' <summary>
''' xUnit tests that drive Form_Main as a user would, by setting selections, raising handlers by
''' name, focusing buttons and dragging across panels, and then read its labels, colours, panel
''' positions and fields such as sngSpeed. Each test begins with a fresh form from Start. Many
''' expectations are worked numbers: speeds scale by 8000/9000 when the trackbar moves from 90 to
''' 80, and the tops 68 and 458 are the portrait positions set in Form_Main_Resize.
''' </summary>
Public Class ChangeModeTests
    Inherits FormTest

    ''' <summary>
    ''' Reads the changed-speed labels for gears 1 to 6 as numbers, so one setup can be compared
    ''' before and after a change.
    ''' </summary>
    Private Shared Function Speeds(ByVal f As Form_Main) As Single()
        Return {f.lbSpChg1, f.lbSpChg2, f.lbSpChg3, f.lbSpChg4, f.lbSpChg5, f.lbSpChg6}.Select(Function(l) CSng(l.Text)).ToArray()
    End Function

    <Fact>
    Public Sub ChoosingOptionsRecalculatesAndRedraws()
        Dim f = Start()
        Dim before = Speeds(f)
        Dim graph = f.PB_Graph.Image
        ' Picking the last final-drive entry must lower all six speeds and replace the graph
        ' image, which is why the old image is kept first.
        f.CB_Final.SelectedIndex = f.CB_Final.Items.Count - 1
        Dim after = Speeds(f)
        Dim s = CType(Field(f, "sngSpeed"), Single(,))
        Assert.All(Enumerable.Range(0, 6), Sub(i) Assert.True(after(i) < before(i)))
        ' lbDifChg1 is the changed 2nd speed minus the changed 1st speed.
        Assert.Equal(Format(s(1, 2) - s(1, 1), "##0.0"), f.lbDifChg1.Text)
        ' The rpm after shifting up from 1st at 9000: for example, speeds of 100 and 125 give 9000
        ' * 100 / 125 = 7200.
        Assert.Equal(Format(9000 * s(1, 1) / s(1, 2), "####0"), f.lbChangeNe1.Text)
        Assert.Equal(Format(s(1, 6) - s(0, 6), "##0.0"), f.lbDifSpeed6.Text)
        Assert.StartsWith("+", f.lbDifNe1.Text)
        Assert.NotSame(graph, f.PB_Graph.Image)
    End Sub

    <Fact>
    Public Sub GearNotFasterThanTheNextTurnsYellowAndForbiddenPairTurnsRed()
        Dim f = Start()
        Dim normal = f.CB_5th.BackColor
        ' WD3 in 4th leaves 4th no faster than 5th, so both boxes turn yellow until 4th goes back
        ' to STD1.
        f.CB_4th.SelectedItem = "WD3"
        Assert.Equal(Color.Yellow, f.CB_4th.BackColor)
        Assert.Equal(Color.Yellow, f.CB_5th.BackColor)
        f.CB_4th.SelectedItem = "STD1"
        Assert.Equal(normal, f.CB_5th.BackColor)

        f.CB_3rd.SelectedItem = "WD3"
        ' WD3 with CL2 is a forbidden 3rd/4th pair: both boxes turn red and saving and beaming are
        ' disabled until the pair changes.
        f.CB_4th.SelectedItem = "CL2"
        Assert.Equal(Color.Red, f.CB_3rd.BackColor)
        Assert.Equal(Color.Red, f.CB_4th.BackColor)
        Assert.False(f.mnuDataSaveAs.Enabled)
        Assert.False(f.mnuDataBeam.Enabled)
        f.CB_4th.SelectedItem = "WD3"
        Assert.NotEqual(Color.Red, f.CB_3rd.BackColor)
        Assert.True(f.mnuDataSaveAs.Enabled)
        Assert.True(f.mnuDataBeam.Enabled)
    End Sub

    <Fact>
    Public Sub BoxesKeepTheirChoiceAfterEscapeOrATypedKey()
        Dim f = Start()
        For Each cb In {f.CB_Primary, f.CB_Final, f.CB_1st, f.CB_2nd, f.CB_3rd, f.CB_4th, f.CB_5th, f.CB_6th}
            ' A key goes to the box's edit part where Mono gives it one, else to the box itself.
            Dim typed As Control = If(CType(Field(cb, "textbox_ctrl"), Control), cb)
            ' Neither Escape nor a typed letter may clear the selection, so SelectedIndex must
            ' never fall to -1.
            For Each key In {ChrW(Keys.Escape), "x"c}
                Handler(typed, "OnKeyPress", New KeyPressEventArgs(key))
                Assert.NotEqual(-1, cb.SelectedIndex)
            Next
        Next
        ' The yellow warning still appears after the typed keys, so the selection handlers keep
        ' working.
        f.CB_4th.SelectedItem = "WD3"
        f.CB_Primary.SelectedIndex = 1
        Assert.Equal(Color.Yellow, f.CB_4th.BackColor)
    End Sub

    <Fact>
    Public Sub OCMakesTheCurrentSetupTheReference()
        Dim f = Start()
        f.CB_Primary.SelectedIndex = 1
        ' The shift rpm is first set to 8000 through the trackbar, then O<C makes the changed
        ' setup the reference, so the original and changed labels match and both differences read
        ' ±0.
        Handler(f.lbShiftNe, "OnClick", EventArgs.Empty)
        f.TrackBar1.Value = 80
        f.btTBOK.Focus()
        f.btOC.PerformClick()
        Assert.Equal(8000, Field(f, "intShiftNeOrg"))
        Assert.Equal(f.lbSpChg3.Text, f.lbSpOrg3.Text)
        Assert.Equal("±0", f.lbDifSpeed3.Text)
        Assert.Equal("±0", f.lbDifNe3.Text)
    End Sub

    <Fact>
    Public Sub ShiftAndCheckRpmAreSetWithTheTrackBar()
        Dim f = Start()
        Dim sixth = CSng(f.lbSpChg6.Text)
        Dim graph = f.PB_Graph.Image
        Handler(f.lbShiftNe, "OnClick", EventArgs.Empty)
        Assert.True(f.Pan_TB.Visible)
        Assert.Equal(Color.Red, f.btTBOK.BackColor)
        ' The trackbar works in hundreds of rpm: 90 shows 9000 and 80 shows 8000.
        Assert.Equal(90, f.TrackBar1.Value)
        f.TrackBar1.Value = 80
        Assert.Equal("8000", f.lbShiftNe.Text)
        ' Moving focus to the OK button and pumping events closes the panel and applies the value.
        f.btTBOK.Focus()
        Application.DoEvents()
        Assert.False(f.Pan_TB.Visible)
        Assert.Equal(8000, Module1.intShiftNe)
        Assert.Equal(Format(sixth * 8000 / 9000, "###.0"), f.lbSpChg6.Text)
        Assert.NotSame(graph, f.PB_Graph.Image)

        Handler(f.lbCheckNe, "OnClick", EventArgs.Empty)
        ' The check rpm uses the same trackbar panel, told apart by a blue OK button where the
        ' shift rpm has red.
        Assert.Equal(Color.Blue, f.btTBOK.BackColor)
        f.TrackBar1.Value = 70
        f.btTBOK.Focus()
        Application.DoEvents()
        Assert.Equal(7000, Module1.intCheckNe)
        Assert.Equal("7000", f.lbCheckNe.Text)
    End Sub

    <Fact>
    Public Sub TyreTakesOnlyNumbersFromOneToThree()
        Dim f = Start()
        For Each key In {"a"c, "-"c, "5"c, "."c, ControlChars.Back}
            Dim e As New KeyPressEventArgs(key)
            Handler(f.tbTyreL, "OnKeyPress", e)
            ' Letters and '-' are blocked, while digits, '.' and Backspace pass through.
            Assert.Equal(Char.IsLetter(key) OrElse key = "-"c, e.Handled)
        Next
        ' A non-number, a value above 3 and one below 1 each give exactly one message and cancel
        ' validation.
        For Each value In {"abc", "3.5", "0.9"}
            f.tbTyreL.Text = value
            Dim e As New ComponentModel.CancelEventArgs
            Assert.Single(Answering(Sub() Handler(f, "tbTyreL_Validating", f.tbTyreL, e)))
            Assert.True(e.Cancel)
        Next
        Dim first = CSng(f.lbSpChg1.Text)
        Dim graph = f.PB_Graph.Image
        f.tbTyreL.Text = "1.000"
        f.tbTyreL.Focus()
        Handler(f.tbTyreL, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Application.DoEvents()
        Assert.True(f.CB_1st.Focused)
        Assert.Equal(1.0F, Module1.sngTyreL)
        ' Speed follows tyre circumference, so changing it to 1.000 divides the 1st-gear speed by
        ' 1.95.
        Assert.Equal(Format(first / 1.95, "###.0"), f.lbSpChg1.Text)
        Assert.NotSame(graph, f.PB_Graph.Image)
    End Sub

    <Fact>
    Public Sub GraphSlidesInOnAnUpwardDragAndOutOnADownwardOne()
        Dim f = Start()
        ' An upward drag on a gear panel raises the graph to 68; sideways drags leave it there,
        ' and a downward drag parks it at the form height.
        Drag(f.Panel3, 0, -100)
        Assert.Equal(68, f.Pan_Graph.Top)
        Drag(f.PB_Graph, 100, 0)
        Drag(f.PB_Graph, -100, 0)
        Assert.Equal(68, f.Pan_Graph.Top)
        Drag(f.PB_Graph, 0, 100)
        Assert.Equal(f.Height, f.Pan_Graph.Top)
    End Sub

    <Fact>
    Public Sub CommentPanelSlidesInOnADownwardDragInChangeModeOnly()
        Dim f = Start()
        ' The downward drag shows the comment panel only before btMode is pressed.
        Drag(f.Panel2, 0, 100)
        Assert.Equal(68, f.Pan_Comment.Top)
        f.btnHideComment.PerformClick()
        Assert.True(f.Pan_Comment.Bottom <= 68)
        f.btMode.PerformClick()
        Drag(f.Panel2, 0, 100)
        Assert.True(f.Pan_Comment.Bottom <= 68)
    End Sub

    <Fact>
    Public Sub CombinationPanelShowsThePartsOfTheChosenOptions()
        Dim f = Start()
        Drag(f.Panel4, 100, 0)
        Assert.Equal(0, f.Pan_Combi.Left)
        Assert.Equal("M14", f.lbM1.Text)
        Assert.Equal("M21-23", f.lbM34.Text)
        f.CB_4th.SelectedItem = "WD3"
        Assert.Equal("M21-26", f.lbM34.Text)
        ' WD3 in 6th has no matching combination row, so one message appears and the panel slides
        ' back out.
        Assert.Equal({"該当する組み合わせが存在しません"}, Answering(Sub() f.CB_6th.SelectedItem = "WD3"))
        Assert.True(f.Pan_Combi.Right <= 0)
        f.CB_6th.SelectedItem = "STD1"
        Drag(f.Panel4, 100, 0)
        ' Panel13 is combination slot 0, and a leftward drag on it slides the panel away.
        Drag(f.Panel13, -100, 0)
        Assert.True(f.Pan_Combi.Right <= 0)
    End Sub

    <Fact>
    Public Sub WideWindowGetsTheLandscapeLayout()
        Dim f = Start()
        Dim tops = Function() {f.CB_1st.Top, f.lbM1.Top}
        Dim portrait = tops()
        f.Width = 640
        ' At 640 px, which is 500 or more, Pan_Top becomes a 160 px column at the right and the
        ' rows are 63 high, placing 1st at 63 * 5 = 315.
        Assert.Equal(f.Width - 160, f.Pan_Top.Left)
        Assert.Equal(63, f.Panel1.Height)
        Assert.Equal(315, f.Panel1.Top)
        ' A second width on the same side of 500 moves no control within its row.
        f.Width = 700
        ' Controls without "Fix" in their name were raised 8 px only once, on the turn to
        ' landscape.
        Assert.Equal(portrait.Select(Function(t) t - 8), tops())
        f.Width = 480
        Assert.Equal(0, f.Pan_Top.Left)
        Assert.Equal(78, f.Panel1.Height)
        ' In portrait, 1st sits at 68 + 5 * 78 = 458.
        Assert.Equal(458, f.Panel1.Top)
        f.Width = 470
        ' Turning back to portrait adds the 8 px again, so every top returns to its first value.
        Assert.Equal(portrait, tops())
    End Sub
End Class
