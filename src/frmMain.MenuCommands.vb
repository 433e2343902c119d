' Handles the main form's menu, toolbar and button commands. It saves or exports data according to
' the mode held in cM.strNowMode, switches that mode through cM.ChangeMenu, and sends connect,
' read, write, clear and mode commands to the wrench through rensato. It also rebuilds the output
' tab for the configured number of wrenches. File writing is left to oBuild; these handlers choose
' paths and refuse empty grids. Several handlers stop tmrActive while a modal dialog is open when
' xmlSetting.FreeWordUmu is set, and restart it at the end.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " TabPage制御 "

    ''' <summary>
    ''' Picks the save target from cM.strNowMode: "settings", "output", "mante" and "proofread" each
    ''' open their own SaveFileDialog and hand the chosen path to a different oBuild writer. Any
    ''' other mode value saves nothing, but the timer is still paused and restarted.
    ''' </summary>
    Private Sub mnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSave.Click, tsSave.Click

        ' The timer stays off for the whole handler and is turned back on at the end only while
        ' FreeWordUmu is still set.
        If xmlSetting.FreeWordUmu Then
            tmrActive.Enabled = False
        End If

        Select Case cM.strNowMode
            '設定モード
            Case "settings"
                ' Exit Select rather than Exit Sub is used, so the timer re-enable at the end of
                ' the method still runs when the settings were never read.
                If Not (cM.bRead) Then
                    MsgBox(My.Resources.msgNotReadSetting)
                    'フリーワード表示時に検出したため、処理追加
                    Exit Select
                End If

                Dim objSave As New SaveFileDialog
                ' The angle, double-tightening and screw-inspection tabs use Filter1; every other
                ' tab, including tabPRensato, uses Filter2.
                Select Case tabWrenchMode.SelectedTab.Name
                    'HTW角度   角度検査・締付回数
                    Case "tabPAngle", "tabPNidojime", "tabPNejiKensa"
                        objSave.Filter = My.Resources.ofd_Filter1
                    Case Else
                        objSave.Filter = My.Resources.ofd_Filter2
                End Select

                objSave.FilterIndex = 1
                objSave.AddExtension = True
                objSave.Title = My.Resources.ofd_Title
                ' DoEvents lets queued window messages run before the modal dialog opens, and
                ' again after it closes before the write starts.
                Application.DoEvents()

                If objSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    oBuild.SetSettingsDataToFile(objSave.FileName)
                    MsgBox(My.Resources.msgEnd)
                End If

            Case "output"
                ' The output save needs at least one measured row; the message uses assemblyName
                ' as its caption.
                If dgvOutMeaData.Rows.Count = 0 Then
                    MsgBox(My.Resources.msgNotExist, , assemblyName)
                    Exit Select
                End If

                Dim objSaveOut As New SaveFileDialog

                objSaveOut.Filter = My.Resources.ofd_Filter3
                objSaveOut.FilterIndex = 1
                objSaveOut.AddExtension = True
                objSaveOut.Title = My.Resources.ofd_Title
                Application.DoEvents()

                If objSaveOut.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    ' Commits a settings cell still in edit mode so its value is in the grid when
                    ' SaveCsvData runs.
                    dgvOutSettings.EndEdit()
                    oBuild.SaveCsvData(objSaveOut.FileName)
                    MsgBox(My.Resources.msgEnd)
                End If
            ' Unlike the settings and output cases, maintenance and proofread saves have no guard
            ' and write whatever oBuild currently holds.
            Case "mante"
                Dim objSaveMante As New SaveFileDialog

                objSaveMante.Filter = My.Resources.ofd_Filter5
                objSaveMante.FilterIndex = 1
                objSaveMante.AddExtension = True
                objSaveMante.Title = My.Resources.ofd_Title
                Application.DoEvents()

                If objSaveMante.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    oBuild.SetMentenanseDataToFile(objSaveMante.FileName)
                    MsgBox(My.Resources.msgEnd)
                End If

            Case "proofread"
                Dim objSavePrf As New SaveFileDialog

                objSavePrf.Filter = My.Resources.ofd_Filter6
                objSavePrf.FilterIndex = 1
                objSavePrf.AddExtension = True
                objSavePrf.Title = My.Resources.ofd_Title
                Application.DoEvents()

                If objSavePrf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    oBuild.SetProofreadDataToFile(objSavePrf.FileName)
                    MsgBox(My.Resources.msgEnd)
                End If

        End Select

        If xmlSetting.FreeWordUmu Then
            tmrActive.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The empty-grid check runs before the timer is paused, so an early exit leaves tmrActive
    ''' untouched. With settings rows present, a TransferType of exactly "EXCEL" writes Excel format
    ''' and any other value writes CSV. Without settings rows, WriteCsvMemory is used instead.
    ''' </summary>
    Private Sub tsExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExcel.Click, tsExcel.Click
        If dgvOutMeaData.Rows.Count = 0 Then
            MsgBox(My.Resources.Err2, , assemblyName)
            Exit Sub
        End If

        If xmlSetting.FreeWordUmu Then
            tmrActive.Enabled = False
        End If

        If dgvOutSettings.Rows.Count > 0 Then
            dgvOutSettings.EndEdit()
            If xmlSetting.TransferType = "EXCEL" Then
                oBuild.WriteExcelFormat()
            Else : oBuild.WriteCsvFormat()
            End If
        Else
            oBuild.WriteCsvMemory()
        End If

        If xmlSetting.FreeWordUmu Then
            tmrActive.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Requires rows in dgvOutSettings rather than dgvOutMeaData. Any exception from the dialog or
    ''' the write is shown as a message instead of propagating.
    ''' </summary>
    Private Sub tsDassenCsv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsDassenCsv.Click, mnDassenCsv.Click
        Try
            '読込データがなけば終了
            If dgvOutSettings.Rows.Count = 0 Then
                MsgBox("書き出すデータが存在しません")
                Exit Sub
            End If

            Dim objSaveCsvFormat As New FolderBrowserDialog

            '説明を表示する
            objSaveCsvFormat.Description = "CSV保存先フォルダを指定してください。"
            'ルートフォルダ指定
            objSaveCsvFormat.RootFolder = Environment.SpecialFolder.Desktop
            'ダイアログを表示する
            If objSaveCsvFormat.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Commits a pending cell edit before the settings grid is written out as CSV files
                ' into the chosen folder.
                dgvOutSettings.EndEdit()
                'CSVファイル設定書き出し
                oBuild.WriteDassenCsvFormat(objSaveCsvFormat.SelectedPath)
                MsgBox("終了しました")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' No data guard, timer pause or completion message here; cancelling the folder dialog does
    ''' nothing.
    ''' </summary>
    Private Sub tsCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCalc.Click, tsCalc.Click
        Dim objSaveCalc As New FolderBrowserDialog

        '説明を表示する
        objSaveCalc.Description = "CSV保存先フォルダを指定してください。"
        'ルートフォルダ指定
        objSaveCalc.RootFolder = Environment.SpecialFolder.Desktop
        'ダイアログを表示する
        If objSaveCalc.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '計算したいフォルダにまで移動し、そのフルパスを返す（例：C:\某フォルダ）
            oBuild.CalcCsvData(objSaveCalc.SelectedPath)
        End If
    End Sub

    ''' <summary>
    ''' 出力画面をレンチ台数に合わせる（1台はt1、4/8/16台はtbMainにucOutput<台数>_<番号>を並べる）
    ''' </summary>
    Private Sub ChangePanel()
        ' Example for n = 8: columns is 2, so control i = 5 is placed at ((4 Mod 2) * Width, (4 \
        ' 2) * Height) = (0, 2 * Height). For n = 16, columns is 4, so i = 7 lands at (2 * Width,
        ' 1 * Height).
        Dim n As Integer = CInt(xmlSetting.NumberOfWrench)

        ' Mono re-enters tabOut with its old SelectedIndex when a removed page holds the focus.
        ActiveControl = tabOut
        ' Both pages are taken out and tbMain emptied, so controls from an earlier wrench count
        ' never remain beside the new ones.
        tabOut.TabPages.Remove(tb1)
        tabOut.TabPages.Remove(tbMain)
        tbMain.Controls.Clear()
        If n = 1 Then
            tabOut.TabPages.Insert(0, tb1)
        Else
            Dim columns As Integer = If(n = 16, 4, 2)
            For i As Integer = 1 To n
                ' The class is resolved by name, so only a wrench count with a matching ucOutput
                ' class can be built; otherwise Type.GetType returns Nothing and CreateInstance
                ' throws.
                Dim uc As UserControl = Activator.CreateInstance(Type.GetType("RENSATO.NET.ucOutput" & n))
                uc.Name = "ucOutput" & n & "_" & i
                uc.Location = New Point(((i - 1) Mod columns) * uc.Width, ((i - 1) \ columns) * uc.Height)
                tbMain.Controls.Add(uc)
                ' TryCast yields Nothing for the two types uc is not, so only the argument
                ' matching the created control's class is non-Nothing in each call.
                oBuild.ChangeWirelessKoumokuName(startWrenchMode, TryCast(uc, ucOutput4), TryCast(uc, ucOutput8), TryCast(uc, ucOutput16))
                oBuild.ChangeOutputTorqueLabel(startWrenchMode, TryCast(uc, ucOutput4), TryCast(uc, ucOutput8), TryCast(uc, ucOutput16))
            Next
            ' Inserting at 0 makes tbMain the first page of tabOut.
            tabOut.TabPages.Insert(0, tbMain)
            ' t1 holds the online group, so it stays, after t2 as CMode.ChangeOutTab's index 2.
            tabOut.TabPages.Add(tb1)
        End If
        ' Selecting t2 first makes index 0 a real change, so the page put in front is shown.
        tabOut.SelectedTab = t2
        tabOut.SelectedIndex = 0
    End Sub

#End Region

#Region " メニュー処理 "
    ''' <summary>
    ''' Opens the connection settings dialog, already filled by oBuild. After a confirmed change, it
    ''' rebuilds the output panel for the new wrench count, clears oBuild and resets the online
    ''' property slots. blnReturn is read after Dispose, so it must be a plain field set before the
    ''' dialog closes.
    ''' </summary>
    Private Sub mnConnectionSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnConnectionSettings.Click, tsSettings.Click
        If xmlSetting.FreeWordUmu Then
            tmrActive.Enabled = False
        End If

        Dim objSets As New frmConnectionSettings
        oBuild.ChangeKoumokuConnectionSettings(objSets)
        objSets.ShowDialog(Me)
        objSets.Dispose()

        If objSets.blnReturn Then
            '画面切り替え処理
            ChangePanel()

            ' ChangePanel runs before AllClear and the array reset, so the new output controls
            ' exist before the data behind them is cleared.
            oBuild.AllClear()
            ' The range 0 To 256 is inclusive, so 257 entries are replaced with fresh
            ' RensatoOnlineProperty objects; rensatoOnlineOut must hold at least 257 slots.
            For i As Integer = 0 To 256
                oBuild.rensatoOnlineOut(i) = New RensatoOnlineProperty
            Next

            '通信方式切り替え位置変更(クラスより移動)
            If Not xmlSetting.Encryption.Equals(tsEncryption.Visible) Then
                If bConnect Then 'ケーブル変更に対応
                    If rensato.comMode Then WrenchConnect() Else WrenchWirelessConnect()
                End If
            End If
        End If

        If xmlSetting.FreeWordUmu Then
            tmrActive.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Passes the current view pattern to the option form, then re-applies the auto-save time and
    ''' the free-word display from whatever the form left in xmlSetting.
    ''' </summary>
    Private Sub mnOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnOption.Click, tsOption.Click
        If xmlSetting.FreeWordUmu Then
            tmrActive.Enabled = False
        End If

        Dim objSet As New frmOption
        objSet.strViewPattern = strViewPattern
        objSet.ShowDialog(Me)
        objSet.Dispose()

        SetAutoSaveTime()

        If xmlSetting.FreeWordUmu Then
            tmrActive.Enabled = True
            pnlFreeWord.Visible = True
            txtFreeWord.Text = xmlSetting.FreeWord
            ' Columns("freeWord") returns Nothing if dgvOutMeaData has no column of that name,
            ' which would make this line throw.
            dgvOutMeaData.Columns("freeWord").HeaderText = xmlSetting.FreeWord
            dgvOutMeaData.Columns("freeWord").Visible = True
        Else
            ' With free words off, the timer is stopped and the output free-word box is emptied,
            ' while the free-word column stays in the grid, only hidden.
            tmrActive.Enabled = False
            pnlFreeWord.Visible = False
            dgvOutMeaData.Columns("freeWord").Visible = False
            txtOutFreeWord.Text = String.Empty
        End If

        If xmlSetting.FreeWordUmu Then
            tmrActive.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' strNowMode is assigned before ChangeMenu is called; the values "settings", "output", "mante"
    ''' and "proofread" are the ones mnSave_Click and mnChangeMode_Click branch on.
    ''' </summary>
    Private Sub mnSettingOpe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSettingOpe.Click, tsSettingOpe.Click
        '状態初期化
        lblStatus.Text = String.Empty

        '設定変更ﾒﾆｭｰ処理
        cM.strNowMode = "settings"
        cM.ChangeMenu(Me)
    End Sub

    Private Sub mnOutPutOpe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnOutPutOpe.Click, tsOutputOpe.Click
        '状態初期化
        lblStatus.Text = String.Empty

        '出力メニュー処理
        cM.strNowMode = "output"
        cM.ChangeMenu(Me)
    End Sub

    ''' <summary>
    ''' Entering maintenance clears bManteRead. Over a wireless link (comMode False) the form is
    ''' also shown as disconnected: strConnect "NG", connection menus updated, status and ID
    ''' cleared, and the port closed. A serial link is kept open.
    ''' </summary>
    Private Sub mnMentenanse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnMenteOpe.Click, tsMenteOpe.Click
        '状態初期化
        lblStatus.Text = String.Empty
        cM.bManteRead = False

        'メンテナンス時の通信対応
        If Not rensato.comMode Then
            '画面上は未接続
            cM.strConnect = "NG"
            cM.ConnectChangeMenu(Me)
            tsText.Text = String.Empty
            tsText.BackColor = System.Drawing.Color.White
            cmbID.Text = String.Empty
            'フラグ未接続
            bConnect = False
            rensato.PortClose()
        End If

        cM.strNowMode = "mante"
        cM.ChangeMenu(Me)
    End Sub

    Private Sub tsProofread_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsProofreadOpe.Click, mnProofreadOpe.Click
        '状態初期化
        lblStatus.Text = String.Empty
        ' Clears bPrfRead on entering proofread mode, as bManteRead is cleared for maintenance.
        cM.bPrfRead = False

        cM.strNowMode = "proofread"
        cM.ChangeMenu(Me)
    End Sub

    Private Sub mnConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnConnect.Click, tsSerial.Click
        '状態初期化
        lblStatus.Text = String.Empty
        WrenchConnect()
    End Sub

    Private Sub mnWirelessConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnWirelessConnect.Click, tsWireless.Click
        '状態初期化
        lblStatus.Text = String.Empty
        WrenchWirelessConnect()
    End Sub

    ''' <summary>
    ''' Requires strConnect to be "OK" and, while the ID list is enabled, a chosen wireless ID.
    ''' strMeaMode is then cleared and the mode command sent: calibration in proofread mode,
    ''' maintenance in mante mode, and measurement for any other mode.
    ''' </summary>
    Private Sub mnChangeMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnChangeMode.Click, tsChangeMode.Click
        ' cM.strConnect holds the connect reply: only "OK" counts as connected.
        If cM.strConnect <> "OK" Then
            MsgBox(My.Resources.msgNotConnect, , assemblyName)
            Exit Sub
        Else
            If cmbID.Enabled Then
                If cmbID.Text = "" Then
                    MsgBox(My.Resources.msgNotSelectWirelessID, , assemblyName)
                    Exit Sub
                End If
            End If
        End If
        strMeaMode = ""
        If cM.strNowMode = "proofread" Then
            rensato.CalModeChange()
        ElseIf cM.strNowMode = "mante" Then
            rensato.ManteModeChange()
        Else
            rensato.cmdMeaChange()
        End If
    End Sub

    Private Sub mnReadData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnReadData.Click, tsReadData.Click
        '状態初期化
        lblStatus.Text = String.Empty
        ' The two read handlers differ only in the strMeaMode value ("read" or "read4") set before
        ' WrenchReadData.
        strMeaMode = "read"
        WrenchReadData()
    End Sub

    Private Sub btnRead4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRead4.Click
        '状態初期化
        lblStatus.Text = String.Empty
        strMeaMode = "read4"
        WrenchReadData()
    End Sub

    Private Sub mnWriteData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnWriteData.Click, tsWriteData.Click
        '状態初期化
        lblStatus.Text = String.Empty
        WrenchWriteData()
    End Sub
    Private Sub btnWrite4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite4.Click
        '状態初期化
        lblStatus.Text = String.Empty
        WrenchWriteData4()
    End Sub

    ''' <summary>
    ''' Over a wireless link a wireless ID must be chosen first. After a Yes confirmation the memory
    ''' clear is sent to rensato.comID with strMeaMode "delete", and both menu strips are disabled.
    ''' </summary>
    Private Sub mnDeleteData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnDeleteData.Click, tsDeleteData.Click
        Dim iReply As MsgBoxResult
        '状態初期化
        lblStatus.Text = String.Empty

        If Not rensato.comMode Then
            If cmbID.Text = "" Then
                MsgBox(My.Resources.msgNotSelectWirelessID, , assemblyName)
                Exit Sub
            End If
        End If


        iReply = MessageBox.Show(My.Resources.msgDeleMemory, My.Resources.Confirm, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        ' MessageBox.Show returns a DialogResult; comparing it with MsgBoxResult.Yes works because
        ' both enums give Yes the value 6.
        If iReply = MsgBoxResult.Yes Then
            strMeaMode = "delete"
            rensato.cmdMeaClear(rensato.comID)
            ToolStrip1.Enabled = False          'ツールメニュー使用不可
            MenuStrip1.Enabled = False          'メニュー使用不可
        End If
    End Sub

    Private Sub tsSystemTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsSystemTime.Click, mnSystemTime.Click
        ' Assigning Now to Text converts the date with the current culture's default format.
        txtSetNichiji.Text = Now
    End Sub

    Private Sub mnInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnInfo.Click
        ' The version shown is that of the executing assembly, formatted by Version.ToString.
        MsgBox("Ver." & System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString, , My.Resources.VersionInfo)
    End Sub

    ''' <summary>
    ''' Uses the same connection and wireless-ID checks as mnChangeMode_Click. Choosing online mode
    ''' enables CSV recording and sends the online command. Otherwise recording is stopped, with the
    ''' flag cleared and the button reset to its start text, before measurement mode is sent.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        If cM.strConnect <> "OK" Then
            MsgBox(My.Resources.msgNotConnect)
            Exit Sub
        Else
            If cmbID.Enabled Then
                If cmbID.Text = "" Then
                    MsgBox(My.Resources.msgNotSelectWirelessID)
                    Exit Sub
                End If
            End If
        End If

        If rOnline_on.Checked Then
            btnOutCsvOutput.Enabled = True
            rensato.OnLineModeChange()
        Else
            btnOutCsvOutput.Enabled = False
            oBuild.blnOutCsvOutput = False
            btnOutCsvOutput.Text = My.Resources.csvStart

            rensato.cmdMeaChange()
        End If
    End Sub

    ''' <summary>
    ''' The button text is the toggle state: equal to csvStart means start recording, anything else
    ''' means stop. Starting overwrites the chosen file (append False) with a Shift_JIS header line
    ''' and records timeStartTime. CheckFileExists False lets a new file name be typed.
    ''' </summary>
    Private Sub btnOutCsv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOutCsvOutput.Click
        If btnOutCsvOutput.Text = My.Resources.csvStart Then
            Dim dlg As New OpenFileDialog
            dlg.FileName = "onlineData.csv"
            dlg.Filter = My.Resources.ofd_Filter4
            dlg.FilterIndex = 1
            dlg.Title = My.Resources.ofd_Title
            dlg.CheckFileExists = False
            Application.DoEvents()

            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                oBuild.strOutCsvFileName = dlg.FileName
                btnOutCsvOutput.Text = My.Resources.csvStop
                oBuild.blnOutCsvOutput = True

                Using sw As New System.IO.StreamWriter(oBuild.strOutCsvFileName, False, System.Text.Encoding.GetEncoding("Shift_Jis"))
                    ' Master mode writes the same angle header as the angle, double-tightening and
                    ' screw-tightening modes. Only the remaining modes use the
                    ' millisecond-formatted timestamp with the plain header.
                    If startWrenchMode = CBuildClass.wrenchMode.master Then
                        sw.WriteLine(Now & My.Resources.csvHedderAngle)
                        oBuild.timeStartTime = Now
                    Else
                        Select Case startWrenchMode
                            Case CBuildClass.wrenchMode.angle, CBuildClass.wrenchMode.nidojime, CBuildClass.wrenchMode.nejiShime
                                sw.WriteLine(Now & My.Resources.csvHedderAngle)
                                oBuild.timeStartTime = Now
                            Case Else
                                sw.WriteLine(Now.ToString("yyyy/MM/dd HH:mm:ss.ff") & My.Resources.csvHedder)
                                oBuild.timeStartTime = Now
                        End Select
                    End If
                End Using

            End If
        Else
            ' Stopping only resets the button text and flag; the file written so far is left as it
            ' is.
            btnOutCsvOutput.Text = My.Resources.csvStart
            oBuild.blnOutCsvOutput = False
        End If

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutMeiClear.Click
        Dim iReply As MsgBoxResult

        iReply = MessageBox.Show(My.Resources.msgAllClearDisp, My.Resources.Confirm, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        ' The detail area is cleared only after a Yes confirmation.
        If iReply = MsgBoxResult.Yes Then
            CleaOutDetail()
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Fires for both the radio button losing its check and the one gaining it, so each is
    ''' recoloured. Only the checked one switches the tab, using its Tag as the mode value; the Tag
    ''' must convert to an Integer.
    ''' </summary>
    Private Sub WrenchMode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoNejiShime.CheckedChanged, rdoNidojime.CheckedChanged, rdoTorque.CheckedChanged, rdoAngle.CheckedChanged
        ' Skips events raised while oBuild is still Nothing, so colours are not read from an
        ' object that does not exist yet.
        If oBuild Is Nothing Then Exit Sub

        Dim rdo As RadioButton = CType(sender, RadioButton)
        If rdo.Checked = False Then
            rdo.BackColor = oBuild.wrenchModeColorOff
        Else
            rdo.BackColor = oBuild.wrenchModeColorOn

            ChangeTabWrenchMode(CInt(rdo.Tag))
        End If

    End Sub

    ''' <summary>
    ''' Shows exactly one tab page per mode: index 0 for torque, 1 for angle, 2 for
    ''' double-tightening and 3 for screw inspection. The page is made visible before it is
    ''' selected. tabWrenchMode_Selected is then called directly with Nothing arguments, so that
    ''' handler must not use sender or e. An unknown mode value changes nothing.
    ''' </summary>
    Private Sub ChangeTabWrenchMode(ByVal inWrenchMode As Integer)
        Select Case inWrenchMode
            Case CBuildClass.wrenchMode.torque
                _tabPageManager.ChangeTabPageVisible(0, True)
                _tabPageManager.ChangeTabPageVisible(1, False)
                _tabPageManager.ChangeTabPageVisible(2, False)
                _tabPageManager.ChangeTabPageVisible(3, False)
                tabWrenchMode.SelectedTab = tabPRensato
                tabWrenchMode_Selected(Nothing, Nothing)
            Case CBuildClass.wrenchMode.angle
                _tabPageManager.ChangeTabPageVisible(1, True)
                _tabPageManager.ChangeTabPageVisible(0, False)
                _tabPageManager.ChangeTabPageVisible(2, False)
                _tabPageManager.ChangeTabPageVisible(3, False)
                tabWrenchMode.SelectedTab = tabPAngle
                tabWrenchMode_Selected(Nothing, Nothing)
            Case CBuildClass.wrenchMode.nidojime
                _tabPageManager.ChangeTabPageVisible(2, True)
                _tabPageManager.ChangeTabPageVisible(0, False)
                _tabPageManager.ChangeTabPageVisible(1, False)
                _tabPageManager.ChangeTabPageVisible(3, False)
                tabWrenchMode.SelectedTab = tabPNidojime
                tabWrenchMode_Selected(Nothing, Nothing)
            Case CBuildClass.wrenchMode.nejiShime
                _tabPageManager.ChangeTabPageVisible(3, True)
                _tabPageManager.ChangeTabPageVisible(0, False)
                _tabPageManager.ChangeTabPageVisible(1, False)
                _tabPageManager.ChangeTabPageVisible(2, False)
                tabWrenchMode.SelectedTab = tabPNejiKensa
                tabWrenchMode_Selected(Nothing, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' Sleep and wake are sent through rensato with no connection check in these handlers.
    ''' </summary>
    Private Sub btnSleepOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSleepOn.Click
        rensato.cmdMeaSleep()
    End Sub

    Private Sub btnSleepOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSleepOff.Click
        rensato.cmdMeaGetUp()
    End Sub

End Class
