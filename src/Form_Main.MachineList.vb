' Loads a machine list file into the form's gear-combination arrays and combo boxes, then rebuilds
' the list menu from the .rat files in the list folder. LoadList reads fixed-order sections: the
' LIST header with the machine name, FINAL-DRIVE, FINAL-DRIVEN, MAX-PLAN, PRIMARY, gear rows,
' M34-ARRAY, then key=value parameters. A section whose leading token does not match throws, and
' the Catch reports the error and exits the application. The arrays are built by writing the spare
' slot at UBound, growing by one, and trimming the last spare slot at the end. After a full read,
' LoadList sets blListLoaded and calls LoadCombi and then ListUpList.
Imports System.IO
Imports System.Text

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the file named by OpenFileDialog1.FileName; if that file does not exist, only the open
    ''' panel is closed and intPanelMode is reset.
    ''' </summary>
    Private Sub LoadList()
        'リストを読み込む
        Dim strBuf As String
        Dim strParamKey As String
        Dim strArrayImport() As String
        Dim strParamValue As String
        Dim i As Integer
        Dim k As Integer
        Dim strGrName As String

        ' Closes whichever panel intPanelMode says is shown by moving it off the form.
        Select Case intPanelMode
            Case 1
                Pan_Graph.Top = Me.Height       'Graphを畳む
            Case 2
                Pan_Combi.Left = -Pan_Combi.Width   'Combiを閉じる
            Case 3
                Pan_Comment.Top = -Pan_Comment.Height   'Commentを畳む
        End Select
        intPanelMode = 0                        '表示なし
        If File.Exists(OpenFileDialog1.FileName) Then
            '
            '組み合わせ配列を初期化
            '
            ReDim cmbFinal(0)
            ' Every combination array is cut back to one element because each loader writes into
            ' the slot at UBound before growing. blGearPlan is sized again once MAX-PLAN has been
            ' read.
            ReDim cmbPrimary(0)
            ReDim cmbGear1(0)
            ReDim cmbGear2(0)
            ReDim cmbGear3(0)
            ReDim cmbGear4(0)
            ReDim cmbGear5(0)
            ReDim cmbGear6(0)
            ReDim blGearPlan(5, 0)
            ' Stays False while the file is being read and becomes True only after every section
            ' has been read.
            blListLoaded = False

            CB_Primary.Items.Clear()
            CB_Final.Items.Clear()
            CB_1st.Items.Clear()
            CB_2nd.Items.Clear()
            CB_3rd.Items.Clear()
            CB_4th.Items.Clear()
            CB_5th.Items.Clear()
            CB_6th.Items.Clear()

            Try
                Dim sr As New StreamReader(OpenFileDialog1.FileName, Encoding.GetEncoding("Shift_JIS"))
                '
                '機種名ロード
                '
                strBuf = sr.ReadLine
                ' The first line must be "LIST,<name>". The name is stored in lower case in
                ' strMachine, and the title bar and the list menu use it.
                strArrayImport = strBuf.Split(",")
                If strArrayImport(0) <> "LIST" Then
                    ' The exception type only carries the message. Every exception inside the Try,
                    ' including bad numbers and missing fields, ends in the Catch below.
                    Throw New System.DivideByZeroException("認識できないファイル")
                End If
                strMachine = LCase(strArrayImport(1))
                '
                'FinalDrive Load
                '
                strBuf = sr.ReadLine
                strArrayImport = strBuf.Split(",")
                If strArrayImport(0) <> "FINAL-DRIVE" Then
                    Throw New System.DivideByZeroException("認識できないファイル")
                End If
                ' Tooth counts are taken from field 1 up to field Length-2, so the last field is
                ' never read. Example: "FINAL-DRIVE,14,15,16,x" has 5 fields, so the array gets 3
                ' elements, filled from fields 1 to 3.
                ReDim intFinDrive(strArrayImport.Length - 3)
                For i = 1 To strArrayImport.Length - 2
                    intFinDrive(i - 1) = CInt(strArrayImport(i))
                Next i
                '
                'FinalDriven Load
                '
                strBuf = sr.ReadLine
                strArrayImport = strBuf.Split(",")
                If strArrayImport(0) <> "FINAL-DRIVEN" Then
                    Throw New System.DivideByZeroException("認識できないファイル")
                End If
                ReDim intFinDriven(strArrayImport.Length - 3)
                For i = 1 To strArrayImport.Length - 2
                    intFinDriven(i - 1) = CInt(strArrayImport(i))
                Next i
                '
                'Final
                '
                For i = 0 To intFinDrive.Length - 1
                    ' Every drive count is paired with every driven count. For example, 3 drive
                    ' and 2 driven values give 6 final combinations.
                    For k = 0 To intFinDriven.Length - 1
                        cmbFinal(UBound(cmbFinal)).setCombi(intFinDrive(i), intFinDriven(k))
                        ReDim Preserve cmbFinal(UBound(cmbFinal) + 1)
                    Next
                Next
                ' Drops the spare slot left by the last grow. If either tooth list is empty, the
                ' array becomes empty and setting SelectedIndex to 0 below throws into the Catch.
                ReDim Preserve cmbFinal(UBound(cmbFinal) - 1)
                ' Sorting uses the element type's own comparison, and the reverse turns that into
                ' descending order. The combo items are added in array order, so a combo index
                ' equals an array index.
                Array.Sort(cmbFinal)
                Array.Reverse(cmbFinal)
                CB_Final.Items.Clear()
                For i = 0 To cmbFinal.Length - 1
                    CB_Final.Items.Add(cmbFinal(i).strTeeth)
                Next
                CB_Final.SelectedIndex = 0
                '
                '最大設定数ロード
                '
                strBuf = sr.ReadLine
                strArrayImport = strBuf.Split(",")
                If strArrayImport(0) <> "MAX-PLAN" Then
                    Throw New System.DivideByZeroException("認識できないファイル")
                End If
                ' intMaxPlan sets how many gear rows follow and the size of the M34 matrix.
                ' blGearPlan has one row per speed (0 to 5) and one column per plan.
                intMaxPlan = CInt(strArrayImport(1))
                ReDim blGearPlan(5, intMaxPlan - 1)
                '
                'プライマリーComボ作成
                '
                strBuf = sr.ReadLine
                strArrayImport = strBuf.Split(",")
                If strArrayImport(0) <> "PRIMARY" Then
                    Throw New System.DivideByZeroException("認識できないファイル")
                End If
                ' The bound counts the pairs between the PRIMARY tag and the last field. Example:
                ' "PRIMARY,20,60,22,58,x" has 6 fields, so the bound is 6/2-2=1. Then i=0 reads
                ' fields 1 and 2, and i=1 reads fields 3 and 4.
                For i = 0 To strArrayImport.Length / 2 - 2     '奇数個（最後はラベル名）4要素ロード時の場合、3入って来る
                    cmbPrimary(i).setCombi(CInt(strArrayImport(i * 2 + 1)), CInt(strArrayImport(i * 2 + 2)))
                    ReDim Preserve cmbPrimary(UBound(cmbPrimary) + 1)
                Next i
                ReDim Preserve cmbPrimary(UBound(cmbPrimary) - 1)
                Array.Sort(cmbPrimary)
                Array.Reverse(cmbPrimary)
                CB_Primary.Items.Clear()
                For i = 0 To cmbPrimary.Length - 1
                    CB_Primary.Items.Add(cmbPrimary(i).strTeeth)
                Next
                CB_Primary.SelectedIndex = 0
                '
                'ギヤ情報
                '
                strBuf = sr.ReadLine()    'ヘッダを捨てる
                strBuf = sr.ReadLine()    'ヘッダを捨てる
                For i = 0 To intMaxPlan - 1
                    strBuf = sr.ReadLine()
                    ' Each gear row holds six groups of three fields: a name followed by two tooth
                    ' counts. Speed k uses fields k*3 to k*3+2; for example, the third speed (k=2)
                    ' uses fields 6, 7 and 8.
                    strArrayImport = strBuf.Split(",")
                    For k = 0 To 5
                        ' The name "99" means that plan has no gear for that speed, so
                        ' blGearPlan(k, i) stays False and nothing is added. Other names have
                        ' their double quotes removed.
                        If Trim(strArrayImport(k * 3)) <> "99" Then
                            blGearPlan(k, i) = True
                            strGrName = Trim(strArrayImport(k * 3)).Replace("""", Nothing)
                            Select Case k
                                Case 0      '1速クラスのロード
                                    cmbGear1(UBound(cmbGear1)).setCombi(CInt(strArrayImport(k * 3 + 1)), CInt(strArrayImport(k * 3 + 2)), strGrName)
                                    ReDim Preserve cmbGear1(UBound(cmbGear1) + 1)
                                Case 1      '2速クラスのロード
                                    cmbGear2(UBound(cmbGear2)).setCombi(CInt(strArrayImport(k * 3 + 1)), CInt(strArrayImport(k * 3 + 2)), strGrName)
                                    ReDim Preserve cmbGear2(UBound(cmbGear2) + 1)
                                Case 2      '3速クラスのロード
                                    cmbGear3(UBound(cmbGear3)).setCombi(CInt(strArrayImport(k * 3 + 1)), CInt(strArrayImport(k * 3 + 2)), strGrName)
                                    ReDim Preserve cmbGear3(UBound(cmbGear3) + 1)
                                Case 3      '4速クラスのロード
                                    cmbGear4(UBound(cmbGear4)).setCombi(CInt(strArrayImport(k * 3 + 1)), CInt(strArrayImport(k * 3 + 2)), strGrName)
                                    ReDim Preserve cmbGear4(UBound(cmbGear4) + 1)
                                Case 4      '5速クラスのロード
                                    cmbGear5(UBound(cmbGear5)).setCombi(CInt(strArrayImport(k * 3 + 1)), CInt(strArrayImport(k * 3 + 2)), strGrName)
                                    ReDim Preserve cmbGear5(UBound(cmbGear5) + 1)
                                Case 5      '6速クラスのロード
                                    cmbGear6(UBound(cmbGear6)).setCombi(CInt(strArrayImport(k * 3 + 1)), CInt(strArrayImport(k * 3 + 2)), strGrName)
                                    ReDim Preserve cmbGear6(UBound(cmbGear6) + 1)
                            End Select
                        End If
                    Next
                Next
                ' Drops the spare slot of each speed. The gear arrays are not sorted, so the
                ' combos list entries in reverse file order.
                ReDim Preserve cmbGear1(UBound(cmbGear1) - 1)
                ReDim Preserve cmbGear2(UBound(cmbGear2) - 1)
                ReDim Preserve cmbGear3(UBound(cmbGear3) - 1)
                ReDim Preserve cmbGear4(UBound(cmbGear4) - 1)
                ReDim Preserve cmbGear5(UBound(cmbGear5) - 1)
                ReDim Preserve cmbGear6(UBound(cmbGear6) - 1)
                '
                'ギヤComboデータを書き込む
                '
                CB_1st.Items.Clear()
                ' Items are added from the last array element to the first, so combo index =
                ' UBound - array index. Because the loop runs downward, k ends at the lowest array
                ' index whose name contains "1". Example: UBound 3 with the match at index 1
                ' selects combo index 2. If no name contains "1", k stays 0, the list's first.
                k = 0
                For i = UBound(cmbGear1) To 0 Step -1
                    CB_1st.Items.Add(cmbGear1(i).strName)
                    If InStr(cmbGear1(i).strName, "1") > 0 Then k = i
                Next
                CB_1st.SelectedIndex = UBound(cmbGear1) - k

                ' Works the same way as the first-speed block above, for the second to sixth
                ' speeds.
                CB_2nd.Items.Clear()
                k = 0
                For i = UBound(cmbGear2) To 0 Step -1
                    CB_2nd.Items.Add(cmbGear2(i).strName)
                    If InStr(cmbGear2(i).strName, "1") > 0 Then k = i
                Next
                CB_2nd.SelectedIndex = UBound(cmbGear2) - k

                CB_3rd.Items.Clear()
                k = 0
                For i = UBound(cmbGear3) To 0 Step -1
                    CB_3rd.Items.Add(cmbGear3(i).strName)
                    If InStr(cmbGear3(i).strName, "1") > 0 Then k = i
                Next
                CB_3rd.SelectedIndex = UBound(cmbGear3) - k

                CB_4th.Items.Clear()
                k = 0
                For i = UBound(cmbGear4) To 0 Step -1
                    CB_4th.Items.Add(cmbGear4(i).strName)
                    If InStr(cmbGear4(i).strName, "1") > 0 Then k = i
                Next
                CB_4th.SelectedIndex = UBound(cmbGear4) - k

                CB_5th.Items.Clear()
                k = 0
                For i = UBound(cmbGear5) To 0 Step -1
                    CB_5th.Items.Add(cmbGear5(i).strName)
                    If InStr(cmbGear5(i).strName, "1") > 0 Then k = i
                Next
                CB_5th.SelectedIndex = UBound(cmbGear5) - k

                CB_6th.Items.Clear()
                k = 0
                For i = UBound(cmbGear6) To 0 Step -1
                    CB_6th.Items.Add(cmbGear6(i).strName)
                    If InStr(cmbGear6(i).strName, "1") > 0 Then k = i
                Next
                CB_6th.SelectedIndex = UBound(cmbGear6) - k

                '
                'M-34二次元配列をロード
                '
                strBuf = sr.ReadLine   'ヘッダを捨てる
                ' The header line is compared whole, with no split.
                If strBuf <> "M34-ARRAY" Then
                    Throw New System.DivideByZeroException("認識できないファイル")
                End If
                ' Row i and column k of the matrix come from line i and field k. Each line must
                ' have exactly intMaxPlan fields; "99" stores False and any other value stores
                ' True.
                ReDim blM34(intMaxPlan - 1, intMaxPlan - 1)
                For i = 0 To intMaxPlan - 1         '行
                    strBuf = sr.ReadLine()
                    strArrayImport = strBuf.Split(",")
                    If strArrayImport.Length <> intMaxPlan Then
                        Throw New System.DivideByZeroException("Err M34Array")
                    End If
                    For k = 0 To intMaxPlan - 1     '列
                        blM34(i, k) = Not (Trim(strArrayImport(k)) = "99")
                    Next
                Next
                '
                '各パラメタを書き込み
                '
                strParamKey = Nothing
                ' Reads until the end of the stream. Blank lines are skipped. So are lines that
                ' start with ', # or /, and lines that end with "=".
                Do While sr.Peek() > -1
                    strBuf = sr.ReadLine
                    ' Comparing with Nothing in VB also matches an empty line, which keeps the
                    ' Substring calls below from running on an empty string.
                    If strBuf = Nothing Then GoTo NEXTREADLINE
                    If strBuf.Substring(0, 1) = "'" Or _
                        strBuf.Substring(0, 1) = "#" Or _
                        strBuf.Substring(0, 1) = "/" Or _
                        strBuf.Substring(strBuf.Length - 1, 1) = "=" Then GoTo NEXTREADLINE
                    ' InStr is 1-based, so its result is the 0-based index just after the first
                    ' "=". Example: "MAX_NE=12000" gives InStr 7, so the value is Substring(7,
                    ' 5)="12000" and the key is Substring(0, 6)="MAX_NE".
                    strParamValue = strBuf.Substring(InStr(strBuf, "=") _
                    , Len(strBuf) - InStr(strBuf, "="))
                    ' Lines with no "=" and lines that start with "=" are ignored. Unknown keys
                    ' are also ignored, so the values read earlier are kept.
                    If InStr(strBuf, "=") > 1 Then        'データありのとき
                        strParamKey = strBuf.Substring(0, InStr(strBuf, "=") - 1)
                        Select Case strParamKey
                            Case "SHIFT_NE"
                                intShiftNe = CInt(strParamValue)
                                ' intShiftNeOrg keeps its own copy of the value read from the
                                ' file.
                                intShiftNeOrg = intShiftNe
                            Case "MAX_NE"
                                intMaxNe = CInt(strParamValue)
                                ' The track bar counts in hundreds of revolutions; for example,
                                ' MAX_NE=12000 gives a maximum of 120.
                                TrackBar1.Maximum = intMaxNe / 100
                            Case "MAX_SPEED"
                                intMaxSpeed = CInt(strParamValue)
                            Case "TYRE_L"
                                sngTyreL = CSng(strParamValue)
                            Case "CHECK_NE"
                                intCheckNe = CInt(strParamValue)
                        End Select
                    End If
NEXTREADLINE:
                Loop
                sr.Close()
                tbComment.Text = Nothing
                lbShiftNe.Text = intShiftNe
                lbCheckNe.Text = intCheckNe
                ' The tyre value is shown with three decimal places.
                tbTyreL.Text = Format(sngTyreL, "0.000")

                Me.Text = "ぽけぎ-" & UCase(strMachine)
                lbFileName.Text = Nothing
                ' Set only after every section has been read. ListUpList then uses strMachine to
                ' put a check on the loaded machine's menu item.
                blListLoaded = True         'リスト有効化
                LoadCombi()
                ListUpList()

            Catch ex As System.Exception
                ' The error text is shown, then a fixed notice, and the application exits. Values
                ' already assigned before the failure are not undone.
                MessageBox.Show(ex.Message)
                MsgBox("機種ファイルにエラーが発生しました" & vbCrLf & "プログラムを終了します")
                Application.Exit()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Collects the .rat files in strListPath, turns their names into upper case without the
    ''' extension, and sorts them. The menu keeps its first item, then gets a separator and one item
    ''' per file.
    ''' </summary>
    Private Sub ListUpList()
        'リストのメニューを更新する

        Dim strBuf(0) As String
        Dim strFileName As String
        Dim menu As MenuItem
        Dim i As Integer

        For Each strFileName In Directory.GetFiles(strListPath)
            If LCase(Path.GetExtension(strFileName)) = ".rat" Then
                ' strBuf grows with one spare slot, so Count greater than 1 means at least one
                ' file was found. Example: "abc.RAT" becomes "ABC".
                strBuf(strBuf.Count - 1) = UCase(LCase(Path.GetFileName(strFileName)).Replace(".rat", Nothing))
                ReDim Preserve strBuf(strBuf.Count)
            End If
        Next

        ' Removes every item except the first, working from the end so the remaining indexes stay
        ' valid.
        If mnuList.MenuItems.Count > 1 Then
            For i = mnuList.MenuItems.Count - 1 To 1 Step -1
                mnuList.MenuItems.Remove(mnuList.MenuItems.Item(i))
            Next
        End If

        If strBuf.Count > 1 Then
            ' Drops the spare slot before sorting.
            ReDim Preserve strBuf(strBuf.Count - 2)
            Array.Sort(strBuf)

            menu = New MenuItem
            menu.Text = "-"
            mnuList.MenuItems.Add(menu)
            menu = Nothing

            For i = 0 To strBuf.Count - 1
                If strBuf(i) <> Nothing Then
                    menu = New MenuItem
                    menu.Text = strBuf(i)
                    ' strMachine is stored in lower case, so it is converted to upper case to
                    ' match the item text.
                    If UCase(strMachine) = strBuf(i) Then menu.Checked = True
                    mnuList.MenuItems.Add(menu)
                    ' Every file item uses mnuListList_Click as its click handler.
                    AddHandler menu.Click, AddressOf mnuListList_Click
                    menu = Nothing
                End If
            Next
        End If
    End Sub

End Class
