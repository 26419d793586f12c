''' <summary>
''' Tests request mode, where six wanted gear speeds are typed into number boxes and Calc searches
''' the list for setups close to them. Request presses the mode button and fills NUD1 to NUD6 from
''' 1st to 6th, so rising values are never pulled in by a neighbour. Plans reads the form's private
''' strSelected array through Field and drops its last entry, leaving one comma-separated plan per
''' result page. The tests then read the tab pages, slide between them with Drag, or press OK or
''' Cancel to see what the Change boxes take.
''' </summary>
Public Class RequestModeTests
    Inherits FormTest

    Private Shared Function Request(ByVal f As Form_Main, ByVal ParamArray speeds() As Integer) As Form_Main
        f.btMode.PerformClick()
        Dim nuds = {f.NUD1, f.NUD2, f.NUD3, f.NUD4, f.NUD5, f.NUD6}
        For i = 0 To 5
            ' At least six speeds are needed. Setting them low to high keeps each one above the
            ' box before it.
            nuds(i).Value = speeds(i)
        Next
        Return f
    End Function

    ''' <summary>Each page's plan: primary, final, then the six gear options, as array indexes.</summary>
    Private Shared Function Plans(ByVal f As Form_Main) As String()
        Dim selected = CType(Field(f, "strSelected"), String())
        ' A plan such as "1,8,1,0,0,0,0,0" holds, in order, the primary, the final and the 1st to
        ' 6th option indexes.
        Return selected.Take(selected.Length - 1).ToArray()
    End Function

    <Fact>
    Public Sub ModSwitchesToRequestModeAndBack()
        Dim f = Start()
        Dim first = f.lbSpChg1.Text
        f.btMode.PerformClick()
        Assert.Equal("Request", f.lbFix8.Text)
        Assert.Equal(Color.Red, f.lbFix8.ForeColor)
        Assert.Equal("Calc", f.btOC.Text)
        ' The box starts from the shown 1st speed, rounded to a whole number.
        Assert.Equal(CInt(CSng(first)), f.NUD1.Value)
        Assert.True(f.NUD6.Visible)
        Assert.False(f.CB_1st.Enabled)
        Assert.False(f.CB_Primary.Enabled)
        Assert.False(f.mnuData.Enabled)
        Assert.Equal(68, f.Pan_Graph.Top)
        f.NUD1.Value = 40
        ' Leaving request mode brings back the earlier Change speeds, so NUD1 = 40 leaves no
        ' trace.
        f.btMode.PerformClick()
        Assert.Equal("Change", f.lbFix8.Text)
        Assert.Equal("O<C", f.btOC.Text)
        Assert.False(f.NUD6.Visible)
        Assert.True(f.CB_1st.Enabled)
        Assert.Equal(first, f.lbSpChg1.Text)
        Assert.Equal(f.Height, f.Pan_Graph.Top)
    End Sub

    <Fact>
    Public Sub WantedSpeedsStayRisingWithTheirGapsShown()
        Dim f = Request(Start(), 50, 75, 95, 120, 140, 160)
        ' The gap is 75 - 50 = 25.
        Assert.Equal("25", f.lbDifChg1.Text)
        f.NUD3.Value = 120
        ' 120 is pulled to 119, one below NUD4's 120. Below, 75 becomes 76, one above NUD2's 75,
        ' for a gap of 1.
        Assert.Equal(119, f.NUD3.Value)
        f.NUD3.Value = 75
        Assert.Equal(76, f.NUD3.Value)
        Assert.Equal("1", f.lbDifChg2.Text)
        f.NUD1.Value = 80
        ' 80 is held at 74, one below NUD2.
        Assert.Equal(74, f.NUD1.Value)
        f.NUD6.Value = 100
        ' 100 is raised to 141, one above NUD5's 140, so the 5th-to-6th gap shows 1.
        Assert.Equal(141, f.NUD6.Value)
        Assert.Equal("1", f.lbDifChg5.Text)
    End Sub

    <Fact>
    Public Sub CalcShowsAPageForEverySetupWithinTheTolerance()
        Dim f = Request(Start(), 50, 75, 95, 120, 140, 160)
        f.btOC.PerformClick()
        Assert.True(f.tabSelect.Visible)
        Assert.Equal(5, f.tabSelect.TabPages.Count)
        ' Pages are titled index/count.
        Assert.Equal("1/5", f.tabSelect.TabPages(0).Text)
        ' Refresh paints the pages, so any paint error reaches the errors list.
        f.Refresh()
        Dim page = f.tabSelect.TabPages(4)
        Assert.Contains("27-75", page.Controls.Cast(Of Control).Select(Function(c) c.Text))
        ' The boxes are back on the setup shown before the search.
        Assert.Equal("16-42", f.CB_Final.Text)
    End Sub

    <Fact>
    Public Sub CalcLeavesOutForbiddenPairsAndWidensTheTolerance()
        ' 3rd WD3 with 4th CL2 would be exact, but the list forbids that pair.
        Dim f = Request(Start(), 59, 85, 101, 140, 158, 178)
        f.btOC.PerformClick()
        ' Only one setup fits once the forbidden pair is dropped.
        Assert.Equal({"0,1,0,1,0,1,1,2"}, Plans(f))
        Assert.Contains("16-44", f.tabSelect.TabPages(0).Controls.Cast(Of Control).Select(Function(c) c.Text))
    End Sub

    <Fact>
    Public Sub CalcTakesEachGearsClosestOption()
        ' 3rd WD3 (76.9) and STD1 (83.5) both lie within the tolerance of 81; STD1 is closer.
        Dim f = Request(Start(), 54, 66, 81, 96, 114, 140)
        f.btOC.PerformClick()
        ' The plan's 3rd index, 0, is STD1 rather than WD3.
        Assert.Equal({"1,8,1,0,0,0,0,0"}, Plans(f))
        f.btSelectOK.PerformClick()
        Assert.Equal({"CL2", "STD1", "STD1", "STD1", "STD1", "STD1"}, {f.CB_1st, f.CB_2nd, f.CB_3rd, f.CB_4th, f.CB_5th, f.CB_6th}.Select(Function(c) c.Text))
        Assert.Equal({"49.4", "64.9", "83.5", "102.1", "120.2", "135.4"}, {f.lbSpChg1, f.lbSpChg2, f.lbSpChg3, f.lbSpChg4, f.lbSpChg5, f.lbSpChg6}.Select(Function(l) l.Text))
    End Sub

    <Fact>
    Public Sub CalcSaysSoWhenNoSetupCanBeFound()
        ' The 5th has no option in the list's first row, so no setup has a 5th.
        Dim lists = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "list")
        Dim list = IO.Path.Combine(lists, "XT9.RAT")
        IO.File.WriteAllText(list, IO.File.ReadAllText(IO.Path.Combine(lists, "NX4.RAT")).Replace("STD1,25,24", "99,0,0"))
        Try
            Dim f = Start()
            Paths.Enqueue(list)
            Answering(Sub() f.mnuOpenList.PerformClick())
            Request(f, 50, 75, 95, 120, 140, 160)
            ' One message reports that nothing matched. No pages appear, and Calc can be pressed
            ' again.
            Assert.Equal({"該当する組み合わせが存在しません"}, Answering(Sub() f.btOC.PerformClick()))
            Assert.False(f.tabSelect.Visible)
            Assert.True(f.btOC.Enabled)
        Finally
            IO.File.Delete(list)
        End Try
    End Sub

    <Fact>
    Public Sub DraggingAPagesPicturesSlidesBetweenCandidates()
        Dim f = Request(Start(), 50, 75, 95, 120, 140, 160)
        f.btOC.PerformClick()
        Dim graphs = CType(Field(f, "pbSelectGraphs"), PictureBox())
        Dim plans = CType(Field(f, "pbSelectPlans"), PictureBox())
        ' A drag of 100 to the left goes to the next page and a drag to the right goes back. It
        ' works from the graph or the plan picture.
        Drag(graphs(0), -100, 0)
        Assert.Equal(1, f.tabSelect.SelectedIndex)
        Drag(plans(1), -100, 0)
        Assert.Equal(2, f.tabSelect.SelectedIndex)
        Drag(graphs(2), 100, 0)
        Assert.Equal(1, f.tabSelect.SelectedIndex)
        ' After the slide, the page's graph is back at its resting position.
        Assert.Equal(2, graphs(1).Left)
    End Sub

    <Fact>
    Public Sub OKTakesTheCandidateOnShowAndCancelKeepsTheRequest()
        Dim f = Request(Start(), 50, 75, 95, 120, 140, 160)
        f.btOC.PerformClick()
        ' Cancel returns to request mode with the wanted speeds kept.
        f.btSelectCansel.PerformClick()
        Assert.False(f.tabSelect.Visible)
        Assert.Equal("Request", f.lbFix8.Text)
        Assert.Equal(120, f.NUD4.Value)
        Assert.True(f.btOC.Enabled)

        f.btOC.PerformClick()
        f.tabSelect.SelectedIndex = 1
        Dim plan = Plans(f)(1).Split(","c)
        f.btSelectOK.PerformClick()
        Assert.Equal("Change", f.lbFix8.Text)
        Assert.Equal(CInt(plan(1)), f.CB_Final.SelectedIndex)
        ' The final box index equals plan(1), but the 6th is counted from the end of its box:
        ' Items.Count - 1 - plan(7).
        Assert.Equal(f.CB_6th.Items.Count - 1 - CInt(plan(7)), f.CB_6th.SelectedIndex)
        ' The chosen 6th lies within 4 of the wanted 160.
        Assert.True(Math.Abs(CSng(f.lbSpChg6.Text) - 160) <= 4)
        Assert.True(f.mnuData.Enabled)
    End Sub
End Class
