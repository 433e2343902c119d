''' <summary>
''' Configures the main form and the settings form for one build type, and exports the measurement
''' records to new Excel workbooks. The Change… overrides choose torque or angle captions, panels
''' and grid columns from the wrench mode, the view pattern and the start mode.
''' ChangeSettingKoumokuName and SetSetting move values between the selected dgvSetSettings row and
''' a frmSetting in both directions, keyed by the same tab page names. The three Write… methods
''' start Excel through late-bound COM, read dgvOutSettings and the DataTable behind dgvOutMeaData,
''' and write cells; they share the progress bar and the wait cursor of fMain, and restore both in
''' Finally. The Excel layouts depend on which angle-type columns of dgvOutSettings are visible, so
''' the visibility set by ChangeKoumokuName decides how those exports lay out their blocks.
''' </summary>
Public Class CRensato
    Inherits CBuildClass


    ''' <summary>
    ''' Window caption text, read from the resources once when the instance is created.
    ''' </summary>
    Public txtForm As String = My.Resources.WindowTitle



    ''' <summary>
    ''' Prepares the main form for this build. It sets the highlight colours for under-limit, normal
    ''' and upper-limit data, shows the panels that belong to the current view pattern, and shows
    ''' the send controls only for a master start mode. It also picks torque or angle captions from
    ''' inWrenchMode, relabels and hides grid columns, and rebuilds the unit list.
    ''' </summary>
    Public Overrides Sub ChangeKoumokuName(ByVal inWrenchMode As Integer, ByVal intStartWrenchMode As Integer)
        'ListBox（お気に入り）の欠品チェック時
        dispOutputColorUnder = ColorTranslator.FromOle(RGB(255, 255, 128)) '欠品チェック時欠品データセルカラー
        lstOutputColorUnder = ColorTranslator.FromOle(RGB(255, 255, 128)) '欠品チェック時欠品データカラー(お気に入り/集品)
        xlsOutputColorUnder = ColorTranslator.FromOle(RGB(255, 255, 128)) '欠品チェック時欠品データカラー(EXCEL)
        'ListBox（お気に入り）の通常データ時
        dispOutputColorNormal = ColorTranslator.FromOle(RGB(128, 255, 255)) '通常時切り取りデータカラー
        ' For normal data only the display cell gets a colour; list and Excel output stay white.
        lstOutputColorNormal = Color.White   '通常時切り取りデータカラー(お気に入り/集品)
        xlsOutputColorNormal = Color.White   '通常時切り取りデータカラー(EXCEL)
        'ListBox（お気に入り）の上限データ時
        dispOutputColorUpper = Color.Pink '上限時データセルカラー
        ' Upper-limit data uses the same colour on screen, in the list and in Excel.
        lstOutputColorUpper = Color.Pink '上限時切り取りデータカラー(お気に入り/集品)
        xlsOutputColorUpper = Color.Pink     '上限時チェック時切り取りデータカラー(EXCEL)

        With fMain
            ' Only view pattern "PT3" shows the wrench-mode panel; every other pattern hides it.
            If .strViewPattern = "PT3" Then
                .pnlSetWrenchMode.Visible = True
            Else
                .pnlSetWrenchMode.Visible = False
            End If
            ' "PT99" shows both RM240 panels together, and every other pattern hides both, so the
            ' two panels are never shown apart here.
            If .strViewPattern = "PT99" Then
                .pnlRM240.Visible = True
                .pnlRM240Reciever.Visible = True
            Else
                .pnlRM240.Visible = False
                .pnlRM240Reciever.Visible = False
            End If
            ' The snug and angle-limit inputs and their data panels are hidden whatever the mode,
            ' leaving only the measurement data panel visible.
            .snug.Visible = False
            .anglelow.Visible = False
            .anglehi.Visible = False
            .rndlow.Visible = False
            .rndhi.Visible = False
            .pApcRndData.Visible = False
            .pnlAngleData.Visible = False
            .pnlMeaData.Visible = True

            ' The send controls appear only when the start mode is master; the same test further
            ' down adds the extra KN unit.
            If intStartWrenchMode = wrenchMode.master Then
                .gSend.Visible = True
                .lblSend.Visible = True

            Else
                .gSend.Visible = False
                .lblSend.Visible = False
            End If

            ' Angle mode switches the lower and upper captions to the angle texts; every other
            ' mode keeps the torque texts.
            Select Case inWrenchMode
                Case wrenchMode.angle
                    .lblOutLowerTorque.Text = My.Resources.LowerAngle
                    .lblOutUpperTorque.Text = My.Resources.UpperAngle
                Case Else
                    .lblOutLowerTorque.Text = My.Resources.Lowertorque
                    .lblOutUpperTorque.Text = My.Resources.Uppertorque
            End Select
            ''Settingsグリッドのヘッダー
            With .dgvOutSettings
                ' Columns are looked up by their designer names. A name that does not match
                ' returns Nothing, and setting HeaderText on it then throws.
                .Columns("clmAddress").HeaderText = My.Resources.clmaddress
                .Columns("clmName").HeaderText = My.Resources.clmName
                ' The three angle-type columns get captions but stay hidden. WriteExcelFormat and
                ' WriteCsvFormat choose their layout from this visibility, so after this call they
                ' use the torque layout.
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

                ' Bookkeeping columns are kept in the grid but never shown.
                .Columns("clmChangeValue").Visible = False
                .Columns("clmPt").Visible = False
                .Columns("comid").Visible = False
                .Columns("clmCnnectWrench").Visible = False
            End With
            ''MeaDataグリッドのヘッダー
            With .dgvOutMeaData
                .Columns("address").HeaderText = My.Resources.clmaddress
                .Columns("ptno").HeaderText = My.Resources.clmName
                .Columns("meadata").HeaderText = My.Resources.meadata
                .Columns("rnddata").HeaderText = My.Resources.rnddata
                .Columns("shimetime").HeaderText = My.Resources.shimetime
                .Columns("shimecnt1").HeaderText = My.Resources.shimecnt1
                .Columns("shimecnt2").HeaderText = My.Resources.shimecnt2
                .Columns("totalshimecnt").HeaderText = My.Resources.totalshimecnt
                ' This header comes from the settings object of fMain, not from the resources, so
                ' it follows the configured free-word text.
                .Columns("freeWord").HeaderText = fMain.xmlSetting.FreeWord
                ' rnddata starts hidden; ChangeGridColumn shows it again for the angle-type modes
                ' and for outputAll.
                .Columns("rnddata").Visible = False
                .Columns("pt").Visible = False
            End With

            ' The list is cleared first so that repeated calls do not stack duplicate unit
            ' entries.
            .cmbMainteTani.Items.Clear()
            .cmbMainteTani.Items.Add("N･m")
            .cmbMainteTani.Items.Add("lbf･in")
            .cmbMainteTani.Items.Add("kgf･cm")
            .cmbMainteTani.Items.Add("kgf･m")
            ' KN is offered only in master start mode, matching the visibility of the send
            ' controls above.
            If intStartWrenchMode = wrenchMode.master Then
                .cmbMainteTani.Items.Add("KN")
            End If

        End With

        '初期画像を表示
        meIcon = My.Resources.adrec

    End Sub

    ''' <summary>
    ''' Fills the settings form from the first selected row of fMain.dgvSetSettings, which means a
    ''' row must be selected, because SelectedRows(0) throws on an empty selection. The tab name
    ''' decides which angle-type value goes into txt6 and which limit pair fills txt1 and txt2.
    ''' SetSetting writes the same fields back.
    ''' </summary>
    Public Overrides Sub ChangeSettingKoumokuName(ByVal f As frmSetting)

        With f

            ' A tab name that matches no case leaves txt6, txt1 and txt2 as they were, while txt3,
            ' txt4 and cmb1 below are still refreshed.
            Select Case f.strTabPageSelectedName
                ' On the plain torque tab, txt6 and its labels are hidden and only the torque
                ' limits are loaded.
                Case "tabPRensato"
                    .lbl6.Visible = False
                    .txt6.Visible = False
                    .lbltxt6.Visible = False
                    .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value
                    .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value
                ' On the angle tab, txt6 carries the snug value and txt1 and txt2 get the angle
                ' limits instead of the torque limits, with the captions changed to match.
                Case "tabPAngle"
                    .lbl6.Visible = True
                    .txt6.Visible = True
                    .lbltxt6.Visible = True
                    .txt6.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value
                    .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("anglelow").Value
                    .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("anglehi").Value
                    .lbl1.Text = My.Resources.LowerAngle
                    .lbl2.Text = My.Resources.UpperAngle
                ' Here txt6 holds rndlow and is captioned as the specified angle.
                Case "tabPNidojime"
                    .lbl6.Visible = True
                    .txt6.Visible = True
                    .lbltxt6.Visible = True
                    .txt6.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value
                    .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value
                    .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value
                    .lbl6.Text = My.Resources.SpecifiedAngle
                ' Here txt6 holds rndhi and is captioned as the tolerance angle.
                Case "tabPNejiKensa"
                    .lbl6.Visible = True
                    .txt6.Visible = True
                    .lbltxt6.Visible = True
                    .txt6.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value
                    .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value
                    .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value
                    .lbl6.Text = My.Resources.ToleranceAngle
            End Select

            ' These three fields are loaded for every tab: management count, send pattern and memo
            ' mode.
            .txt3.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value
            .txt4.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("sendpt").Value
            .cmb1.SelectedItem = fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value
        End With
        '初期画像を表示
        meIcon = My.Resources.adrec
    End Sub

    ''' <summary>
    ''' Writes the settings form back into the selected row of fMain.dgvSetSettings, the reverse of
    ''' ChangeSettingKoumokuName, and keyed by the same tab names. Each tab stores txt6 in exactly
    ''' one of snug, rndlow or rndhi and sets the other two to 0, so a row saved here has at most
    ''' one nonzero angle-type value.
    ''' </summary>
    Public Overrides Sub SetSetting(ByVal f As frmSetting)

        With f

            Select Case f.strTabPageSelectedName
                ' On the torque tab, all three angle-type values are set to 0.
                Case "tabPRensato"
                    fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value = .txt1.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value = .txt2.Text
                ' On the angle tab, txt1 and txt2 go to anglelow and anglehi, so shimetukelow and
                ' shimetukehi keep their earlier values.
                Case "tabPAngle"
                    fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = .txt6.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("anglelow").Value = .txt1.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("anglehi").Value = .txt2.Text
                ' On the nidojime tab, txt6 becomes rndlow, and snug and rndhi are cleared.
                Case "tabPNidojime"
                    fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value = .txt6.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value = .txt1.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value = .txt2.Text
                ' On the nejiKensa tab, txt6 becomes rndhi, and snug and rndlow are cleared.
                Case "tabPNejiKensa"
                    fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndlow").Value = 0
                    fMain.dgvSetSettings.SelectedRows(0).Cells("rndhi").Value = .txt6.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value = .txt1.Text
                    fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value = .txt2.Text
            End Select

            ' Written for every tab, mirroring the three shared fields loaded by
            ' ChangeSettingKoumokuName.
            fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value = .txt3.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("sendpt").Value = .txt4.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value = .cmb1.SelectedItem

        End With

    End Sub

    ''' <summary>
    ''' Relabels the lower and upper captions according to the configured wrench count. "1" changes
    ''' the main form labels, while "4", "8" and "16" change only the matching output control. Any
    ''' other count changes nothing. Only the control that matches the count is dereferenced, so the
    ''' other two arguments are never touched.
    ''' </summary>
    Public Overrides Sub ChangeOutputTorqueLabel(ByVal inWrenchMode As Integer, ByVal inUcOutput4 As ucOutput4, ByVal inUcOutput8 As ucOutput8, ByVal inUcOutput16 As ucOutput16)

        With fMain
            ' NumberOfWrench is compared as text, so the value must be exactly "1", "4", "8" or
            ' "16".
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
    ''' The raw angle column of the measurement grid is shown for angle, nidojime, nejiShime and
    ''' outputAll, and hidden for every other mode.
    ''' </summary>
    Public Overrides Sub ChangeGridColumn(ByVal inWrenchMode As Integer)
        With fMain.dgvOutMeaData
            Select Case inWrenchMode
                Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime, wrenchMode.outputAll
                    .Columns("rnddata").Visible = True

                Case Else
                    .Columns("rnddata").Visible = False

            End Select
        End With


    End Sub

    ''' <summary>
    ''' Sets the limit headers of the settings grid to the torque texts first, then overrides them
    ''' for angle mode, so moving from angle back to any other mode restores the torque captions.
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
    ''' Relabels a single wireless output control: the first argument that is not Nothing, checked
    ''' in the order 4, 8, 16. If several are passed, only the 4 variant changes; if none are
    ''' passed, nothing changes.
    ''' </summary>
    Public Overrides Sub ChangeWirelessKoumokuName(ByVal inWrenchMode As Integer, ByVal inUcOutput4 As ucOutput4, ByVal inUcOutput8 As ucOutput8, ByVal inUcOutput16 As ucOutput16)

        With fMain
            Select Case inWrenchMode
                Case wrenchMode.angle
                    If Not inUcOutput4 Is Nothing Then
                        inUcOutput4.lblLowerTorque.Text = My.Resources.LowerAngle
                        inUcOutput4.lblUpperTorque.Text = My.Resources.UpperAngle
                    ElseIf Not inUcOutput8 Is Nothing Then
                        inUcOutput8.lblLowerTorque.Text = My.Resources.LowerAngle
                        inUcOutput8.lblUpperTorque.Text = My.Resources.UpperAngle
                    ElseIf Not inUcOutput16 Is Nothing Then
                        inUcOutput16.lblLowerTorque.Text = My.Resources.LowerAngle
                        inUcOutput16.lblUpperTorque.Text = My.Resources.UpperAngle
                    End If
                Case Else
                    If Not inUcOutput4 Is Nothing Then
                        inUcOutput4.lblLowerTorque.Text = My.Resources.Lowertorque
                        inUcOutput4.lblUpperTorque.Text = My.Resources.Uppertorque
                    ElseIf Not inUcOutput8 Is Nothing Then
                        inUcOutput8.lblLowerTorque.Text = My.Resources.Lowertorque
                        inUcOutput8.lblUpperTorque.Text = My.Resources.Uppertorque
                    ElseIf Not inUcOutput16 Is Nothing Then
                        inUcOutput16.lblLowerTorque.Text = My.Resources.Lowertorque
                        inUcOutput16.lblUpperTorque.Text = My.Resources.Uppertorque
                    End If
            End Select
        End With


    End Sub

    ''' <summary>
    ''' Leaves the connection settings form unchanged for this class.
    ''' </summary>
    Public Overrides Sub ChangeKoumokuConnectionSettings(ByVal f As frmConnectionSettings)

    End Sub

    ''' <summary>
    ''' Opens a new workbook and writes one block for each row of dgvOutSettings. A block holds
    ''' label/value header pairs in columns A and B, followed by that row's records laid across the
    ''' sheet in bands of 50. Here columnCnt is the sheet row offset of the current block and rowCnt
    ''' is the sheet column, because Excel's Cells takes the row first. The workbook is left open
    ''' and visible; nothing is saved here.
    ''' </summary>
    Public Overrides Sub WriteExcelFormat()

        ' A late-bound COM object, so every Excel call below is resolved at run time.
        Dim xlsApp As Object = Nothing

        Dim rowCnt As Integer = 0
        Dim columnCnt As Integer = 0
        ' One block is written for each settings row.
        Dim dispRowCnt As Integer = fMain.dgvOutSettings.Rows.Count
        ' The torque layout is used unless an angle-type column is visible.
        Dim wrenchMode As wrenchMode = CBuildClass.wrenchMode.torque
        Dim itemCount As Integer = 0
        Dim dataItemCount As Integer = 0
        ' dispRow is still 0 when the mode is detected below, so the layout comes from the first
        ' settings row.
        Dim dispRow As Integer


        Try

            'Excel起動
            fMain.Cursor = Cursors.WaitCursor
            fMain.ProgressBar1.Visible = True
            ' Maximum is the row count of dtOutputData, and each written record adds one step.
            fMain.ProgressBar1.Maximum = dtOutputData.Rows.Count
            fMain.ProgressBar1.Value = 0
            ' Starts a new Excel instance; if Excel cannot be created, the exception goes to the
            ' Catch below.
            xlsApp = CreateObject("Excel.Application")

            'マクロが使えるようにセキュリティ設定を行う必要あり
            '新しいブックの作成
            Dim objBook As Object
            objBook = xlsApp.WorkBooks.Add()
            Dim xlsSheet As Object
            ' Everything is written to the first worksheet of the new workbook.
            xlsSheet = objBook.WorkSheets(1)

            ' Checks clmRnd, clmRndLow and clmRndHi in that order; a cell's Visible follows its
            ' column. The mode found here is used for every block, not chosen again for each row.
            If fMain.dgvOutSettings.Rows(dispRow).Cells("clmRnd").Visible = True Then
                wrenchMode = CBuildClass.wrenchMode.angle
            ElseIf fMain.dgvOutSettings.Rows(dispRow).Cells("clmRndLow").Visible = True Then
                wrenchMode = CBuildClass.wrenchMode.nidojime
            ElseIf fMain.dgvOutSettings.Rows(dispRow).Cells("clmRndHi").Visible = True Then
                wrenchMode = CBuildClass.wrenchMode.nejiShime
            End If

            ''Settingsデータを書き込み
            If dispRowCnt > 0 Then

                columnCnt = 0
                For dispRow = 0 To dispRowCnt - 1

                    ' Each settings row is marked as selected in the grid while its block is
                    ' written.
                    fMain.dgvOutSettings.Rows(dispRow).Selected = True

                    '測定条件名
                    With xlsSheet
                        ' The sheet name is set from the text of fMain.t2 on every pass, to the
                        ' same value each time.
                        .Name = fMain.t2.Text
                        ' Header rows 1 to 3 of the block are the same in every layout: file name,
                        ' date and tightening range.
                        .Cells(columnCnt + 1, 1).Value = My.Resources.Headder_FileName
                        .Cells(columnCnt + 1, 2).Value = fMain.txtOutMeiFileName.Text

                        .Cells(columnCnt + 2, 1).Value = My.Resources.Headder_date
                        .Cells(columnCnt + 2, 2).Value = fMain.txtOutMeiOpenDataFile.Text

                        .Cells(columnCnt + 3, 1).Value = fMain.lblOutMeiShimetsukeHani.Text & "："
                        .Cells(columnCnt + 3, 2).Value = fMain.txtOutMeiShimetsukeHani.Text

                        ' The angle-type layouts insert the angle value at header row 4 and push
                        ' every later pair down one row, so their header ends at row 14 instead of
                        ' 13.
                        Select Case wrenchMode
                            Case CBuildClass.wrenchMode.angle, CBuildClass.wrenchMode.nidojime, CBuildClass.wrenchMode.nejiShime

                                Select Case wrenchMode
                                    Case CBuildClass.wrenchMode.angle
                                        ' The row's single angle-type value comes from whichever
                                        ' column matches the detected mode.
                                        .Cells(columnCnt + 4, 1).Value = fMain.dgvOutSettings.Columns("clmRnd").HeaderText & "："
                                        .Cells(columnCnt + 4, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmRnd").Value.ToString
                                    Case CBuildClass.wrenchMode.nidojime
                                        .Cells(columnCnt + 4, 1).Value = fMain.dgvOutSettings.Columns("clmRndLow").HeaderText & "："
                                        .Cells(columnCnt + 4, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmRndLow").Value.ToString
                                    Case CBuildClass.wrenchMode.nejiShime
                                        .Cells(columnCnt + 4, 1).Value = fMain.dgvOutSettings.Columns("clmRndHi").HeaderText & "："
                                        .Cells(columnCnt + 4, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmRndHi").Value.ToString
                                End Select

                                .Cells(columnCnt + 5, 1).Value = fMain.dgvOutSettings.Columns("clmShimeLow1").HeaderText & "："
                                .Cells(columnCnt + 5, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeLow1").Value.ToString

                                .Cells(columnCnt + 6, 1).Value = fMain.dgvOutSettings.Columns("clmShimeHi1").HeaderText & "："
                                .Cells(columnCnt + 6, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeHi1").Value.ToString

                                .Cells(columnCnt + 7, 1).Value = fMain.dgvOutSettings.Columns("clmShimeCnt").HeaderText & "："
                                .Cells(columnCnt + 7, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeCnt").Value

                                .Cells(columnCnt + 8, 1).Value = My.Resources.Headder_Unit
                                .Cells(columnCnt + 8, 2).Value = "(" & fMain.txtOutMeiTani.Text & ")"

                                .Cells(columnCnt + 9, 1).Value = fMain.lblOutMeiUnitCode.Text & "："
                                .Cells(columnCnt + 9, 2).Value = fMain.txtOutMeiUnitCode.Text

                                .Cells(columnCnt + 10, 1).Value = fMain.lblOutTotalCount.Text & "："
                                .Cells(columnCnt + 10, 2).Value = fMain.txtOutMeiWrenchName.Text

                                .Cells(columnCnt + 11, 1).Value = My.Resources.Headder_Production
                                ' The production number is joined from its two parts with a
                                ' hyphen; for example "A12" and "3" give "A12-3".
                                .Cells(columnCnt + 11, 2).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text

                                .Cells(columnCnt + 12, 1).Value = fMain.lblOutMeiWrenchType.Text & "："
                                .Cells(columnCnt + 12, 2).Value = fMain.txtOutMeiWrenchType.Text

                                .Cells(columnCnt + 13, 1).Value = My.Resources.Headder_Name
                                .Cells(columnCnt + 13, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmName").Value

                                .Cells(columnCnt + 14, 1).Value = My.Resources.Headder_Worker
                                .Cells(columnCnt + 14, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmWorker").Value

                                ' itemCount is the first record row of the block (15, one past
                                ' header row 14), and dataItemCount is the block height used to
                                ' step to the next block.
                                itemCount = 15
                                dataItemCount = 18
                            Case Else
                                .Cells(columnCnt + 4, 1).Value = fMain.dgvOutSettings.Columns("clmShimeLow1").HeaderText & "："
                                .Cells(columnCnt + 4, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeLow1").Value.ToString

                                .Cells(columnCnt + 5, 1).Value = fMain.dgvOutSettings.Columns("clmShimeHi1").HeaderText & "："
                                .Cells(columnCnt + 5, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeHi1").Value.ToString

                                .Cells(columnCnt + 6, 1).Value = fMain.dgvOutSettings.Columns("clmShimeCnt").HeaderText & "："
                                .Cells(columnCnt + 6, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeCnt").Value

                                .Cells(columnCnt + 7, 1).Value = My.Resources.Headder_Unit
                                .Cells(columnCnt + 7, 2).Value = "(" & fMain.txtOutMeiTani.Text & ")"

                                .Cells(columnCnt + 8, 1).Value = fMain.lblOutMeiUnitCode.Text & "："
                                .Cells(columnCnt + 8, 2).Value = fMain.txtOutMeiUnitCode.Text

                                .Cells(columnCnt + 9, 1).Value = fMain.lblOutTotalCount.Text & "："
                                .Cells(columnCnt + 9, 2).Value = fMain.txtOutMeiWrenchName.Text

                                .Cells(columnCnt + 10, 1).Value = My.Resources.Headder_Production
                                .Cells(columnCnt + 10, 2).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text

                                .Cells(columnCnt + 11, 1).Value = fMain.lblOutMeiWrenchType.Text & "："
                                .Cells(columnCnt + 11, 2).Value = fMain.txtOutMeiWrenchType.Text

                                .Cells(columnCnt + 12, 1).Value = My.Resources.Headder_Name
                                .Cells(columnCnt + 12, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmName").Value

                                .Cells(columnCnt + 13, 1).Value = My.Resources.Headder_Worker
                                .Cells(columnCnt + 13, 2).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmWorker").Value

                                ' The torque layout has one header row less, so records start at
                                ' row 14.
                                itemCount = 14
                                dataItemCount = 17

                        End Select

                    End With

                    '測定データ書き込み
                    Dim strPt As String = ""
                    ' DataView.Table returns the whole underlying table, so the Select below
                    ' ignores any filter on the view and applies only its own expression.
                    Dim dv As DataView = TryCast(fMain.dgvOutMeaData.DataSource, DataView)
                    Dim dt As DataTable = dv.Table
                    Dim dr() As DataRow
                    If fMain.cmbID.Enabled = True Then
                        ' With the ID combo enabled, records are filtered by comID and by this
                        ' row's address, and an empty combo text becomes 0. For example, ID "3"
                        ' and address 12 give "comID = '3' AND address = '12'". Sorting by
                        ' shimetime puts the bands in time order.
                        dr = dt.Select(String.Format("comID = '{0}' AND address = '{1}'", IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text), fMain.dgvOutSettings.Rows(dispRow).Cells("clmAddress").Value), "shimetime")
                    Else
                        ' Without the ID combo, records are matched by address alone.
                        dr = dt.Select(String.Format("address = '{0}'", fMain.dgvOutSettings.Rows(dispRow).Cells("clmAddress").Value), "shimetime")
                    End If

                    ' i counts this settings row's records; it supplies the running index written
                    ' in each band and triggers the 50-record wrap.
                    Dim i As Integer = 0
                    ' Holds the last parsed time, so the band caption can show its date.
                    Dim dt_shimetime As Date

                    ' Records start in column B, leaving column A of the band rows for the
                    ' caption.
                    rowCnt = 2
                    For Each r As DataRow In dr

                        ' After every 50 records (i = 50, 100, …), the band is closed and a new
                        ' band starts below it, so one band holds at most 50 records in columns B
                        ' to AY.
                        If i > 0 And i Mod 50 = 0 Then
                            With xlsSheet
                                ' strPt and dt_shimetime still hold the last record of the band
                                ' just filled, so the caption comes from that record.
                                .Cells(columnCnt + itemCount + 0, 1).Value = strPt
                                ' Angle-type bands are 5 rows tall (index, value, angle, time,
                                ' free word) and torque bands are 4. The date caption sits on the
                                ' time row, and columnCnt moves down by one band. For example, in
                                ' torque mode with itemCount 14, the first band uses rows 14 to
                                ' 17; at the 51st record, its captions go to A14 and A16, and the
                                ' second band uses rows 18 to 21.
                                Select Case wrenchMode
                                    Case CBuildClass.wrenchMode.angle, CBuildClass.wrenchMode.nidojime, CBuildClass.wrenchMode.nejiShime
                                        .Cells(columnCnt + itemCount + 3, 1).Value = dt_shimetime.ToShortDateString
                                        columnCnt = columnCnt + 5
                                    Case Else
                                        .Cells(columnCnt + itemCount + 2, 1).Value = dt_shimetime.ToShortDateString
                                        columnCnt = columnCnt + 4
                                End Select
                            End With
                            ' Each new band starts again in column B.
                            rowCnt = 2
                        End If

                        ' The pt of the latest record is kept so it can be written as the band
                        ' caption.
                        strPt = r("pt")
                        ' Date.Parse uses the current culture; a shimetime that cannot be parsed
                        ' throws, and the Catch then ends the whole export.
                        dt_shimetime = Date.Parse(r("shimetime"))

                        ' The index runs on across bands, so the second band starts at 51.
                        xlsSheet.Cells(columnCnt + itemCount, rowCnt).Value = i + 1
                        xlsSheet.Cells(columnCnt + itemCount + 1, rowCnt).Value = r("meadata")

                        ' Both limit tests compare absolute values and read back the cell just
                        ' written. A reading at or above |upper| gets the upper fill, and one
                        ' below |lower| gets palette index 36. For example, with limits 40 and 50,
                        ' −52 gets the upper fill and 39.9 gets index 36.
                        If Math.Abs(xlsSheet.Cells(columnCnt + itemCount + 1, rowCnt).Value) >= Math.Abs(fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeHi1").Value) Then
                            With xlsSheet.Cells(columnCnt + itemCount + 1, rowCnt)
                                .Interior.Color = &H8080FF
                            End With
                        End If

                        ' If |lower| is greater than |upper|, a value can pass both tests, and
                        ' this second fill replaces the first.
                        If Math.Abs(xlsSheet.Cells(columnCnt + itemCount + 1, rowCnt).Value) < Math.Abs(fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeLow1").Value) Then
                            With xlsSheet.Cells(columnCnt + itemCount + 1, rowCnt)
                                .Interior.ColorIndex = 36
                            End With
                        End If

                        ' Each mode adds its own columns after the reading; only the angle-type
                        ' modes write rnddata.
                        Select Case wrenchMode
                            Case CBuildClass.wrenchMode.angle
                                With xlsSheet.Cells(columnCnt + itemCount + 1, rowCnt).Interior
                                    ' −4142 is Excel's no-fill value, so in angle mode the torque
                                    ' reading loses any highlight set above.
                                    .ColorIndex = -4142
                                End With

                                xlsSheet.Cells(columnCnt + itemCount + 2, rowCnt).Value = r("rnddata")

                                ' In angle mode, the angle value is compared with clmShimeHi1,
                                ' whose header ChangeOutputKoumokuName sets to the upper-angle
                                ' caption. Only values strictly above it are marked.
                                If Math.Abs(xlsSheet.Cells(columnCnt + itemCount + 2, rowCnt).Value) > Math.Abs(fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeHi1").Value) Then
                                    With xlsSheet.Cells(columnCnt + itemCount + 2, rowCnt)
                                        .Interior.Color = &H8080FF
                                    End With
                                End If

                                ' Only the time goes in the band; the date appears once, in the
                                ' band caption.
                                xlsSheet.Cells(columnCnt + itemCount + 3, rowCnt).Value = dt_shimetime.ToLongTimeString

                                xlsSheet.Cells(columnCnt + itemCount + 4, rowCnt).Value = r("freeWord")

                                ' This reassigns the value the header already set, so the block
                                ' height stays the same with or without records.
                                dataItemCount = 18
                            Case CBuildClass.wrenchMode.nidojime

                                ' In nidojime mode, the angle value is written without any limit
                                ' check.
                                xlsSheet.Cells(columnCnt + itemCount + 2, rowCnt).Value = r("rnddata")

                                xlsSheet.Cells(columnCnt + itemCount + 3, rowCnt).Value = dt_shimetime.ToLongTimeString


                                xlsSheet.Cells(columnCnt + itemCount + 4, rowCnt).Value = r("freeWord")

                                dataItemCount = 18
                            Case CBuildClass.wrenchMode.nejiShime

                                xlsSheet.Cells(columnCnt + itemCount + 2, rowCnt).Value = r("rnddata")

                                ' In nejiShime mode, the angle value is checked against the row's
                                ' clmRndHi value, again only for strictly greater values.
                                If Math.Abs(xlsSheet.Cells(columnCnt + itemCount + 2, rowCnt).Value) > Math.Abs(fMain.dgvOutSettings.Rows(dispRow).Cells("clmRndHi").Value) Then
                                    With xlsSheet.Cells(columnCnt + itemCount + 2, rowCnt)
                                        .Interior.Color = &H8080FF
                                    End With
                                End If


                                xlsSheet.Cells(columnCnt + itemCount + 3, rowCnt).Value = dt_shimetime.ToLongTimeString

                                xlsSheet.Cells(columnCnt + itemCount + 4, rowCnt).Value = r("freeWord")

                                dataItemCount = 18
                            ' The torque layout has no angle column, so time and free word move up
                            ' one row.
                            Case Else
                                xlsSheet.Cells(columnCnt + itemCount + 2, rowCnt).Value = dt_shimetime.ToLongTimeString

                                xlsSheet.Cells(columnCnt + itemCount + 3, rowCnt).Value = r("freeWord")

                                dataItemCount = 17
                        End Select

                        rowCnt = rowCnt + 1
                        i = i + 1
                        ' The progress bar advances one step per record written.
                        fMain.ProgressBar1.Value = fMain.ProgressBar1.Value + 1
                    Next


                    ' A settings row with no record gets no caption.
                    If dr.Length > 0 Then
                        With xlsSheet
                            ' Caption for the last, possibly partial band, taken from that band's
                            ' final record.
                            .Cells(columnCnt + itemCount, 1).Value = strPt

                            Select Case wrenchMode
                                Case CBuildClass.wrenchMode.angle, CBuildClass.wrenchMode.nidojime, CBuildClass.wrenchMode.nejiShime
                                    .Cells(columnCnt + itemCount + 3, 1).Value = dt_shimetime.ToShortDateString
                                Case Else
                                    .Cells(columnCnt + itemCount + 2, 1).Value = dt_shimetime.ToShortDateString
                            End Select

                        End With
                    End If

                    ' The next settings row starts dataItemCount + 1 rows below this block's first
                    ' data row. In torque mode: header rows 1–13, data rows 14–17, next header at
                    ' row 19, with row 18 blank. In the angle-type modes: header rows 1–14, data
                    ' rows 15–19, next header directly at row 20. dataItemCount is set with the
                    ' header, so a settings row with no record keeps the same block height.
                    columnCnt = columnCnt + (dataItemCount + 1)

                Next dispRow
            End If

            ' Column A holds the header labels and column B their values, so both are widened.
            xlsSheet.Columns("A:A").ColumnWidth = 18
            xlsSheet.Columns("B:B").ColumnWidth = 16.5

            'Excel表示
            xlsApp.visible = True

        Catch ex As Exception
            ' Any exception, including one raised by Excel, is shown as a message, and the Excel
            ' instance is passed to QuitExcel; on this path Excel was never made visible.
            MsgBox(ex.Message)
            QuitExcel(xlsApp)
        Finally
            ' Runs on success and on failure, so the progress bar and the wait cursor never stay
            ' on.
            fMain.ProgressBar1.Visible = False
            fMain.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same per-settings-row blocks as WriteExcelFormat, in a compact form. Header
    ''' values go into column A without labels, and each record takes its own sheet row with its
    ''' fields across the columns, with no 50-record bands and no highlighting. It builds a workbook
    ''' that is left open in Excel, and does not write a file.
    ''' </summary>
    Public Overrides Sub WriteCsvFormat()

        Dim xlsApp As Object = Nothing

        Dim rowCnt As Integer = 0
        Dim columnCnt As Integer = 0
        Dim dispRowCnt As Integer = fMain.dgvOutSettings.Rows.Count
        ' The torque layout is used unless an angle-type column is visible.
        Dim wrenchMode As wrenchMode = CBuildClass.wrenchMode.torque

        Dim itemCount As Integer = 0
        Dim dataItemCount As Integer = 0
        Dim dispRow As Integer

        Try
            'Excel起動
            fMain.Cursor = Cursors.WaitCursor
            fMain.ProgressBar1.Visible = True
            fMain.ProgressBar1.Maximum = dtOutputData.Rows.Count
            fMain.ProgressBar1.Value = 0
            xlsApp = CreateObject("Excel.Application")



            'マクロが使えるようにセキュリティ設定を行う必要あり
            '新しいブックの作成
            Dim objBook As Object
            objBook = xlsApp.WorkBooks.Add
            Dim xlsSheet As Object
            xlsSheet = objBook.WorkSheets(1)


            ' The mode is detected from the first settings row only, as in WriteExcelFormat, and
            ' applied to every block.
            If fMain.dgvOutSettings.Rows(dispRow).Cells("clmRnd").Visible = True Then
                wrenchMode = CBuildClass.wrenchMode.angle
            ElseIf fMain.dgvOutSettings.Rows(dispRow).Cells("clmRndLow").Visible = True Then
                wrenchMode = CBuildClass.wrenchMode.nidojime
            ElseIf fMain.dgvOutSettings.Rows(dispRow).Cells("clmRndHi").Visible = True Then
                wrenchMode = CBuildClass.wrenchMode.nejiShime
            End If

            ''Settingsデータを書き込み
            If dispRowCnt > 0 Then

                columnCnt = 0
                For dispRow = 0 To dispRowCnt - 1

                    'Settingsデータを書き込み
                    fMain.dgvOutSettings.Rows(dispRow).Selected = True

                    '測定条件名
                    With xlsSheet
                        .Name = fMain.t2.Text
                        ' Header rows 1 to 8 hold the values only: file name, date, range, unit,
                        ' unit code, wrench name, production number and row name.
                        .Cells(columnCnt + 1, 1).Value = fMain.txtOutMeiFileName.Text
                        .Cells(columnCnt + 2, 1).Value = fMain.txtOutMeiOpenDataFile.Text
                        .Cells(columnCnt + 3, 1).Value = fMain.txtOutMeiShimetsukeHani.Text
                        .Cells(columnCnt + 4, 1).Value = "(" & fMain.txtOutMeiTani.Text & ")"
                        .Cells(columnCnt + 5, 1).Value = fMain.txtOutMeiUnitCode.Text
                        .Cells(columnCnt + 6, 1).Value = fMain.txtOutMeiWrenchName.Text
                        .Cells(columnCnt + 7, 1).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text
                        .Cells(columnCnt + 8, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmName").Value.ToString
                        ' Gives the row-2 value a year/month/day and h:mm:ss display format.
                        .Cells(columnCnt + 2, 1).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"

                        Select Case wrenchMode
                            ' The angle-type layouts add the angle value as row 9, so the limits,
                            ' count and worker move down one row.
                            Case CBuildClass.wrenchMode.angle, CBuildClass.wrenchMode.nidojime, CBuildClass.wrenchMode.nejiShime

                                Select Case wrenchMode
                                    Case CBuildClass.wrenchMode.angle
                                        .Cells(columnCnt + 9, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmRnd").Value.ToString
                                    Case CBuildClass.wrenchMode.nidojime
                                        .Cells(columnCnt + 9, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmRndLow").Value.ToString
                                    Case CBuildClass.wrenchMode.nejiShime
                                        .Cells(columnCnt + 9, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmRndHi").Value.ToString
                                End Select

                                .Cells(columnCnt + 10, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeLow1").Value.ToString
                                .Cells(columnCnt + 11, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeHi1").Value.ToString
                                .Cells(columnCnt + 12, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeCnt").Value
                                .Cells(columnCnt + 13, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmWorker").Value

                                ' itemCount is the first record row, one past the 13-row header.
                                ' Setting dataItemCount here fixes the spacing even when the row
                                ' has no records.
                                itemCount = 14
                                dataItemCount = 13
                            Case Else
                                .Cells(columnCnt + 9, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeLow1").Value.ToString
                                .Cells(columnCnt + 10, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeHi1").Value.ToString
                                .Cells(columnCnt + 11, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmShimeCnt").Value
                                .Cells(columnCnt + 12, 1).Value = fMain.dgvOutSettings.Rows(dispRow).Cells("clmWorker").Value

                                itemCount = 13
                                ' In the torque layout, the header ends at row 12 and records
                                ' start at row 13.
                                dataItemCount = 12
                        End Select
                    End With

                    '測定データ書き込み
                    Dim dv As DataView = TryCast(fMain.dgvOutMeaData.DataSource, DataView)
                    Dim dt As DataTable = dv.Table
                    Dim dr() As DataRow

                    If fMain.cmbID.Enabled = True Then
                        ' The filter is the same as in WriteExcelFormat, but the sort is by
                        ' totalshimecnt and then by shimetime.
                        dr = dt.Select(String.Format("comID = '{0}' AND address = '{1}'", IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text), fMain.dgvOutSettings.Rows(dispRow).Cells("clmAddress").Value), "totalshimecnt,shimetime")
                    Else
                        dr = dt.Select(String.Format("address = '{0}'", fMain.dgvOutSettings.Rows(dispRow).Cells("clmAddress").Value), "totalshimecnt,shimetime")
                    End If


                    ' rowCnt stays 1 here: every record starts in column A, and columnCnt moves
                    ' down one row per record.
                    rowCnt = 1
                    For Each r As DataRow In dr

                        ' Angle-type column order is pt, meadata, rnddata, shimetime, shimecnt1,
                        ' shimecnt2, totalshimecnt, freeWord; the torque layout leaves out
                        ' rnddata, so the fields from shimetime on move left one column.
                        xlsSheet.Cells(columnCnt + itemCount, rowCnt).Value = r("pt")
                        xlsSheet.Cells(columnCnt + itemCount, rowCnt + 1).Value = r("meadata")

                        Select Case wrenchMode
                            Case CBuildClass.wrenchMode.angle, CBuildClass.wrenchMode.nidojime, CBuildClass.wrenchMode.nejiShime
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 2).Value = r("rnddata")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 3).Value = r("shimetime")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 4).Value = r("shimecnt1")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 5).Value = r("shimecnt2")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 6).Value = r("totalshimecnt")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 7).Value = r("freeWord")
                                ' The shimetime cell gets the same date-and-time display format as
                                ' header row 2.
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 3).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"
                                dataItemCount = 13
                            Case Else
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 2).Value = r("shimetime")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 3).Value = r("shimecnt1")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 4).Value = r("shimecnt2")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 5).Value = r("totalshimecnt")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 6).Value = r("freeWord")
                                xlsSheet.Cells(columnCnt + itemCount, rowCnt + 2).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"
                                dataItemCount = 12
                        End Select

                        ' The next record goes on the next sheet row.
                        columnCnt = columnCnt + 1
                        fMain.ProgressBar1.Value = fMain.ProgressBar1.Value + 1
                    Next

                    ' The next settings block starts dataItemCount + 1 rows on. Example in torque
                    ' mode with 5 records: header rows 1–12, records in rows 13–17, columnCnt
                    ' becomes 5 + 13 = 18, and the next header starts at row 19, leaving row 18
                    ' blank. With no records the next header starts at row 14, after one blank row.
                    columnCnt = columnCnt + (dataItemCount + 1)

                Next dispRow
            End If

            ' Only column A is widened, because the header values all sit there.
            xlsSheet.Columns("A:A").ColumnWidth = 18

            'Excel表示
            xlsApp.visible = True

        Catch ex As Exception
            ' Errors are handled as in WriteExcelFormat: a message, then QuitExcel on the
            ' instance.
            MsgBox(ex.Message)
            QuitExcel(xlsApp)
        Finally
            fMain.ProgressBar1.Visible = False
            fMain.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Writes one flat list instead of per-settings-row blocks. A 7-row header from the main form
    ''' goes into column A, and every matching record follows, one per row from row 9. rnddata is
    ''' always included, whatever the wrench mode.
    ''' </summary>
    Public Overrides Sub WriteCsvMemory()

        Dim xlsApp As Object = Nothing

        Dim rowCnt As Integer = 0
        Dim justStartRow As Integer = 0
        ' This count comes from the rows of dgvOutMeaData, not from the settings grid; when it is
        ' 0, only an empty workbook is shown.
        Dim dispRowCnt As Integer = fMain.dgvOutMeaData.Rows.Count
        ' The first record row; row 8 stays blank between the header and the data.
        Dim startRow As Integer = 9

        Try
            fMain.Cursor = Cursors.WaitCursor
            fMain.ProgressBar1.Visible = True
            fMain.ProgressBar1.Maximum = dtOutputData.Rows.Count
            fMain.ProgressBar1.Value = 0
            xlsApp = CreateObject("Excel.Application")

            'マクロが使えるようにセキュリティ設定を行う必要あり
            Dim objBook As Object
            objBook = xlsApp.WorkBooks.Add()
            Dim xlsSheet As Object
            xlsSheet = objBook.WorkSheets(1)

            ''Settingsデータを書き込み
            If dispRowCnt > 0 Then

                ' The header uses offset 0; afterwards, justStartRow counts the records written.
                justStartRow = 0
                With xlsSheet
                    .Name = fMain.t2.Text
                    .Cells(justStartRow + 1, 1).Value = fMain.txtOutMeiFileName.Text
                    .Cells(justStartRow + 2, 1).Value = fMain.txtOutMeiOpenDataFile.Text
                    .Cells(justStartRow + 3, 1).Value = fMain.txtOutMeiShimetsukeHani.Text
                    .Cells(justStartRow + 4, 1).Value = "(" & fMain.txtOutMeiTani.Text & ")"
                    .Cells(justStartRow + 5, 1).Value = fMain.txtOutMeiUnitCode.Text
                    .Cells(justStartRow + 6, 1).Value = fMain.txtOutMeiWrenchName.Text
                    .Cells(justStartRow + 7, 1).Value = fMain.txtOutMeiSeiban1.Text & "-" & fMain.txtOutMeiSeiban2.Text
                    ' Row 2 gets the same date-and-time display format used by the other exports.
                    .Cells(justStartRow + 2, 1).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"


                End With

                '測定データ書き込み
                Dim dv As DataView = TryCast(fMain.dgvOutMeaData.DataSource, DataView)
                Dim dt As DataTable = dv.Table
                Dim dr() As DataRow

                If fMain.cmbID.Enabled = True Then
                    ' With the ID combo enabled, only that comID is exported, with an empty combo
                    ' text treated as 0; there is no address filter here.
                    dr = dt.Select(String.Format("comID = '{0}'", IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text)), "totalshimecnt, shimetime")
                Else
                    ' Without the ID combo, no filter expression is given and all rows of the
                    ' table are only sorted.
                    dr = dt.Select("", "totalshimecnt, shimetime")
                End If


                rowCnt = 1
                For Each r As DataRow In dr

                    ' Record k (counting from 0) goes on row 9 + k, because justStartRow is
                    ' incremented after each record.
                    xlsSheet.Cells(justStartRow + startRow, rowCnt).Value = r("pt")
                    xlsSheet.Cells(justStartRow + startRow, rowCnt + 1).Value = r("meadata")
                    xlsSheet.Cells(justStartRow + startRow, rowCnt + 2).Value = r("rnddata")
                    xlsSheet.Cells(justStartRow + startRow, rowCnt + 3).Value = r("shimetime")
                    xlsSheet.Cells(justStartRow + startRow, rowCnt + 4).Value = r("shimecnt1")
                    xlsSheet.Cells(justStartRow + startRow, rowCnt + 5).Value = r("shimecnt2")
                    xlsSheet.Cells(justStartRow + startRow, rowCnt + 6).Value = r("totalshimecnt")
                    ' The shimetime column gets the date-and-time display format.
                    xlsSheet.Cells(justStartRow + startRow, rowCnt + 3).NumberFormatLocal = "yyyy""/""m""/""d""/"" h"":""mm"":""ss"

                    justStartRow = justStartRow + 1

                    fMain.ProgressBar1.Value = fMain.ProgressBar1.Value + 1


                Next


            End If

            ' Only column A is widened, matching WriteCsvFormat.
            xlsSheet.Columns("A:A").ColumnWidth = 18
            '画面表示
            xlsApp.visible = True

        Catch ex As Exception
            ' On failure the message is shown and the instance is passed to QuitExcel; the Finally
            ' below still restores the UI.
            MsgBox(ex.Message)
            QuitExcel(xlsApp)
        Finally
            fMain.ProgressBar1.Visible = False
            fMain.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Returns the measurement text as given, so values reach the output without conversion.
    ''' </summary>
    Public Overrides Function ConvertMeaData(ByVal d As String) As String

        Return d

    End Function

    ''' <summary>
    ''' Returns the angle-type text as given, without conversion.
    ''' </summary>
    Public Overrides Function ConvertRndData(ByVal d As String) As String

        Return d

    End Function

End Class
