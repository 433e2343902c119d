' Writes and reads a Shift_JIS text file that holds a wrench header, a settings table and
' measurement rows, and checks the values typed into a setting form. SaveCsvData writes seven
' header lines, a mode number, one comma-separated line per settings grid row, a blank line, then
' the measurement rows of the selected ID. ReadCsvData reads that same layout back into the form,
' dtSettingData and the table behind the measurement grid. The mode number decides whether
' settings and measurement lines carry an extra rounding field, so both methods must agree on it.
' The check helpers append messages to a shared ByRef string, and strSettingValidation chains them
' into one result that also names the first field to focus.
Imports System.IO
Imports System.Text

Partial Public MustInherit Class CBuildClass


    ''' <summary>
    ''' Saves the form's header, settings grid and measurement rows to strFilename, replacing any
    ''' existing file. Errors raised after the file is opened go to a message box instead of being
    ''' thrown, and the Finally block restores the cursor and hides the progress bar in every case.
    ''' </summary>
    Public Sub SaveCsvData(ByVal strFilename As String)
        Dim i As Integer
        Dim intcnt As Integer = fMain.dgvOutSettings.Rows.Count
        Dim intRnd As Integer = 0
        Dim sb As New StringBuilder
        ' False means overwrite instead of append; Shift_JIS is the same encoding ReadCsvData
        ' uses.
        Using sw As New StreamWriter(strFilename, False, System.Text.Encoding.GetEncoding("shift_jis"))
            Try
                fMain.Cursor = Cursors.WaitCursor
                fMain.ProgressBar1.Visible = True
                fMain.ProgressBar1.Maximum = rensato.intTotal
                sw.WriteLine(fMain.txtOutMeiWrenchType.Text)
                sw.WriteLine(fMain.txtOutMeiWrenchName.Text)
                sw.WriteLine(fMain.txtOutMeiShimetsukeHani.Text)
                sw.WriteLine(fMain.txtOutMeiTani.Text)
                sw.WriteLine(fMain.txtOutMeiUnitCode.Text)
                ' ReadCsvData splits this line at the dash and takes the first two pieces back
                ' into the two serial boxes.
                sw.WriteLine(fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text)
                ' ReadCsvData skips this save-time line.
                sw.WriteLine(Now)
                If 0 < intcnt Then
                    ' Only the first row decides the mode: the first visible column in the order
                    ' clmRnd, clmRndLow, clmRndHi gives 1, 2 or 3, and 0 remains when none is
                    ' visible.
                    If fMain.dgvOutSettings.Rows(0).Cells("clmRnd").Visible Then
                        intRnd = 1
                    ElseIf fMain.dgvOutSettings.Rows(0).Cells("clmRndLow").Visible Then
                        intRnd = 2
                    ElseIf fMain.dgvOutSettings.Rows(0).Cells("clmRndHi").Visible Then
                        intRnd = 3
                    End If
                    ' The mode line tells ReadCsvData whether an extra field follows the name on
                    ' settings lines and the measured value on measurement lines.
                    sw.WriteLine(intRnd)
                    For i = 0 To intcnt - 1
                        With fMain.dgvOutSettings
                            ' The builder is shared by both loops, so it is emptied before each
                            ' line.
                            sb.Length = 0
                            sb.Append(.Rows(i).Cells("clmAddress").Value)
                            sb.Append(",")
                            sb.Append(.Rows(i).Cells("clmName").Value)
                            ' Only the rounding column that matches the mode is written, so mode 0
                            ' lines have one field fewer than lines in modes 1 to 3.
                            Select Case intRnd
                                Case 1
                                    sb.Append(",")
                                    sb.Append(.Rows(i).Cells("clmRnd").Value)
                                Case 2
                                    sb.Append(",")
                                    sb.Append(.Rows(i).Cells("clmRndLow").Value)
                                Case 3
                                    sb.Append(",")
                                    sb.Append(.Rows(i).Cells("clmRndHi").Value)
                            End Select

                            sb.Append(",")
                            sb.Append(.Rows(i).Cells("clmShimeLow1").Value)
                            sb.Append(",")
                            sb.Append(.Rows(i).Cells("clmShimeHi1").Value)
                            sb.Append(",")
                            sb.Append(.Rows(i).Cells("clmShimeCnt").Value)
                            sb.Append(",")
                            sb.Append(.Rows(i).Cells("clmWorker").Value)
                        End With
                        sw.WriteLine(sb.ToString)
                        fMain.dgvOutSettings.Rows(0).Selected = True
                    Next
                Else
                    ' With an empty grid the mode is written as 1, so each measurement line below
                    ' still carries a rnddata field, which matches what ReadCsvData expects for
                    ' mode 1.
                    intRnd = 1
                    sw.WriteLine(intRnd)
                End If
                ' After the last WriteLine this produces an empty line. ReadCsvData ends the
                ' settings section at a line that splits into a single field, so this line marks
                ' where that section stops.
                sw.Write(vbCrLf)

                ' Only rows whose comID equals the ID shown in cmbID are written, or ID 0 when the
                ' box is empty. They are sorted by totalshimecnt in ascending order.
                Dim dr() As DataRow = dtOutputData.Select("comID = " & IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text), "totalshimecnt asc")

                For Each r As DataRow In dr
                    sb.Length = 0
                    sb.Append(r.Item("address"))
                    sb.Append(",")
                    sb.Append(r.Item("ptno"))
                    sb.Append(",")
                    sb.Append(r.Item("meadata"))
                    ' Mode 0 omits rnddata, which matches the Case Else layout in ReadCsvData.
                    If intRnd = 1 OrElse intRnd = 2 OrElse intRnd = 3 Then
                        sb.Append(",")
                        sb.Append(r.Item("rnddata"))
                    End If
                    sb.Append(",")

                    ' A null time becomes an empty field. Any other value is parsed and written
                    ' again as a DateTime in the current culture's default format.
                    If IsDBNull(r.Item("shimetime")) Then
                        sb.Append("")
                    Else
                        Dim dtShimeTime As DateTime = DateTime.Parse(r.Item("shimetime"))
                        sb.Append(dtShimeTime)
                    End If

                    sb.Append(",")
                    sb.Append(NulltoBlank(r.Item("shimecnt1")))
                    sb.Append(",")
                    sb.Append(NulltoBlank(r.Item("shimecnt2")))

                    sb.Append(",")

                    sb.Append(NulltoBlank(r.Item("totalshimecnt")))

                    sb.Append(",")
                    sb.Append(NulltoBlank(r.Item("pt")))

                    sb.Append(",")
                    ' freeWord is the last field, so ReadCsvData can rejoin any commas inside it.
                    sb.Append(NulltoBlank(r.Item("freeWord")))

                    sw.WriteLine(sb.ToString)

                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                fMain.ProgressBar1.Visible = False
                fMain.Cursor = Cursors.Default
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Loads a file in the layout SaveCsvData writes. Header lines fill the form boxes, settings
    ''' lines become new rows of dtSettingData, and measurement lines become new rows of the grid's
    ''' table, all with comid 0. Rows are added to whatever the tables already hold. An error after
    ''' the file opens, such as a line with too few fields, shows a message and stops the load; rows
    ''' added before it stay.
    ''' </summary>
    Public Sub ReadCsvData(ByVal strFilename As String)

        Dim intWrenchMode As Integer = 0
        Using sr As New StreamReader(strFilename, System.Text.Encoding.GetEncoding("shift_jis"))
            Try
                With fMain
                    .txtOutMeiFileName.Text = strFilename
                    .txtOutMeiOpenDataFile.Text = CStr(Now)
                    .txtOutMeiWrenchType.Text = sr.ReadLine
                    .txtDispOutMeiWrenchType.Text = DeletePrefix(.txtOutMeiWrenchType.Text)
                    .txtOutMeiWrenchName.Text = sr.ReadLine
                    .txtOutMeiShimetsukeHani.Text = sr.ReadLine
                    .txtOutMeiTani.Text = sr.ReadLine
                    .txtOutMeiUnitCode.Text = sr.ReadLine
                    Dim s2 As String = sr.ReadLine
                    ' A line without a dash leaves s with one element, so s(1) throws and the load
                    ' ends in the Catch.
                    Dim s() As String = Split(s2, "-")
                    .txtOutMeiSeiban1.Text = s(0)
                    .txtOutMeiSeiban2.Text = s(1)
                    ' Discards the save-time line.
                    sr.ReadLine()


                    '--------------------------------------------------
                    'メンテナンス情報取得
                    '--------------------------------------------------
                    intWrenchMode = CInt(sr.ReadLine)

                    dtSettingDataView.RowFilter = Nothing

                    '--------------------------------------------------
                    '設定値データ部
                    '--------------------------------------------------
                    s = Split(sr.ReadLine, ",")
                    Dim dr As DataRow = dtSettingData.NewRow
                    ' Microsoft.VisualBasic Split turns an empty line, or the Nothing returned at
                    ' end of file, into one empty element. Either the blank separator line or the
                    ' end of the file therefore ends this loop.
                    While s.Length() <> 1

                        dr = dtSettingData.NewRow

                        ' Each settings line overwrites this entry, so after the loop it holds the
                        ' address of the last line.
                        rensatoOnlineOut(rensato.comID).iAddress = s(0)

                        dr("clmAddress") = (s(0))
                        dr("clmName") = (s(1))
                        ' In modes 1 to 3 the third field is the rounding value for that mode's
                        ' column, and every later field moves one place right. For example, the
                        ' mode 2 line "5,N,3,10,20,2,W" sets clmRndLow to 3 and clmShimeLow1 to
                        ' 10.
                        Select Case intWrenchMode
                            Case 1, 2, 3
                                Select Case intWrenchMode
                                    Case 1
                                        dr("clmRnd") = (s(2))
                                    Case 2
                                        dr("clmRndLow") = (s(2))
                                    Case 3
                                        dr("clmRndHi") = (s(2))
                                End Select
                                dr("clmShimeLow1") = (s(3))
                                dr("clmShimeHi1") = (s(4))
                                dr("clmShimeCnt") = (s(5))
                                dr("clmWorker") = (s(6))
                            Case Else
                                dr("clmShimeLow1") = (s(2))
                                dr("clmShimeHi1") = (s(3))
                                dr("clmShimeCnt") = (s(4))
                                dr("clmWorker") = (s(5))
                        End Select


                        dr("comid") = 0
                        dtSettingData.Rows.Add(dr)
                        s = Split(sr.ReadLine, ",")
                    End While
                    '-------------------------------------------------

                    '--------------------------------------------------
                    'Ascci一覧取得部
                    '--------------------------------------------------

                    Dim ds As DataView = TryCast(.dgvOutMeaData.DataSource, DataView)
                    ' The measurement rows go into the table behind the grid's DataView. If the
                    ' grid is not bound to a DataView, TryCast yields Nothing and this line
                    ' throws.
                    Dim dt As DataTable = ds.Table

                    Dim drw As DataRow
                    Dim strshime As String()
                    While Not sr.EndOfStream
                        drw = dt.NewRow

                        strshime = Split(sr.ReadLine, ",")

                        If Not (IsNothing(strshime)) Then
                            drw("address") = strshime(0)
                            drw("ptno") = strshime(1)
                            drw("meadata") = strshime(2)
                            drw("comid") = 0
                            Select Case intWrenchMode
                                ' Mode 1 to 3 lines hold rnddata at index 3. In mode 0, shimetime
                                ' takes that index, and each later field sits one place further
                                ' left.
                                Case 1, 2, 3
                                    drw("rnddata") = strshime(3)
                                    drw("shimetime") = strshime(4)
                                    drw("shimecnt1") = strshime(5)
                                    drw("shimecnt2") = strshime(6)
                                    drw("totalshimecnt") = strshime(7)
                                    drw("pt") = strshime(8)
                                    ' freeWord is the last field, commas and all, and may be missing,
                                    ' in which case it is left unset.
                                    If strshime.Length >= 10 Then
                                        ' For example, with 11 fields the values at indices 9 and
                                        ' 10 are joined back as one value with a comma between
                                        ' them.
                                        drw("freeWord") = String.Join(",", strshime, 9, strshime.Length - 9)
                                    End If
                                Case Else
                                    drw("shimetime") = strshime(3)
                                    drw("shimecnt1") = strshime(4)
                                    drw("shimecnt2") = strshime(5)
                                    drw("totalshimecnt") = strshime(6)
                                    drw("pt") = strshime(7)
                                    If strshime.Length >= 9 Then
                                        drw("freeWord") = String.Join(",", strshime, 8, strshime.Length - 8)
                                    End If
                            End Select

                            dt.Rows.Add(drw)
                        End If
                    End While

                    ' Both totals count every row in the table, including rows that were there
                    ' before this load.
                    .txtSetTotalCount.Text = dt.Rows.Count
                    .txtOutTotalCount.Text = dt.Rows.Count

                    If .dgvOutSettings.Rows.Count > 0 Then
                        .dgvOutSettings.Rows(0).Selected = True
                        ' Shows only the measurement rows whose address matches the first settings
                        ' row. The value is put into the filter expression without quotes.
                        ds.RowFilter = String.Format("address = {0}", .dgvOutSettings.Rows(0).Cells("clmAddress").Value)

                    End If

                End With


                ' SetFormat receives the mode read from the file. The same mode is kept in
                ' intBeforeWrenchMode.
                SetFormat(intWrenchMode)

                intOutputMode = 1
                intBeforeWrenchMode = intWrenchMode

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Appends the ValNumeric message for inLabel and returns False when inValue is not numeric.
    ''' outSS builds up across calls, so messages from several fields collect in call order.
    ''' </summary>
    Private Function CheckNumeric(ByVal inValue As String, ByVal inLabel As String, ByRef outSS As String) As Boolean
        If Not IsNumeric(inValue) Then
            outSS &= String.Format(My.Resources.ValNumeric, inLabel) & vbCrLf
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Lets empty or non-numeric text pass, since CheckNumeric handles that. Otherwise the value
    ''' must be from inLowValue to 6000 inclusive; with inLowValue 1, "0" fails and "6000" passes.
    ''' The message is picked by whether the lower bound is 0.
    ''' </summary>
    Private Function CheckAngle(ByVal inValue As String, ByVal inLowValue As Integer, ByVal inLabel As String, ByRef outSS As String) As Boolean
        If inValue = "" Or Not IsNumeric(inValue) Then
            Return True
        End If
        Dim d As Double = CDbl(inValue)
        If Double.Parse(CStr(d)) < inLowValue Or 6000 < Double.Parse(CStr(d)) Then
            If inLowValue = 0 Then
                outSS &= String.Format(My.Resources.ValNumericRange0_6000, inLabel) & vbCrLf
            Else
                outSS &= String.Format(My.Resources.ValNumericRange1_6000, inLabel) & vbCrLf
            End If
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fails when the value's magnitude is below 10 percent of the rated torque's magnitude. With
    ''' rated torque 50 the limit is 5, so -4 fails and 5 passes. Empty and non-numeric text pass.
    ''' </summary>
    Private Function Check10(ByVal inValue As String, ByVal inLabel As String, ByVal inRatedTorque As Double, ByRef outSS As String) As Boolean
        If inValue = "" Or Not IsNumeric(inValue) Then
            Return True
        End If
        Dim d As Double = CDbl(inValue)
        If Math.Abs(inRatedTorque * 10 / 100) > Math.Abs(d) Then
            outSS &= String.Format(My.Resources.ValOverRange, inLabel) & vbCrLf
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fails when the value's magnitude is above the rated torque's magnitude. With rated torque
    ''' 50, 50 passes and -51 fails. Empty and non-numeric text pass.
    ''' </summary>
    Private Function Check100(ByVal inValue As String, ByVal inLabel As String, ByVal inRatedTorque As Double, ByRef outSS As String) As Boolean
        If inValue = "" Or Not IsNumeric(inValue) Then
            Return True
        End If
        Dim d As Double = CDbl(inValue)
        If Math.Abs(inRatedTorque) < Math.Abs(d) Then
            outSS &= String.Format(My.Resources.ValOverRange, inLabel) & vbCrLf
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only shows an information message and changes nothing. The message appears on the
    ''' tabPNidojime or tabPNejiKensa tab when txt6 is blank or 0 while txt1 is non-zero. Blank
    ''' boxes count as 0, and non-numeric text makes CDbl throw.
    ''' </summary>
    Public Sub checkDataRnd(ByVal f As frmSetting)
        Dim x As Double
        Dim y As Double
        If f.txt6.Text = "" Then
            y = 0
        Else
            y = CDbl(f.txt6.Text)
        End If
        If f.txt1.Text = "" Then
            x = 0
        Else
            x = CDbl(f.txt1.Text)
        End If
        Select Case f.strTabPageSelectedName
            Case "tabPNidojime"
                If y = 0 And x <> 0 Then
                    MessageBox.Show(My.Resources.ValSpecifiedAngle, My.Resources.SpecifiedAngleSetting, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case "tabPNejiKensa"
                If y = 0 And x <> 0 Then
                    MessageBox.Show(My.Resources.ValToleranceAngle, My.Resources.ToleranceAngleSetting, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Checks the setting form against the wrench's rated torque and returns "" when every check
    ''' passes. Otherwise it returns each failing message followed by a line break, then ",txtN" for
    ''' the first failing box; a range error on txt2 alone gives its message, a line break and
    ''' ",txt2". Blank txt1 to txt4 and txt6 are set to 0 on the form itself.
    ''' </summary>
    Public Function strSettingValidation(ByVal f As frmSetting) As String
        Dim sTypeSplit() As String
        Dim ratedTorque As Double
        Dim d As Double
        Dim sSS As String = ""
        Dim sFocus As String = ""
        Dim txt1 As Double = 0
        Dim txt2 As Double = 0
        ' Rated torque is the second dash-separated piece after every "i" and "k" is removed, so a
        ' type "N-25i" gives 25. A type without a dash makes sTypeSplit(1) throw.
        sTypeSplit = Split(fMain.txtSetWrenchType.Text.Replace("i", "").Replace("k", ""), "-")
        d = 0
        ratedTorque = Double.Parse(sTypeSplit(1))
        If f.txt1.Text = "" Then
            f.txt1.Text = 0
        End If
        If f.txt2.Text = "" Then
            f.txt2.Text = 0
        End If
        If f.txt3.Text = "" Then
            f.txt3.Text = 0
        End If
        If f.txt4.Text = "" Then
            f.txt4.Text = 0
        End If
        If f.txt6.Text = "" Then
            f.txt6.Text = 0
        End If
        If Not CheckNumeric(f.txt1.Text, f.lbl1.Text, sSS) Then
            If sFocus = "" Then
                sFocus = ",txt1"
            End If
        End If
        If Not CheckNumeric(f.txt2.Text, f.lbl2.Text, sSS) Then
            If sFocus = "" Then
                sFocus = ",txt2"
            End If
        End If
        ' Non-numeric txt1 or txt2 ends the check here, because the steps below convert both with
        ' CDbl.
        If 0 < sSS.Length Then Return sSS & sFocus
        '値設定１、２が入力されていなければ抜ける
        If sFocus.Length = 0 Then
            txt1 = CDbl(f.txt1.Text)
            txt2 = CDbl(f.txt2.Text)
            ' When both values are 0, pattern 1 gets the ValPatten1 message and the checks go on.
            ' Every other pattern is accepted at once, with no further checks.
            If txt1 = 0 And txt2 = 0 Then
                If f.strNo <> "1" Then Return ""
                'Enter pattern 1
                sSS = My.Resources.ValPatten1 & vbCrLf
                sFocus = ",txt1"
            End If
        End If
        ' The checks depend on the selected tab. Tabs not listed here get only the common checks
        ' that follow.
        Select Case f.strTabPageSelectedName
            Case "tabPRensato"
                If Not Check10(f.txt1.Text, f.lbl1.Text, ratedTorque, sSS) Then
                    If sFocus = "" Then
                        sFocus = ",txt1"
                    End If
                End If
                If Not Check100(f.txt2.Text, f.lbl2.Text, ratedTorque, sSS) Then
                    If sFocus = "" Then
                        sFocus = ",txt2"
                    End If
                End If
            Case "tabPAngle"
                If Not CheckNumeric(f.txt6.Text, f.lbl6.Text, sSS) Then
                    If sFocus = "" Then
                        sFocus = ",txt6"
                    End If
                    Return sSS & sFocus
                End If
                If f.txt6.Text = "" Or Not IsNumeric(f.txt6.Text) Then
                    Return True
                End If

                Dim rangeValue As Double = CDbl(f.txt6.Text)
                ' SnugTorque is a percentage. With rated torque 50 and SnugTorque "30" the floor
                ' is 15, so a txt6 of 10 fails; Check100 below also caps txt6 at the rated torque.
                Dim snugRatio As Double = Double.Parse(fMain.xmlSetting.SnugTorque) / 100

                If Math.Abs(ratedTorque * snugRatio) > Math.Abs(rangeValue) Then

                    sSS &= String.Format(My.Resources.ValOverRange, f.lbl6.Text) & vbCrLf
                    If sFocus = "" Then
                        sFocus = ",txt6"
                    End If
                End If


                If Not Check100(f.txt6.Text, f.lbl6.Text, ratedTorque, sSS) Then
                    If sFocus = "" Then
                        sFocus = ",txt6"
                    End If
                End If
                ' On this tab txt1 and txt2 are checked as values from 1 to 6000 instead of
                ' against the torque limits.
                If Not CheckAngle(f.txt1.Text, 1, f.lbl1.Text, sSS) Then
                    If sFocus = "" Then
                        sFocus = ",txt1"
                    End If
                End If
                If Not CheckAngle(f.txt2.Text, 1, f.lbl2.Text, sSS) Then
                    If sFocus = "" Then
                        sFocus = ",txt2"
                    End If
                End If
            Case "tabPNidojime", "tabPNejiKensa"
                ' On the second-tightening and screw-inspection tabs, txt6 is an angle that may be 0.
                If Not CheckAngle(f.txt6.Text, 0, f.lbl6.Text, sSS) Then
                    If sFocus = "" Then
                        sFocus = ",txt6"
                    End If
                End If
                If Not Check10(f.txt1.Text, f.lbl1.Text, ratedTorque, sSS) Then
                    If sFocus = "" Then
                        sFocus = ",txt1"
                    End If
                End If
                If Not Check100(f.txt2.Text, f.lbl2.Text, ratedTorque, sSS) Then
                    If sFocus = "" Then
                        sFocus = ",txt2"
                    End If
                End If
        End Select
        txt1 = CDbl(f.txt1.Text)
        txt2 = CDbl(f.txt2.Text)
        ' The two values must have the same sign. A mixed pair, such as 10 and -20 in either
        ' order, is reported with focus on txt1.
        If 0 < txt1 And txt2 < 0 Then
            sSS &= My.Resources.ValNotSign & vbCrLf
            If sFocus = "" Then
                sFocus = ",txt1"
            End If
        End If
        If 0 < txt2 And txt1 < 0 Then
            sSS &= My.Resources.ValNotSign & vbCrLf
            If sFocus = "" Then
                sFocus = ",txt1"
            End If
        End If
        ' This runs only when nothing has failed so far. txt1's magnitude must not exceed txt2's,
        ' so 30 and 20 fails with focus on txt1.
        If sFocus = "" Then
            txt1 = CDbl(f.txt1.Text)
            txt2 = CDbl(f.txt2.Text)
            If Math.Abs(txt2) < Math.Abs(txt1) Then
                sSS &= String.Format(My.Resources.ValOverRange, f.lbl1.Text) & vbCrLf
                If sFocus = "" Then
                    sFocus = ",txt1"
                End If
            End If
        End If
        '計測回数チェック
        If f.txt3.Visible Then
            ' Checked only while txt3 is visible. It must be numeric and from 0 to 999 inclusive.
            If Not IsNumeric(f.txt3.Text) Then
                sSS &= String.Format(My.Resources.ValNumeric, f.lbl3.Text) & vbCrLf
                If sFocus = "" Then
                    sFocus = ",txt3"
                End If
            Else
                d = f.txt3.Text
                If d < 0 Or 999 < d Then
                    sSS &= String.Format(My.Resources.ValNumericRange0_999, f.lbl3.Text) & vbCrLf
                    If sFocus = "" Then
                        sFocus = ",txt3"
                    End If
                End If
            End If
        End If
        '管理No.
        If f.txt4.Visible Then
            ' Checked only while txt4 is visible. It must be numeric from 0 to 10, must differ
            ' from this pattern's strNo, and when above 0 needs a non-zero txt3. For example,
            ' strNo "2" with txt4 "2" fails.
            If Not IsNumeric(f.txt4.Text) Then
                sSS &= String.Format(My.Resources.ValNumeric, f.lbl4.Text) & vbCrLf
                If sFocus = "" Then
                    sFocus = ",txt4"
                End If
            Else
                d = f.txt4.Text
                If d < 0 Or 10 < d Then
                    sSS &= String.Format(My.Resources.ValNumericRange10, f.lbl4.Text) & vbCrLf
                    If sFocus = "" Then
                        sFocus = ",txt4"
                    End If
                End If
                ' strNo must be numeric, or CDbl throws here.
                If d = CDbl(f.strNo) Then
                    sSS &= String.Format(My.Resources.ValPatternNo3) & vbCrLf
                    If sFocus = "" Then
                        sFocus = ",txt4"
                    End If
                End If
                ' Blank txt3 was already set to 0 above, so a blank txt3 with a txt4 above 0 is
                ' reported here.
                If f.txt3.Text <> "" And IsNumeric(f.txt3.Text) Then
                    If 0 < d And CDbl(f.txt3.Text) = 0 Then
                        sSS &= String.Format(My.Resources.ValControlNumber0) & vbCrLf
                        If sFocus = "" Then
                            sFocus = ",txt4"
                        End If
                    End If
                End If

            End If
        End If
        ' All messages come first and the focus marker, if any, comes last.
        Return sSS & sFocus
    End Function
End Class
