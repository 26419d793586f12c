' Event handlers of the main form. Changes to the primary, final and six gear combo boxes refresh
' row 1 of sngSpeed through Calc_Speed and redraw PB_Graph with Graphic2. btMode switches between
' "Change" mode, where the combos are editable, and "Request" mode, where NUD spinners replace
' them and btOC starts Calc_Select. The menu handlers load lists and data through OpenFileDialog1,
' save and beam through SaveFileDialog1, and open Form_Pref. A track bar panel edits intShiftNe or
' intCheckNe through lbTarget. State shared across handlers includes blListLoaded, which gates
' recalculation, intPanelMode, which records which sliding panel is out, and the captions of
' lbFix8 and btOC, which carry the current mode.
Imports System.IO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds one tab page for each entry of strSelected except the last, each holding that plan's
    ''' labels, graph and plan picture. Each plan is made current with SetPlanString so it can be
    ''' drawn, and the live selection, captured first in strNowPlan, is restored at the end.
    ''' </summary>
    Private Sub Disp_Select()

        tabSelect.Left = 0
        tabSelect.Width = Me.Width
        tabSelect.Height = Me.Height

        ' Encodes the live selection as "primary,final,g1..g6". Each gear is stored counted from
        ' the end of its list, so with 10 items and SelectedIndex 0 the stored value is 9.
        strNowPlan = CB_Primary.SelectedIndex & "," & CB_Final.SelectedIndex
        For i As Integer = 1 To 6
            strNowPlan &= "," & CB_Gear(i).Items.Count - CB_Gear(i).SelectedIndex - 1
        Next


        ' Pages are cleared only while tabViewPage is among tabSelect's controls; otherwise the
        ' new pages are added after any pages already there.
        If tabSelect.Controls.Contains(tabViewPage) Then
            tabSelect.TabPages.Clear()
        End If
        Dim fontSmall As Font, fontMedium As Font, fontBigger As Font, fontBig As Font
        Dim pointPbLeft As New Point(2, 48) 'Left Picture
        Dim pointPbRight As New Point(292, 48) 'Side Picture
        Dim ptBtOKLT As New Point(3, 4) '選択ボタンの位置設定
        Dim ptBtCLLT As New Point(115, 4)
        Dim ptLblShiftNe As New Point(227, 0)
        Dim ptLblTyreL As New Point(227, 21)
        Dim ptLblPrimary As New Point(294, 6)
        Dim ptLblFinal As New Point(387, 6)

        Dim szPbLeft As New Size(288, 442)
        Dim szPbRight As New Size(188, 444)
        Dim szBtOKCl As New Size(109, 40)
        Dim szLblShiftNeTyreL As New Size(73, 23)
        Dim szLblPrimaryFinal As New Size(88, 35)

        fontSmall = New Font("Tahoma", 8, FontStyle.Regular)
        fontMedium = New Font("Tahoma", 11, FontStyle.Regular)
        fontBig = New Font("Tahoma", 10, FontStyle.Regular)
        fontBigger = New Font("Tahoma", 12, FontStyle.Regular)

        btSelectOK.Text = "OK"
        btSelectOK.Location = ptBtOKLT
        btSelectOK.Size = szBtOKCl
        btSelectOK.BackColor = colorCB(0)
        btSelectCansel.Text = "キャンセル"
        btSelectCansel.Location = ptBtCLLT
        btSelectCansel.Size = szBtOKCl
        btSelectCansel.BackColor = colorCB(0)


        Pan_Button.Left = 0
        Pan_Button.Top = 0

        ' In landscape the two buttons are stacked by setting Left and Top directly, because their
        ' Location was already taken from the portrait points above. The label and picture-box
        ' points and sizes changed here are read when each page is built below.
        If blLandscape Then
            'ディスプレークラスが横向の時の設定
            btSelectCansel.Font = fontSmall
            btSelectOK.Left = 0
            btSelectOK.Top = 0
            btSelectCansel.Left = 0
            btSelectCansel.Top = 55
            Pan_Button.Left = 528
            Pan_Button.Top = 228

            pointPbLeft.Y = 2
            szPbLeft.Width = 334
            szPbLeft.Height = 328
            pointPbRight.X = 338
            pointPbRight.Y = 0

            szPbRight.Width = 188
            szPbRight.Height = 332


            ptBtOKLT.X = 0
            ptBtOKLT.Y = 0
            ptBtCLLT.X = 0
            ptBtCLLT.Y = 55

            ptLblShiftNe.X = 530
            ptLblShiftNe.Y = 118
            szLblShiftNeTyreL.Width = 103
            szLblShiftNeTyreL.Height = 40
            ptLblTyreL.X = 530
            ptLblTyreL.Y = 173
            ptLblPrimary.X = 530
            ptLblPrimary.Y = 8
            szLblPrimaryFinal.Width = 103
            szLblPrimaryFinal.Height = 40
            ptLblFinal.X = 530
            ptLblFinal.Y = 63

        End If

        ' Pan_Button is sized to end at the Cancel button's far edges. Portrait gives 115+109=224
        ' wide and 4+40=44 high; landscape gives 0+109=109 wide and 55+40=95 high.
        Pan_Button.Width = btSelectCansel.Left + btSelectCansel.Width
        Pan_Button.Height = btSelectCansel.Top + btSelectCansel.Height


        ' The arrays hold one element per page. With strSelected.Count = 4 they get indices 0..2
        ' for three pages, so the last strSelected entry never gets a page.
        ReDim pbSelectGraphs(strSelected.Count - 2)
        ReDim pbSelectPlans(strSelected.Count - 2)

        Const intIchiran As Integer = 1
        Dim strPlan() As String

        ' intIchiran is 1, so the loop starts at index 0. Page i is also reached as
        ' tabSelect.TabPages(i), which assumes the pages were empty before the loop.
        For i As Integer = intIchiran - 1 To strSelected.Count - 2

            strPlan = strSelected(i).Split(","c)
            Dim selectPage As New TabPage
            ' Shows the page position against the page count, e.g. "2/3" for i = 1 when Count is
            ' 4.
            selectPage.Text = i + 1 & "/" & strSelected.Count - 1
            selectPage.BackColor = colorPan(0)

            tabSelect.TabPages.Add(selectPage)

            Dim lbSelPrimary As New Label
            lbSelPrimary.Location = ptLblPrimary
            lbSelPrimary.Size = szLblPrimaryFinal
            lbSelPrimary.BackColor = colorCB(0)

            If blLandscape Then
                lbSelPrimary.Font = fontBigger
            Else
                lbSelPrimary.Font = fontMedium
            End If
            ' Fields 0 and 1 of the plan are indices into cmbPrimary and cmbFinal; CInt throws if
            ' a field is not numeric.
            lbSelPrimary.Text = cmbPrimary(CInt(strPlan(0))).strTeeth

            tabSelect.TabPages(i).Controls.Add(lbSelPrimary)

            Dim lbSelFinal As New Label
            lbSelFinal.Location = ptLblFinal
            lbSelFinal.Size = szLblPrimaryFinal
            lbSelFinal.BackColor = colorCB(0)

            If blLandscape Then
                lbSelFinal.Font = fontBigger
            Else
                lbSelFinal.Font = fontMedium
            End If
            lbSelFinal.Text = cmbFinal(CInt(strPlan(1))).strTeeth
            tabSelect.TabPages(i).Controls.Add(lbSelFinal)

           
            Dim lbSelShiftNe As New Label
            lbSelShiftNe.Location = ptLblShiftNe
            lbSelShiftNe.Size = szLblShiftNeTyreL
            lbSelShiftNe.BackColor = colorPan(0)

            If blLandscape Then
                lbSelShiftNe.Font = fontBig
            Else
                lbSelShiftNe.Font = fontSmall
            End If
            ' intShiftNe and the tyre text are the live values at build time, so every page shows
            ' the same figures whichever plan it holds.
            lbSelShiftNe.Text = intShiftNe
            tabSelect.TabPages(i).Controls.Add(lbSelShiftNe)

            Dim lbSelTyreL As New Label
            lbSelTyreL.Location = ptLblTyreL
            lbSelTyreL.Size = szLblShiftNeTyreL
            lbSelTyreL.BackColor = colorPan(0)

            If blLandscape Then
                lbSelTyreL.Font = fontBig
            Else
                lbSelTyreL.Font = fontSmall
            End If
            lbSelTyreL.Text = tbTyreL.Text
            tabSelect.TabPages(i).Controls.Add(lbSelTyreL)

            ' In landscape a panel-coloured box fills the strip from x=526 to 640 beside the side
            ' picture.
            If blLandscape Then
                Dim pbSRightWhite As New PictureBox
                pbSRightWhite.Left = 526
                pbSRightWhite.Top = 0
                pbSRightWhite.Width = 114
                pbSRightWhite.Height = 332
                pbSRightWhite.BackColor = colorPan(0)
                tabSelect.TabPages(i).Controls.Add(pbSRightWhite)
            End If

            Dim pbSGraph As New PictureBox
            pbSGraph.Location = pointPbLeft
            pbSGraph.Size = szPbLeft
            pbSGraph.BackColor = Color.Black
            ' The graph and plan pictures are kept by page index so code outside this loop can
            ' reach the boxes of a given page.
            pbSelectGraphs(i) = pbSGraph
            tabSelect.TabPages(i).Controls.Add(pbSGraph)

            ' Both picture boxes of every page share the same three mouse handlers, which
            ' therefore have to work out from the sender which box raised the event.
            AddHandler pbSGraph.MouseMove, AddressOf pbSelect_MouseMove
            AddHandler pbSGraph.MouseDown, AddressOf pbSelect_MouseDown '20090527 Add
            AddHandler pbSGraph.MouseUp, AddressOf pbSelect_MouseUp '20090527 Add

            Dim pbSPlan As New PictureBox
            pbSPlan.Location = pointPbRight
            pbSPlan.Size = szPbRight
            pbSPlan.BackColor = colorPan(0)
            pbSelectPlans(i) = pbSPlan
            tabSelect.TabPages(i).Controls.Add(pbSPlan)

            AddHandler pbSPlan.MouseMove, AddressOf pbSelect_MouseMove
            AddHandler pbSPlan.MouseDown, AddressOf pbSelect_MouseDown
            AddHandler pbSPlan.MouseUp, AddressOf pbSelect_MouseUp

            ' The plan must be loaded before drawing, because Graphic2 and Graphic_Plan are given
            ' only the target box and a mode number, not the plan.
            SetPlanString(strSelected(i))
            Graphic2(pbSGraph, 2)
            Graphic_Plan(pbSPlan, 0)

        Next i


        ' Restores the selection captured at the top, after the loop left the last drawn plan
        ' loaded.
        SetPlanString(strNowPlan)

        tabSelect.Visible = True
        tabSelect.BringToFront()

        Pan_Button.Visible = True
        Pan_Button.BringToFront()

        Cursor.Current = Cursors.Default

    End Sub
    Private Sub CB_Primary_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles CB_Primary.SelectedIndexChanged
        ' Until a list is loaded, a change of the primary index neither recalculates nor redraws.
        ' When the combi panel is out (Left = 0), it is refreshed through Slide_Combi.
        If blListLoaded Then


            For i As Integer = 1 To 6
                Calc_Speed(i, 1)
            Next i
            If Pan_Combi.Left = 0 Then Slide_Combi()
            Graphic2(PB_Graph, 0)

        End If
    End Sub

    Private Sub CB_Final_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles CB_Final.SelectedIndexChanged
        If blListLoaded Then
            For i As Integer = 1 To 6
                Calc_Speed(i, 1)
            Next i
            If Pan_Combi.Left = 0 Then
                Slide_Combi()
            End If
        End If
        ' Unlike the primary handler, the redraw here runs whether or not a list has been loaded.
        Graphic2(PB_Graph, 0)
    End Sub

    Private Sub CB_Gear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If blListLoaded Then
            Dim i As Integer
            Dim intTarGear As Integer = -1

            ' Finds which gear combo raised the event. After Exit For, i equals intTarGear, and
            ' the checks below index by i.
            For i = 1 To CB_Gear.Length - 1
                If CB_Gear(i).Equals(sender) Then intTarGear = i : Exit For
            Next

            Calc_Speed(intTarGear, 1)

            ' Each gear is compared only with the gear above it, and gear 6 with gear 5. If
            ' sngSpeed(1,2)=80 and sngSpeed(1,3)=75 after changing gear 2, both combos turn
            ' yellow; once the order is right, both get their own colours back. The pair below the
            ' changed gear is not re-checked.
            If intTarGear < 6 Then
                If sngSpeed(1, i) >= sngSpeed(1, i + 1) Then
                    CB_Gear(i).BackColor = System.Drawing.Color.Yellow
                    CB_Gear(i + 1).BackColor = System.Drawing.Color.Yellow
                Else
                    CB_Gear(i).BackColor = colorCB(i)
                    CB_Gear(i + 1).BackColor = colorCB(i + 1)
                End If
            Else
                If sngSpeed(1, i - 1) >= sngSpeed(1, i) Then
                    CB_Gear(i - 1).BackColor = Color.Yellow
                    CB_Gear(i).BackColor = Color.Yellow
                Else
                    CB_Gear(i - 1).BackColor = colorCB(i - 1)
                    CB_Gear(i).BackColor = colorCB(i)
                End If
            End If


            ' Only gears 3 and 4 are checked with blM34, using indices counted from the end of
            ' each list as in strNowPlan. A False result marks both red, pushes the combi panel
            ' off to the left and blocks Save As and Beam until a valid pair is chosen.
            If intTarGear = 3 Or intTarGear = 4 Then
                If blM34(CB_Gear(3).Items.Count - CB_Gear(3).SelectedIndex - 1 _
                             , CB_Gear(4).Items.Count - CB_Gear(4).SelectedIndex - 1) = False Then
                    CB_Gear(3).BackColor = Color.Red
                    CB_Gear(4).BackColor = Color.Red
                    If Pan_Combi.Left = 0 Then Pan_Combi.Left = -Pan_Combi.Width
                    mnuDataSaveAs.Enabled = False
                    mnuDataBeam.Enabled = False
                Else
                    ' Only the red is taken back; a yellow set just above stays.
                    If CB_Gear(3).BackColor = Color.Red Then CB_Gear(3).BackColor = colorCB(3)
                    If CB_Gear(4).BackColor = Color.Red Then CB_Gear(4).BackColor = colorCB(4)
                    mnuDataSaveAs.Enabled = True
                    mnuDataBeam.Enabled = True
                End If
            End If

            ' If the combi panel was just pushed off-screen above, this refresh does not run.
            If Pan_Combi.Left = 0 Then Slide_Combi()

            Graphic2(PB_Graph, 0)

        End If

    End Sub


    Private Sub btMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles btMode.Click

        Dim i As Integer

        ' The caption of lbFix8 holds the mode, and btOC's caption is switched with it so that
        ' btOC_Click knows which action to take.
        If lbFix8.Text = "Change" Then
            'Change->Request
            Cursor.Current = Cursors.WaitCursor
            Refresh()

            lbFix8.Text = "Request"
            lbFix8.ForeColor = Color.Red
            btOC.Text = "Calc"

            ' Mode 2 means the combi panel is out and modes above 2 the comment panel. Either is
            ' hidden and the mode reset to 0, so the graph can slide in below.
            Select Case intPanelMode
                Case 0, 1
                    'No Need
                Case 2
                    Pan_Combi.Left = -Pan_Combi.Width
                    intPanelMode = 0
                Case Else
                    Pan_Comment.Top = -Pan_Comment.Height
                    intPanelMode = 0
            End Select

            ' strFrom reads "Auto" only while the spinners are filled from the computed speeds,
            ' then is cleared. Any handler raised by these assignments sees it set.
            strFrom = "Auto"
            For i = 1 To 6

                ' CInt on the speed label's text throws if the text is not numeric.
                NUDs(i).Value = CInt(lbSpeed(1, i).Text)
                NUDs(i).Visible = True 'Replace20100418
                CB_Gear(i).Enabled = False 'Replace20100418
            Next


            strFrom = Nothing

            CB_Primary.Enabled = False
            CB_Final.Enabled = False
            Pan_CheckNe.Enabled = False
            Pan_ShiftNe.Enabled = False

            tbTyreL.Enabled = False

            ' Moves panel controls right by 264. This covers every control whose name lacks "Fix"
            ' and "Fix" controls whose last character is a digit above 6; a name ending "Fix7"
            ' moves and one ending "Fix3" stays. The reverse branch subtracts the same amount, so
            ' toggling twice restores the layout.
            For i = 1 To 6

                For Each ctl As Control In Pan_Gear(i).Controls
                    If InStr(ctl.Name, "Fix") >= 1 Then
                        If CInt(ctl.Name.Substring(ctl.Name.Length - 1)) > 6 Then ctl.Left += 264 '0.01pmax conv.
                    Else
                        ctl.Left += 264 '0.01pmax conv.

                    End If
                Next
            Next
            Pan_Graph.Width = 290
            PB_Graph.Width = Pan_Graph.Width - 6

            Graphic2(PB_Graph, 0)
            ' The handler runs once with the button as sender and then once for each spinner.
            NUDs_ValueChanged(sender, e)

            Bou1.Visible = False
            Bou2.Visible = False

            mnuList.Enabled = False
            mnuData.Enabled = False

            For i = 1 To 6
                NUDs_ValueChanged(NUDs(i), e)
            Next

            Refresh()

            ' The graph slides in only when no other panel is out; the reverse branch slides it
            ' back only from mode 1.
            If intPanelMode = 0 Then Slide_Graph()

            Cursor.Current = Cursors.Default 'Replace20100823

        Else
            'Request->Change
            lbFix8.Text = "Change"
            lbFix8.ForeColor = SystemColors.ControlText
            btOC.Text = "O<C"

            For i = 6 To 1 Step -1
                NUDs(i).Visible = False
                CB_Gear(i).Enabled = True 'Replaced20100418
            Next

            CB_Primary.Enabled = True
            CB_Final.Enabled = True
            Pan_CheckNe.Enabled = True
            Pan_ShiftNe.Enabled = True
            tbTyreL.Enabled = True

            For i = 1 To 6
                For Each ctl As Control In Pan_Gear(i).Controls
                    If InStr(ctl.Name, "Fix") >= 1 Then
                        If CInt(ctl.Name.Substring(ctl.Name.Length - 1)) > 6 Then ctl.Left -= 264 '0.01pmax conv.
                    Else
                        ctl.Left -= 264 '0.01pmax conv.
                    End If
                Next
            Next

            Pan_Graph.Width = 383
            PB_Graph.Width = Pan_Graph.Width - 6

            ' On return to Change mode, row 1 is rebuilt from the combo selections, since the
            ' spinners are hidden again.
            For i = 1 To 6
                Calc_Speed(i, 1)
            Next

            Graphic2(PB_Graph, 0)


            Bou1.Visible = True
            Bou2.Visible = True

            mnuList.Enabled = True
            mnuData.Enabled = True
            Refresh()
            If intPanelMode = 1 Then SlideBack_Graph()

        End If

    End Sub

    Private Sub btOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles btOC.Click

        Dim i As Integer

        ' In Change mode, the current intShiftNe is stored in intShiftNeOrg and row 0 of the
        ' speeds is recalculated. Row 1 is left as it is.
        If btOC.Text = "O<C" Then
            intShiftNeOrg = intShiftNe
            For i = 1 To 6
                Calc_Speed(i, 0)
            Next
            Graphic2(PB_Graph, 0)

        ElseIf btOC.Text = "Calc" Then
            ' The mode button, this button and all six spinners stay disabled while Calc_Select
            ' runs; nothing in this handler enables them again.
            btMode.Enabled = False
            btOC.Enabled = False
            For i = 1 To 6
                NUDs(i).Enabled = False
            Next
            Calc_Select()
        End If
    End Sub

    Private Sub btnHideComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles btnHideComment.Click
        SlideBack_Comment()
    End Sub

    Private Sub mnuOpenList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles mnuOpenList.Click
        ' The file name is cleared so the dialog does not offer the previous pick.
        OpenFileDialog1.FileName = Nothing
        OpenFileDialog1.InitialDirectory = strListPath
        OpenFileDialog1.Filter = "Rat File|*.rat"
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()

        If result = DialogResult.OK Then
            LoadList()
            ' A list that failed to load has ended the program; there is nothing to calculate.
            If Not blListLoaded Then Return
            ' A new list refreshes both speed rows, 0 then 1, for all six gears.
            For i As Integer = 0 To 1
                For j As Integer = 1 To 6
                    Calc_Speed(j, i)
                Next
            Next
            Graphic2(PB_Graph, 0)

            tbTyreL.Focus()

        End If

    End Sub
    Private Sub mnuOpenData_Click _
(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenData.Click

        OpenFileDialog1.FileName = Nothing
        OpenFileDialog1.InitialDirectory = strDataPath
        ' The extension is strMachine as stored, and the filter label is its upper-case form, e.g.
        ' "abc" gives "ABC File|*.abc".
        OpenFileDialog1.Filter = UCase(strMachine) & " File|*." & strMachine
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()

        If result = DialogResult.OK Then

            LoadData()

            For j As Integer = 1 To 6
                Calc_Speed(j, 1)
            Next
            Graphic2(PB_Graph, 0)

            tbTyreL.Focus()
            ' The comment panel is shown only for a comment that is neither empty nor a single
            ' line break. Whichever panel intPanelMode says is out (graph for 1, combi for 2) is
            ' slid back first; other mode values show nothing.
            If tbComment.Text <> Nothing And tbComment.Text <> vbCrLf Then
                Select Case intPanelMode
                    Case 0 : Slide_Comment()
                    Case 1 : SlideBack_Graph() : Slide_Comment()
                    Case 2
                        SlideBack_Combi()
                        Slide_Comment()
                End Select
            End If
        End If

    End Sub

    Private Sub mnuDataSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles mnuDataSaveAs.Click

        ' The path built here is replaced by Nothing before the dialog opens, so the dialog starts
        ' with an empty name. SaveData runs only on OK.
        SaveFileDialog1.FileName = strDataPath & "\" & lbFileName.Text
        SaveFileDialog1.Filter = UCase(strMachine) & " File|*." & LCase(strMachine)

        SaveFileDialog1.FileName = Nothing
        Dim result As DialogResult = SaveFileDialog1.ShowDialog()
        If result = DialogResult.OK Then
            SaveData()
        End If

    End Sub

    Private Sub mnuDataSave_Click _
(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataSave.Click

        ' Saves to the shown file name in strDataPath without a dialog, passing the path in
        ' SaveFileDialog1.FileName as the Beam handler also does.
        SaveFileDialog1.FileName = strDataPath & "\" & lbFileName.Text
        SaveData()

    End Sub

    Private Sub mnuDataBeam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles mnuDataBeam.Click
        Dim strNow As String
        Dim boolCP As Boolean

        ' Builds a file name from the current time text: slashes and colons are dropped, each
        ' space becomes a hyphen, and the machine extension is appended.
        strNow = Now.ToString.Replace("/", Nothing).Replace(":", Nothing).Replace(" ", "-") & "." & strMachine

        SaveFileDialog1.FileName = "\Temp\" & strNow
        ' blBeamSave is True only around this save and the launch; it is reset after either
        ' message.
        blBeamSave = True
        SaveData()

        ' The saved file's path is passed to beam.exe. A False result from CreateProc is reported
        ' as a failed start.
        boolCP = Wireless.CreateProc("\windows\beam.exe", SaveFileDialog1.FileName, Nothing)

        If boolCP = False Then
            MsgBox("beam.exe の起動失敗")
        Else
            MsgBox("[" & strNow & "]の名前でビームします")
        End If
        blBeamSave = False
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles mnuExit.Click
        Application.Exit()
    End Sub
    Private Sub mnuPref_Click _
(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPref.Click

        Dim result As DialogResult
        Dim formPref As New Form_Pref

        ' Preferences and version info both open Form_Pref and differ here only in the caption,
        ' taken from the menu text. The OK message says saved settings take effect from the next
        ' start.
        formPref.Text = mnuPref.Text
        result = formPref.ShowDialog()
        If result = DialogResult.OK Then
            MsgBox("設定を保存しました" & vbCrLf & "次回起動時から設定が有効になります")

        End If
        formPref.Dispose()

    End Sub

    Private Sub mnuVerInfo_Click(ByVal sender As Object, ByVal e As EventArgs) _
Handles mnuVerInfo.Click
        Dim formVer As New Form_Pref

        formVer.Text = mnuVerInfo.Text

        formVer.ShowDialog()

        formVer.Dispose()

    End Sub
    Private Sub mnuListList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' The menu text names the list file, whatever the case of its name on disk: an item "STD"
        ' loads strListPath\std.rat or STD.RAT.
        For Each strFileName As String In Directory.GetFiles(strListPath)
            ' The upper-cased disk name is compared with the menu text exactly, so the menu text
            ' itself must be in upper case to match. If nothing matches, FileName keeps its
            ' earlier value and LoadList gets that.
            If UCase(Path.GetFileName(strFileName)) = CType(sender, MenuItem).Text & ".RAT" Then OpenFileDialog1.FileName = strFileName
        Next

        LoadList()
        If Not blListLoaded Then Return
        Dim i As Integer
        For j As Integer = 0 To 1
            For i = 1 To 6
                Calc_Speed(i, j)
            Next i
        Next j
        Graphic2(PB_Graph, 0)
        tbTyreL.Focus()

    End Sub

    Private Sub Pan_ShiftNe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles Pan_ShiftNe.Click, lbShiftNe.Click
        lbTarget = lbShiftNe
        ' lbTarget is set before the value because a change of TrackBar1.Value writes into
        ' lbTarget. CInt rounds halves to even: 7250 gives 72 and 7350 gives 74.
        TrackBar1.Value = CInt(intShiftNe / 100)
        btTBOK.BackColor = Color.Red

        Pan_TB.Visible = True
        Pan_TB.BringToFront()

        TrackBar1.Focus()


    End Sub

    Private Sub Pan_CheckNe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles Pan_CheckNe.Click, lbCheckNe.Click
        lbTarget = lbCheckNe
        TrackBar1.Value = CInt(intCheckNe / 100)
        ' The OK button is red when editing shift Ne and blue when editing check Ne.
        btTBOK.BackColor = Color.Blue
        Pan_TB.Visible = True
        Pan_TB.BringToFront()

        TrackBar1.Focus()
    End Sub


    Private Sub TrackBar1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) _
 Handles TrackBar1.LostFocus
        ' Leaving the track bar hides the panel; the value was already written to the label on
        ' each change.
        Pan_TB.Visible = False
    End Sub

    Private Sub TrackBar1_Validated(ByVal sender As Object, ByVal e As EventArgs) _
 Handles TrackBar1.Validated
        If lbTarget Is lbShiftNe Then
            ' Takes the label text back as the number. For example, 7250 moves the bar to 72, the
            ' label shows 7200, and 7200 is stored; if the bar was already at 72, no change fires
            ' and 7250 stays.
            intShiftNe = lbShiftNe.Text

        ElseIf lbTarget Is lbCheckNe Then
            intCheckNe = lbCheckNe.Text
        End If

        If blListLoaded Then
            For i As Integer = 1 To 6
                Calc_Speed(i, 1)
            Next
            ' The graph is drawn anew only while its panel's Top is within the form height.
            If Pan_Graph.Top <= Me.Height Then Graphic2(PB_Graph, 0)
        End If
    End Sub

    Private Sub TrackBar1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
 Handles TrackBar1.Validating

    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) _
 Handles TrackBar1.ValueChanged
        ' Each bar step is 100, so a value of 72 shows "7200" in the targeted label.
        lbTarget.Text = TrackBar1.Value * 100
    End Sub

End Class
