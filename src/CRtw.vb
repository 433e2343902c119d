''' <summary>
''' Adapts the shared base-class behaviour for one wrench type: it relabels, shows and hides
''' controls on the main form fMain, moves limit values between the selected settings-grid row and
''' the settings dialog, and exports measurement data. The exporters select each dgvOutSettings row
''' in turn, read dgvOutMeaData, and write the result to an Excel sheet or a Shift_JIS CSV file.
''' CalcCsvData reads the CSV layout that WriteDassenCsvFormat writes. It fills one copy of a
''' template sheet per date, with PASS and FAIL counts per place.
''' </summary>
Public Class CRtw
    Inherits CBuildClass

    ''' <summary>
    ''' Model name written into the header of the Excel exports. WriteDassenCsvFormat repeats the
    ''' same text as a literal rather than using this constant.
    ''' </summary>
    Public Const txtForm As String = "JRTW型トルクレンチ"
    Public Const iHedder As Integer = 5
    ''' <summary>
    ''' Template workbook that CalcCsvData opens from the application's startup folder. The template
    ''' must contain the sheet that CalcCsvData copies for each date.
    ''' </summary>
    Public Const strHinagata As String = "hinagata.xltx"
    ''' <summary>
    ''' Base file name for the summary workbook. CalcCsvData also searches for this name with an
    ''' .xls* pattern to detect an existing summary.
    ''' </summary>
    Public Const strExcelFileName As String = "脱線防止ガード敷設"

    Public Sub New()

        MyBase.New()

    End Sub

    Public Overrides Sub ChangeKoumokuName(ByVal inWrenchMode As Integer, ByVal intStartWrenchMode As Integer)

        ' Each result band (under, normal, upper) gets a colour for the on-screen display, the
        ' list and the Excel output. Only the normal band differs between display and list/Excel:
        ' cyan on screen, white elsewhere.
        dispOutputColorUnder = ColorTranslator.FromOle(RGB(255, 255, 128))
        lstOutputColorUnder = ColorTranslator.FromOle(RGB(255, 255, 128))
        xlsOutputColorUnder = ColorTranslator.FromOle(RGB(255, 255, 128))

        dispOutputColorNormal = ColorTranslator.FromOle(RGB(128, 255, 255))
        lstOutputColorNormal = Color.White
        xlsOutputColorNormal = Color.White

        dispOutputColorUpper = Color.Pink
        lstOutputColorUpper = Color.Pink
        xlsOutputColorUpper = Color.Pink

        With fMain
            .pnlSetWrenchMode.Visible = False
            .pnlConnectWrench.Visible = False
            .snug.Visible = False
            .anglelow.Visible = False
            .anglehi.Visible = False
            .rndlow.Visible = False
            .rndhi.Visible = False
            .pApcRndData.Visible = False
            .pnlAngleData.Visible = False
            .pnlMeaData.Visible = True

            ' The send controls appear only when the wrench started in master mode. Any other
            ' start mode hides them.
            If intStartWrenchMode = wrenchMode.master Then
                .gSend.Visible = True
                .lblSend.Visible = True
            Else
                .gSend.Visible = False
                .lblSend.Visible = False
            End If

            ' Angle mode labels the limits as angles. Every other mode, including an unknown
            ' value, falls to the torque wording.
            Select Case inWrenchMode
                Case wrenchMode.angle
                    .lblOutLowerTorque.Text = My.Resources.LowerAngle
                    .lblOutUpperTorque.Text = My.Resources.UpperAngle
                Case Else
                    .lblOutLowerTorque.Text = My.Resources.Lowertorque
                    .lblOutUpperTorque.Text = My.Resources.Uppertorque
            End Select

            ' Only the torque-limit, count and worker columns stay visible. The angle columns get
            ' headers but are hidden, so ChangeGridColumn and the settings dialog still find them
            ' by name.
            With .dgvOutSettings
                .Columns("clmAddress").HeaderText = "アドレス"
                .Columns("clmName").HeaderText = "名称"
                .Columns("clmRnd").HeaderText = "スナグトルク値"
                .Columns("clmRnd").Visible = False
                .Columns("clmRndLow").HeaderText = "規定角度"
                .Columns("clmRndLow").Visible = False
                .Columns("clmRndHi").HeaderText = "許容角度"
                .Columns("clmRndHi").Visible = False
                .Columns("clmShimeLow1").HeaderText = "下限トルク"
                .Columns("clmShimeHi1").HeaderText = "上限トルク"
                .Columns("clmShimeCnt").HeaderText = "管理回数"
                .Columns("clmWorker").HeaderText = "作業者"
                .Columns("clmChangeValue").Visible = False
                .Columns("clmPt").Visible = False
                .Columns("comid").Visible = False
                .Columns("clmCnnectWrench").Visible = False
            End With
            ' The free-word column takes its header from the XML settings, so the header follows
            ' whatever the user configured.
            With .dgvOutMeaData
                .Columns("address").HeaderText = "アドレス"
                .Columns("ptno").HeaderText = "名称"
                .Columns("meadata").HeaderText = "測定値"
                .Columns("rnddata").HeaderText = "ピーク角度"
                .Columns("shimetime").HeaderText = "確定日時"
                .Columns("shimecnt1").HeaderText = "回数"
                .Columns("shimecnt2").HeaderText = "管理回数"
                .Columns("totalshimecnt").HeaderText = "総回数"
                .Columns("freeWord").HeaderText = fMain.xmlSetting.FreeWord
                .Columns("rnddata").Visible = False
                .Columns("pt").Visible = False
            End With
            .lblUnitCode.Text = "作業場所"
            .lblOutMeiUnitCode.Text = "作業場所"
            .lblOutLowerTorque.Text = "作業場所"
            ' Enables the menu and toolbar entries for this class's extra exports, which run
            ' WriteDassenCsvFormat and CalcCsvData.
            .mnDassenCsv.Visible = True
            .tsDassenCsv.Visible = True
            .mnCalc.Visible = True
            .tsCalc.Visible = True
        End With

        ' The same icon is set again in ChangeSettingKoumokuName.
        meIcon = My.Resources.rtw

    End Sub

    ''' <summary>
    ''' Fills the settings dialog from the row selected in dgvSetSettings, and SetSetting writes the
    ''' dialog back. At least one row must be selected, or SelectedRows(0) throws. txt6 is the
    ''' tab-specific extra field, and it is hidden on the plain-torque tab.
    ''' </summary>
    Public Overrides Sub ChangeSettingKoumokuName(ByVal f As frmSetting)

        With f

            ' Only the angle tab reads anglelow/anglehi into txt1/txt2. The other three tabs use
            ' the shimetuke torque limits. An unknown tab name leaves txt1, txt2 and txt6
            ' untouched.
            Select Case .strTabPageSelectedName
                Case "tabPRensato"
                    .lbl6.Visible = False
                    .txt6.Visible = False
                    .lbltxt6.Visible = False
                    .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value
                    .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value
                Case "tabPAngle"
                    .lbl6.Visible = True
                    .txt6.Visible = True
                    .lbltxt6.Visible = True
                    .txt6.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value
                    .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("anglelow").Value
                    .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("anglehi").Value
                    .lbl1.Text = "下限角度"
                    .lbl2.Text = "上限角度"
                Case "tabPNidojime"
                    .lbl6.Visible = True
                    .txt6.Visible = True
                    .lbltxt6.Visible = True
                    .txt6.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value
                    .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value
                    .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value
                    .lbl6.Text = "規定角度"
                Case "tabPNejiKensa"
                    .lbl6.Visible = True
                    .txt6.Visible = True
                    .lbltxt6.Visible = True
                    .txt6.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value
                    .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value
                    .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value
                    .lbl6.Text = "許容角度"
            End Select


            ' The management count, send point and memo mode are shared by all tabs, so they are
            ' filled after the tab-specific part.
            .txt3.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value
            .txt4.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("sendpt").Value
            .cmb1.SelectedItem = fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value

            meIcon = My.Resources.rtw

        End With

    End Sub

    ''' <summary>
    ''' Mirror of ChangeSettingKoumokuName: writes dialog values back into the selected
    ''' dgvSetSettings row. Each tab zeroes the extra fields it does not use, so only one of snug,
    ''' rndlow or rndhi can stay non-zero.
    ''' </summary>
    Public Overrides Sub SetSetting(ByVal f As frmSetting)
        With f
            Select Case .strTabPageSelectedName
                Case "tabPRensato"
                    ' Example: saving on the torque tab sets snug, rndlow and rndhi to 0 and
                    ' stores txt1/txt2 as the torque lower and upper limits.
                    fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value = .txt1.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value = .txt2.Text
                ' The angle tab stores txt1/txt2 in anglelow/anglehi and leaves the shimetuke
                ' torque limits as they were.
                Case "tabPAngle"
                    fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = .txt6.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("anglelow").Value = .txt1.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("anglehi").Value = .txt2.Text
                Case "tabPNidojime"
                    fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value = .txt6.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value = .txt1.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value = .txt2.Text
                Case "tabPNejiKensa"
                    fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value = .txt6.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value = .txt1.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value = .txt2.Text
            End Select
            ' The text and combo values are stored as they are, with no parsing. Whatever was
            ' typed ends up in the grid cells.
            fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value = .txt3.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("sendpt").Value = .txt4.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value = .cmb1.SelectedItem
        End With

    End Sub

    ''' <summary>
    ''' Relabels the limit captions on the output panel that matches the configured wrench count.
    ''' The other panels are not touched, so only the matching ucOutput argument needs to be
    ''' non-Nothing.
    ''' </summary>
    Public Overrides Sub ChangeOutputTorqueLabel(
    ByVal inWrenchMode As Integer, _
    ByVal inUcOutput4 As ucOutput4, _
    ByVal inUcOutput8 As ucOutput8, _
    ByVal inUcOutput16 As ucOutput16)

        With fMain
            ' The wrench count is compared as a string. A value other than "1", "4", "8" or "16"
            ' changes no labels.
            Select Case .xmlSetting.NumberOfWrench
                Case "1"
                    Select Case inWrenchMode
                        Case wrenchMode.angle
                            .lblOutLowerTorque.Text = My.Resources.LowerAngle
                            .lblOutUpperTorque.Text = My.Resources.UpperAngle
                        Case Else
                            .lblOutLowerTorque.Text = My.Resources.Lowertorque
                            .lblOutUpperTorque.Text = My.Resources.Uppertorque
                    End Select

                Case "4"
                    Select Case inWrenchMode
                        Case wrenchMode.angle
                            inUcOutput4.lblLowerTorque.Text = My.Resources.LowerAngle
                            inUcOutput4.lblUpperTorque.Text = My.Resources.UpperAngle
                        Case Else
                            inUcOutput4.lblLowerTorque.Text = My.Resources.Lowertorque
                            inUcOutput4.lblUpperTorque.Text = My.Resources.Uppertorque
                    End Select

                Case "8"
                    Select Case inWrenchMode
                        Case wrenchMode.angle
                            inUcOutput8.lblLowerTorque.Text = My.Resources.LowerAngle
                            inUcOutput8.lblUpperTorque.Text = My.Resources.UpperAngle
                        Case Else
                            inUcOutput8.lblLowerTorque.Text = My.Resources.Lowertorque
                            inUcOutput8.lblUpperTorque.Text = My.Resources.Uppertorque
                    End Select

                Case "16"
                    Select Case inWrenchMode
                        Case wrenchMode.angle
                            inUcOutput16.lblLowerTorque.Text = My.Resources.LowerAngle
                            inUcOutput16.lblUpperTorque.Text = My.Resources.UpperAngle
                        Case Else
                            inUcOutput16.lblLowerTorque.Text = My.Resources.Lowertorque
                            inUcOutput16.lblUpperTorque.Text = My.Resources.Uppertorque
                    End Select
            End Select

        End With

    End Sub

    ''' <summary>
    ''' The peak-angle column is shown only for angle, nidojime and nejiShime modes. Every other
    ''' mode hides it.
    ''' </summary>
    Public Overrides Sub ChangeGridColumn(ByVal inWrenchMode As Integer)

        With fMain.dgvOutMeaData
            Select Case inWrenchMode
                Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                    .Columns("rnddata").Visible = True
                Case Else
                    .Columns("rnddata").Visible = False
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Resets both limit headers to torque wording first, then overrides them in angle mode. This
    ''' way, a switch back from angle mode restores the torque wording.
    ''' </summary>
    Public Overrides Sub ChangeOutputKoumokuName(ByVal inWrenchMode As Integer)

        With fMain.dgvOutMeaData
            fMain.dgvOutSettings.Columns("clmShimeLow1").HeaderText = My.Resources.Lowertorque
            fMain.dgvOutSettings.Columns("clmShimeHi1").HeaderText = My.Resources.Uppertorque
            Select Case inWrenchMode
                Case wrenchMode.angle
                    fMain.dgvOutSettings.Columns("clmShimeLow1").HeaderText = My.Resources.LowerAngle
                    fMain.dgvOutSettings.Columns("clmShimeHi1").HeaderText = My.Resources.UpperAngle
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Unlike ChangeOutputTorqueLabel, this picks the panel by which argument is non-Nothing,
    ''' checking the 4, 8 and 16 panels in that order. Only the first non-Nothing panel is
    ''' relabelled, and if all three are Nothing nothing changes.
    ''' </summary>
    Public Overrides Sub ChangeWirelessKoumokuName(ByVal inWrenchMode As Integer,
                                    ByVal inUcOutput4 As ucOutput4, _
    ByVal inUcOutput8 As ucOutput8, _
    ByVal inUcOutput16 As ucOutput16)

        With fMain
            Select Case inWrenchMode
                Case wrenchMode.angle '角度締結時
                    If inUcOutput4 IsNot Nothing Then
                        inUcOutput4.lblLowerTorque.Text = My.Resources.LowerAngle
                        inUcOutput4.lblUpperTorque.Text = My.Resources.UpperAngle
                    ElseIf inUcOutput8 IsNot Nothing Then
                        inUcOutput8.lblLowerTorque.Text = My.Resources.LowerAngle
                        inUcOutput8.lblUpperTorque.Text = My.Resources.UpperAngle
                    ElseIf inUcOutput16 IsNot Nothing Then
                        inUcOutput16.lblLowerTorque.Text = My.Resources.LowerAngle
                        inUcOutput16.lblUpperTorque.Text = My.Resources.UpperAngle
                    End If
                Case Else
                    If inUcOutput4 IsNot Nothing Then
                        inUcOutput4.lblLowerTorque.Text = My.Resources.Lowertorque
                        inUcOutput4.lblUpperTorque.Text = My.Resources.Uppertorque
                    ElseIf inUcOutput8 IsNot Nothing Then
                        inUcOutput8.lblLowerTorque.Text = My.Resources.Lowertorque
                        inUcOutput8.lblUpperTorque.Text = My.Resources.Uppertorque
                    ElseIf inUcOutput16 IsNot Nothing Then
                        inUcOutput16.lblLowerTorque.Text = My.Resources.Lowertorque
                        inUcOutput16.lblUpperTorque.Text = My.Resources.Uppertorque
                    End If
            End Select
        End With

    End Sub

    ''' <summary>
    ''' This wrench type makes no changes to the connection-settings form.
    ''' </summary>
    Public Overrides Sub ChangeKoumokuConnectionSettings(ByVal f As frmConnectionSettings)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds an unsaved Excel workbook with a five-row header and, for each dgvOutSettings row, a
    ''' block of measurement rows followed by one blank row. Excel is shown to the user at the end,
    ''' not saved. On any error the message is shown and Excel is quit.
    ''' </summary>
    Public Overrides Sub WriteExcelFormat()

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim iPDFLine As Integer
        Dim iZokusei As Integer
        Dim logXls As Object
        Dim logWorkbook As Object
        Dim logWorkSheet As Object

        logXls = Nothing
        j = 0
        iZokusei = 0
        iPDFLine = 0
        ' With no settings rows, k is 0 and Excel still opens, but with an empty first sheet.
        k = fMain.dgvOutSettings.Rows.Count

        Try
            fMain.Cursor = Cursors.WaitCursor
            fMain.ProgressBar1.Visible = True
            fMain.ProgressBar1.Maximum = rensato.intTotal

            ' Late-bound automation: Excel must be installed. Every member call on these Object
            ' variables is resolved at run time.
            logXls = CreateObject("Excel.Application")
            logWorkbook = logXls.WorkBooks.Add()

            logWorkSheet = logWorkbook.WorkSheets(1)
            ' iPDFLine tracks the top of the current block. It starts at 1, so header rows 1–5 sit
            ' above the first data row.
            If k > 0 Then
                iPDFLine = 1
                With logWorkSheet
                    .Name = fMain.t2.Text
                    .Cells(1, iPDFLine).Value = "MODEL NAME"
                    .Cells(1, iPDFLine + 1).Value = txtForm
                    .Cells(2, iPDFLine).Value = "TYPE NAME"
                    ' The type name is shown with RENSATO replaced by JRTW, so "RENSATO-10" appears as
                    ' "JRTW-10".
                    .Cells(2, iPDFLine + 1).Value = Replace(fMain.txtSetWrenchType.Text, "RENSATO", "JRTW")
                    .Cells(3, iPDFLine).Value = "SERIAL No."
                    .Cells(3, iPDFLine + 1).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text
                    .Cells(4, iPDFLine).Value = "作業場所"
                    .Cells(4, iPDFLine + 1).Value = fMain.txtOutMeiUnitCode.Text
                    .Cells(5, iPDFLine).Value = "DATA No."
                    .Cells(5, iPDFLine + 1).Value = "TORQUE[Nm]"
                    .Cells(5, iPDFLine + 2).Value = "DATE[YYYY/MM/DD]"
                    .Cells(5, iPDFLine + 3).Value = "Remark_1"
                    .Cells(5, iPDFLine + 4).Value = "JUDGE"
                    .Cells(5, iPDFLine + 5).Value = "RANGE_LOW"
                    .Cells(5, iPDFLine + 6).Value = "RANGE_HIGH"
                    .Cells(5, iPDFLine + 7).Value = "OPRATOR"
                End With
                '-----------sheet created----------------
                For i = 0 To k - 1
                    ' Every block reads dgvOutMeaData as it stands after row i is selected; the
                    ' name, limits and worker come from row i.
                    ' Mono keeps the earlier rows selected and raises no SelectionChanged for a selected row.
                    fMain.dgvOutSettings.ClearSelection()
                    fMain.dgvOutSettings.Rows(i).Selected = True
                    iZokusei = 1
                    For j = 0 To fMain.dgvOutMeaData.RowCount - 1
                        With logWorkSheet
                            ' Data rows start at iPDFLine + 5 + j. In the first block, measurement
                            ' j = 0 lands on row 6, right under the row-5 column titles.
                            .Cells(iPDFLine + 5 + j, iZokusei).Value = fMain.dgvOutMeaData.Rows(j).Cells("totalshimecnt").Value
                            .Cells(iPDFLine + 5 + j, iZokusei + 1).Value = fMain.dgvOutMeaData.Rows(j).Cells("meadata").Value
                            ' A value of 0 or less gets no JUDGE entry. Otherwise only the upper
                            ' limit decides: a value above clmShimeHi1 is marked FAIL and shaded
                            ' red, and anything else is PASS.
                            If fMain.dgvOutMeaData.Rows(j).Cells("meadata").Value > 0 Then
                                If .Cells(iPDFLine + 5 + j, iZokusei + 1).Value > fMain.dgvOutSettings.Rows(i).Cells("clmShimeHi1").Value Then
                                    .Cells(iPDFLine + 5 + j, iZokusei + 1).Interior.Color = RGB(255, 128, 128)
                                    .Cells(iPDFLine + 5 + j, iZokusei + 4).Value = "FAIL"
                                Else
                                    .Cells(iPDFLine + 5 + j, iZokusei + 4).Value = "PASS"
                                End If
                            End If
                            ' ToString on the time cell requires a non-Nothing value in every
                            ' measurement row.
                            .Cells(iPDFLine + 5 + j, iZokusei + 2).Value = fMain.dgvOutMeaData.Rows(j).Cells("shimetime").Value.ToString
                            .Cells(iPDFLine + 5 + j, iZokusei + 3).Value = fMain.dgvOutSettings.Rows(i).Cells("clmName").Value
                            .Cells(iPDFLine + 5 + j, iZokusei + 5).Value = fMain.dgvOutSettings.Rows(i).Cells("clmShimeLow1").Value
                            .Cells(iPDFLine + 5 + j, iZokusei + 6).Value = fMain.dgvOutSettings.Rows(i).Cells("clmShimeHi1").Value
                            .Cells(iPDFLine + 5 + j, iZokusei + 7).Value = fMain.dgvOutSettings.Rows(i).Cells("clmWorker").Value
                        End With
                    Next
                    ' After the inner loop, j equals the row count, which leaves one blank row.
                    ' Example: 3 measurements fill rows 6–8, iPDFLine becomes 1 + 3 + 1 = 5, and
                    ' the next block starts at row 10. With no measurements, j stays 0 and
                    ' iPDFLine only advances by 1.
                    iPDFLine = iPDFLine + j + 1
                Next
            End If
            ' The workbook is left open and unsaved. Saving it is up to the user.
            logXls.visible = True

        Catch ex As Exception
            ' QuitExcel is called only on failure, so a successful export leaves the Excel process
            ' running for the user.
            MsgBox(ex.Message)
            QuitExcel(logXls)
        Finally
            fMain.ProgressBar1.Visible = False
            fMain.Cursor = Cursors.Default
        End Try

    End Sub

    Public Overrides Sub WriteCsvMemory()

    End Sub

    ''' <summary>
    ''' Produces an Excel sheet like WriteExcelFormat, but the header holds only values in rows 1–4,
    ''' with no captions and no column-title row. Data rows therefore start one row higher. The
    ''' sheet is shown in Excel, not written to a CSV file.
    ''' </summary>
    Public Overrides Sub WriteCsvFormat()

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim iPDFLine As Integer
        Dim iZokusei As Integer
        Dim logXls As Object
        Dim logWorkbook As Object
        Dim logWorkSheet As Object

        logXls = Nothing
        j = 0
        iZokusei = 0
        iPDFLine = 0
        k = fMain.dgvOutSettings.Rows.Count

        Try
            fMain.Cursor = Cursors.WaitCursor
            fMain.ProgressBar1.Visible = True
            fMain.ProgressBar1.Maximum = dtOutputData.Rows.Count

            logXls = CreateObject("Excel.Application")
            logWorkbook = logXls.WorkBooks.Add()

            logWorkSheet = logWorkbook.WorkSheets(1)
            If k > 0 Then
                iPDFLine = 1
                With logWorkSheet
                    .Name = fMain.t2.Text
                    ' Column 1 of rows 1–4 holds the model, type, serial and work place, in that
                    ' order.
                    .Cells(1, iPDFLine).Value = txtForm
                    .Cells(2, iPDFLine).Value = Replace(fMain.txtSetWrenchType.Text, "RENSATO", "JRTW")
                    .Cells(3, iPDFLine).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text
                    .Cells(4, iPDFLine).Value = fMain.txtOutMeiUnitCode.Text
                End With
                '-----------sheet created----------------
                For i = 0 To k - 1
                    ' Mono keeps the earlier rows selected and raises no SelectionChanged for a selected row.
                    fMain.dgvOutSettings.ClearSelection()
                    fMain.dgvOutSettings.Rows(i).Selected = True
                    iZokusei = 1
                    For j = 0 To fMain.dgvOutMeaData.RowCount - 1
                        With logWorkSheet
                            ' The - 1 moves data up by one row. Example: 3 measurements fill rows
                            ' 5–7, iPDFLine becomes 5, and the next block starts at row 9, leaving
                            ' row 8 blank.
                            .Cells(iPDFLine + 5 + j - 1, iZokusei).Value = fMain.dgvOutMeaData.Rows(j).Cells("totalshimecnt").Value
                            .Cells(iPDFLine + 5 + j - 1, iZokusei + 1).Value = fMain.dgvOutMeaData.Rows(j).Cells("meadata").Value
                            If fMain.dgvOutMeaData.Rows(j).Cells("meadata").Value > 0 Then
                                If .Cells(iPDFLine + 5 + j - 1, iZokusei + 1).Value > fMain.dgvOutSettings.Rows(i).Cells("clmShimeHi1").Value Then
                                    .Cells(iPDFLine + 5 + j - 1, iZokusei + 1).Interior.Color = RGB(255, 128, 128)
                                    .Cells(iPDFLine + 5 + j - 1, iZokusei + 4).Value = "FAIL"
                                Else
                                    .Cells(iPDFLine + 5 + j - 1, iZokusei + 4).Value = "PASS"
                                End If
                            End If
                            .Cells(iPDFLine + 5 + j - 1, iZokusei + 2).Value = fMain.dgvOutMeaData.Rows(j).Cells("shimetime").Value.ToString
                            .Cells(iPDFLine + 5 + j - 1, iZokusei + 3).Value = fMain.dgvOutSettings.Rows(i).Cells("clmName").Value
                            .Cells(iPDFLine + 5 + j - 1, iZokusei + 5).Value = fMain.dgvOutSettings.Rows(i).Cells("clmShimeLow1").Value
                            .Cells(iPDFLine + 5 + j - 1, iZokusei + 6).Value = fMain.dgvOutSettings.Rows(i).Cells("clmShimeHi1").Value
                            .Cells(iPDFLine + 5 + j - 1, iZokusei + 7).Value = fMain.dgvOutSettings.Rows(i).Cells("clmWorker").Value
                        End With
                    Next
                    ' This step is the same as in WriteExcelFormat, so each block is followed by
                    ' one blank row.
                    iPDFLine = iPDFLine + j + 1
                Next
            End If
            logXls.visible = True

        Catch ex As Exception
            MsgBox(ex.Message)
            QuitExcel(logXls)
        Finally
            fMain.ProgressBar1.Visible = False
            fMain.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Writes one Shift_JIS CSV file into fPath, named from the wrench type and the two serial
    ''' fields joined with hyphens. CalcCsvData reads this exact layout back: four header lines,
    ''' then one line per measurement with nine comma-separated fields.
    ''' </summary>
    Public Sub WriteDassenCsvFormat(ByVal fPath As String)

        Dim i, j, k As Integer
        Dim fileNamePath As String

        k = fMain.dgvOutSettings.Rows.Count
        ' An existing file of the same name is overwritten, because the StreamWriter is opened
        ' with append set to False.
        fileNamePath = String.Format("{0}\{1}-{2}-{3}.csv", fPath, fMain.txtOutMeiWrenchType.Text, fMain.txtOutMeiSeiban1.Text, fMain.txtOutMeiSeiban2.Text)

        If k > 0 Then
            Try
                ' With no settings rows nothing is written, not even an empty file, because the k
                ' > 0 check comes first.
                Using sw As New IO.StreamWriter(fileNamePath, False, System.Text.Encoding.GetEncoding("shift_jis"))
                    Dim dt As DateTime

                    fMain.Cursor = Cursors.WaitCursor
                    fMain.ProgressBar1.Visible = True
                    fMain.ProgressBar1.Maximum = rensato.intTotal

                    sw.WriteLine(String.Format("MODEL NAME,JRTW型トルクレンチ"))
                    sw.WriteLine(String.Format("TYPE NAME,{0}", Replace(fMain.txtSetWrenchType.Text, "RENSATO", "JRTW")))
                    sw.WriteLine(String.Format("SERIAL No.,{0}", fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text))
                    sw.WriteLine("DATA No.,TORQUE[Nm],DATE[YYYY/MM/DD],Remark_1,JUDGE,RANGE_LOW,RANGE_HIGH")
                    '-----------sheet created----------------
                    For i = 0 To k - 1
                        ' Mono keeps the earlier rows selected and raises no SelectionChanged for a selected row.
                        fMain.dgvOutSettings.ClearSelection()
                        fMain.dgvOutSettings.Rows(i).Selected = True
                        With fMain.dgvOutMeaData
                            For j = 0 To .RowCount - 1
                                ' The time cell must parse as a date under the current culture.
                                ' Otherwise Date.Parse throws, the message is shown, and the
                                ' partly written file is kept.
                                dt = Date.Parse(fMain.dgvOutMeaData.Rows(j).Cells("shimetime").Value)
                                sw.Write(.Rows(j).Cells("totalshimecnt").Value & ",")
                                sw.Write(.Rows(j).Cells("meadata").Value & ",")

                                ' A measurement taken during hour 23 is dated to the following
                                ' day. For example, a 23:30 reading is written with the next day's
                                ' short date, while a 22:59 reading keeps its own date.
                                If dt.Hour = 23 Then
                                    sw.Write(dt.AddDays(1).ToShortDateString & ",")
                                Else
                                    sw.Write(dt.ToShortDateString & ",")
                                End If
                                sw.Write(fMain.dgvOutSettings.Rows(i).Cells("clmName").Value & ",")

                                ' The judge is PASS or FAIL only for positive values, and is
                                ' decided against the upper limit alone. A value of zero or less
                                ' leaves an empty judge field, which CalcCsvData then leaves out
                                ' of the counts.
                                If .Rows(j).Cells("meadata").Value > 0 Then
                                    If .Rows(j).Cells(2).Value > fMain.dgvOutSettings.Rows(i).Cells("clmShimeHi1").Value Then
                                        sw.Write("FAIL,")
                                    Else
                                        sw.Write("PASS,")
                                    End If
                                Else
                                    sw.Write(",")
                                End If

                                sw.Write(fMain.dgvOutSettings.Rows(i).Cells("clmShimeLow1").Value & ",")
                                ' The two trailing commas add two empty fields. This gives nine
                                ' fields per line: count, value, date, name, judge, low, high,
                                ' empty, empty. CalcCsvData requires at least nine fields and
                                ' reads fields 2–6.
                                sw.Write(fMain.dgvOutSettings.Rows(i).Cells("clmShimeHi1").Value & "," & ",")
                                sw.Write(vbCrLf)
                            Next
                        End With
                    Next
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                fMain.ProgressBar1.Visible = False
                fMain.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Combines every CSV in strPath into a summary workbook built from the template. It creates
    ''' one sheet per distinct date and saves the workbook in strPath, replacing an earlier summary
    ''' only after the user confirms. Each date sheet gets the upper and lower limits, the type, up
    ''' to three serial numbers, and PASS/FAIL counts per place.
    ''' </summary>
    Public Sub CalcCsvData(ByVal strPath As String)

        Dim myXls As Object = Nothing
        Try
            Dim strSelectPath As String = strPath
            ' Existing summaries are found by base name with any .xls* extension. All matches are
            ' deleted once the user agrees to overwrite.
            Dim strFile() As String = System.IO.Directory.GetFiles(strSelectPath, "脱線防止ガード敷設.xls*", System.IO.SearchOption.TopDirectoryOnly)
            If strFile.Length > 0 Then '既に集計ファイルが存在している場合
                Dim selectResult As MsgBoxResult = MessageBox.Show("指定されたフォルダに集計ファイルが存在します。上書きしますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If selectResult = MsgBoxResult.No Then '上書きしない場合
                    Exit Sub
                Else
                    For Each tmp As String In strFile '<집계파일>삭제 처리
                        System.IO.File.Delete(tmp)
                    Next
                End If
            End If

            ' Every .csv file in the top folder is read, so any unrelated CSV there is parsed too.
            ' Files are expected in the WriteDassenCsvFormat layout.
            Dim files() As String = System.IO.Directory.GetFiles(strSelectPath, "*.csv", _
            System.IO.SearchOption.TopDirectoryOnly) '전체 파일
            If files.Length > 0 Then
                'データテーブルに取り込む
                Dim dt As DataTable = New DataTable
                ' The sdate column is typed DateTime, so the date text from each line is converted
                ' when the row is added. A line with a date that does not parse makes the whole
                ' summary fail.
                dt.Columns.Add("sdate", GetType(DateTime))
                dt.Columns.Add("place", GetType(String))
                dt.Columns.Add("hantei", GetType(String))
                dt.Columns.Add("Serialno", GetType(String))
                dt.Columns.Add("katashiki", GetType(String))
                dt.Columns.Add("settingmin", GetType(String))
                dt.Columns.Add("settingmax", GetType(String))
                'steam-readerでいろいろを読み取る
                For Each tmp As String In files
                    Using sr As System.IO.StreamReader = New System.IO.StreamReader(tmp, System.Text.Encoding.GetEncoding("shift_jis"))
                        sr.ReadLine()
                        Dim typeFields() As String = Split(sr.ReadLine, ",") 'Katashiki Split
                        Dim serialFields() As String = Split(sr.ReadLine, ",") '시리얼넘버 Split
                        sr.ReadLine()

                        Dim dataFields() As String = Split(sr.ReadLine, ",")
                        ' Reading stops at the first line with fewer than nine fields. At end of
                        ' file ReadLine returns Nothing, and VB's Split of that gives a
                        ' one-element array, which ends the loop.
                        While dataFields.Length >= 9
                            ' Fields 2–6 are date, place (the settings-row name), judge, low limit
                            ' and high limit. Serial and type are the same for every line of one
                            ' file.
                            dt.Rows.Add(dataFields(2), dataFields(3), dataFields(4), serialFields(1), typeFields(1), dataFields(5), dataFields(6))
                            dataFields = Split(sr.ReadLine, ",") '값 Split
                        End While
                    End Using
                Next

                'データテーブルから重複しないデータ抽出
                Dim myWorkBook As Object
                Dim myWorkSheet As Object
                myXls = CreateObject("Excel.Application")
                ' The workbook is created from the template, so the template sheet and its layout
                ' come from the template file.
                myWorkBook = myXls.WorkBooks.Add(System.Windows.Forms.Application.StartupPath + "\" + strHinagata)
                myWorkSheet = myWorkBook.WorkSheets("集計表")
                Dim dv As DataView = New DataView(dt)
                '추출
                Dim dtpDate As DataTable = dv.ToTable(True, "sdate")
                Dim dtp As DataTable = dv.ToTable(True, {"sdate", "place", "hantei", "settingmin", "settingmax"})

                'Excel작성용(갯수 기록)
                For Each row As DataRow In dtpDate.Rows
                    '集計表シートの操作 ==================================
                    myWorkSheet = myWorkBook.WorkSheets("集計表")
                    ' Copying after the template makes the copy the active sheet. It is then
                    ' renamed to the date with slashes removed, so two dates that give the same
                    ' text would collide on the sheet name.
                    myWorkSheet.Copy(after:=myWorkBook.WorkSheets("集計表"))
                    myWorkBook.ActiveSheet.Name = Replace(row("sdate"), "/", "")
                    myWorkSheet = myWorkBook.WorkSheets(Replace(row("sdate"), "/", ""))
                    ' The copied sheet is protected, so it is unprotected before writing and
                    ' protected again after its places are filled.
                    myWorkSheet.Unprotect(Password:="jishin")

                    ' The filters compare sdate with the DataTable's string form of the date. The
                    ' same form is used when building both the filter and the sheet name, so they
                    ' stay consistent.
                    Dim placeRows() As DataRow = dtp.Select(String.Format("sdate = '{0}'", row("sdate")))
                    For Each placeRow As DataRow In placeRows
                        Dim sItem As String = String.Format("sdate = '{0}' AND place = '{1}' AND hantei = '{2}'", row("sdate"), placeRow.Item("place"), placeRow.Item("hantei"))
                        ' Counts the lines for one date, place and judge across all files.
                        ' Example: five PASS lines for one place on one date give 5.
                        Dim nCount As Integer = dt.Compute("COUNT(sdate)", sItem)
                        If nCount > 0 Then
                            Dim i As Integer = 24
                            ' Finds the place's row by scanning column B from row 24 to 100 for
                            ' text containing the place name. The match is a substring match, so a
                            ' short name can match a longer one.
                            For i = 24 To 100
                                If Not IsNothing(myWorkSheet.Range("B" & CStr(i)).value) Then
                                    If myWorkSheet.Range("B" & CStr(i)).value.IndexOf(placeRow("place").ToString) >= 0 Then
                                        Exit For
                                    End If
                                End If
                            Next

                            'いったん範囲の書式設定の操作
                            myWorkSheet.Range("H" & CStr(i)).NumberFormatLocal = "G/標準"
                            myWorkSheet.Range("H" & CStr(i + 1)).NumberFormatLocal = "G/標準"

                            ' The place row holds the upper limit in H and the lower limit one row
                            ' below it. When several limit pairs exist for one place, the last one
                            ' written wins.
                            myWorkSheet.Range("H" & CStr(i)).value = placeRow("settingmax")
                            myWorkSheet.Range("H" & CStr(i + 1)).value = placeRow("settingmin")

                            '사번
                            Dim dtp2 As DataTable = dv.ToTable(True, {"sdate", "place", "Serialno", "katashiki"})
                            ' Serial numbers are listed per date and place. The type from the
                            ' first match goes in column E, and at most three serials go in H from
                            ' the place row + 2 down.
                            Dim foundRow() As DataRow = dtp2.Select(String.Format("sdate = '{0}' and place = '{1}'", row("sdate"), placeRow("place")))
                            Dim j As Integer = 0
                            If foundRow.Count > 0 Then
                                'データを抽出する --------------------------------------------
                                myWorkSheet.Range("E" & CStr(i)).value = foundRow(0)("katashiki")

                                For j = 0 To foundRow.Count - 1
                                    myWorkSheet.Range("H" & CStr(i + 2 + j)).value = foundRow(j)("Serialno")
                                    If j = 2 Then Exit For
                                Next
                            End If
                            '----------------------------------------------------------

                            Select Case placeRow("hantei")
                                Case "PASS"
                                    i = i + 1
                                Case "FAIL"
                                    i = i + 2
                                Case ""
                                    i = 0
                            End Select

                            ' The judge picks the count row: PASS writes D at the place row + 1,
                            ' FAIL at + 2, and an empty judge writes nothing. Example: place at
                            ' row 30 gives H30 max, H31 min, serials H32–H34, PASS count D31, FAIL
                            ' count D32.
                            If i > 0 Then
                                myWorkSheet.Range("D" & CStr(i)).value = nCount
                            End If
                        End If
                    Next

                    '集計表シートの保護
                    myWorkSheet.Protect(Password:="jishin")
                    ' The value is Excel's no-selection setting, so cells on the protected sheet
                    ' cannot be selected.
                    myWorkSheet.EnableSelection = -4142
                Next

                '検索したシートを非表示にする
                myWorkBook.WorkSheets("集計表").Visible = False

                '別名で保存 file파일이름변경(Excel97-2003）Formatの場合「FileFormat:=56」
                myWorkBook.SaveAs(Filename:=strPath & "\" & strExcelFileName, FileFormat:=51)
                dt = Nothing
                dtpDate = Nothing
                ' On success, Excel is left open and visible with the saved summary. It is quit
                ' only in the error path.
                myXls.Visible = True
            Else
                MsgBox("CSVファイルが存在しませんでした。")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            ' QuitExcel is passed Nothing when the failure happens before Excel is created, for
            ' example while reading the CSV files.
            QuitExcel(myXls)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Measurement and angle values are passed through unchanged for this wrench type, with no
    ''' conversion.
    ''' </summary>
    Public Overrides Function ConvertMeaData(ByVal d As String) As String
        ConvertMeaData = d
    End Function

    Public Overrides Function ConvertRndData(ByVal d As String) As String
        ConvertRndData = d
    End Function

End Class
