Imports System.IO

Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub StartLoadsTheShippedList()
        Dim f = Start()
        ' Start went through Answering, so no dialog was shown while loading.
        Assert.Empty(Messages)
        Assert.Equal("ぽけぎ-NX4", f.Text)
        For Each cb In {f.CB_Primary, f.CB_Final, f.CB_1st, f.CB_2nd, f.CB_3rd, f.CB_4th, f.CB_5th, f.CB_6th}
            Assert.NotEqual(0, cb.Items.Count)
        Next
        Dim speeds = {f.lbSpChg1, f.lbSpChg2, f.lbSpChg3, f.lbSpChg4, f.lbSpChg5, f.lbSpChg6}.Select(Function(l) CSng(l.Text)).ToList()
        For i = 1 To 5
            ' Each gear's speed is above the one before.
            Assert.True(speeds(i) > speeds(i - 1))
        Next
        ' 6th from the list's own lines: the highest primary and final, the standard 6th.
        Dim lines = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "list", "NX4.RAT"))
        Dim value = Function(key As String) CSng(lines.First(Function(l) l.StartsWith(key & "=")).Split("="c)(1))
        Dim numbers = Function(tag As String) lines.First(Function(l) l.StartsWith(tag & ",")).Split(","c)
        Dim primary = numbers("PRIMARY")
        Dim sixth = lines.First(Function(l) l.StartsWith("STD1,")).Split(","c)
        ' Ratio = the higher primary ratio × FINAL-DRIVE field 3 / FINAL-DRIVEN field 1 × STD1
        ' fields 16 / 17.
        Dim ratio = Math.Max(CSng(primary(1)) / CSng(primary(2)), CSng(primary(3)) / CSng(primary(4))) *
                    CSng(numbers("FINAL-DRIVE")(3)) / CSng(numbers("FINAL-DRIVEN")(1)) * CSng(sixth(16)) / CSng(sixth(17))
        ' The speed is SHIFT_NE × TYRE_L × ratio × 0.06, formatted to one decimal as the label
        ' shows it.
        Assert.Equal(Format(value("SHIFT_NE") * value("TYRE_L") * ratio * 0.06, "###.0"), f.lbSpChg6.Text)
    End Sub
End Class
