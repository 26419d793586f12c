' Reads and writes gear setup files as Shift_JIS text, computes per-gear speeds from the selected
' primary, final and gear ratio tables, and searches those tables for combinations near wanted
' speeds. LoadData checks a file against the tables cmbPrimary, cmbFinal and cmbGear1 to cmbGear6
' before it sets the combo boxes. SaveData writes the same line layout back, taking the speeds
' from row 1 of the shared two-dimensional sngSpeed. Calc_Select builds strings of the form
' "primary,final,g1,…,g6", the same format SetPlanString parses before it calls Calc_Speed for
' each gear. Gear combo boxes list their table in reverse, so table index t is SelectedIndex Count
' - t - 1 throughout.
Imports System.IO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expected layout, one item per line: "FROM:&lt;machine&gt;.rat", tyre length, shift rpm, six
    ''' speeds, primary pair, final pair, six dash-joined gear names, then comment lines. Every
    ''' check runs before the first control is changed, so a rejected file leaves the form as it
    ''' was. A path that does not exist does nothing and shows no message.
    ''' </summary>
    Private Sub LoadData()
        Dim blPrimary As Boolean
        Dim blFinal As Boolean
        Dim intIdxPrimary As Integer
        Dim intIdxFinal As Integer

        If File.Exists(OpenFileDialog1.FileName) = True Then
            Dim sr As StreamReader = Nothing
            Try
                ' Uses the same encoding SaveData writes with, so saved files read back unchanged.
                sr = New StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
                Dim strBuff As String
                Dim sngSpeed(6) As Single
                Dim objCPrimary As New Combi
                Dim objCFinal As New Combi
                Dim arrPlan(6) As String

                Dim i As Integer
                Dim strParts() As String

                strBuff = sr.ReadLine
                strParts = strBuff.Split(":")
                If strParts(0) <> "FROM" Then
                    ' Each failed check throws with a message naming the check. The single catch
                    ' below handles any Exception, closes the reader and shows that message.
                    Throw New System.DivideByZeroException("Err:ヘッダ" & vbCrLf & "データ読み込み中止")
                Else
                    ' Only the file side is lower-cased, so the upper-case header SaveData writes
                    ' matches only while strMachine is lower case. A header with no colon throws
                    ' on strParts(1) and is reported by the catch.
                    If LCase(strParts(1)) <> strMachine & ".rat" Then
                        Throw New System.DivideByZeroException("Err:機種" & vbCrLf & "データ読み込み中止")
                    End If
                End If

                Dim sngTyreL As Single
                strBuff = sr.ReadLine
                ' The string is converted implicitly. Text that is not a number throws and is
                ' reported like any other failed check.
                sngTyreL = strBuff

                Dim intShiftNe As Integer
                strBuff = sr.ReadLine
                intShiftNe = strBuff

                ' This local sngSpeed is 1-based (index 0 unused) and hides the form's
                ' two-dimensional sngSpeed, so loading never writes the speeds there.
                For i = 1 To 6
                    strBuff = sr.ReadLine
                    sngSpeed(i) = strBuff
                Next i
                strBuff = sr.ReadLine
                Dim intDri As Integer
                Dim intDrv As Integer
                intDri = strBuff
                strBuff = sr.ReadLine
                intDrv = strBuff
                ' The tooth pair is matched below against cmbPrimary through Object.Equals, so it
                ' depends on how Combi defines equality.
                objCPrimary.setCombi(intDri, intDrv, Nothing)

                strBuff = sr.ReadLine
                intDri = strBuff
                strBuff = sr.ReadLine
                intDrv = strBuff
                objCFinal.setCombi(intDri, intDrv, Nothing)

                strBuff = sr.ReadLine
                ' Exactly six names are required. They are stored at arrPlan(1) to arrPlan(6) to
                ' match gear numbers.
                strParts = strBuff.Split("-")
                If strParts.Length <> 6 Then
                    Throw New System.DivideByZeroException("Err:ギアプラン" & vbCrLf & "データ読み込み中止")
                Else
                    For i = 0 To 5
                        arrPlan(i + 1) = strParts(i)
                    Next i
                End If

                ' All remaining lines form the comment: each is trimmed, blank ones are dropped
                ' and the rest are joined with CRLF. For example "  a ", "", "b" gives "a" CRLF
                ' "b". With no text the comment stays Nothing.
                strBuff = sr.ReadLine
                Dim strComment As String
                strComment = Nothing
                If Trim(strBuff) <> Nothing Then
                    strComment = Trim(strBuff)
                End If
                While sr.Peek > -1
                    strBuff = sr.ReadLine
                    If Trim(strBuff) <> Nothing Then
                        If strComment = Nothing Then
                            strComment = Trim(strBuff)
                        Else
                            strComment = strComment & vbCrLf & Trim(strBuff)
                        End If
                    End If
                End While
                sr.Close()

                Dim blFlag(6) As Boolean
                Dim blFlagPlan(6) As Boolean
                Dim intIdxPlan(6) As Integer
                ' The first equal entry wins. Its index is used directly as
                ' CB_Primary.SelectedIndex, so the table and the combo list must share order.
                For i = 0 To cmbPrimary.Length - 1
                    If Object.Equals(objCPrimary, cmbPrimary(i)) Then
                        blPrimary = True
                        intIdxPrimary = i
                        Exit For
                    End If
                Next i
                If blPrimary = False Then
                    Throw New System.DivideByZeroException("Err:プライマリ丁数" & vbCrLf & "データ読み込み中止")
                End If

                For i = 0 To cmbFinal.Length - 1
                    If Object.Equals(objCFinal, cmbFinal(i)) Then
                        blFinal = True
                        intIdxFinal = i
                        Exit For
                    End If
                Next i
                If blFinal = False Then
                    Throw New System.DivideByZeroException("Err:ファイナル丁数" & vbCrLf & "データ読み込み中止")
                End If

                ' The entry whose strName matches the plan must reproduce the stored speed to
                ' within 0.01. For example, shift rpm 10000, tyre 1.8 and a ratio product of 0.1
                ' give 108.0, so a stored 107.98 is rejected. The loop does not exit early, so for
                ' repeated names the last match sets the index.
                For i = 0 To cmbGear1.Length - 1
                    If arrPlan(1) = cmbGear1(i).strName Then
                        Dim sngBuffSpeed As Single
                        sngBuffSpeed = intShiftNe * sngTyreL * objCPrimary.dbValue * objCFinal.dbValue * cmbGear1(i).dbValue * 0.06
                        If Math.Abs(sngBuffSpeed - sngSpeed(1)) >= 0.01 Then
                            Throw New System.DivideByZeroException("Err:1速 スピード" & vbCrLf & "データ読み込み中止")
                        Else
                            blFlag(1) = True
                            intIdxPlan(1) = i
                        End If
                    End If
                Next
                If blFlag(1) = False Then
                    Throw New System.DivideByZeroException("Err:1速 ギアプラン" & vbCrLf & "データ読み込み中止")
                End If

                ' Gears 2 to 6 repeat the gear 1 check, each against its own table and its own
                ' slot of sngSpeed and arrPlan.
                For i = 0 To cmbGear2.Length - 1
                    If arrPlan(2) = cmbGear2(i).strName Then
                        Dim sngBuffSpeed As Single
                        sngBuffSpeed = intShiftNe * sngTyreL * objCPrimary.dbValue * objCFinal.dbValue * cmbGear2(i).dbValue * 0.06
                        If Math.Abs(sngBuffSpeed - sngSpeed(2)) >= 0.01 Then
                            Throw New System.DivideByZeroException("Err:2速 スピード" & vbCrLf & "データ読み込み中止")
                        Else
                            blFlag(2) = True
                            intIdxPlan(2) = i
                        End If
                    End If
                Next
                If blFlag(2) = False Then
                    Throw New System.DivideByZeroException("Err:2速 ギアプラン" & vbCrLf & "データ読み込み中止")
                End If

                For i = 0 To cmbGear3.Length - 1
                    If arrPlan(3) = cmbGear3(i).strName Then
                        Dim sngBuffSpeed As Single
                        sngBuffSpeed = intShiftNe * sngTyreL * objCPrimary.dbValue * objCFinal.dbValue * cmbGear3(i).dbValue * 0.06
                        If Math.Abs(sngBuffSpeed - sngSpeed(3)) >= 0.01 Then
                            Throw New System.DivideByZeroException("Err:3速 スピード" & vbCrLf & "データ読み込み中止")
                        Else
                            blFlag(3) = True
                            intIdxPlan(3) = i
                        End If
                    End If
                Next
                If blFlag(3) = False Then
                    Throw New System.DivideByZeroException("Err:3速 ギアプラン" & vbCrLf & "データ読み込み中止")
                End If

                For i = 0 To cmbGear4.Length - 1
                    If arrPlan(4) = cmbGear4(i).strName Then
                        Dim sngBuffSpeed As Single
                        sngBuffSpeed = intShiftNe * sngTyreL * objCPrimary.dbValue * objCFinal.dbValue * cmbGear4(i).dbValue * 0.06
                        If Math.Abs(sngBuffSpeed - sngSpeed(4)) >= 0.01 Then
                            Throw New System.DivideByZeroException("Err:4速 スピード" & vbCrLf & "データ読み込み中止")
                        Else
                            blFlag(4) = True
                            intIdxPlan(4) = i
                        End If
                    End If
                Next
                If blFlag(4) = False Then
                    Throw New System.DivideByZeroException("Err:4速 ギアプラン" & vbCrLf & "データ読み込み中止")
                End If

                For i = 0 To cmbGear5.Length - 1
                    If arrPlan(5) = cmbGear5(i).strName Then
                        Dim sngBuffSpeed As Single
                        sngBuffSpeed = intShiftNe * sngTyreL * objCPrimary.dbValue * objCFinal.dbValue * cmbGear5(i).dbValue * 0.06
                        If Math.Abs(sngBuffSpeed - sngSpeed(5)) >= 0.01 Then
                            Throw New System.DivideByZeroException("Err:5速 スピード" & vbCrLf & "データ読み込み中止")
                        Else
                            blFlag(5) = True
                            intIdxPlan(5) = i
                        End If
                    End If
                Next
                If blFlag(5) = False Then
                    Throw New System.DivideByZeroException("Err:5速 ギアプラン" & vbCrLf & "データ読み込み中止")
                End If

                For i = 0 To cmbGear6.Length - 1
                    If arrPlan(6) = cmbGear6(i).strName Then
                        Dim sngBuffSpeed As Single
                        sngBuffSpeed = intShiftNe * sngTyreL * objCPrimary.dbValue * objCFinal.dbValue * cmbGear6(i).dbValue * 0.06
                        If Math.Abs(sngBuffSpeed - sngSpeed(6)) >= 0.01 Then
                            Throw New System.DivideByZeroException("Err:6速 スピード" & vbCrLf & "データ読み込み中止")
                        Else
                            blFlag(6) = True
                            intIdxPlan(6) = i
                        End If
                    End If
                Next
                If blFlag(6) = False Then
                    Throw New System.DivideByZeroException("Err:6速 ギアプラン" & vbCrLf & "データ読み込み中止")
                End If


                ' blListLoaded is False while the selections below change one by one and becomes
                ' True only after every control is set.
                blListLoaded = False
                CB_Primary.SelectedIndex = intIdxPrimary
                CB_Final.SelectedIndex = intIdxFinal
                For i = 1 To 6
                    ' Converts the table index to the reversed combo position. With 10 items,
                    ' table index 2 becomes SelectedIndex 7.
                    CB_Gear(i).SelectedIndex = CB_Gear(i).Items.Count - intIdxPlan(i) - 1
                Next i
                ' The loaded values go into the Module1 fields, and the tyre length is shown with
                ' three decimals.
                Module1.intShiftNe = intShiftNe
                lbShiftNe.Text = Module1.intShiftNe

                Module1.sngTyreL = sngTyreL
                tbTyreL.Text = Format(Module1.sngTyreL, "0.000")

                tbComment.Text = strComment

                lbFileName.Text = Path.GetFileName(OpenFileDialog1.FileName)
                If blDispFileName = True Then
                    ' The title shows the file name with "." & strMachine removed, so "run1.abc"
                    ' with strMachine "abc" shows "run1". Replace is case-sensitive.
                    Me.Text = "ぽけぎ-" & UCase(strMachine) & "-[" & lbFileName.Text.Replace("." & strMachine, Nothing) & "]"
                Else
                    Me.Text = "ぽけぎ-" & UCase(strMachine)
                End If

                blListLoaded = True

            Catch ex As Exception
                ' The reader may already be closed if the failure came after the read; calling
                ' Close again is allowed.
                If sr IsNot Nothing Then sr.Close()
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Writes the layout LoadData expects, overwriting SaveFileDialog1.FileName. The header is
    ''' upper-cased, and the speeds are the row-1 values Calc_Speed stores.
    ''' </summary>
    Private Sub SaveData()
        Try
            Dim sw As StreamWriter = New StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
            sw.WriteLine("FROM:" & UCase(strMachine) & ".RAT")
            sw.WriteLine(CStr(sngTyreL))
            sw.WriteLine(CStr(intShiftNe))
            Dim i As Integer
            For i = 1 To 6
                ' Row 1 holds the speeds of the current selection; row 0 is the reference that
                ' Calc_Speed compares against.
                sw.WriteLine(CStr(sngSpeed(1, i)))
            Next

            ' Primary and final entries are indexed directly by SelectedIndex. Only the gear lists
            ' are reversed.
            sw.WriteLine(CStr(cmbPrimary(CB_Primary.SelectedIndex).intDri))
            sw.WriteLine(CStr(cmbPrimary(CB_Primary.SelectedIndex).intDrv))
            sw.WriteLine(CStr(cmbFinal(CB_Final.SelectedIndex).intDri))
            sw.WriteLine(CStr(cmbFinal(CB_Final.SelectedIndex).intDrv))
            ' The gear combo text is saved as the plan. LoadData matches it against strName, so
            ' the text must equal the table name.
            sw.Write(CB_Gear(1).Text)
            For i = 2 To 6
                sw.Write("-" & CB_Gear(i).Text)
            Next
            sw.WriteLine()
            sw.WriteLine(tbComment.Text)
            ' The trailing blank line does not change the comment on reload, because LoadData
            ' drops blank lines.
            sw.WriteLine()
            sw.Close()

            ' In this mode the path is stored in the empty last slot of strTempFiles, which then
            ' grows by one to keep an empty slot. The title and the confirmation are skipped.
            If blBeamSave = True Then
                strTempFiles(UBound(strTempFiles)) = SaveFileDialog1.FileName
                ReDim Preserve strTempFiles(UBound(strTempFiles) + 1)
            Else
                lbFileName.Text = Path.GetFileName(SaveFileDialog1.FileName)
                If blDispFileName = True Then
                    Me.Text = "ぽけぎ-" & UCase(strMachine) & "-[" & lbFileName.Text.Replace("." & strMachine, Nothing) & "]"
                Else
                    Me.Text = "ぽけぎ-" & UCase(strMachine)
                End If
                MsgBox("保存しました")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Expects eight comma-separated integers: primary index, final index and six gear table
    ''' indexes, as built by Calc_Select. Fewer fields throw on intPlan here.
    ''' </summary>
    Private Sub SetPlanString(ByVal strPlan As String)
        Dim arrPlan() As String = strPlan.Split(",")
        Dim intPlan(arrPlan.Count - 1) As Integer
        Dim i As Integer
        For i = 0 To arrPlan.Count - 1
            intPlan(i) = arrPlan(i)
        Next i

        CB_Primary.SelectedIndex = intPlan(0)
        CB_Final.SelectedIndex = intPlan(1)
        For i = 1 To 6
            ' Gears are recalculated in order 1 to 6. When gear i is computed, sngSpeed(1, i+1)
            ' still holds the old value, but the call for gear i+1 rewrites lbDif(1, i) and
            ' lbChangeNe(i) with the new speeds.
            CB_Gear(i).SelectedIndex = CB_Gear(i).Items.Count - intPlan(i + 1) - 1
            Calc_Speed(i, 1)
        Next i
    End Sub

    ''' <summary>
    ''' Stores the selected speed for one gear in sngSpeed(intMode, intGear) and refreshes the
    ''' labels that depend on it: the gaps to neighbouring gears, the rpm after an upshift, and the
    ''' differences from row 0.
    ''' </summary>
    Private Sub Calc_Speed(ByVal intGear As Integer, ByVal intMode As Integer)
        Dim sngSelectSpeed As Single

        Dim Combis() As Combi

        ' Any intGear other than 1 to 5 uses cmbGear6.
        Select Case intGear
            Case 1
                Combis = cmbGear1
            Case 2
                Combis = cmbGear2
            Case 3
                Combis = cmbGear3
            Case 4
                Combis = cmbGear4
            Case 5
                Combis = cmbGear5
            Case Else
                Combis = cmbGear6
        End Select
        ' Reverses the combo position back to the table index before reading the ratio.
        sngSelectSpeed = intShiftNe * sngTyreL * cmbPrimary(CB_Primary.SelectedIndex).dbValue * cmbFinal(CB_Final.SelectedIndex).dbValue * Combis(CB_Gear(intGear).Items.Count - CB_Gear(intGear).SelectedIndex - 1).dbValue * 0.06
        sngSpeed(intMode, intGear) = sngSelectSpeed
        lbSpeed(intMode, intGear).Text = Format(sngSelectSpeed, "###.0")

        ' lbDif(g) is the speed gap from gear g to g+1, and lbChangeNe(g) is the rpm after
        ' shifting up from g at intShiftNe. For example, 10000 rpm with speeds 100 and 125 gives
        ' 8000. lbChangeNe always uses row 1 whatever intMode is. Gear 1 has only an upper
        ' neighbour and gear 6 only a lower one.
        Select Case intGear
            Case 1
                lbDif(intMode, intGear).Text = Format(sngSpeed(intMode, intGear + 1) - sngSpeed(intMode, intGear), "##0.0")
                lbChangeNe(intGear).Text = Format(intShiftNe * sngSpeed(1, intGear) / sngSpeed(1, intGear + 1), "####0")
            Case 6
                lbDif(intMode, intGear - 1).Text = Format(sngSpeed(intMode, intGear) - sngSpeed(intMode, intGear - 1), "##0.0")
                lbChangeNe(intGear - 1).Text = Format(intShiftNe * sngSpeed(1, intGear - 1) / sngSpeed(1, intGear), "####0")
            Case Else
                lbDif(intMode, intGear).Text = Format(sngSpeed(intMode, intGear + 1) - sngSpeed(intMode, intGear), "##0.0")
                lbChangeNe(intGear).Text = Format(intShiftNe * sngSpeed(1, intGear) / sngSpeed(1, intGear + 1), "####0")
                lbDif(intMode, intGear - 1).Text = Format(sngSpeed(intMode, intGear) - sngSpeed(intMode, intGear - 1), "##0.0")
                lbChangeNe(intGear - 1).Text = Format(intShiftNe * sngSpeed(1, intGear - 1) / sngSpeed(1, intGear), "####0")
        End Select

        Dim sngDif As Single
        ' Shows row 1 minus row 0 with an explicit sign. Negative values already carry their
        ' minus, and exactly zero shows "±0".
        sngDif = sngSpeed(1, intGear) - sngSpeed(0, intGear)
        Dim strBuff As String
        strBuff = Format(sngDif, "##0.0")
        If sngDif > 0 Then
            strBuff = "+" & strBuff
        ElseIf sngDif < 0 Then
            strBuff = strBuff
        Else
            strBuff = "±0"
        End If
        lbDifSpeed(intGear).Text = strBuff

        Dim sngDifNe As Single
        Dim intShiftNeCorrected As Integer
        ' Scales the row-0 speed by intCheckNe / intShiftNeOrg, converts it to rpm at the current
        ' speed, then subtracts intCheckNe. For example, 120 × 9000 / 10000 = 108, then 10000 ×
        ' 108 / 100 = 10800, giving +1800. The Integer assignment rounds.
        sngDifNe = (sngSpeed(0, intGear) * intCheckNe / intShiftNeOrg)
        intShiftNeCorrected = (intShiftNe * sngDifNe / sngSpeed(1, intGear))
        intShiftNeCorrected = intShiftNeCorrected - intCheckNe
        strBuff = Format(intShiftNeCorrected, "####0")
        If intShiftNeCorrected > 0 Then
            strBuff = "+" & strBuff
        ElseIf intShiftNeCorrected < 0 Then
            strBuff = strBuff
        Else
            strBuff = "±0"
        End If
        lbDifNe(intGear).Text = strBuff

    End Sub

    ''' <summary>
    ''' Tries every primary and final pair. For each gear it keeps the enabled table entry closest
    ''' to the wanted speed within tolerance k, and it accepts a pair only if all six gears find a
    ''' hit and blM34 allows the chosen gear 3 and 4 entries. Accepted pairs go to strSelected and
    ''' are shown by Disp_Select.
    ''' </summary>
    Private Sub Calc_Select()
        Cursor.Current = Cursors.WaitCursor
        mnuData.Enabled = False
        mnuList.Enabled = False
        ' Refresh repaints the wait cursor and the disabled menus before the long search starts.
        Me.Refresh()

        Dim sngWanted(5) As Single
        Dim sngDif As Single
        Dim arrIdxNow(5) As Integer

        ' Resets strSelected to its single empty slot, so UBound 0 means no results.
        ReDim strSelected(0)
        Dim sngMinDif(intMaxPlan - 1) As Single
        Dim blWider As Boolean = True

        Dim i, j, k, l, m, n As Integer

        Dim Combis() As Combi

        For i = 0 To 5
            ' NUDs(1) to NUDs(6) give the wanted speeds for gears 1 to 6, stored at 0 to 5.
            sngWanted(i) = NUDs(i + 1).Value
        Next i

        k = 1
        ' Tolerance k starts at 1 and grows by 1 each pass until at least one combination is
        ' recorded. strSelected always keeps an empty last slot, so UBound 1 means one entry. It
        ' stops once a pass leaves out no candidate for its difference, as a wider k could then
        ' add nothing: when a gear's first blGearPlan entry is False, or blM34 never allows the
        ' chosen pair.
        While UBound(strSelected) < 1 And blWider
            blWider = False
            For i = 0 To cmbPrimary.Length - 1
                For j = 0 To cmbFinal.Length - 1
                    For m = 0 To 5
                        ' l counts this gear's hits within k and restarts for each gear.
                        l = 0
                        Select Case m
                            Case 0
                                Combis = cmbGear1
                            Case 1
                                Combis = cmbGear2
                            Case 2
                                Combis = cmbGear3
                            Case 3
                                Combis = cmbGear4
                            Case 4
                                Combis = cmbGear5
                            Case Else
                                Combis = cmbGear6
                        End Select
                        For n = 0 To intMaxPlan - 1
                            ' Scanning stops at the first disabled entry, so entries after it are
                            ' never tried even when enabled.
                            If blGearPlan(m, n) = False Then
                                Exit For
                            End If
                            sngDif = Math.Abs(intShiftNe * sngTyreL * cmbPrimary(i).dbValue * cmbFinal(j).dbValue * Combis(n).dbValue * 0.06 - sngWanted(m))
                            If sngDif <= k Then
                                ' Running minimum: hits of 0.8, 0.3 and 0.5 store 0.8, 0.3, 0.3
                                ' and leave arrIdxNow on the 0.3 entry. On a tie the earlier entry
                                ' stays.
                                sngMinDif(l) = sngDif
                                If l = 0 Then
                                    arrIdxNow(m) = n
                                Else
                                    ' sngMinDif(l) keeps the smallest difference among this gear's hits so far.
                                    If sngMinDif(l) < sngMinDif(l - 1) Then
                                        arrIdxNow(m) = n
                                    Else
                                        sngMinDif(l) = sngMinDif(l - 1)
                                    End If
                                End If
                                l = l + 1
                            Else
                                blWider = True
                            End If
                        Next n

                        ' A gear with no hit abandons this pair. l stays 0, which makes the test
                        ' below reject it even though arrIdxNow may still hold indexes from an
                        ' earlier pair.
                        If l = 0 Then
                            Exit For
                        End If
                    Next m
                    ' After a full pass over the gears, l is gear 6's hit count. arrIdxNow(2) and
                    ' arrIdxNow(3) are the gear 3 and gear 4 table indexes.
                    If blM34(arrIdxNow(2), arrIdxNow(3)) = True And l > 0 Then
                        ' Builds strings such as "2,5,0,3,1,4,2,6". This is the format
                        ' SetPlanString parses.
                        strSelected(UBound(strSelected)) = i & "," & j
                        For m = 0 To 5
                            strSelected(UBound(strSelected)) &= "," & arrIdxNow(m)
                        Next m
                        ReDim Preserve strSelected(UBound(strSelected) + 1)
                    End If
                Next j
            Next i
            ' Each pass starts over, so results come only from the first k that yields any match,
            ' and that pass records every pair that matches.
            k = k + 1
        End While

        ' No match at any tolerance shows a message and runs the cancel handler with no sender.
        If UBound(strSelected) < 1 Then
            MessageBox.Show("該当する組み合わせが存在しません")
            btSelectCansel_Click(Nothing, EventArgs.Empty)
            Return
        End If
        Disp_Select()
    End Sub
End Class
