''' <summary>
''' Sets up the shared main form and settings dialog for the DPW wrench and exports its readings to
''' Excel. ChangeKoumokuName resets colours, panels, buttons, grid headers and the unit list when
''' the view changes. The smaller Change methods then switch limit captions between torque and angle
''' and show or hide the second-value column as the wrench mode changes. ChangeSettingKoumokuName
''' copies the selected dgvSetSettings row into frmSetting, and SetSetting writes the edited fields
''' back; both are keyed on the selected tab name and both read SelectedRows(0). The three Write
''' methods open Excel through COM, lay out settings headers and readings from the table behind
''' dgvOutMeaData on one worksheet, and show Excel only when every step succeeds.
''' </summary>
Public Class CDpw
    Inherits CBuildClass

    '********************************************************************************
    '　デフォルトのタイトル
    '********************************************************************************
    Public txtForm As String = My.Resources.WindowTitleDpw

    '********************************************************************************
    '　メイン画面の表示変換時に呼び出されるメソッド
    '********************************************************************************
    Public Overrides Sub ChangeKoumokuName(inWrenchMode As Integer, intStartWrenchMode As Integer)

        ' Runs on each view change and resets the main form to the DPW layout. The measurement
        ' panel is shown and the snug, angle and round-data controls are hidden, so nothing from
        ' an earlier mode stays visible. inWrenchMode only picks the two limit captions.
        ' intStartWrenchMode decides the master-only buttons and whether KN is offered as a unit.
        With fMain

            '********************************************************************************
            '　データを格納するリストの出力色を一覧の色と統一
            '********************************************************************************
            dispOutputColorUnder = ColorTranslator.FromOle(RGB(255, 255, 128))
            ' The under, normal and upper bands each get one colour per output target (display,
            ' list, Excel). In the normal band only the display is coloured; list and Excel stay
            ' white. RGB puts red in the low byte, which is the OLE layout that
            ' ColorTranslator.FromOle reads, so RGB(255, 255, 128) comes back as R=255, G=255,
            ' B=128.
            lstOutputColorUnder = ColorTranslator.FromOle(RGB(255, 255, 128))
            xlsOutputColorUnder = ColorTranslator.FromOle(RGB(255, 255, 128))
            dispOutputColorNormal = ColorTranslator.FromOle(RGB(128, 255, 255))
            lstOutputColorNormal = Color.White
            xlsOutputColorNormal = Color.White
            dispOutputColorUpper = Color.Pink
            lstOutputColorUpper = Color.Pink
            xlsOutputColorUpper = Color.Pink

            ' The manual output panel is shown only for view pattern PT3; every other pattern
            ' hides it.
            If .strViewPattern = "PT3" Then
                '********************************************************************************
                '　手動出力パネル
                '********************************************************************************
                .pnlSetWrenchMode.Visible = True
            Else
                '********************************************************************************
                '　手動出力パネル
                '********************************************************************************
                .pnlSetWrenchMode.Visible = False
            End If

            '********************************************************************************
            '　スナッグトルク表示設定
            '********************************************************************************
            .snug.Visible = False

            '********************************************************************************
            '　指定角度の設定
            '********************************************************************************
            .anglelow.Visible = False

            '********************************************************************************
            '　許容差角度設定
            '********************************************************************************
            .anglehi.Visible = False

            '********************************************************************************
            '　指定トルク値の設定
            '********************************************************************************
            .rndlow.Visible = False

            '********************************************************************************
            '　許容差トルク値の設定
            '********************************************************************************
            .rndhi.Visible = False

            '********************************************************************************
            '　締付管理・指定・許容トルク値の設定
            '********************************************************************************
            .pApcRndData.Visible = False

            '********************************************************************************
            '　締付角度設定画面の表示設定
            '********************************************************************************
            .pnlAngleData.Visible = False

            '********************************************************************************
            '　締付トルク設定画面の表示設定
            '********************************************************************************
            .pnlMeaData.Visible = True

            '********************************************************************************
            '　各種ボタンのDPW表示設定
            '********************************************************************************
            If Not .startWrenchMode.Equals(wrenchMode.master) Then

                ' This block keys on the form's own startWrenchMode. The block below sets the same
                ' six controls again from intStartWrenchMode, so that parameter decides their
                ' final state. Example: if startWrenchMode is master and intStartWrenchMode is
                ' not, lock, reset and sleep end up hidden.
                .gLock.Visible = False
                .lblLock.Visible = False
                .gReset.Visible = False
                .lblReset.Visible = False
                .gSleep.Visible = False
                .lblSleep.Visible = False

            Else

                .gLock.Visible = True
                .lblLock.Visible = True
                .gReset.Visible = True
                .lblReset.Visible = True
                .gSleep.Visible = True
                .lblSleep.Visible = True
            End If

            '********************************************************************************
            '　各種ボタンのDPW表示設定
            '********************************************************************************
            If intStartWrenchMode = wrenchMode.master Then

                ' Send, lock, reset and sleep, with their labels, appear together only when the
                ' caller passes the master mode; any other start mode hides all eight.
                .gSend.Visible = True
                .lblSend.Visible = True
                .gLock.Visible = True
                .lblLock.Visible = True
                .gReset.Visible = True
                .lblReset.Visible = True
                .gSleep.Visible = True
                .lblSleep.Visible = True
            Else

                .gSend.Visible = False
                .lblSend.Visible = False
                .gLock.Visible = False
                .lblLock.Visible = False
                .gReset.Visible = False
                .lblReset.Visible = False
                .gSleep.Visible = False
                .lblSleep.Visible = False

            End If

            '********************************************************************************
            '　下限トルク・上限トルクのラベル名変更表示
            '********************************************************************************
            Select Case inWrenchMode
                ' Only the angle mode captions the two limit fields as angles. Every other mode,
                ' unknown values included, shows torque captions.
                Case wrenchMode.angle
                    .lblOutLowerTorque.Text = My.Resources.LowerAngle
                    .lblOutUpperTorque.Text = My.Resources.UpperAngle
                Case Else
                    .lblOutLowerTorque.Text = My.Resources.Lowertorque
                    .lblOutUpperTorque.Text = My.Resources.Uppertorque
            End Select

            '********************************************************************************
            '　データグリッドビューのタイトル変換表示
            '********************************************************************************
            With .dgvOutSettings
                ' The snug, specified-angle and tolerance-angle columns are renamed but hidden.
                ' WriteExcelFormat and WriteCsvFormat choose their layout from the visibility of
                ' these three cells, so while all three stay hidden both exports use the
                ' torque-only layout.
                .Columns("clmAddress").HeaderText = My.Resources.clmaddress
                .Columns("clmName").HeaderText = My.Resources.clmName
                .Columns("clmRnd").HeaderText = My.Resources.Snug
                .Columns("clmRnd").Visible = False
                .Columns("clmRndLow").HeaderText = My.Resources.SpecifiedAngle
                .Columns("clmRndLow").Visible = False
                .Columns("clmRndHi").HeaderText = My.Resources.ToleranceAngle
                .Columns("clmRndHi").Visible = False
                .Columns("clmShimeLow1").HeaderText = My.Resources.Lowertorque
                .Columns("clmShimeHi1").HeaderText = My.Resources.Uppertorque
                .Columns("clmShimeCnt").HeaderText = My.Resources.ControlNumber
                .Columns("clmWorker").HeaderText = My.Resources.clmWorker
                .Columns("clmChangeValue").Visible = False
                .Columns("clmPt").Visible = False
                .Columns("comid").Visible = False
                .Columns("clmCnnectWrench").Visible = False
            End With

            '********************************************************************************
            '　データグリッドビューのタイトル変換表示
            '********************************************************************************
            With .dgvOutMeaData
                ' The freeWord header comes from the XML settings rather than the resources, so
                ' its caption follows that setting. rnddata starts hidden here; ChangeGridColumn
                ' shows it again for the modes that carry a second value.
                .Columns("address").HeaderText = My.Resources.clmaddress
                .Columns("ptno").HeaderText = My.Resources.clmName
                .Columns("meadata").HeaderText = My.Resources.meadata
                .Columns("rnddata").HeaderText = My.Resources.rnddata
                .Columns("shimetime").HeaderText = My.Resources.shimetime
                .Columns("shimecnt1").HeaderText = My.Resources.shimecnt1
                .Columns("shimecnt2").HeaderText = My.Resources.shimecnt2
                .Columns("totalshimecnt").HeaderText = My.Resources.totalshimecnt
                .Columns("freeWord").HeaderText = fMain.xmlSetting.FreeWord
                .Columns("rnddata").Visible = False
                .Columns("pt").Visible = False
            End With

            '********************************************************************************
            '　単位設定値の初期化
            '********************************************************************************
            .cmbMainteTani.Items.Clear()

            '********************************************************************************
            '　単位設定値の設定
            '********************************************************************************
            .cmbMainteTani.Items.Add("N･m")
            ' Clearing the list first keeps repeated view changes from stacking duplicate units.
            ' The four units added unconditionally always sit at indexes 0 to 3, in this order. KN
            ' is appended as index 4 only when the start mode is master.
            .cmbMainteTani.Items.Add("lbf･in")
            .cmbMainteTani.Items.Add("kgf･cm")
            .cmbMainteTani.Items.Add("kgf･m")
            If intStartWrenchMode = wrenchMode.master Then .cmbMainteTani.Items.Add("KN")

            ' ChangeSettingKoumokuName sets meIcon to the same resource.
            meIcon = My.Resources.elvilio

        End With
    End Sub


    ''' <summary>
    ''' Fills the settings dialog from the selected row of dgvSetSettings. SelectedRows(0) throws
    ''' when nothing is selected. txt6 carries snug on tabPAngle, rndlow on tabPNidojime and rndhi
    ''' on tabPNejiKensa, and is hidden on tabPRensato. An unmatched tab name fills only txt3, txt4 and
    ''' cmb1.
    ''' </summary>
    Public Overrides Sub ChangeSettingKoumokuName(f As frmSetting)

        ' Each tab chooses which pair of cells fills txt1 and txt2. The angle tab reads anglelow
        ' and anglehi; the other three tabs read shimetukelow and shimetukehi. lbl1 and lbl2 are
        ' recaptioned only on the angle tab, and lbl6 only on the two tabs that set their own
        ' caption. SetSetting writes each field back to the same cell it came from here.
        With f
            Select Case f.strTabPageSelectedName
                Case "tabPRensato"
                    .lbl6.Visible = False
                    .txt6.Visible = False
                    .lbltxt6.Visible = False
                    .txt1.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value)
                    .txt2.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value)
                Case "tabPAngle"
                    .lbl6.Visible = True
                    .txt6.Visible = True
                    .lbltxt6.Visible = True
                    .txt6.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value)
                    .txt1.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("anglelow").Value)
                    .txt2.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("anglehi").Value)
                    .lbl1.Text = My.Resources.LowerAngle
                    .lbl2.Text = My.Resources.UpperAngle
                Case "tabPNidojime"
                    .lbl6.Visible = True
                    .txt6.Visible = True
                    .lbltxt6.Visible = True
                    .txt6.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value)
                    .txt1.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value)
                    .txt2.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value)
                    .lbl6.Text = My.Resources.SpecifiedAngle
                Case "tabPNejiKensa"
                    .lbl6.Visible = True
                    .txt6.Visible = True
                    .lbltxt6.Visible = True
                    .txt6.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value)
                    .txt1.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value)
                    .txt2.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value)
                    .lbl6.Text = My.Resources.ToleranceAngle
            End Select

            .txt3.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value)
            ' With more than one grid row, the send point comes from the selected row. With a
            ' single row the field is fixed to 0, disabled, and its label is greyed with the
            ' system control colour. SetSetting later stores that 0 in sendpt. Assigning the
            ' integer 0 to Text relies on implicit conversion to "0".
            If fMain.dgvSetSettings.Rows.Count > 1 Then
                .txt4.Text = CStr(fMain.dgvSetSettings.SelectedRows(0).Cells("sendpt").Value)
            Else
                .txt4.Text = 0
                .txt4.Enabled = False
                .lbltxt4.BackColor = SystemColors.Control
            End If

            ' The cell value is matched against cmb1's items as an object, so it has to equal one
            ' of the items for that item to be selected.
            .cmb1.SelectedItem = fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value

            meIcon = My.Resources.elvilio

        End With
    End Sub


    ''' <summary>
    ''' Writes the dialog back into the selected dgvSetSettings row, the reverse of
    ''' ChangeSettingKoumokuName. Each tab puts txt6 into only its own cell among snug, rndlow and
    ''' rndhi and writes 0 to the other two. The angle tab stores txt1 and txt2 in anglelow and
    ''' anglehi and leaves shimetukelow and shimetukehi as they were; the other tabs do the
    ''' opposite. An unmatched tab writes only the three shared cells at the end. Values are stored
    ''' as text, with no numeric check here.
    ''' </summary>
    Public Overrides Sub SetSetting(f As frmSetting)

        With f
            Select Case f.strTabPageSelectedName
                Case "tabPRensato"
                    fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value = .txt1.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value = .txt2.Text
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

            ' These three cells are written whatever the tab. sendpt takes txt4 even when the
            ' field is disabled; in that case it holds the 0 set by ChangeSettingKoumokuName.
            fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value = .txt3.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("sendpt").Value = .txt4.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value = .cmb1.SelectedItem

        End With
    End Sub


    ''' <summary>
    ''' Recaptions the limit labels on the output display that matches the NumberOfWrench setting.
    ''' For "1" that is the main form's own labels; for "4", "8" or "16" it is the matching control.
    ''' Only that one target is touched, so the other control arguments may be Nothing. A setting
    ''' other than these four strings changes nothing. Angle mode gets angle captions; every other
    ''' mode gets torque captions.
    ''' </summary>
    Public Overrides Sub ChangeOutputTorqueLabel(inWrenchMode As Integer, inUcOutput4 As ucOutput4, inUcOutput8 As ucOutput8, inUcOutput16 As ucOutput16)

        With fMain
            Select Case fMain.xmlSetting.NumberOfWrench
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
    ''' Shows the second-value column rnddata for angle, nidojime, nejiShime and outputAll, and
    ''' hides it for every other mode. This undoes the hide done by ChangeKoumokuName. Example:
    ''' switching from nidojime to torque hides the column again.
    ''' </summary>
    Public Overrides Sub ChangeGridColumn(inWrenchMode As Integer)

        With fMain.dgvOutMeaData
            Select Case inWrenchMode
                Case wrenchMode.angle
                    .Columns("rnddata").Visible = True
                Case wrenchMode.nidojime
                    .Columns("rnddata").Visible = True
                Case wrenchMode.nejiShime
                    .Columns("rnddata").Visible = True
                Case wrenchMode.outputAll
                    .Columns("rnddata").Visible = True
                Case Else
                    .Columns("rnddata").Visible = False
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Sets the dgvOutSettings limit headers to torque first, then overwrites them with angle
    ''' captions only in angle mode. Leaving angle mode therefore restores the torque captions.
    ''' WriteExcelFormat copies these header texts into its label column, so the sheet follows the
    ''' same captions.
    ''' </summary>
    Public Overrides Sub ChangeOutputKoumokuName(inWrenchMode As Integer)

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
    ''' Unlike ChangeOutputTorqueLabel, the target here is chosen by which argument is not Nothing,
    ''' tested in the order 4, 8, 16. Only the first non-Nothing control is recaptioned, and passing
    ''' none changes nothing.
    ''' </summary>
    Public Overrides Sub ChangeWirelessKoumokuName(inWrenchMode As Integer, inUcOutput4 As ucOutput4, inUcOutput8 As ucOutput8, inUcOutput16 As ucOutput16)

        With fMain
            Select Case inWrenchMode
                Case wrenchMode.angle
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
    ''' Leaves the connection settings form unchanged for this wrench.
    ''' </summary>
    Public Overrides Sub ChangeKoumokuConnectionSettings(f As frmConnectionSettings)

    End Sub

    ''' <summary>
    ''' Exports one block per dgvOutSettings row onto a single new Excel worksheet. Each block is a
    ''' labelled header in columns A and B followed by the matching readings laid out across the
    ''' columns in groups of 50, with cells filled where a value passes the row's limits. Excel is
    ''' driven late-bound through COM, so each sheet call is resolved at run time, and a failure in
    ''' any of them lands in the Catch.
    ''' </summary>
    Public Overrides Sub WriteExcelFormat()
        ' Starts as Nothing so the Catch can pass it to QuitExcel even when CreateObject itself
        ' failed.
        Dim xlsApp As Object = Nothing
        Dim objBook As Object
        Dim objSheets As Object
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        ' m is not initialised and is still 0 when the layout is chosen before the loop, so that
        ' check reads the first settings row.
        Dim m As Integer
        Dim intDtSetRowCount As Integer = fMain.dgvOutSettings.Rows.Count
        ' The local shares its name with the enum type. It holds the layout for the whole export
        ' and stays torque when none of the three second-value cells is visible.
        Dim wrenchMode As wrenchMode = wrenchMode.torque
        Dim intHeadderLen As Integer = 0
        Dim intDtOutputDataRowLen As Integer = 0
        Try
            fMain.Cursor = Cursors.WaitCursor

            '********************************************************************************
            '　プログレスバーの表示
            '********************************************************************************
            fMain.ProgressBar1.Visible = True
            ' The bar's range is the row count of dtOutputData, and it advances once per written
            ' reading. ProgressBar throws if Value goes past Maximum, which would end the export
            ' in the Catch.
            fMain.ProgressBar1.Maximum = dtOutputData.Rows.Count
            fMain.ProgressBar1.Value = 0

            '********************************************************************************
            '　Excelオブジェクト作成
            '********************************************************************************
            xlsApp = CreateObject("Excel.Application")
            ' A fresh workbook is added, and all settings rows share its first sheet. k is the row
            ' offset where the current settings row's block begins.
            objBook = xlsApp.WorkBooks.Add
            objSheets = objBook.WorkSheets(1)
            ' A cell's Visible follows its column, so the layout depends on which of clmRnd,
            ' clmRndLow and clmRndHi is shown, checked in that order. The chosen layout applies to
            ' every settings row, not only the first.
            If fMain.dgvOutSettings.Rows(m).Cells("clmRnd").Visible = True Then
                wrenchMode = wrenchMode.angle
            ElseIf fMain.dgvOutSettings.Rows(m).Cells("clmRndLow").Visible = True Then
                wrenchMode = wrenchMode.nidojime
            ElseIf fMain.dgvOutSettings.Rows(m).Cells("clmRndHi").Visible = True Then
                wrenchMode = wrenchMode.nejiShime
            End If

            If intDtSetRowCount > 0 Then
                '********************************************************************************
                '　データ行数ループ
                '********************************************************************************
                k = 0
                For m = 0 To intDtSetRowCount - 1

                    ' Each row is marked selected as it is exported; earlier rows are not
                    ' deselected here.
                    fMain.dgvOutSettings.Rows(m).Selected = True

                    '********************************************************************************
                    '　ワークシート作成
                    '********************************************************************************
                    With objSheets
                        ' The sheet gets the same name on every pass, so it ends with the text of
                        ' t2.
                        .Name = fMain.t2.Text
                        ' Column A holds the captions and column B the values, with the header
                        ' starting one row below k.
                        .Cells(k + 1, 1).Value = My.Resources.Headder_FileName
                        .Cells(k + 1, 2).Value = fMain.txtOutMeiFileName.Text
                        .Cells(k + 2, 1).Value = My.Resources.Headder_date
                        .Cells(k + 2, 2).Value = fMain.txtOutMeiOpenDataFile.Text
                        .Cells(k + 3, 1).Value = fMain.lblOutMeiShimetsukeHani.Text & "："
                        .Cells(k + 3, 2).Value = fMain.txtOutMeiShimetsukeHani.Text
                        ' Header rows k+1 to k+3 are the same for every layout. Second-value
                        ' layouts add the second-value setting at k+4 and push the rest down one
                        ' row, ending with the worker at k+14; the torque layout ends at k+13.
                        ' intHeadderLen is the offset of the first reading row, directly below the
                        ' worker row.
                        Select Case wrenchMode
                            Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                                Select Case wrenchMode
                                    Case wrenchMode.angle
                                        .Cells(k + 4, 1).Value = fMain.dgvOutSettings.Columns("clmRnd").HeaderText & "："
                                        .Cells(k + 4, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmRnd").Value.ToString
                                    Case wrenchMode.nidojime
                                        .Cells(k + 4, 1).Value = fMain.dgvOutSettings.Columns("clmRndLow").HeaderText & "："
                                        .Cells(k + 4, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmRndLow").Value.ToString
                                    Case wrenchMode.nejiShime
                                        .Cells(k + 4, 1).Value = fMain.dgvOutSettings.Columns("clmRndHi").HeaderText & "："
                                        .Cells(k + 4, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmRndHi").Value.ToString
                                End Select
                                .Cells(k + 5, 1).Value = fMain.dgvOutSettings.Columns("clmShimeLow1").HeaderText & "："
                                .Cells(k + 5, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeLow1").Value.ToString
                                .Cells(k + 6, 1).Value = fMain.dgvOutSettings.Columns("clmShimeHi1").HeaderText & "："
                                .Cells(k + 6, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeHi1").Value.ToString
                                .Cells(k + 7, 1).Value = fMain.dgvOutSettings.Columns("clmShimeCnt").HeaderText & "："
                                .Cells(k + 7, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeCnt").Value
                                .Cells(k + 8, 1).Value = My.Resources.Headder_Unit
                                ' The unit is written in brackets, so "N･m" appears as "(N･m)".
                                .Cells(k + 8, 2).Value = "(" & fMain.txtOutMeiTani.Text & ")"
                                .Cells(k + 9, 1).Value = fMain.lblOutMeiUnitCode.Text & "："
                                .Cells(k + 9, 2).Value = fMain.txtOutMeiUnitCode.Text
                                .Cells(k + 10, 1).Value = fMain.lblOutTotalCount.Text & "："
                                .Cells(k + 10, 2).Value = fMain.txtOutMeiWrenchName.Text
                                .Cells(k + 11, 1).Value = My.Resources.Headder_Production
                                ' The two serial parts are joined with a dash into one cell.
                                .Cells(k + 11, 2).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text
                                .Cells(k + 12, 1).Value = fMain.lblOutMeiWrenchType.Text & "："
                                .Cells(k + 12, 2).Value = fMain.txtOutMeiWrenchType.Text
                                .Cells(k + 13, 1).Value = My.Resources.Headder_Name
                                .Cells(k + 13, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmName").Value
                                .Cells(k + 14, 1).Value = My.Resources.Headder_Worker
                                .Cells(k + 14, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmWorker").Value
                                intHeadderLen = 15
                                intDtOutputDataRowLen = 18
                            Case Else
                                .Cells(k + 4, 1).Value = fMain.dgvOutSettings.Columns("clmShimeLow1").HeaderText & "："
                                .Cells(k + 4, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeLow1").Value.ToString
                                .Cells(k + 5, 1).Value = fMain.dgvOutSettings.Columns("clmShimeHi1").HeaderText & "："
                                .Cells(k + 5, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeHi1").Value.ToString
                                .Cells(k + 6, 1).Value = fMain.dgvOutSettings.Columns("clmShimeCnt").HeaderText & "："
                                .Cells(k + 6, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeCnt").Value
                                .Cells(k + 7, 1).Value = My.Resources.Headder_Unit
                                .Cells(k + 7, 2).Value = "(" & fMain.txtOutMeiTani.Text & ")"
                                .Cells(k + 8, 1).Value = fMain.lblOutMeiUnitCode.Text & "："
                                .Cells(k + 8, 2).Value = fMain.txtOutMeiUnitCode.Text
                                .Cells(k + 9, 1).Value = fMain.lblOutTotalCount.Text & "："
                                .Cells(k + 9, 2).Value = fMain.txtOutMeiWrenchName.Text
                                .Cells(k + 10, 1).Value = My.Resources.Headder_Production
                                .Cells(k + 10, 2).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text
                                .Cells(k + 11, 1).Value = fMain.lblOutMeiWrenchType.Text & "："
                                .Cells(k + 11, 2).Value = fMain.txtOutMeiWrenchType.Text
                                .Cells(k + 12, 1).Value = My.Resources.Headder_Name
                                .Cells(k + 12, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmName").Value
                                .Cells(k + 13, 1).Value = My.Resources.Headder_Worker
                                .Cells(k + 13, 2).Value = fMain.dgvOutSettings.Rows(m).Cells("clmWorker").Value
                                intHeadderLen = 14
                                intDtOutputDataRowLen = 17
                        End Select

                        '********************************************************************************
                        '　ヘッダー部終了
                        '********************************************************************************
                        Dim strPt As String = ""

                        '********************************************************************************
                        '　データ取得処理
                        '********************************************************************************
                        Dim dgvdata As DataView = TryCast(fMain.dgvOutMeaData.DataSource, DataView)
                        ' dgvOutMeaData must be bound to a DataView; otherwise TryCast yields
                        ' Nothing and this line throws into the Catch. Rows are taken from the
                        ' view's whole table, so a row filter or sort set on the grid's view does
                        ' not narrow the export.
                        Dim dt As DataTable = dgvdata.Table
                        Dim dra() As DataRow
                        If fMain.cmbID.Enabled Then
                            ' With the ID box enabled, readings must match both the ID and this
                            ' row's address; an empty box is sent as 0. With the box disabled, the
                            ' address alone is used. Both values sit inside quotes in the filter
                            ' text, and the result is sorted by shimetime ascending.
                            dra = dt.Select(String.Format("comID = '{0}' AND address = '{1}'", (IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text)), fMain.dgvOutSettings.Rows(m).Cells("clmAddress").Value), "shimetime")
                        Else
                            dra = dt.Select(String.Format("address = '{0}'", fMain.dgvOutSettings.Rows(m).Cells("clmAddress").Value), "shimetime")
                        End If
                        Dim dtDateTime As DateTime
                        ' i counts this row's readings across all groups. j is the column for the
                        ' next reading and starts at 2, because column A holds the point name and
                        ' date.
                        i = 0
                        j = 2
                        For Each datarow As DataRow In dra
                            ' A group holds 50 readings in columns 2 to 51. Before readings 51,
                            ' 101 and so on, the finished group gets its point name and the date
                            ' of its last reading in column A, k moves down by the group's height,
                            ' and j returns to column 2. Example with a second value: the first
                            ' group uses rows k+15 to k+19, so k grows by 5 and reading 51 lands
                            ' at row k+20, column 2. Torque groups are 4 rows high.
                            If i > 0 And i Mod 50 = 0 Then
                                .Cells(k + intHeadderLen, 1).Value = strPt
                                Select Case wrenchMode
                                    Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                                        .Cells(k + intHeadderLen + 3, 1).Value = dtDateTime.ToShortDateString
                                        k = k + 5
                                    Case Else
                                        .Cells(k + intHeadderLen + 2, 1).Value = dtDateTime.ToShortDateString
                                        k = k + 4
                                End Select
                                j = 2
                            End If
                            ' strPt keeps only the latest reading's point name. A group whose
                            ' readings come from several points therefore shows the last one's
                            ' name.
                            strPt = datarow.Item("pt")
                            ' DateTime.Parse uses the current culture, so a shimetime that does
                            ' not parse throws and ends the export in the Catch. dtDateTime keeps
                            ' the last parsed value for the date written in column A.
                            dtDateTime = DateTime.Parse(datarow.Item("shimetime"))
                            ' The number row holds a running count, so the second group starts at
                            ' 51 rather than 1.
                            .Cells(k + intHeadderLen, j).Value = i + 1
                            .Cells(k + intHeadderLen + 1, j).Value = datarow.Item("meadata")
                            ' The value is read back from the cell and compared by magnitude with
                            ' the row's upper limit, so the sign is ignored. Reaching the upper
                            ' limit fills the cell with colour 8421631; falling below the lower
                            ' limit sets colour index 36. Example: with limits 30 and 50, -50 and
                            ' 29.9 are both filled, while 30 is not.
                            If Math.Abs(.Cells(k + intHeadderLen + 1, j).Value) >= Math.Abs(fMain.dgvOutSettings.Rows(m).Cells("clmShimeHi1").Value) Then
                                .Cells(k + intHeadderLen + 1, j).Interior.Color = 8421631
                            End If
                            If Math.Abs(.Cells(k + intHeadderLen + 1, j).Value) < Math.Abs(fMain.dgvOutSettings.Rows(m).Cells("clmShimeLow1").Value) Then
                                .Cells(k + intHeadderLen + 1, j).Interior.ColorIndex = 36
                            End If
                            Select Case wrenchMode
                                Case wrenchMode.angle
                                    ' In angle mode the fill on the first value is cleared again
                                    ' (-4142 is Excel's no-fill index), so only the second value
                                    ' is checked. It is compared with clmShimeHi1, which
                                    ' ChangeOutputKoumokuName captions as the upper angle in this
                                    ' mode. Only a value strictly above the limit is filled.
                                    .Cells(k + intHeadderLen + 1, j).Interior.ColorIndex = -4142
                                    .Cells(k + intHeadderLen + 2, j).Value = datarow.Item("rnddata")
                                    If Math.Abs(.Cells(k + intHeadderLen + 2, j).Value) > Math.Abs(fMain.dgvOutSettings.Rows(m).Cells("clmShimeHi1").Value) Then
                                        .Cells(k + intHeadderLen + 2, j).Interior.Color = 8421631
                                    End If
                                    .Cells(k + intHeadderLen + 3, j).Value = dtDateTime.ToLongTimeString
                                    .Cells(k + intHeadderLen + 4, j).Value = datarow.Item("freeWord")
                                    intDtOutputDataRowLen = 18
                                Case wrenchMode.nidojime
                                    ' In nidojime mode the second value is written with no limit
                                    ' check.
                                    .Cells(k + intHeadderLen + 2, j).Value = datarow.Item("rnddata")
                                    .Cells(k + intHeadderLen + 3, j).Value = dtDateTime.ToLongTimeString
                                    .Cells(k + intHeadderLen + 4, j).Value = datarow.Item("freeWord")
                                    intDtOutputDataRowLen = 18
                                Case wrenchMode.nejiShime
                                    .Cells(k + intHeadderLen + 2, j).Value = datarow.Item("rnddata")
                                    ' nejiShime checks the second value against the row's own
                                    ' clmRndHi setting, filling it only when strictly above. The
                                    ' first value keeps its torque fills.
                                    If Math.Abs(.Cells(k + intHeadderLen + 2, j).Value) > Math.Abs(fMain.dgvOutSettings.Rows(m).Cells("clmRndHi").Value) Then
                                        .Cells(k + intHeadderLen + 2, j).Interior.Color = 8421631
                                    End If
                                    .Cells(k + intHeadderLen + 3, j).Value = dtDateTime.ToLongTimeString
                                    .Cells(k + intHeadderLen + 4, j).Value = datarow.Item("freeWord")
                                    intDtOutputDataRowLen = 18
                                Case Else
                                    ' Without a second value, the time moves up to the group's
                                    ' third row and the free word to its fourth, matching the
                                    ' 4-row step taken at each group break.
                                    .Cells(k + intHeadderLen + 2, j).Value = dtDateTime.ToLongTimeString
                                    .Cells(k + intHeadderLen + 3, j).Value = datarow.Item("freeWord")
                                    intDtOutputDataRowLen = 17
                            End Select
                            i += 1  '行数カウント用
                            j += 1  '列数カウント用
                            fMain.ProgressBar1.Value = fMain.ProgressBar1.Value + 1
                        Next

                        '********************************************************************************
                        '　測定点取得
                        '********************************************************************************
                        ' A settings row with no readings gets no point or date.
                        If dra.Length > 0 Then
                            .Cells(k + intHeadderLen, 1).Value = strPt
                            Select Case wrenchMode
                                Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                                    .Cells(k + intHeadderLen + 3, 1).Value = dtDateTime.ToShortDateString
                                Case Else
                                    .Cells(k + intHeadderLen + 2, 1).Value = dtDateTime.ToShortDateString
                            End Select
                        End If
                        ' Moves k past this settings row's output. With a second value it moves 19
                        ' rows: the last used row is k+19, so the next header starts right below
                        ' it. Without one it moves 18 rows: the last used row is k+17, so one row
                        ' stays empty. intDtOutputDataRowLen is set with the header, so a row with
                        ' no readings moves k just as far.
                        k += intDtOutputDataRowLen + 1
                    End With
                Next
            End If

            '********************************************************************************
            '　Excel出力処理終了
            '********************************************************************************
            objSheets.Columns("A:A").ColumnWidth = 18
            ' Only columns A and B are widened; the reading columns keep the width the new sheet
            ' gave them.
            objSheets.Columns("B:B").ColumnWidth = 16.5

            ' Excel is shown only when every step succeeded. After an exception, the instance
            ' created above is not made visible but quit in the Catch.
            xlsApp.visible = True
            '********************************************************************************
            '　Excel出現処理例外発生時処理
            '********************************************************************************
        Catch ex As Exception
            ' The error text is shown before QuitExcel receives the instance, which is still
            ' Nothing if Excel could not be created.
            MsgBox(ex.Message)
            QuitExcel(xlsApp)
        Finally
            '********************************************************************************
            '　プログレスバーの終了
            '********************************************************************************
            fMain.ProgressBar1.Visible = False
            ' The Finally runs on both paths, so the bar is hidden and the cursor restored whether
            ' the export finished or failed.
            fMain.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same per-settings-row export on a new Excel worksheet, but with one reading per
    ''' sheet row. The header values go in column A without captions. Each reading then fills one
    ''' row with pt, meadata, the second value when present, shimetime, both counts, the total and
    ''' the free word. Nothing is saved to a file here; the sheet is shown in Excel. Layout choice,
    ''' filtering and error handling follow WriteExcelFormat.
    ''' </summary>
    Public Overrides Sub WriteCsvFormat()
        Dim xlsApp As Object = Nothing
        Dim objBook As Object
        Dim objSheets As Object
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim m As Integer
        Dim intDtSetRowCount As Integer = fMain.dgvOutSettings.Rows.Count
        Dim wrenchMode As wrenchMode = wrenchMode.torque
        Dim intHeadderLen As Integer = 0
        Dim intDtOutputDataRowLen As Integer = 0

        Try
            fMain.Cursor = Cursors.WaitCursor

            '********************************************************************************
            '　プログレスバーの表示
            '********************************************************************************
            fMain.ProgressBar1.Visible = True
            fMain.ProgressBar1.Maximum = dtOutputData.Rows.Count
            fMain.ProgressBar1.Value = 0

            '********************************************************************************
            '　Excelオブジェクト作成
            '********************************************************************************
            xlsApp = CreateObject("Excel.Application")
            objBook = xlsApp.WorkBooks.Add
            objSheets = objBook.WorkSheets(1)
            ' As in WriteExcelFormat, m is still 0, so the layout is chosen once from the first
            ' settings row's visible columns and used for every row.
            If fMain.dgvOutSettings.Rows(m).Cells("clmRnd").Visible = True Then
                wrenchMode = wrenchMode.angle
            ElseIf fMain.dgvOutSettings.Rows(m).Cells("clmRndLow").Visible = True Then
                wrenchMode = wrenchMode.nidojime
            ElseIf fMain.dgvOutSettings.Rows(m).Cells("clmRndHi").Visible = True Then
                wrenchMode = wrenchMode.nejiShime
            End If


            If intDtSetRowCount > 0 Then
                '********************************************************************************
                '　データ行数ループ
                '********************************************************************************
                k = 0
                For m = 0 To intDtSetRowCount - 1

                    ' Each row is marked selected as it is exported; earlier selections are left
                    ' in place.
                    fMain.dgvOutSettings.Rows(m).Selected = True

                    '********************************************************************************
                    '　ワークシート作成
                    '********************************************************************************
                    With objSheets
                        .Name = fMain.t2.Text
                        ' Header values run down column A: file name, open date, range, unit in
                        ' brackets, unit code, wrench name, the two serial parts joined by a dash,
                        ' and then the row's name at k+8.
                        .Cells(k + 1, 1).Value = fMain.txtOutMeiFileName.Text
                        .Cells(k + 2, 1).Value = fMain.txtOutMeiOpenDataFile.Text
                        .Cells(k + 3, 1).Value = fMain.txtOutMeiShimetsukeHani.Text
                        .Cells(k + 4, 1).Value = "(" & fMain.txtOutMeiTani.Text & ")"
                        .Cells(k + 5, 1).Value = fMain.txtOutMeiUnitCode.Text
                        .Cells(k + 6, 1).Value = fMain.txtOutMeiWrenchName.Text
                        .Cells(k + 7, 1).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text
                        .Cells(k + 8, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmName").Value.ToString
                        ' The open-date cell gets a date-and-time display format written in
                        ' Excel's locale-specific format codes.
                        .Cells(k + 2, 1).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"

                        ' Second-value layouts insert the second-value setting at k+9, so the
                        ' limits, count and worker move down one row and readings start at k+14.
                        ' The torque layout starts readings at k+13, directly below the worker.
                        Select Case wrenchMode
                            Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                                Select Case wrenchMode
                                    Case wrenchMode.angle
                                        .Cells(k + 9, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmRnd").Value.ToString
                                    Case wrenchMode.nidojime
                                        .Cells(k + 9, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmRndLow").Value.ToString
                                    Case wrenchMode.nejiShime
                                        .Cells(k + 9, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmRndHi").Value.ToString

                                End Select
                                .Cells(k + 10, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeLow1").Value.ToString
                                .Cells(k + 11, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeHi1").Value.ToString
                                .Cells(k + 12, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeCnt").Value
                                .Cells(k + 13, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmWorker").Value
                                intHeadderLen = 14
                                intDtOutputDataRowLen = 13
                            Case Else
                                .Cells(k + 9, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeLow1").Value.ToString
                                .Cells(k + 10, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeHi1").Value.ToString
                                .Cells(k + 11, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmShimeCnt").Value
                                .Cells(k + 12, 1).Value = fMain.dgvOutSettings.Rows(m).Cells("clmWorker").Value
                                intHeadderLen = 13
                                intDtOutputDataRowLen = 12
                        End Select

                        '********************************************************************************
                        '　データ取得処理
                        '********************************************************************************
                        Dim dgvdata As DataView = TryCast(fMain.dgvOutMeaData.DataSource, DataView)
                        Dim dt As DataTable = dgvdata.Table
                        Dim dra() As DataRow  'データセット
                        If fMain.cmbID.Enabled Then
                            ' Same filter as WriteExcelFormat, but sorted by totalshimecnt first
                            ' and shimetime second, so readings follow the total count.
                            dra = dt.Select(String.Format("comID = '{0}' AND address = '{1}'", (IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text)), fMain.dgvOutSettings.Rows(m).Cells("clmAddress").Value), "totalshimecnt,shimetime")
                        Else
                            dra = dt.Select(String.Format("address = '{0}'", fMain.dgvOutSettings.Rows(m).Cells("clmAddress").Value), "totalshimecnt,shimetime")
                        End If

                        ' j stays 1: each reading takes a whole row starting in column A, and only
                        ' k moves down.
                        j = 1
                        For Each datarow As DataRow In dra
                            .Cells(k + intHeadderLen, j).Value = datarow.Item("pt")
                            .Cells(k + intHeadderLen, j + 1).Value = datarow.Item("meadata")
                            Select Case wrenchMode
                                Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                                    ' Second-value layouts put rnddata in column C, which shifts
                                    ' shimetime to column D. The date format is applied to
                                    ' whichever column holds shimetime.
                                    .Cells(k + intHeadderLen, j + 2).Value = datarow.Item("rnddata")
                                    .Cells(k + intHeadderLen, j + 3).Value = datarow.Item("shimetime")
                                    .Cells(k + intHeadderLen, j + 4).Value = datarow.Item("shimecnt1")
                                    .Cells(k + intHeadderLen, j + 5).Value = datarow.Item("shimecnt2")
                                    .Cells(k + intHeadderLen, j + 6).Value = datarow.Item("totalshimecnt")
                                    .Cells(k + intHeadderLen, j + 7).Value = datarow.Item("freeWord")
                                    .Cells(k + intHeadderLen, j + 3).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"
                                    intDtOutputDataRowLen = 13
                                Case Else
                                    .Cells(k + intHeadderLen, j + 2).Value = datarow.Item("shimetime")
                                    .Cells(k + intHeadderLen, j + 3).Value = datarow.Item("shimecnt1")
                                    .Cells(k + intHeadderLen, j + 4).Value = datarow.Item("shimecnt2")
                                    .Cells(k + intHeadderLen, j + 5).Value = datarow.Item("totalshimecnt")
                                    .Cells(k + intHeadderLen, j + 6).Value = datarow.Item("freeWord")
                                    .Cells(k + intHeadderLen, j + 2).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"
                                    intDtOutputDataRowLen = 12
                            End Select
                            ' k advances one row per reading, so after the loop it already covers
                            ' this row's readings; the step below adds the header height on top of
                            ' that.
                            k += 1  '行数カウント用
                            fMain.ProgressBar1.Value = fMain.ProgressBar1.Value + 1
                        Next
                        ' Example with a second value and three readings: the readings fill k0+14
                        ' to k0+16, and k reaches k0+3. Adding 14 gives k0+17, so the next header
                        ' starts at k0+18 after one empty row. With no readings it starts at
                        ' k0+15.
                        k += intDtOutputDataRowLen + 1
                    End With
                Next

            End If

            '********************************************************************************
            '　Excel出力処理終了
            '********************************************************************************
            objSheets.Columns("A:A").ColumnWidth = 18
            ' Only column A is widened before Excel is shown.
            xlsApp.visible = True

            '********************************************************************************
            '　Excel出現処理例外発生時処理
            '********************************************************************************
        Catch ex As Exception
            ' As in WriteExcelFormat, the error is shown and the instance handed to QuitExcel; the
            ' Finally restores the form.
            MsgBox(ex.Message)
            QuitExcel(xlsApp)
        Finally
            '********************************************************************************
            '　プログレスバーの終了
            '********************************************************************************
            fMain.ProgressBar1.Visible = False
            fMain.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Exports every reading as one list rather than per settings row. There is a single 7-row
    ''' header, one empty row, then one row per reading from row 9 with pt, meadata, rnddata,
    ''' shimetime, both counts and the total. rnddata is written whatever the mode, and the free
    ''' word is not exported.
    ''' </summary>
    Public Overrides Sub WriteCsvMemory()
        Dim xlsApp As Object = Nothing
        Dim objBook As Object
        Dim objSheets As Object
        Dim i As Integer = 0
        Dim k As Integer = 0
        ' The guard below uses the grid's row count, while the rows written come from the whole
        ' table behind the grid.
        Dim intDgvOutMeaDataRowCount As Integer = fMain.dgvOutMeaData.Rows.Count
        Dim intHeadderLen As Integer = 9
        Try
            fMain.Cursor = Cursors.WaitCursor

            '********************************************************************************
            '　プログレスバーの表示
            '********************************************************************************
            fMain.ProgressBar1.Visible = True
            fMain.ProgressBar1.Maximum = dtOutputData.Rows.Count
            fMain.ProgressBar1.Value = 0

            '********************************************************************************
            '　Excelオブジェクト作成
            '********************************************************************************
            xlsApp = CreateObject("Excel.Application")
            objBook = xlsApp.WorkBooks.Add
            objSheets = objBook.WorkSheets(1)

            ' When the grid has no rows, the sheet is left blank and unnamed, but Excel is still
            ' shown.
            If intDgvOutMeaDataRowCount > 0 Then

                '********************************************************************************
                '　ワークシート作成
                '********************************************************************************
                k = 0
                With objSheets
                    ' The header matches WriteCsvFormat's first seven rows, without the settings
                    ' row name.
                    .Name = fMain.t2.Text
                    .Cells(k + 1, 1).Value = fMain.txtOutMeiFileName.Text
                    .Cells(k + 2, 1).Value = fMain.txtOutMeiOpenDataFile.Text
                    .Cells(k + 3, 1).Value = fMain.txtOutMeiShimetsukeHani.Text
                    .Cells(k + 4, 1).Value = "(" & fMain.txtOutMeiTani.Text & ")"
                    .Cells(k + 5, 1).Value = fMain.txtOutMeiUnitCode.Text
                    .Cells(k + 6, 1).Value = fMain.txtOutMeiWrenchName.Text
                    .Cells(k + 7, 1).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text
                    .Cells(k + 2, 1).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"

                    '********************************************************************************
                    '　データ取得処理
                    '********************************************************************************
                    Dim dgvdata As DataView = TryCast(fMain.dgvOutMeaData.DataSource, DataView)
                    Dim dt As DataTable = dgvdata.Table
                    Dim dra() As DataRow  'データセット
                    If fMain.cmbID.Enabled Then
                        ' With the ID box enabled, only that comID is exported, with an empty box
                        ' sent as 0. The sort is by total count, then time.
                        dra = dt.Select(String.Format("comID = '{0}'", (IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text))), "totalshimecnt, shimetime")
                    Else
                        dra = dt.Select("", "totalshimecnt, shimetime")
                    End If

                    ' i is the fixed start column 1. k alone moves down one row per reading, so
                    ' reading n lands on sheet row 8+n.
                    i = 1
                    For Each datarow As DataRow In dra
                        .Cells(k + intHeadderLen, i).Value = datarow.Item("pt")
                        .Cells(k + intHeadderLen, i + 1).Value = datarow.Item("meadata")
                        .Cells(k + intHeadderLen, i + 2).Value = datarow.Item("rnddata")
                        .Cells(k + intHeadderLen, i + 3).Value = datarow.Item("shimetime")
                        .Cells(k + intHeadderLen, i + 4).Value = datarow.Item("shimecnt1")
                        .Cells(k + intHeadderLen, i + 5).Value = datarow.Item("shimecnt2")
                        .Cells(k + intHeadderLen, i + 6).Value = datarow.Item("totalshimecnt")
                        ' The shimetime cell, in column D, gets the same date-and-time display
                        ' format as the open-date cell.
                        .Cells(k + intHeadderLen, i + 3).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"
                        k += 1
                        fMain.ProgressBar1.Value = fMain.ProgressBar1.Value + 1
                    Next
                End With
            End If

            '********************************************************************************
            '　Excel出力処理終了
            '********************************************************************************
            objSheets.Columns("A:A").ColumnWidth = 18
            xlsApp.visible = True

            '********************************************************************************
            '　Excel出現処理例外発生時処理
            '********************************************************************************
        Catch ex As Exception
            MsgBox(ex.Message)
            QuitExcel(xlsApp)
        Finally
            '********************************************************************************
            '　プログレスバーの終了
            '********************************************************************************
            fMain.ProgressBar1.Visible = False
            fMain.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Returns the measured value text as given, with no conversion.
    ''' </summary>
    Public Overrides Function ConvertMeaData(d As String) As String
        Return d
    End Function

    ''' <summary>
    ''' Returns the second-value text as given, with no conversion.
    ''' </summary>
    Public Overrides Function ConvertRndData(d As String) As String
        Return d
    End Function
End Class
