' Handles the gear-combination input on the main form. A Combi value stores a drive/driven tooth
' pair, its "drive-driven" label and its ratio, and sorts by that ratio. The tyre-length box
' blocks keys other than digits, backspace and period, and rejects values outside 1–3. An accepted
' length is stored, the six rows are recalculated and the graph is redrawn. The six numeric inputs
' are kept strictly ascending, with the gap between each pair shown, and the OK and cancel buttons
' close the selection tabs and re-enable the controls.
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Implements IComparable so that a sort orders combinations by ratio (dbValue) rather than by
    ''' tooth counts.
    ''' </summary>
    Private Structure Combi
        Implements IComparable

        Public intDri As Integer
        Public intDrv As Integer
        Public strTeeth As String

        Public dbValue As Double
        Public strName As String

        Public Sub setCombi(ByVal intDrive As Integer, ByVal intDriven As Integer, Optional ByVal strOpName As String = Nothing)
            intDri = intDrive
            intDrv = intDriven

            strTeeth = intDrive & "-" & intDriven
            ' VB "/" divides as Double, so 52 and 13 give 4.0. A driven count of 0 gives Infinity
            ' rather than an exception.
            dbValue = intDri / intDrv

            ' In VB an empty string equals Nothing, so passing "" also keeps the previous strName.
            If strOpName <> Nothing Then
                strName = strOpName
            End If
        End Sub

        ' Implement IComparable.CompareTo method
        Private Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' Throws InvalidCastException if obj is not a Combi.
            Return dbValue.CompareTo(CType(obj, Combi).dbValue)
        End Function
    End Structure

    Private Sub tbTyreL_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTyreL.GotFocus
        ImmSetOpenStatus(Nothing, False)
    End Sub

    Private Sub tbTyreL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTyreL.KeyDown
        'Enterキーが押された場合は、フォーカスを1個上のコントロールへ移動()
        If e.KeyCode = Keys.Enter Then
            '1個上のコントロールにフォーカスを設定
            CB_Gear(1).Focus()
        End If
    End Sub

    Private Sub tbTyreL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTyreL.KeyPress
        ' A second period such as "1.2.3" still gets through this filter, so Validating must catch
        ' it.
        If (e.KeyChar < "0"c Or "9"c < e.KeyChar) _
            And e.KeyChar <> ControlChars.Back _
            And e.KeyChar <> "."c Then
            '0～9と、バックスペースと、ピリオド以外の時は、イベントをキャンセルする
            e.Handled = True
        End If
    End Sub

    Private Sub tbTyreL_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbTyreL.Validating
        ' IsNumeric is checked first and OrElse short-circuits, so CSng never runs on bad text.
        ' Cancelling keeps the focus in the box, so 3.5 or 0.8 cannot be left there.
        If Not IsNumeric(tbTyreL.Text) OrElse (3.0F < CSng(tbTyreL.Text) OrElse CSng(tbTyreL.Text) < 1.0F) Then
            e.Cancel = True
            MessageBox.Show("正しい数値を入力してください" & vbCrLf & "指定できる範囲は 1.000 ～ 3.000 メートル")
        End If
    End Sub

    Private Sub tbTyreL_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTyreL.Validated
        ' Validated fires only when Validating did not cancel, so this conversion succeeds.
        sngTyreL = CSng(tbTyreL.Text)
        If blListLoaded Then
            For intRow = 1 To 6
                Calc_Speed(intRow, 1)
            Next
            ' Draw the graph anew only while its panel's top is within the form.
            If Pan_Graph.Top <= Me.Height Then
                Graphic2(PB_Graph, 0)
            End If
        End If
    End Sub

    Private Sub NUDs_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' While strFrom is "Auto" no ordering is enforced.
        If strFrom = "Auto" Then
            Exit Sub
        End If

        Dim intRow As Integer
        Dim intNo As Integer

        For intRow = 1 To 6
            If sender.Equals(NUDs(intRow)) Then
                intNo = intRow
                Exit For
            End If
        Next

        ' If the sender is none of the six inputs, the loop finishes with intRow = 7.
        If intRow > 6 Then Exit Sub

        ' Each value must lie strictly between its neighbours: row 1 checks only row 2, and row 6
        ' checks only row 5. An upper neighbour of 0 skips that check. Example: row 3 = 40 with
        ' row 4 = 38 sets row 3 to 37, and lbDif(1,3) shows 1.
        Select Case intNo
            Case 1
                If NUDs(intRow + 1).Value > 0 Then
                    If NUDs(intRow).Value >= NUDs(intRow + 1).Value Then
                        NUDs(intRow).Value = (NUDs(intRow + 1).Value - 1)
                    End If
                    lbDif(1, intRow).Text = CStr(NUDs(intRow + 1).Value - NUDs(intRow).Value)
                End If
            Case 6
                If NUDs(intRow).Value <= NUDs(intRow - 1).Value Then
                    NUDs(intRow).Value = (NUDs(intRow - 1).Value + 1)
                End If
                lbDif(1, intRow - 1).Text = CStr(NUDs(intRow).Value - NUDs(intRow - 1).Value)
            Case Else
                If NUDs(intRow + 1).Value > 0 Then
                    If NUDs(intRow).Value >= NUDs(intRow + 1).Value Then
                        NUDs(intRow).Value = (NUDs(intRow + 1).Value - 1)
                    End If
                    lbDif(1, intRow).Text = CStr(NUDs(intRow + 1).Value - NUDs(intRow).Value)
                End If
                If NUDs(intRow).Value <= NUDs(intRow - 1).Value Then
                    NUDs(intRow).Value = (NUDs(intRow - 1).Value + 1)
                End If
                lbDif(1, intRow - 1).Text = CStr(NUDs(intRow).Value - NUDs(intRow - 1).Value)
        End Select
        Graphic2(PB_Graph, 1)
    End Sub

    Private Sub btSelectOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectOK.Click
        Pan_Button.Visible = False

        tabSelect.Visible = False

        Dim sp As Integer
        ' The index is read before the tab pages are cleared below.
        sp = tabSelect.SelectedIndex

        Erase pbSelectGraphs
        Erase pbSelectPlans
        tabSelect.TabPages.Clear()

        ' The plan string of the chosen tab is applied before btMode_Click runs.
        SetPlanString(strSelected(sp))
        btMode_Click(sender, e)

        btMode.Enabled = True
        btOC.Enabled = True

        For intN = 1 To 6
            NUDs(intN).Enabled = True
        Next

        mnuData.Enabled = True
        mnuList.Enabled = True
    End Sub

    Private Sub btSelectCansel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectCansel.Click
        tabSelect.Visible = False

        Pan_Button.Visible = False

        Erase pbSelectGraphs
        Erase pbSelectPlans

        tabSelect.TabPages.Clear()
        '変更していたら価を戻す
        For intRow = 1 To 6
            ' The ordering rule is re-run on every row, with each input as the sender.
            NUDs_ValueChanged(NUDs(intRow), e)
        Next

        btMode.Enabled = True
        btOC.Enabled = True
        For intN = 1 To 6
            NUDs(intN).Enabled = True
        Next

    End Sub

End Class
