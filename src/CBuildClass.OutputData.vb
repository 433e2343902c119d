' Records measurement results from connected wrenches into in-memory tables, mirrors them to
' on-screen grids and panels, and writes them out as Shift_JIS text files. OutPutDataInsert
' handles one live reading per wrench id, and OutPutDataInsertOfAll handles readings from a bulk
' transfer. Both share a per-id address counter and the OutSettingsPt flag, which together decide
' when a new settings row (one per pattern block) must be started. AutoSaveCsvData and
' BackupCsvData group rows by comid and pass each group to SetStreamWriter, which writes a header,
' the setting rows, a blank line and then the output rows.
Imports System.IO
Imports System.Text

Partial Public MustInherit Class CBuildClass

    ''' <summary>
    ''' Timer handler that blanks one output panel after a reading has been shown. It resets the
    ''' measurement and angle labels to zero with the same number of decimals as the current
    ''' reading, turns them white, and then stops its own timer so it fires only once.
    ''' </summary>
    Private Sub tmrOutput_Tick(ByVal myObject As Object, ByVal e As EventArgs)
        Dim ctl() As Control
        Dim id As Integer
        Dim tmrNo As Integer
        tmrNo = CType(myObject, TimerEx).Index
        id = tmrNo
        ' The decimal count comes from the reading at rensato.comID, not from the timer's own index.
        Dim initData As String = ConvertMeaData(rensato.txtMeaData(rensato.comID))
        Dim initMeaData As String
        Dim array_small() As String = initData.Split(".")
        initMeaData = String.Empty
        If array_small.Length <= 1 Then
            initMeaData = "0"
        Else
            ' PadLeft on the empty string gives only zeros, so a reading of "12.345" becomes
            ' "0.000" and keeps the display width of three decimals.
            initMeaData = "0." + initMeaData.PadLeft(array_small(1).Length, "0")
        End If

        Dim initRndData As String
        initRndData = String.Empty
        ' The angle value is zero-filled the same way, but its decimal count comes from the angle
        ' reading rather than the torque reading.
        Dim initDataRnd As String = ConvertMeaData(rensato.txtMeaRnd(rensato.comID))
        array_small = initDataRnd.Split(".")
        If array_small.Length <= 1 Then
            initRndData = "0"
        Else
            initRndData = "0." + initRndData.PadLeft(array_small(1).Length, "0")
        End If
        ' The panel is looked up by name across the whole tab tree, for example "ucOutput8_3" for
        ' an eight-wrench layout and id 3. Only the first match is used.
        ctl = fMain.tbMain.Controls.Find("ucOutput" & fMain.xmlSetting.NumberOfWrench & "_" & id, True)
        ' The wrench count is compared as a string. Any value other than "4", "8" or "16" changes
        ' no labels, but the timer is still stopped below.
        Select Case fMain.xmlSetting.NumberOfWrench
            Case "4"
                CType(ctl(0), ucOutput4).lblMeaData.Text = initMeaData
                CType(ctl(0), ucOutput4).lblMeaData.BackColor = Color.White
                CType(ctl(0), ucOutput4).lblAngleMeaData.Text = initMeaData
                CType(ctl(0), ucOutput4).lblAngleMeaData.BackColor = Color.White
                CType(ctl(0), ucOutput4).lblAngleRndData.Text = initRndData
                CType(ctl(0), ucOutput4).lblAngleRndData.BackColor = Color.White
            Case "8"
                CType(ctl(0), ucOutput8).lblMeaData.Text = initMeaData
                CType(ctl(0), ucOutput8).lblMeaData.BackColor = Color.White
                CType(ctl(0), ucOutput8).lblAngleMeaData.Text = initMeaData
                CType(ctl(0), ucOutput8).lblAngleMeaData.BackColor = Color.White
                CType(ctl(0), ucOutput8).lblAngleRndData.Text = initRndData
                CType(ctl(0), ucOutput8).lblAngleRndData.BackColor = Color.White
            Case "16"
                CType(ctl(0), ucOutput16).lblMeaData.Text = initMeaData
                CType(ctl(0), ucOutput16).lblMeaData.BackColor = Color.White
                CType(ctl(0), ucOutput16).lblAngleMeaData.Text = initMeaData
                CType(ctl(0), ucOutput16).lblAngleMeaData.BackColor = Color.White
                CType(ctl(0), ucOutput16).lblAngleRndData.Text = initRndData
                CType(ctl(0), ucOutput16).lblAngleRndData.BackColor = Color.White
        End Select
        tmrOutput(tmrNo).Stop()
    End Sub

    Public Sub stopTime()
        tmrSingleOutput.Stop()
        tmrSingleOutput = Nothing
        tmrOutput(GetDispIndexOfMultiWrench()).Stop()
        tmrOutput(GetDispIndexOfMultiWrench()) = Nothing
    End Sub

    ''' <summary>
    ''' オンラインデータ格納処理
    ''' </summary>
    Public Sub SetOnlineData(ByVal i As Integer)
        ' Copies the header fields held for online slot i into the output-tab text boxes. The
        ' displayed type goes through DeletePrefix, while the plain type box keeps the raw value.
        fMain.txtOutMeiWrenchType.Text = rensatoOnlineOut(i).txtType
        fMain.txtDispOutMeiWrenchType.Text = DeletePrefix(rensatoOnlineOut(i).txtType)
        fMain.txtOutMeiWrenchName.Text = rensatoOnlineOut(i).txtName
        fMain.txtOutMeiUnitCode.Text = rensatoOnlineOut(i).txtCode
        fMain.txtOutMeiShimetsukeHani.Text = rensatoOnlineOut(i).txtArea
        fMain.txtOutMeiTani.Text = rensatoOnlineOut(i).txtTani
        fMain.txtOutMeiSeiban1.Text = rensatoOnlineOut(i).txtModel
        fMain.txtOutMeiSeiban2.Text = rensatoOnlineOut(i).txtModelSub

    End Sub

    ''' <summary>
    ''' Adds one live reading for wrench id. When CSV output is on, it first appends a timestamped
    ''' line to the CSV file. It then starts a new settings row if needed, adds an output row, and
    ''' refreshes the grid view and progress state.
    ''' </summary>
    Public Sub OutPutDataInsert(ByVal id As Integer)
        Dim mode As Integer
        mode = ConfWrenchMode(id)

        Dim r As DataRow
        ' The row is created here but is only added to dtOutputData after all of its fields are
        ' filled, so an exception partway through leaves the table unchanged.
        r = dtOutputData.NewRow

        If blnOutCsvOutput = True Then
            ' The file is opened in append mode. The three angle-style modes write time, value and
            ' angle, for example "14:03:07.25,12.5,30". Every other mode writes only time and
            ' value.
            Using objWriter As New StreamWriter(strOutCsvFileName, True, System.Text.Encoding.GetEncoding("Shift_Jis"))
                Select Case mode
                    Case WrenchMode.angle, WrenchMode.nidojime, WrenchMode.nejiShime
                        ' timeStartTime moves to now on every write, written on the 24-hour clock.
                        timeStartTime = DateTime.Now

                        objWriter.WriteLine(String.Format("{0},{1},{2}",
                                        timeStartTime.ToString("HH:mm:ss.ff"),
                                         rensato.meaOnlineData(id),
                                         rensato.meaOnlineRnd(id)))

                    Case Else
                        timeStartTime = DateTime.Now

                        objWriter.WriteLine(String.Format("{0},{1}",
                                                             timeStartTime.ToString("HH:mm:ss.ff"),
                                                              rensato.meaOnlineData(id)))
                End Select
            End Using
        End If

        Dim strArray() As String = Split(fMain.xmlSetting.PtName, ",")
        ' When the ID combo box is empty, both views filter on comid 0. Otherwise they filter on
        ' the selected ID.
        dtOutputDataView.RowFilter = String.Format("comid = {0}", IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text))

        dtSettingDataView.RowFilter = String.Format("comid = {0}", IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text))

        'Insert datatable lines
        Dim rs() As DataRow
        Dim settingRow As DataRow
        Dim lineCount As Integer
        Try
            ' Unless the configured pattern-name list has exactly ten entries, the built-in names
            ' are used. In this method the pattern number indexes that list directly.
            If strArray.Length <> 10 Then
                strArray = Split("PT00,PT01,PT02,PT03,PT04,PT05,PT06,PT07,PT08,PT09,PT10", ",")
            End If
            With fMain.dgvOutSettings
                ' A new settings row (and a new address) is started when the pattern number
                ' changes, when the settings grid is empty, or when the previous block reached its
                ' target count.
                If rensatoOnlineOut(id).iNowPattrnNo <> rensato.intOnlinePt(id) _
                    Or .Rows.Count = 0 _
                    Or (OutSettingsPt(id) = True) Then
                    If OutSettingsPt(id) = True Then OutSettingsPt(id) = False
                    ' Each new settings block takes the next address. Output rows added afterwards
                    ' carry this same address, which links them to their block.
                    rensatoOnlineOut(id).iAddress += 1

                    settingRow = dtSettingData.NewRow
                    settingRow.Item("clmAddress") = rensatoOnlineOut(id).iAddress
                    settingRow.Item("clmName") = strArray(rensato.intOnlinePt(id))
                    settingRow.Item("clmRnd") = rensato.dataOnlineRnd(id)
                    settingRow.Item("clmRndLow") = rensato.dataOnlineRndLow(id)
                    settingRow.Item("clmRndHi") = rensato.dataOnlineRndHi(id)
                    settingRow.Item("clmChangeValue") = rensato.dataOnlineRnd(id)
                    settingRow.Item("clmShimeLow1") = rensato.dataOnlineLow(id)
                    settingRow.Item("clmShimeHi1") = rensato.dataOnlineHi(id)
                    settingRow.Item("clmShimeCnt") = rensato.dataOnlineCnt(id)
                    settingRow.Item("clmPt") = strArray(rensato.intOnlinePt(id))
                    settingRow.Item("comid") = id
                    settingRow.Item("clmCnnectWrench") = fMain.txtConnectWrench.Text

                    dtSettingData.Rows.Add(settingRow)
                End If

                .Rows(.Rows.Count - 1).Selected = True

            End With
            ' Finds the settings row for the current address and id and refreshes its
            ' connected-wrench text. This runs even when no new row was created.
            rs = dtSettingData.Select(String.Format("clmAddress = {0} AND comid = {1}", rensatoOnlineOut(id).iAddress, id))
            If 0 < rs.Length Then
                rs(0)("clmCnnectWrench") = fMain.txtConnectWrench.Text
            End If
            '満了した場合+１を行う。
            If rensato.intOnlineCnt(id) > 0 And rensato.dataOnlineCnt(id) = rensato.intOnlineCnt(id) Then OutSettingsPt(id) = True
            ChangeGridColumn(mode)
            r.Item("address") = rensatoOnlineOut(id).iAddress
            ' Pattern numbers of 255 or higher leave ptno, pt and shimecnt2 as DBNull.
            If rensato.intOnlinePt(id) < 255 Then
                r.Item("ptno") = strArray(rensato.intOnlinePt(id))
                r.Item("pt") = strArray(rensato.intOnlinePt(id))
                r.Item("shimecnt2") = rensato.dataOnlineCnt(id)
            End If

            r.Item("meadata") = ConvertMeaData(rensato.txtMeaData(id))
            r.Item("rnddata") = ConvertRndData(rensato.txtMeaRnd(id))
            ' A date whose year reads 1800 leaves shimetime as DBNull, and SetStreamWriter later
            ' writes that field as empty.
            If rensato.txtOnlineDate(id).ToString("yyyy") <> "1800" Then
                r.Item("shimetime") = rensato.txtOnlineDate(id)
            End If
            r.Item("shimecnt1") = rensato.intOnlineCnt(id)
            r.Item("totalshimecnt") = rensato.intOnlineTotal(id)
            r.Item("comid") = id
            r.Item("freeWord") = fMain.txtOutFreeWord.Text

            dtOutputData.Rows.Add(r)

            ' The current pattern is stored after the row is added, so the comparison above sees
            ' it on the next reading.
            rensatoOnlineOut(id).iNowPattrnNo = rensato.intOnlinePt(id)
            ' Narrows the output view to the rows of the current block, then scrolls the grid to
            ' its last row.
            dtOutputDataView.RowFilter = String.Format("address = {0} AND comid = {1}", rensatoOnlineOut(id).iAddress, id)
            With fMain.dgvOutMeaData
                lineCount = .Rows.Count
                If lineCount > 0 Then
                    .FirstDisplayedScrollingRowIndex = lineCount - 1
                    ' The progress bar is hidden and the tool and menu strips are re-enabled once
                    ' its maximum equals the record count.
                    If fMain.ProgressBar1.Maximum = rensato.intRecord Then
                        fMain.ProgressBar1.Visible = False
                        fMain.ToolStrip1.Enabled = True
                        fMain.MenuStrip1.Enabled = True
                    End If
                End If
            End With
            SetFormat(mode)
            intOutputMode = 0
        Catch ex As Exception
            ' Any failure is only shown in a message box. In that case intOutputMode is not reset.
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Bulk-transfer version of OutPutDataInsert that writes to dtWorkSetting and dtWorkOutput
    ''' instead of the live tables. It reads the pattern, counts and date from the shared rensato
    ''' fields rather than from per-id arrays.
    ''' </summary>
    Public Sub OutPutDataInsertOfAll(ByVal id As Integer, ByVal cmd As Integer)
        Dim mode As Integer

        ' When all-output is active, the grid layout uses the outputAll mode instead of the
        ' configured wrench mode.
        If blnAllOutput = True Then
            mode = WrenchMode.outputAll
        Else
            mode = ConfWrenchMode()
        End If

        Dim r As DataRow
        Dim rs As DataRow
        Dim strArray() As String = Split(fMain.xmlSetting.PtName, ",")

        dtOutputDataView.RowFilter = String.Format("comid = {0}", IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text))
        dtSettingDataView.RowFilter = String.Format("comid = {0}", IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text))
        Dim lineCount As Integer

        Try
            If strArray.Length <> 10 Then
                ' Here pattern numbers are one-based, so pattern 1 maps to index 0, which is
                ' "PT01".
                strArray = Split("PT01,PT02,PT03,PT04,PT05,PT06,PT07,PT08,PT09,PT10", ",")
            End If

            ' Command 35 never creates a settings row. Its reading is added under the current
            ' address.
            If cmd <> 35 Then
                With dtWorkSetting

                    If rensatoOnlineOut(id).iNowPattrnNo <> rensato.intPt Or .Rows.Count = 0 Or OutSettingsPt(id) = True Then
                        If OutSettingsPt(id) = True Then OutSettingsPt(id) = False
                        rensatoOnlineOut(id).iAddress += 1

                        rs = dtWorkSetting.NewRow
                        rs.Item("clmAddress") = rensatoOnlineOut(id).iAddress

                        ' Pattern 255 gets a placeholder settings row named "PT255" with all
                        ' limits and counts set to zero.
                        If rensato.intPt = 255 Then
                            rs.Item("clmName") = "PT255"
                            rs.Item("clmRnd") = 0
                            rs.Item("clmRndLow") = 0
                            rs.Item("clmRndHi") = 0
                            rs.Item("clmChangeValue") = 0
                            rs.Item("clmShimeLow1") = 0
                            rs.Item("clmShimeHi1") = 0
                            rs.Item("clmShimeCnt") = 0
                            rs.Item("clmPt") = "PT255"
                            rs.Item("comid") = id
                            rs.Item("clmCnnectWrench") = fMain.txtConnectWrench.Text
                        Else
                            rs.Item("clmName") = strArray(rensato.intPt - 1)
                            rs.Item("clmRnd") = rensato.dataRnd(rensato.intPt - 1)
                            rs.Item("clmRndLow") = rensato.dataRndLow(rensato.intPt - 1)
                            rs.Item("clmRndHi") = rensato.dataRndHi(rensato.intPt - 1)
                            rs.Item("clmChangeValue") = rensato.dataRnd(rensato.intPt - 1)
                            rs.Item("clmShimeLow1") = rensato.dataLow(rensato.intPt - 1)
                            rs.Item("clmShimeHi1") = rensato.dataHi(rensato.intPt - 1)
                            rs.Item("clmShimeCnt") = rensato.dataCnt(rensato.intPt - 1)
                            rs.Item("clmPt") = strArray(rensato.intPt - 1)
                            rs.Item("comid") = id
                            rs.Item("clmCnnectWrench") = fMain.txtConnectWrench.Text
                        End If

                        dtWorkSetting.Rows.Add(rs)
                    End If

                End With
            End If
            'repaired  2013.11.05
            If rensato.intCnt > 0 Then
                ' When the count reaches the target for this pattern, the next call starts a new
                ' block.
                If rensato.intCnt > 0 And rensato.dataCnt(rensato.intPt - 1) = rensato.intCnt Then
                    OutSettingsPt(id) = True
                End If
            End If

            ChangeGridColumn(mode)
            r = dtWorkOutput.NewRow


            r.Item("address") = rensatoOnlineOut(id).iAddress

            If rensato.intPt < 255 Then
                r.Item("ptno") = strArray(rensato.intPt - 1)
                r.Item("pt") = strArray(rensato.intPt - 1)
                r.Item("shimecnt2") = rensato.dataCnt(rensato.intPt - 1)
            End If

            r.Item("meadata") = ConvertMeaData(rensato.txtMeaData(id))
            r.Item("rnddata") = ConvertRndData(rensato.txtMeaRnd(id))
            If rensato.txtDate.ToString("yyyy") <> "9999" Then r.Item("shimetime") = rensato.txtDate
            r.Item("shimecnt1") = rensato.intCnt
            r.Item("totalshimecnt") = rensato.intRecord
            ' The progress bar follows the running record number. When it reaches the maximum, the
            ' bar is hidden below.
            fMain.ProgressBar1.Value = rensato.intRecord
            r.Item("comid") = id

            dtWorkOutput.Rows.Add(r)
            rensatoOnlineOut(id).iNowPattrnNo = rensato.intPt
            With fMain.dgvOutMeaData
                lineCount = .Rows.Count
                If lineCount > 0 Then
                    If fMain.ProgressBar1.Maximum = rensato.intRecord Then
                        fMain.ProgressBar1.Visible = False
                        fMain.ToolStrip1.Enabled = True
                        fMain.MenuStrip1.Enabled = True
                    End If
                End If
            End With
            SetFormat(mode)
            intOutputMode = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' データベースに登録したデータをローカルドライブにcsvファイルを書き込む
    ''' </summary>
    Public Sub AutoSaveCsvData(ByVal strFilename As String)
        Dim dt As DataTable
        Dim dvComidList As DataView
        dvComidList = New DataView(dtSettingData)
        dt = dvComidList.ToTable("DistinctTable", True, "comid")
        For Each drNext As DataRow In dt.Rows
            Dim bodyFileName As String = String.Format("{0}_{1}.dat", strFilename, drNext.Item("comid"))
            Using objWriter As New StreamWriter(bodyFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))

                Try
                    'InputアイルにOutputデータベースに持ってる値を書き込む
                    Call SetStreamWriter(objWriter, drNext.Item("comid"))
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    ' This runs after every comid, so the progress bar and cursor are reset even
                    ' when one file fails.
                    fMain.ProgressBar1.Visible = False
                    fMain.Cursor = Cursors.Default
                End Try
            End Using
        Next
    End Sub

    ''' <summary>
    ''' データベースに登録したデータをローカルドライブにcsvファイルを書き込む
    ''' </summary>
    Public Sub BackupCsvData(ByVal strFilename As String)
        Dim dt As DataTable
        Dim dvComidList As DataView
        dvComidList = New DataView(dtSettingData)
        dt = dvComidList.ToTable("DistinctTable", True, "comid")
        Using objWriter As New StreamWriter(strFilename, False, System.Text.Encoding.GetEncoding("shift_jis"))
            Try
                For Each drNext As DataRow In dt.Rows
                    'InputアイルにOutputデータベースに持ってる値を書き込む
                    Call SetStreamWriter(objWriter, drNext.Item("comid"))
                    objWriter.Write(vbCrLf)
                    objWriter.Write(vbCrLf)
                    objWriter.Write(vbCrLf)
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' SetStreamWriter
    ''' </summary>
    Private Sub SetStreamWriter(ByRef inSw As StreamWriter, ByVal inComid As Integer)
        Dim rsInputLine As DataRow
        Dim rsOutputLine As DataRow
        Dim stCsvLine As New StringBuilder
        Dim mode As Integer
        Dim rsSortOutputLine() As DataRow
        Dim rsSortInputLine() As DataRow

        mode = ConfWrenchMode(inComid)


        inSw.WriteLine(NulltoBlank(rensatoOnlineOut(inComid).txtType)) '装置種別
        inSw.WriteLine(NulltoBlank(rensatoOnlineOut(inComid).txtName))
        inSw.WriteLine(NulltoBlank(rensatoOnlineOut(inComid).txtArea)) '測定範囲
        inSw.WriteLine(NulltoBlank(rensatoOnlineOut(inComid).txtTani)) '単位
        inSw.WriteLine(NulltoBlank(Replace(rensatoOnlineOut(inComid).txtCode, Chr(0), "")))
        inSw.WriteLine(NulltoBlank(rensatoOnlineOut(inComid).txtModel) & "-" & NulltoBlank(rensatoOnlineOut(inComid).txtModelSub)) '製造番号
        inSw.WriteLine(Now())
        inSw.WriteLine(mode)

        ' Settings rows are taken in the table's own order, filtered only by comid.
        rsSortInputLine = dtSettingData.Select(String.Format("comid = {0}", inComid))

        For Each rsInputLine In rsSortInputLine
            With fMain.dgvOutSettings
                stCsvLine.Length = 0
                stCsvLine.Append(rsInputLine.Item("clmAddress"))
                stCsvLine.Append(",")
                stCsvLine.Append(rsInputLine.Item("clmName"))

                ' Only one angle column is written, and which column depends on the mode: angle
                ' writes clmRnd, nidojime writes clmRndLow, and nejiShime writes clmRndHi. Other
                ' modes write no angle column, so the lines are one field shorter.
                Select Case mode
                    Case WrenchMode.angle
                        stCsvLine.Append(",")
                        stCsvLine.Append(rsInputLine.Item("clmRnd"))
                    Case WrenchMode.nidojime
                        stCsvLine.Append(",")
                        stCsvLine.Append(rsInputLine.Item("clmRndLow"))
                    Case WrenchMode.nejiShime
                        stCsvLine.Append(",")
                        stCsvLine.Append(rsInputLine.Item("clmRndHi"))
                End Select

                stCsvLine.Append(",")
                stCsvLine.Append(rsInputLine.Item("clmShimeLow1"))
                stCsvLine.Append(",")
                stCsvLine.Append(rsInputLine.Item("clmShimeHi1"))
                stCsvLine.Append(",")
                stCsvLine.Append(rsInputLine.Item("clmShimeCnt"))
                stCsvLine.Append(",")
                stCsvLine.Append(rsInputLine.Item("clmWorker"))

            End With
            inSw.WriteLine(stCsvLine.ToString)
            ' The first row of the settings grid is reselected on every iteration. This assumes
            ' the grid has at least one row.
            fMain.dgvOutSettings.Rows(0).Selected = True
        Next
        inSw.Write(vbCrLf)
        ' Output rows are sorted by total count in ascending order, so readings appear in the
        ' order they were recorded rather than in insertion order.
        rsSortOutputLine = dtOutputData.Select("comID = " & inComid, "totalshimecnt asc")

        For Each rsOutputline In rsSortOutputLine
            stCsvLine.Length = 0
            stCsvLine.Append(rsOutputline.Item("address"))
            stCsvLine.Append(",")
            stCsvLine.Append(rsOutputline.Item("ptno"))
            stCsvLine.Append(",")
            stCsvLine.Append(rsOutputline.Item("meadata"))

            ' The angle value is written for all three angle-style modes, unlike the settings
            ' lines, which include it in only one column per mode.
            Select Case mode
                Case WrenchMode.angle, WrenchMode.nidojime, WrenchMode.nejiShime
                    stCsvLine.Append(",")
                    stCsvLine.Append(rsOutputline.Item("rnddata"))
            End Select

            stCsvLine.Append(",")
            If IsDBNull(rsOutputline.Item("shimetime")) Then
                stCsvLine.Append("")
            Else
                ' The stored time is parsed and appended as a DateTime, so its text follows the
                ' current culture's default format.
                Dim dtShimeTime As DateTime = DateTime.Parse(rsOutputline.Item("shimetime"))
                stCsvLine.Append(dtShimeTime)

            End If

            stCsvLine.Append(",")
            ' The remaining fields go through NulltoBlank, so DBNull values, such as the pattern
            ' fields left unset for pattern 255, become blank instead of raising an error.
            stCsvLine.Append(NulltoBlank(rsOutputline.Item("shimecnt1")))
            stCsvLine.Append(",")
            stCsvLine.Append(NulltoBlank(rsOutputline.Item("shimecnt2")))
            stCsvLine.Append(",")
            stCsvLine.Append(NulltoBlank(rsOutputline.Item("totalshimecnt")))
            stCsvLine.Append(",")
            stCsvLine.Append(NulltoBlank(rsOutputline.Item("pt")))
            stCsvLine.Append(",")
            stCsvLine.Append(NulltoBlank(rsOutputline.Item("freeWord")))


            inSw.WriteLine(stCsvLine.ToString)
        Next


    End Sub
End Class
