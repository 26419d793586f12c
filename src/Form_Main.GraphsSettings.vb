' Animates the combination and comment panels and the selection picture boxes, turns drags on the
' graph picture box into slides, draws the speed-against-engine-speed gear chart and the per-gear
' plan image, and loads settings and combination data from files. LoadIni fills intMaxNe,
' intMaxSpeed, intShiftNe, intShiftNeOrg and strListPath, which Graphic2 uses for axis scaling and
' LoadCombi for its file path, so it has to run before them. The mouse handlers share blPressed
' and the intOrgX/intOrgY origin: a press records the origin, and a drag past intSensX or intSensY
' starts a slide. Every slide moves a control in doubling-then-halving 4-pixel steps with a
' Refresh after each step so the motion is painted, and the panel slides set intPanelMode when
' they finish.
Imports System.IO
Imports System.Diagnostics    'プロセス管理用
Imports System.Threading      'マルチスレッド

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " 定数"

#End Region

#Region " 変数 "

#End Region

#Region " Form イベント "

#End Region

#Region " Form メソッド "

#End Region

#Region " Panel移動 "

#Region "  Panel_Combi移動"
    ''' <summary>
    ''' Hides Pan_Combi to the left, first with accelerating steps of 4+8+16+32 = 60 px and then
    ''' with decelerating steps of 64+32+16+8+4 = 124 px, and sets intPanelMode to 0 when done.
    ''' </summary>
    Private Sub SlideBack_Combi()
        For ii As Integer = 0 To 3
            Pan_Combi.Left -= 4 * (2 ^ ii)
            Me.Refresh()
        Next
        ' The clamp makes the end position independent of the start: Left is at most 124 - Width
        ' here, so after the remaining 124 px it ends at Left ≤ -Width, fully past the left edge.
        If Pan_Combi.Left > (124 - Pan_Combi.Width) Then Pan_Combi.Left = 124 - Pan_Combi.Width
        Me.Refresh()
        For ii As Integer = 4 To 0 Step -1
            Pan_Combi.Left -= 4 * (2 ^ ii)
            Me.Refresh()
        Next
        intPanelMode = 0
    End Sub
#End Region

#Region " Panel_Comment移動"

    ''' <summary>
    ''' Brings Pan_Comment down with the same accelerating then decelerating steps, 60 px and then
    ''' 124 px, and sets intPanelMode to 3.
    ''' </summary>
    Private Sub Slide_Comment()
        For ii As Integer = 0 To 3
            Pan_Comment.Top += 4 * (2 ^ ii)
            Me.Refresh()
        Next
        ' With 124 px still to come, the clamp fixes where the panel stops: landscape Top ≥ -124
        ' ends at Top ≥ 0, and portrait Top ≥ -56 ends at Top ≥ 68.
        If blLandscape = True Then
            If Pan_Comment.Top < -124 Then Pan_Comment.Top = -124
        Else
            If Pan_Comment.Top < -56 Then Pan_Comment.Top = -56
        End If
        Me.Refresh()
        For ii As Integer = 4 To 0 Step -1
            Pan_Comment.Top += 4 * (2 ^ ii)
            Me.Refresh()
        Next
        intPanelMode = 3
    End Sub

    ''' <summary>
    ''' Mirror of Slide_Comment: moves Pan_Comment up 60 px, clamps, moves it 124 px more and sets
    ''' intPanelMode to 0.
    ''' </summary>
    Private Sub SlideBack_Comment()
        For ii As Integer = 0 To 3
            Pan_Comment.Top -= 4 * (2 ^ ii)
            Me.Refresh()
        Next
        ' Landscape ends at Top ≤ -Height, fully above the form; portrait ends at Top ≤ 68 -
        ' Height, with the bottom edge at or above 68, the line Slide_Comment brings the top down
        ' to.
        If blLandscape = True Then
            If Pan_Comment.Top > (124 - Pan_Comment.Height) Then Pan_Comment.Top = 124 - Pan_Comment.Height
        Else
            If Pan_Comment.Top > (192 - Pan_Comment.Height) Then Pan_Comment.Top = 192 - Pan_Comment.Height
        End If
        Me.Refresh()
        For ii As Integer = 4 To 0 Step -1
            Pan_Comment.Top -= 4 * (2 ^ ii)
            Me.Refresh()
        Next
        intPanelMode = 0
    End Sub

#End Region

#End Region

#Region " グラフ scroll "

    Private Sub PB_Graph_MouseDown(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.MouseEventArgs) _
                                   Handles PB_Graph.MouseDown
        ' The pbSelect handlers below also handle PB_Graph presses and also write blPressed and
        ' intOrgX.
        blPressed = True
        intOrgY = e.Y
        intOrgX = e.X
    End Sub

    Private Sub PB_Graph_MouseMove(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.MouseEventArgs) _
                                   Handles PB_Graph.MouseMove
        If blPressed = True Then
            ' Only a downward drag counts: e.Y growing more than intSensY pixels past the press
            ' calls SlideBack_Graph, and clearing blPressed keeps later moves of the same drag
            ' from calling it again.
            If e.Y - intOrgY > intSensY Then
                SlideBack_Graph()
                blPressed = False
            End If
        End If
    End Sub

    Private Sub PB_Graph_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PB_Graph.MouseUp
        ' Ending the press stops both drag checks until the next MouseDown.
        blPressed = False
    End Sub

    Private Sub pbSelect_MouseDown(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Graph.MouseDown
        blPressed = True
        intOrgX = e.X
    End Sub

    Private Sub pbSelect_MouseMove(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Graph.MouseMove
        If blPressed = True Then
            ' A drag right past intSensX slides to the previous page and a drag left to the next;
            ' blPressed stays set here, and SlideSelect clears it only after a slide, so a drag at
            ' the first or last page keeps being checked.
            If e.X - intOrgX > intSensX Then
                SlideSelect(sender)
            ElseIf intOrgX - e.X > intSensX Then
                SlideSelect(sender, True)
            End If
        End If
    End Sub

    Private Sub pbSelect_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PB_Graph.MouseUp
        blPressed = False
    End Sub

    ''' <summary>
    ''' Finds the sender in pbSelectGraphs, then in pbSelectPlans, slides that graph/plan pair out
    ''' and the neighbouring pair in, and moves tabSelect one page in between. The pair at intIndex
    ''' ± 1 is taken as the adjacent tab page's pair, so both arrays follow tab order. Steps are 4 *
    ''' 2^ii, so the 0..6 loop covers up to 508 px and the landscape 0..7 loop up to 1020 px.
    ''' </summary>
    Private Sub SlideSelect(ByVal sender As Object, Optional ByVal blLeft As Boolean = False)
        Dim blBacking As Boolean
        Dim intIndex As Integer
        Dim intMaxStep As Integer = 6
        If blLandscape = True Then intMaxStep = 7
        ' PB_Graph shares these handlers; without candidate pages there is nothing to slide.
        If pbSelectGraphs Is Nothing Then Return
        'pbSelectのindex取得
        For intIndex = 0 To pbSelectGraphs.Count - 1
            ' Without a match the loop ends with intIndex equal to Count and blBacking False, and
            ' the plans array is searched next.
            If sender Is pbSelectGraphs(intIndex) Then
                blBacking = True
                Exit For
            End If
        Next
        'backしていない場合pbSelect再検索
        If blBacking = False Then
            For intIndex = 0 To pbSelectPlans.Count - 1
                If sender Is pbSelectPlans(intIndex) Then
                    blBacking = True
                    Exit For
                End If
            Next
        End If
        ' A sender in neither array leaves blBacking False and nothing moves.
        If blBacking = True Then
            If blLeft = True Then
                If tabSelect.SelectedIndex < (tabSelect.TabPages.Count - 1) Then
                    ' Next page: the incoming pair is parked just off the right edge, with the
                    ' plan 2 px right of the graph.
                    pbSelectGraphs(intIndex + 1).Left = Me.Width
                    pbSelectPlans(intIndex + 1).Left = pbSelectGraphs(intIndex + 1).Left _
                                                     + pbSelectGraphs(intIndex + 1).Width + 2
                    For ii As Integer = 0 To intMaxStep
                        'tabpage
                        pbSelectGraphs(intIndex).Left -= 4 * (2 ^ ii)
                        'plan
                        pbSelectPlans(intIndex).Left -= 4 * (2 ^ ii)
                        Me.Refresh()
                        ' The outgoing pair stops accelerating once the plan has passed the left
                        ' edge.
                        If pbSelectPlans(intIndex).Left < 0 Then Exit For
                    Next
                    tabSelect.SelectedIndex += 1
                    Me.Refresh()
                    ' After the tab has changed, the outgoing pair is reset to the rest position:
                    ' Left 2, with the plan 2 px to its right.
                    pbSelectGraphs(intIndex).Left = 2
                    pbSelectPlans(intIndex).Left = pbSelectGraphs(intIndex).Left _
                                                 + pbSelectGraphs(intIndex).Width + 2
                    For ii As Integer = intMaxStep To 0 Step -1
                        pbSelectGraphs(intIndex + 1).Left -= 4 * (2 ^ ii)
                        pbSelectPlans(intIndex + 1).Left -= 4 * (2 ^ ii)
                        ' The incoming pair decelerates leftwards, and once the graph passes Left
                        ' 0 it is snapped to the rest position 2.
                        If pbSelectGraphs(intIndex + 1).Left < 0 Then
                            pbSelectGraphs(intIndex + 1).Left = 2
                            pbSelectPlans(intIndex + 1).Left = pbSelectGraphs(intIndex + 1).Left _
                                                             + pbSelectGraphs(intIndex + 1).Width + 2
                            Me.Refresh()
                            Exit For
                        End If
                        Me.Refresh()
                    Next
                    blPressed = False
                End If
            Else
                If tabSelect.SelectedIndex > 0 Then
                    ' Previous page: the incoming pair is parked off the left edge, with the plan
                    ' just left of 0 and the graph 2 px further left.
                    pbSelectPlans(intIndex - 1).Left = -pbSelectPlans(intIndex - 1).Width
                    pbSelectGraphs(intIndex - 1).Left = pbSelectPlans(intIndex - 1).Left _
                                                      - pbSelectGraphs(intIndex - 1).Width - 2
                    For ii As Integer = 0 To intMaxStep
                        pbSelectGraphs(intIndex).Left += 4 * (2 ^ ii)
                        pbSelectPlans(intIndex).Left += 4 * (2 ^ ii)
                        Me.Refresh()
                        ' The outgoing pair stops accelerating once the graph passes the form's
                        ' right edge.
                        If pbSelectGraphs(intIndex).Left > Me.Width Then Exit For
                    Next
                    tabSelect.SelectedIndex -= 1
                    Me.Refresh()
                    pbSelectGraphs(intIndex).Left = 2
                    pbSelectPlans(intIndex).Left = pbSelectGraphs(intIndex).Left _
                                                 + pbSelectGraphs(intIndex).Width + 2
                    For ii As Integer = intMaxStep To 0 Step -1
                        pbSelectGraphs(intIndex - 1).Left += 4 * (2 ^ ii)
                        pbSelectPlans(intIndex - 1).Left += 4 * (2 ^ ii)
                        ' When moving right, the rest position 2 is the overshoot limit at which
                        ' the pair is snapped and the loop ends.
                        If pbSelectGraphs(intIndex - 1).Left > 2 Then
                            pbSelectGraphs(intIndex - 1).Left = 2
                            pbSelectPlans(intIndex - 1).Left = pbSelectGraphs(intIndex - 1).Left _
                                                             + pbSelectGraphs(intIndex - 1).Width + 2
                            Me.Refresh()
                            Exit For
                        End If
                        Me.Refresh()
                    Next
                    blPressed = False
                End If

            End If
        End If
    End Sub
#End Region

#Region " グラフ作成Sub "

    ''' <summary>
    ''' Draws the gear chart into a new bitmap on target, with speed up the vertical axis to
    ''' intMaxSpeed and engine speed along the horizontal axis to intMaxNe, origin at (38, Height -
    ''' 23). intM picks the sources: 1 plots the NUDs against lbSpeed(0, …), 2 plots lbSpeed(1, …)
    ''' against the NUDs, and any other value plots lbSpeed(1, …) against lbSpeed(0, …).
    ''' </summary>
    Private Sub Graphic2(ByVal target As PictureBox, Optional ByVal intM As Integer = 0)
        Dim gra_dia As Graphics
        Dim ii As Integer
        Dim X, Y As Integer
        Dim lastY, lastX As Integer
        Dim X2 As Integer
        Dim sngRefSpeed(6), sngPlotSpeed(6) As Single
        Dim Pen1 As Pen
        Dim co1 As Color
        Dim blushi As SolidBrush
        Dim font_daisi As Font

        ' The old bitmap is disposed before it is replaced, so repeated redraws do not pile up
        ' images.
        If Not target.Image Is Nothing Then target.Image.Dispose()
        target.Image = New Bitmap(target.Width, target.Height)
        gra_dia = Graphics.FromImage(target.Image)

        For ii = 1 To 6
            ' If any of the six gears has an empty label, the method returns after the blank
            ' bitmap has been set, so the chart stays empty rather than partly drawn.
            If lbSpeed(0, ii).Text = Nothing Or lbSpeed(1, ii).Text = Nothing Then
                gra_dia.Dispose()
                Exit Sub
            End If
            Select Case intM
                Case 1
                    sngRefSpeed(ii) = CType(lbSpeed(0, ii).Text, Single)
                    sngPlotSpeed(ii) = CType(NUDs(ii).Value, Single)
                Case 2
                    sngRefSpeed(ii) = CType(NUDs(ii).Value, Single)
                    sngPlotSpeed(ii) = CType(lbSpeed(1, ii).Text, Single)
                Case Else
                    sngRefSpeed(ii) = CType(lbSpeed(0, ii).Text, Single)
                    sngPlotSpeed(ii) = CType(lbSpeed(1, ii).Text, Single)
            End Select
        Next

        co1 = Color.White
        Pen1 = New Pen(co1, 1)

        blushi = New SolidBrush(co1)

        font_daisi = New Font("Tahoma", 6, FontStyle.Bold)
        For X = 0 To 300 Step 20
            ' Speed ticks are every 20 up to 300, with labels every 100; for example, Height 223
            ' and intMaxSpeed 300 put 100 at 200 - 200*100/300 = 133.
            Y = target.Height - 23 - ((target.Height - 23) * X) / intMaxSpeed
            gra_dia.DrawLine(Pen1, 32, Y, 38, Y)
            If X Mod 100 = 0 Then gra_dia.DrawString(CType(X, String), font_daisi, blushi, 2, Y - 10)
        Next

        For X = 0 To 14000 Step 1000
            ' Engine-speed ticks are every 1000 up to 14000; for example, Width 338 and intMaxNe
            ' 15000 put 5000 at 38 + 300*5000/15000 = 138.
            X2 = 38 + ((target.Width - 38) * X) / intMaxNe
            gra_dia.DrawLine(Pen1, X2, target.Height - 23, X2, target.Height - 17)

            ' Labels every 5000 are in thousands and shifted left 5 px per character to sit under
            ' the tick.
            If X Mod 5000 = 0 Then gra_dia.DrawString(CType(X / 1000, String), font_daisi, blushi, X2 - 5 * (CType(X / 1000, String).Length), target.Height - 23 + 4)
        Next
        gra_dia.DrawLine(Pen1, 38, target.Height - 23, target.Width, target.Height - 23)
        gra_dia.DrawLine(Pen1, 38, target.Height - 23, 38, 0)
        Pen1.DashStyle = Drawing2D.DashStyle.Dash
        ' The dashed vertical line marks the shift engine speed intShiftNe.
        X = 38 + ((target.Width - 38) * intShiftNe) / intMaxNe
        gra_dia.DrawLine(Pen1, X, target.Height - 23, X, 0)
        Pen1.DashStyle = Drawing2D.DashStyle.Solid

        For ii = 1 To 6
            ' A Single compares equal to Nothing when it is 0, so drawing stops at the first gear
            ' whose plot speed is zero.
            If sngPlotSpeed(ii) = Nothing Then Exit For
            Pen1.Dispose()
            co1 = Pan_Gear(ii).BackColor
            Pen1 = New Pen(co1, 1)
            ' X holds a Y pixel here. The line runs from the origin to the right edge at the speed
            ' reached at intMaxNe, sngPlotSpeed * intMaxNe / intShiftNe. For example, 100 at 10000
            ' gives 140 at 14000.
            X = (target.Height - 23 - ((target.Height - 23) * (intMaxNe * sngPlotSpeed(ii) / intShiftNe)) / intMaxSpeed)
            gra_dia.DrawLine(Pen1, 38, target.Height - 23, target.Width, X)

            Pen1.DashStyle = Drawing2D.DashStyle.Dash
            If intM = 2 Then
                X = (target.Height - 23 - ((target.Height - 23) * (intMaxNe * sngRefSpeed(ii) / intShiftNe)) / intMaxSpeed)
            Else
                ' Label values in sngRefSpeed are scaled by intShiftNeOrg. In mode 2, sngRefSpeed
                ' comes from the NumericUpDowns and is scaled by the current intShiftNe.
                X = (target.Height - 23 - ((target.Height - 23) * (intMaxNe * sngRefSpeed(ii) / intShiftNeOrg)) / intMaxSpeed)
            End If
            gra_dia.DrawLine(Pen1, 38, target.Height - 23, target.Width, X)
            Pen1.DashStyle = Drawing2D.DashStyle.Solid
            Pen1.Dispose()
            'Ne-Speedのplot
            co1 = Color.White
            Pen1 = New Pen(co1, 1)

            ' White sawtooth: Y is this gear's speed at the shift point.
            Y = target.Height - 23 - ((target.Height - 23) * (sngPlotSpeed(ii) / intMaxSpeed))
            If ii = 1 Then
                ' First gear climbs from the origin to (intShiftNe, speed 1); lastX keeps that
                ' shift x for every later gear.
                X2 = 38 + ((target.Width - 38) * intShiftNe) / intMaxNe
                gra_dia.DrawLine(Pen1, 38, target.Height - 23, X2, Y)
                lastX = X2
            Else
                ' After shifting at the previous gear's speed the engine drops to intShiftNe *
                ' sngPlotSpeed(ii-1) / sngPlotSpeed(ii). With intShiftNe 10000 and speeds 100 then
                ' 125 that is 8000.
                X = CType((intShiftNe - intShiftNe * (sngPlotSpeed(ii) - sngPlotSpeed(ii - 1)) / sngPlotSpeed(ii)), Single)
                X2 = 38 + ((target.Width - 38) * X) / intMaxNe

                ' A horizontal line at the previous gear's speed runs from the shift point back to
                ' the dropped engine speed, then a rising line runs from there to the shift point
                ' at this gear's speed.
                gra_dia.DrawLine(Pen1, lastX, lastY, X2, lastY)
                gra_dia.DrawLine(Pen1, X2, lastY, lastX, Y)
            End If
            lastY = Y
        Next

        Pen1.Dispose()
        font_daisi.Dispose()
        blushi.Dispose()
        gra_dia.Dispose()

    End Sub

#End Region

#Region " Graph作成Panel "
    ''' <summary>
    ''' Paints six horizontal bands, gear 1 at the bottom and gear 6 at the top, each with the gear
    ''' name, the lbDif(1, …) text for gears 1 to 5, the NUDs value, the lbSpeed(1, …) text and a
    ''' coloured box holding the CB_Gear text. It reads those controls directly, so they must hold
    ''' current values before it is called.
    ''' </summary>
    Private Sub Graphic_Plan(ByRef target As PictureBox, ByVal intT As Integer)
        Dim gra_dia As Graphics
        Dim ii, Z, Y2 As Integer
        Dim Pen1 As Pen
        Dim co1 As Color
        Dim bir As SolidBrush

        If Not (target.Image Is Nothing) Then target.Image.Dispose()
        target.Image = New Bitmap(target.Width, target.Height)
        gra_dia = Graphics.FromImage(target.Image)
        co1 = Color.Black
        Pen1 = New Pen(co1, 1)

        ' Band height is a sixth of Z: landscape 331 / 6 rounds to 55, so gear ii starts at 331 -
        ' 55*ii and gear 6 at y 1; portrait 444 / 6 is 74 and gear 6 starts at y 0.
        If blLandscape Then Z = 331 Else Z = 444
        Y2 = CType(Z / 6, Integer)

        ' colorPan(0) fills the whole image first, and the bands then take colorPan(1) to
        ' colorPan(6).
        bir = New SolidBrush(colorPan(0))
        gra_dia.FillRectangle(bir, 0, 0, target.Width, target.Height)
        bir.Dispose()

        For ii = 1 To 6
            ' One brush per band is recoloured for each text and for the box, and it and the fonts
            ' are disposed at the end of each pass.
            Dim blushi As New SolidBrush(colorPan(ii))
            Dim font_daisi As New Font("Tahoma", 9, FontStyle.Regular)
            Dim font_nagou As New Font("Tahoma", 10, FontStyle.Regular)
            Dim font_speed As New Font("Tahoma", 11, FontStyle.Regular)
            Dim font_Gear As New Font("Tahoma", 12, FontStyle.Regular)
            'Panelの塗りつぶし
            gra_dia.FillRectangle(blushi, 0, Z - Y2 * ii, target.Width, Y2)
            'Panel文字
            blushi.Color = Color.Black
            gra_dia.DrawString(strGearName(ii), font_daisi, blushi, 0, Z + 4 - Y2 * ii)
            If ii < 6 Then
                blushi.Color = Color.Purple
                ' Text offsets within a band differ by orientation because portrait bands are 74
                ' px tall against 55.
                If blLandscape Then
                    gra_dia.DrawString(lbDif(1, ii).Text, font_daisi, blushi, 70, Z - 3 - Y2 * ii)
                Else
                    gra_dia.DrawString(lbDif(1, ii).Text, font_daisi, blushi, 70, Z + 10 - Y2 * ii)
                End If
            End If
            ' 名称
            blushi.Color = Color.Navy
            If blLandscape Then
                gra_dia.DrawString(CStr(NUDs(ii).Value), font_nagou, blushi, 0, Z + 25 - Y2 * ii)
            Else
                gra_dia.DrawString(CStr(NUDs(ii).Value), font_nagou, blushi, 0, Z + 42 - Y2 * ii)
            End If
            blushi.Color = Color.Black

            If blLandscape Then
                gra_dia.DrawString(lbSpeed(1, ii).Text, font_speed, blushi, 54, Z + 22 - Y2 * ii)
            Else
                gra_dia.DrawString(lbSpeed(1, ii).Text, font_speed, blushi, 54, Z + 40 - Y2 * ii)
            End If

            blushi.Color = colorCB(ii)
            'Gear描画
            If blLandscape Then
                gra_dia.FillRectangle(blushi, 136, Z + 8 - Y2 * ii, 50, 40)
            Else
                gra_dia.FillRectangle(blushi, 136, Z + 16 - Y2 * ii, 50, 40)
            End If
            blushi.Color = Color.Black
            If blLandscape Then
                gra_dia.DrawString(CB_Gear(ii).Text, font_Gear, blushi, 139, Z + 8 - Y2 * ii)
            Else
                gra_dia.DrawString(CB_Gear(ii).Text, font_Gear, blushi, 139, Z + 16 - Y2 * ii)
            End If

            blushi.Dispose()
            font_daisi.Dispose()
            font_nagou.Dispose()
            font_speed.Dispose()
            font_Gear.Dispose()
        Next

        Pen1.Dispose()
        gra_dia.Dispose()
    End Sub

#End Region

#Region " 初期設定loadSub"
    ''' <summary>
    ''' Reads pGear.ini from the executable's folder, in Shift_JIS, as KEY=value lines; if the file
    ''' is missing, every setting keeps its current value.
    ''' </summary>
    Private Sub LoadIni()
        Dim myExePath As String
        Dim Path As String
        Dim file_name As String
        Dim SR As StreamReader
        Dim strLine As String
        Dim strParamKey As String = Nothing
        Dim strParamValue As String

        myExePath = _
            System.Reflection.Assembly.GetExecutingAssembly().Location.Replace("/", "\")
        ' Slashes were turned into backslashes first, so LastIndexOf finds the folder separator.
        Path = myExePath.Substring(0, myExePath.LastIndexOf("\"))
        file_name = Path & "\" & "pGear.ini"
        If File.Exists(file_name) Then
            SR = New StreamReader(file_name, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Try
            Do While SR.Peek() > -1
                strLine = SR.ReadLine()
                If strLine = Nothing Then Continue Do
                ' Lines starting with ', # or / are treated as comments, and lines ending in = are
                ' skipped as having no value.
                If strLine.Substring(0, 1) = "'" Or strLine.Substring(0, 1) = "#" Or strLine.Substring(0, 1) = "/" _
                Or strLine.Substring(strLine.Length - 1, 1) = "=" Then Continue Do
                ' The value is everything after the first '=', so it may itself contain '='. For
                ' example, "MAX_NE=14000" has '=' at InStr 7, giving Substring(7, 5) = "14000" and
                ' the key "MAX_NE". Keys are not trimmed, so "MAX_NE = 14000" gives "MAX_NE ",
                ' which matches no case.
                strParamValue = strLine.Substring(InStr(strLine, "="), Len(strLine) - InStr(strLine, "="))
                ' A line starting with '=' has no key and is skipped.
                If InStr(strLine, "=") > 1 Then strParamKey = strLine.Substring(0, InStr(strLine, "=") - 1) Else Continue Do
                ' Unknown keys are ignored, and a repeated key overrides the earlier one.
                ' Non-numeric values make CType throw, which is not caught here; the file is
                ' closed all the same.
                Select Case strParamKey
                    Case "LIST_PATH"
                        strListPath = strParamValue
                    Case "LIST_FILE"
                        strListFile = strParamValue
                    Case "DATA_PATH"
                        strDataPath = strParamValue
                    Case "SHIFT_NE"
                        intShiftNe = CType(strParamValue, Integer)
                        ' intShiftNeOrg keeps the value read from the file; Graphic2 scales label
                        ' speeds by it and NumericUpDown speeds by intShiftNe.
                        intShiftNeOrg = intShiftNe
                    Case "CHECK_NE"
                        intCheckNe = CType(strParamValue, Integer)
                    Case "MAX_NE"
                        intMaxNe = CType(strParamValue, Integer)
                        ' The track bar works in hundreds, so MAX_NE 14000 gives a maximum of 140.
                        TrackBar1.Maximum = CType(intMaxNe / 100, Integer)
                    Case "MAX_SPEED"
                        intMaxSpeed = CType(strParamValue, Integer)
                    Case "TYRE_L"
                        sngTyreL = CType(strParamValue, Single)
                    Case "DISP_FILENAME"
                        ' Only the exact text True, case included, turns the option on; any other
                        ' value turns it off.
                        blDispFileName = (strParamValue = "True")
                End Select
            Loop
            Finally
                SR.Close()
            End Try
        End If
    End Sub
#End Region

#Region "combi-file loadSub"
    ''' <summary>
    ''' Loads strListPath\strMachine.cmb, a comma-separated file, into strComb, with field jj of
    ''' record ii at strComb(jj, ii). blCombiExist becomes True on success and False on any
    ''' exception, and is left unchanged when the file does not exist.
    ''' </summary>
    Private Sub LoadCombi()
        Dim file_name As String
        Dim SR As StreamReader = Nothing
        Dim strLine As String
        Dim strFields() As String
        Dim ii, jj As Integer

        file_name = strListPath & "\" & strMachine & ".cmb"

        If File.Exists(file_name) Then
            Try
                SR = New StreamReader(file_name, System.Text.Encoding.GetEncoding("Shift_JIS"))
                ii = 0
                ' Room is made for intMaxPlan^2 + 4*intMaxPlan + 1 records, for example 141 when
                ' intMaxPlan is 10, with field indexes 0 to 6.
                ReDim strComb(6, intMaxPlan ^ 2 + intMaxPlan * 4)
                Do Until SR.Peek() <= -1
                    strLine = SR.ReadLine()
                    If strLine = Nothing Then Continue Do
                    strFields = strLine.Split(",")
                    ' Lines with fewer than three fields are skipped and take no row.
                    If strFields.Length >= 3 Then
                        For jj = 0 To strFields.Length - 1
                            strComb(jj, ii) = strFields(jj)
                        Next
                        ii += 1
                    End If
                Loop
                ' Trims the array to the rows read, which Preserve allows because only the last
                ' dimension changes; intMaxComb is the last row index, not the count.
                ReDim Preserve strComb(6, ii - 1)
                intMaxComb = ii - 1
                SR.Close()
                blCombiExist = True
            Catch ex As Exception
                ' SR is still Nothing if opening the file failed, hence the check before closing.
                If SR IsNot Nothing Then SR.Close()
                MessageBox.Show(ex.Message)
                blCombiExist = False
            End Try
        End If
    End Sub
#End Region
End Class
