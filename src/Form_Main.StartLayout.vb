' Sets up and lays out the main gear-ratio form. On load it resolves the data folders, groups the
' designer controls into per-gear arrays indexed 1 to 6, wires shared handlers, loads settings and
' the list file, and seeds default speeds. On resize it switches between a landscape and a
' portrait layout. Mouse-drag handlers on the gear and combination panels use the shared
' blPressed, intOrgX and intOrgY state to slide the graph, comment and combination panels in and
' out, and intPanelMode records which one is showing.
Imports System.ComponentModel
Imports System.IO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Public Shared Sub Main(ByVal args As String())
        ' Runs the designer's default Form_Main instance as the application's message loop.
        Application.Run(My.Forms.Form_Main)
    End Sub

    Private Sub Form_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intS As Integer
        Dim intData As Integer
        Dim strTmp As String
        'Set Default Panel position
        Panel_Main.Left = 0

        '
        ' setting constants
        '
        strTmp = Reflection.Assembly.GetExecutingAssembly().Location.Replace("/", "\")
        ' Keeps the folder of the running assembly by cutting at the last backslash; forward
        ' slashes were turned into backslashes first so the cut also works on paths written with
        ' "/".
        strTmp = strTmp.Substring(0, strTmp.LastIndexOf("\"))
        strListFile = "NX4.RAT"
        strListPath = strTmp & "\list"
        strDataPath = strTmp & "\dat"

        ' Gear names, colours and control arrays use indices 1 to 6 for the gears, so slot 0 is
        ' either blank or holds an extra panel.
        strGearName = New String() {"", "1st", "2nd", "3rd", "4th", "5th", "6th"}
        colorCB = New Color() {Color.FromArgb(255, 192, 255), Color.FromArgb(192, 192, 255), Color.FromArgb(192, 224, 255), Color.FromArgb(192, 255, 255), Color.FromArgb(192, 255, 192), Color.FromArgb(255, 255, 192), Color.FromArgb(255, 192, 192)}
        colorPan = New Color() {Color.FromArgb(255, 128, 255), Color.FromArgb(128, 128, 255), Color.FromArgb(128, 192, 255), Color.FromArgb(128, 255, 255), Color.FromArgb(128, 255, 128), Color.FromArgb(255, 255, 128), Color.FromArgb(255, 128, 128)}

        ReDim Pan_Gear(6)
        ' Pan_Gear(0) is the top panel and gets no gear handlers, because the wiring loop below
        ' starts at 1.
        Pan_Gear(0) = Pan_Top
        Pan_Gear(1) = Panel1
        Pan_Gear(2) = Panel2
        Pan_Gear(3) = Panel3
        Pan_Gear(4) = Panel4
        Pan_Gear(5) = Panel5
        Pan_Gear(6) = Panel6
        ReDim Pan_Comb(6)
        ' Pan_Comb(0) is included in the combination mouse wiring, which runs from 0 to 6, unlike
        ' the gear loop.
        Pan_Comb(0) = Panel13
        Pan_Comb(1) = Panel7
        Pan_Comb(2) = Panel8
        Pan_Comb(3) = Panel9
        Pan_Comb(4) = Panel10
        Pan_Comb(5) = Panel11
        Pan_Comb(6) = Panel12
        ReDim CB_Gear(6)
        CB_Gear(1) = CB_1st
        CB_Gear(2) = CB_2nd
        CB_Gear(3) = CB_3rd
        CB_Gear(4) = CB_4th
        CB_Gear(5) = CB_5th
        CB_Gear(6) = CB_6th
        ReDim lbMain(6)
        lbMain(1) = lbM1
        lbMain(2) = lbM2
        ' Gears 3 and 4 share one label, lbM34, so writing lbMain(3) or lbMain(4) changes the same
        ' control; Slide_Combi relies on this for combined 3rd/4th entries.
        lbMain(3) = lbM34
        lbMain(4) = lbM34
        lbMain(5) = lbM5
        lbMain(6) = lbM6
        ReDim lbCounter(6)
        lbCounter(1) = lbC1
        lbCounter(2) = lbC2
        lbCounter(3) = lbC3
        lbCounter(4) = lbC4
        lbCounter(5) = lbC5
        lbCounter(6) = lbC6
        ReDim lbDifNe(6)
        lbDifNe(1) = lbDifNe1
        lbDifNe(2) = lbDifNe2
        lbDifNe(3) = lbDifNe3
        lbDifNe(4) = lbDifNe4
        lbDifNe(5) = lbDifNe5
        lbDifNe(6) = lbDifNe6
        ReDim lbDifSpeed(6)
        lbDifSpeed(1) = lbDifSpeed1
        lbDifSpeed(2) = lbDifSpeed2
        lbDifSpeed(3) = lbDifSpeed3
        lbDifSpeed(4) = lbDifSpeed4
        lbDifSpeed(5) = lbDifSpeed5
        lbDifSpeed(6) = lbDifSpeed6
        ReDim lbSpeed(1, 6)
        lbSpeed(0, 1) = lbSpOrg1
        lbSpeed(0, 2) = lbSpOrg2
        lbSpeed(0, 3) = lbSpOrg3
        lbSpeed(0, 4) = lbSpOrg4
        lbSpeed(0, 5) = lbSpOrg5
        lbSpeed(0, 6) = lbSpOrg6
        lbSpeed(1, 1) = lbSpChg1
        lbSpeed(1, 2) = lbSpChg2
        lbSpeed(1, 3) = lbSpChg3
        lbSpeed(1, 4) = lbSpChg4
        lbSpeed(1, 5) = lbSpChg5
        lbSpeed(1, 6) = lbSpChg6
        ' lbChangeNe and the lbDif rows have indices 1 to 5, one fewer than the number of gears.
        ReDim lbChangeNe(5)
        lbChangeNe(1) = lbChangeNe1
        lbChangeNe(2) = lbChangeNe2
        lbChangeNe(3) = lbChangeNe3
        lbChangeNe(4) = lbChangeNe4
        lbChangeNe(5) = lbChangeNe5
        ReDim lbDif(1, 5)
        lbDif(0, 1) = lbDifOrg1
        lbDif(0, 2) = lbDifOrg2
        lbDif(0, 3) = lbDifOrg3
        lbDif(0, 4) = lbDifOrg4
        lbDif(0, 5) = lbDifOrg5

        lbDif(1, 1) = lbDifChg1
        lbDif(1, 2) = lbDifChg2
        lbDif(1, 3) = lbDifChg3
        lbDif(1, 4) = lbDifChg4
        lbDif(1, 5) = lbDifChg5
        ReDim NUDs(6)
        NUDs(1) = NUD1
        NUDs(2) = NUD2
        NUDs(3) = NUD3
        NUDs(4) = NUD4
        NUDs(5) = NUD5
        NUDs(6) = NUD6

        For intS = 1 To 6
            AddHandler CB_Gear(intS).SelectedIndexChanged, AddressOf CB_Gear_SelectedIndexChanged
            AddHandler Pan_Gear(intS).MouseMove, AddressOf Pan_Gear_MouseMove
            AddHandler Pan_Gear(intS).MouseDown, AddressOf Pan_Gear_MouseDown
            AddHandler Pan_Gear(intS).MouseUp, AddressOf Pan_Gear_MouseUp
            AddHandler Pan_Gear(intS).Click, AddressOf Pan_Gear_Click
            AddHandler NUDs(intS).ValueChanged, AddressOf NUDs_ValueChanged
            ' Fixes each numeric box at 36 px high.
            NUDs(intS).Height = 36
        Next
        For intS = 0 To 6
            AddHandler Pan_Comb(intS).MouseMove, AddressOf Pan_Comb_MouseMove
            AddHandler Pan_Comb(intS).MouseDown, AddressOf Pan_Comb_MouseDown
            AddHandler Pan_Comb(intS).MouseUp, AddressOf Pan_Comb_MouseUp
        Next
        '
        ' load setting.ini
        '
        LoadIni()
        ' Get DriveList
        OpenFileDialog1.FileName = strListPath & "\" & strListFile
        ' LoadList sets blListLoaded. If it fails, the buttons are disabled and Load returns
        ' before blFormLoaded is set, so Resize keeps returning early and no graph is drawn.
        Call LoadList()
        If blListLoaded = True Then
            btMode.Enabled = True
            btOC.Enabled = True
        Else
            btMode.Enabled = False
            btOC.Enabled = False
            MsgBox(strListPath & "\" & strListFile & "が見つかりません" & vbCrLf & _
                   "設定、または再インストールを行ってください")
            Return
        End If
        ' prepare default file data
        For intData = 0 To 1
            For intS = 1 To 6
                ' Seeds every gear of both data sets (index 0 and 1) with 200.0 before any file is
                ' opened, so Calc_Speed and the first graph have values to work from.
                sngSpeed(intData, intS) = 200.0
            Next
        Next
        For intData = 0 To 1
            For intS = 1 To 6
                Calc_Speed(intS, intData)
            Next
        Next
        ' Set only after the controls and data are ready, which lets Resize run its layout code.
        blFormLoaded = True
        Call Graphic2(PB_Graph, 0)
        Me.Show()
        tbTyreL.Focus()
    End Sub

    Private Sub Form_Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Re-lays out only when the width changes, so height-only resizes are ignored. It also
        ' does nothing before Load has finished.
        If Me.Width = intPastWidth Or Not blFormLoaded Then Return
        intPastWidth = Me.Width
        Cursor.Current = Cursors.WaitCursor
        Cursor.Show()
        Dim blWasLandscape As Boolean = blLandscape
        ' A width of 500 px or more selects the landscape layout.
        If Me.Width >= 500 Then
            blLandscape = True
        Else
            blLandscape = False
        End If

        Panel_Main.Width = Me.Width
        tabSelect.Width = Me.Width
        tabSelect.Height = Me.Height

        If blLandscape = True Then

            Dim ctl As Control
            Dim i As Integer

            Bou1.Top = 0
            Bou2.Top = 0
            For i = 1 To 6
                Pan_Gear(i).Height = 63
                ' Stacks gear 6 at the top and gear 1 at the bottom in 63 px rows: gear 6 gets Top
                ' 0 and gear 1 gets Top 315.
                Pan_Gear(i).Top = 63 * (6 - i)
                For Each ctl In Pan_Gear(i).Controls
                    ' Controls whose name contains "Fix" keep their place. The rest move by a
                    ' relative 8 px when the layout turns, so the landscape and portrait branches
                    ' must apply opposite offsets.
                    If InStr(ctl.Name, "Fix") < 1 And Not blWasLandscape Then
                        With ctl
                            .Top = .Top - 8
                        End With
                    End If
                Next
            Next
            Pan_TB.Height = 63
            Pan_TB.Top = 63
            btTBOK.Top = 2
            Pan_Top.Width = 160
            Pan_Top.Height = Me.Height
            Pan_Top.Left = Me.Width - Pan_Top.Width
            btMode.Left = 4
            btMode.Top = 2
            btMode.Width = 152
            btOC.Left = 4
            btOC.Top = 65
            btOC.Width = 152
            CB_Primary.Left = 4
            CB_Primary.Top = 191
            CB_Primary.Width = 152
            CB_Primary.Height = 90
            CB_Final.Left = 4
            CB_Final.Top = 255
            CB_Final.Width = 152
            CB_Final.Height = 90
            Pan_Graph.Height = Me.Height
            PB_Graph.Height = Pan_Graph.Height - 6
            ' Keeps the graph panel visible only if it is the open panel (mode 1); otherwise it is
            ' parked just below the form.
            If intPanelMode = 1 Then
                Pan_Graph.Top = 0
            Else
                Pan_Graph.Top = Me.Height
            End If
            Pan_Combi.Height = Me.Height
            Pan_Combi.Top = 0
            With Pan_Comb(0)
                .Height = 126
                .Top = 126
            End With
            lbM34.Top = 41
            For i = 1 To 6
                Pan_Comb(i).Height = 63
                Pan_Comb(i).Top = 63 * (6 - i)
                For Each ctl In Pan_Comb(i).Controls
                    With ctl
                        ' Combination panel children have no "Fix" exception, and they shift up 8
                        ' px only when the layout actually changes from portrait.
                        If Not blWasLandscape Then .Top = .Top - 8
                    End With
                Next
            Next
            If intPanelMode = 2 Then
                Pan_Combi.Left = 0
            Else
                ' When not open (mode 2), the combination panel is parked exactly its own width to
                ' the left of the form.
                Pan_Combi.Left = 0 - Pan_Combi.Width
            End If
            Pan_Comment.Height = Me.Height
            tbComment.Height = 258
            btnHideComment.Top = 312
            If intPanelMode = 3 Then
                Pan_Comment.Top = 0
            Else
                ' When not open (mode 3), the comment panel is parked one full height above the
                ' form.
                Pan_Comment.Top = 0 - Pan_Comment.Height
            End If
            ' Pan_Top sits on the right in landscape and must stay above the slid panels.
            Pan_Top.BringToFront()
            For Each ctl In tabSelect.Controls
                If TypeOf (ctl) Is TabPage Then
                    DirectCast(ctl, TabPage).AutoScroll = True
                End If
            Next
        Else
            Dim ctl As Control
            Dim i As Integer
            Bou1.Top = 68
            Bou2.Top = 68
            For i = 1 To 6
                Pan_Gear(i).Height = 78
                ' Portrait rows are 78 px and start below the 68 px top bar: gear 6 gets Top 68
                ' and gear 1 gets Top 68 + 5*78 = 458.
                Pan_Gear(i).Top = 68 + (6 - i) * 78
                For Each ctl In Pan_Gear(i).Controls
                    ' This is the reverse of the landscape shift, applied only when the previous
                    ' layout was landscape, so repeated resizes within one orientation do not
                    ' accumulate offsets.
                    If InStr(ctl.Name, "Fix") < 1 And blWasLandscape Then
                        ctl.Top = ctl.Top + 8
                    End If
                Next
            Next
            Pan_TB.Height = 78
            Pan_TB.Top = 146
            btTBOK.Top = 10
            Pan_Top.Width = Me.Width
            Pan_Top.Height = 68
            Pan_Top.Left = 0
            btMode.Left = 3
            btMode.Top = 4
            btMode.Width = 77
            btOC.Left = 83
            btOC.Top = 4
            btOC.Width = 76
            CB_Primary.Left = 162
            CB_Primary.Top = 4
            CB_Primary.Width = 156
            CB_Primary.Height = 64
            CB_Final.Left = 321
            CB_Final.Top = 4
            CB_Final.Width = 156
            CB_Final.Height = 64
            Pan_Graph.Height = 468
            PB_Graph.Height = Pan_Graph.Height - 6
            If intPanelMode = 1 Then
                Pan_Graph.Top = 68
            Else
                Pan_Graph.Top = Me.Height
            End If
            Pan_Combi.Height = 468
            Pan_Combi.Top = 68
            With Pan_Comb(0)
                .Height = 156
                .Top = 156
            End With
            lbM34.Top = 57
            For i = 1 To 6
                Pan_Comb(i).Height = 78
                Pan_Comb(i).Top = 78 * (6 - i)
                For Each ctl In Pan_Comb(i).Controls
                    If blWasLandscape Then ctl.Top = ctl.Top + 8
                Next
            Next
            If intPanelMode = 2 Then
                Pan_Combi.Left = 0
            Else
                Pan_Combi.Left = 0 - Pan_Combi.Width
            End If
            Pan_Comment.Height = 469
            tbComment.Height = 346
            btnHideComment.Top = 402
            If intPanelMode = 3 Then
                Pan_Comment.Top = 68
            Else
                ' The parked comment panel ends at y = 68, for example -469 + 68 = -401, so it
                ' hides behind the top bar rather than above the form.
                Pan_Comment.Top = 0 - Pan_Comment.Height + 68
            End If
            For Each ctl In tabSelect.Controls
                If TypeOf (ctl) Is TabPage Then
                    DirectCast(ctl, TabPage).AutoScroll = False
                End If
            Next
        End If
        ' Redraws the graph for the new size in both layouts.
        Call Graphic2(PB_Graph, 0)

        If tabSelect.Visible = True Then
            pbSelectGraphs = Nothing
            pbSelectPlans = Nothing
            ' Rebuilds the tab view from scratch so its contents match the new layout. The wait
            ' cursor is reset here only when the tab view is hidden.
            tabSelect.TabPages.Clear()
            Disp_Select()
        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub Form_Main_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Returns without deleting anything when strTempFiles has fewer than two slots.
        If UBound(strTempFiles) < 1 Then Return
        Dim intS As Integer
        For intS = 0 To UBound(strTempFiles)
            ' Empty slots are skipped, and a failed delete is reported but does not stop the
            ' remaining deletions.
            If strTempFiles(intS) <> Nothing Then
                If File.Exists(strTempFiles(intS)) Then
                    Try
                        File.Delete(strTempFiles(intS))
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
        Next
    End Sub

    Private Sub Pan_Comb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Records where the drag started; the MouseMove handlers measure the swipe distance from
        ' this point.
        blPressed = True
        intOrgY = e.Y
        intOrgX = e.X
    End Sub

    Private Sub Pan_Comb_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not blPressed Then Return
        ' A leftward drag longer than intSensX closes the combination panel. Clearing blPressed
        ' makes one drag trigger only one slide.
        If intOrgX - e.X > intSensX Then
            SlideBack_Combi()
            blPressed = False
        End If
    End Sub

    Private Sub Pan_Comb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        blPressed = False
    End Sub

    Private Sub Pan_Gear_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        blPressed = True
        intOrgY = e.Y
        intOrgX = e.X
    End Sub

    Private Sub Pan_Gear_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not blPressed Then Return
        ' Downward and rightward swipes are honoured only while btOC shows "O<C". The rightward
        ' swipe also needs blCombiExist.
        If btOC.Text = "O<C" Then
            If e.Y - intOrgY > intSensY Then
                Slide_Comment()
                blPressed = False
            End If
            If e.X - intOrgX > intSensX And blCombiExist Then
                Slide_Combi()
                blPressed = False
            End If
        End If

        ' An upward swipe longer than intSensY opens the graph panel, whatever btOC shows.
        If intOrgY - e.Y > intSensY Then
            Slide_Graph()
            blPressed = False
        End If
    End Sub

    Private Sub Pan_Gear_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        blPressed = False
    End Sub


    Private Sub Pan_Gear_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Slide_Graph()
        Dim i As Integer
        For i = 0 To 3
            With Pan_Graph
                ' The first phase moves the panel up 4+8+16+32 = 60 px, refreshing after each step
                ' so the motion is visible.
                .Top = .Top - 4 * 2 ^ i
            End With
            Me.Refresh()
        Next
        If blLandscape Then
            ' Clamps the top before the final phase, which moves it up 64+32+16+8+4 = 124 px. From
            ' 124 the panel ends at 0 in landscape; from 192 it ends at 68, just under the
            ' portrait top bar.
            If Pan_Graph.Top > 124 Then Pan_Graph.Top = 124
        Else
            If Pan_Graph.Top > 192 Then Pan_Graph.Top = 192
        End If
        Me.Refresh()

        For i = 4 To 0 Step -1
            With Pan_Graph
                .Top = .Top - 4 * 2 ^ i
            End With
            Me.Refresh()
        Next
        intPanelMode = 1
    End Sub

    Private Sub SlideBack_Graph()
        Dim i As Integer
        For i = 1 To 4
            With Pan_Graph
                .Top = .Top + 4 * 2 ^ i
            End With
            Me.Refresh()
        Next
        If blLandscape Then
            ' After moving down 8+16+32+64 = 120 px, the top is raised to at least Height-124, so
            ' the final 124 px phase reaches the bottom edge.
            If Pan_Graph.Top < Me.Height - 124 Then Pan_Graph.Top = Me.Height - 124
        Else
            If Pan_Graph.Top < Me.Height - 124 Then Pan_Graph.Top = Me.Height - 124
        End If
        Me.Refresh()

        For i = 4 To 0 Step -1
            With Pan_Graph
                .Top = .Top + 4 * 2 ^ i
            End With
            Me.Refresh()
            ' Stops exactly at the form's bottom edge, which is the parked position Resize uses.
            If Pan_Graph.Top >= Me.Height Then
                Pan_Graph.Top = Me.Height
                Exit For
            End If
        Next
        intPanelMode = 0
    End Sub


    Private Sub Slide_Combi()
        Dim i As Integer
        Dim intGear As Integer
        Dim blDisp(5) As Boolean

        For i = 0 To intMaxComb
            ' Row 0 of strComb holds the gear number. For gear 3 or 4 entries, columns 1 and 3
            ' must match the gear 3 and gear 4 selections, and columns 4 to 6 give the shared main
            ' value and both counters. Other gears use column 1 for the match, 2 for the main
            ' value and 3 for the counter.
            intGear = CInt(strComb(0, i))
            If intGear = 3 Or intGear = 4 Then
                If CB_Gear(3).Text = strComb(1, i) And CB_Gear(4).Text = strComb(3, i) Then
                    lbMain(3).Text = strComb(4, i)
                    lbCounter(3).Text = strComb(5, i)
                    lbCounter(4).Text = strComb(6, i)
                    ' blDisp is indexed by gear minus 1, so a matching 3rd/4th entry marks both
                    ' slots 2 and 3.
                    blDisp(2) = True
                    blDisp(3) = True
                End If
            Else
                If CB_Gear(intGear).Text = strComb(1, i) Then
                    lbMain(intGear).Text = strComb(2, i)
                    lbCounter(intGear).Text = strComb(3, i)
                    blDisp(intGear - 1) = True
                End If
            End If
        Next

        ' Proceeds only if every one of the six gears found a match in strComb.
        If blDisp(0) And blDisp(1) And blDisp(2) And blDisp(3) And _
           blDisp(4) And blDisp(5) Then
            'OK
        Else
            MsgBox("該当する組み合わせが存在しません", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            ' If no full match is found and the panel is already open (Left = 0), it is slid back
            ' closed.
            If Pan_Combi.Left <> 0 Then
            Else
                SlideBack_Combi()
            End If
            Return
        End If

        ' Spin it!
        If Pan_Combi.Left > 0 - Pan_Combi.Width Then
        Else
            For i = 0 To 3
                With Pan_Combi
                    .Left = .Left + 4 * 2 ^ i
                End With
                Me.Refresh()
            Next
            ' After +60 px, the left edge is raised to -124, so the final +124 px phase lands on
            ' 0. For example, a 240 px panel goes -240 → -180 → -124 → 0.
            If Pan_Combi.Left < -124 Then Pan_Combi.Left = -124
            Me.Refresh()
            For i = 4 To 0 Step -1
                With Pan_Combi
                    .Left = .Left + 4 * 2 ^ i
                End With
                Me.Refresh()
            Next
        End If
        intPanelMode = 2
    End Sub

End Class
