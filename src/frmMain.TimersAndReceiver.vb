
' Runs the main form's timed work and the receiver maintenance screen. SetAutoSaveTime turns the
' settings into up to three daily save times and a backup interval, then starts tmrAutoSave and
' tmrBackup. Their ticks write data through oBuild, and the auto-save tick may also clear the
' output detail with CleaOutDetail. Each receiver button checks its input, disables the receiver
' buttons with SetRecieverControl, loads the port and values into clsW and starts a command. clsW
' later raises a completion or ConnectError event, and its handler passes it to the UI thread with
' Invoke, shows the result and re-enables the buttons. The other handlers fill the wrench type
' list by unit, show or hide the ID boxes, filter ID keystrokes and switch encryption on the
' connected rensato object.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 自動保存時間のセット
    ''' </summary>
    Private Sub SetAutoSaveTime()

        ' With auto save off, both timers stop and all three times are set to the Date default
        ' value, which tmrAutoSave_Tick skips.
        If oBuild.NulltoFalse(xmlSetting.AutoSaveUmu) = False Then
            tmrAutoSave.Enabled = False
            tmrBackup.Enabled = False
            autoSaveTime1 = Nothing
            autoSaveTime2 = Nothing
            autoSaveTime3 = Nothing
            Exit Sub
        End If


        ' A slot is used only when its hour is set; a blank minute counts as 0. For example, hour
        ' 12 and minute 30 give today 12:30. Only the time of day matters later, because the tick
        ' rebuilds each run time on the current date.
        If oBuild.NulltoBlank(xmlSetting.AutoSaveHour1) <> String.Empty Then

            autoSaveTime1 = Date.Today.AddHours(oBuild.NulltoZero(xmlSetting.AutoSaveHour1))
            autoSaveTime1 = autoSaveTime1.AddMinutes(oBuild.NulltoZero(xmlSetting.AutoSaveMinute1))
        End If

        If oBuild.NulltoBlank(xmlSetting.AutoSaveHour2) <> String.Empty Then

            autoSaveTime2 = Date.Today.AddHours(oBuild.NulltoZero(xmlSetting.AutoSaveHour2))
            autoSaveTime2 = autoSaveTime2.AddMinutes(oBuild.NulltoZero(xmlSetting.AutoSaveMinute2))

        End If

        If oBuild.NulltoBlank(xmlSetting.AutoSaveHour3) <> String.Empty Then

            autoSaveTime3 = Date.Today.AddHours(oBuild.NulltoZero(xmlSetting.AutoSaveHour3))
            autoSaveTime3 = autoSaveTime3.AddMinutes(oBuild.NulltoZero(xmlSetting.AutoSaveMinute3))

        End If

        'バックアップタイマーの設定
        If xmlSetting.BackupTime = String.Empty Then
            ' An empty setting gives 300000 ms, which is 5 minutes. Otherwise the setting is read
            ' as minutes, so "10" gives 10 × 60000 = 600000 ms.
            tmrBackup.Interval = 300000
        Else
            tmrBackup.Interval = oBuild.NulltoZero(xmlSetting.BackupTime) * 60000
        End If



        '自動保存タイマーを開始
        tmrAutoSave.Enabled = True
        ' Both timers start here, even when no save slot was set. In that case the auto-save tick
        ' finds nothing to run.
        tmrBackup.Enabled = True

    End Sub

    ''' <summary>
    ''' 自動保存: each set time saves once a day, as at closing; autoSaveTimeRun holds the last time that ran.
    ''' </summary>
    Private Sub tmrAutoSave_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoSave.Tick
        ' Each slot is checked on every tick. An unset slot holds the Date default and is skipped
        ' by the next line.
        For Each saveTime As Date In New Date() {autoSaveTime1, autoSaveTime2, autoSaveTime3}
            If saveTime = Nothing Then Continue For
            Dim runTime As Date = Date.Today.Add(saveTime.TimeOfDay)
            ' A slot fires only while Now is within the first minute after its time, so a tick
            ' must land inside that minute. Example: for 12:30, a tick at 12:30:20 saves and
            ' stores today 12:30 in autoSaveTimeRun. A tick at 12:30:50 then finds the same value
            ' and does nothing. The next day the run time differs, so the slot fires again.
            If Now >= runTime AndAlso Now < runTime.AddMinutes(1) AndAlso autoSaveTimeRun <> runTime Then
                autoSaveTimeRun = runTime
                ' Nothing is written or cleared when there are no setting rows.
                If oBuild.dtSettingData.Rows.Count > 0 Then
                    ' The file name is the save folder plus the current date and time as yyyyMMdd
                    ' HHmmss, so two saves in the same second would share a name.
                    oBuild.AutoSaveCsvData(String.Format("{0}\{1}", xmlSetting.AutoSavePath, Now.ToString("yyyyMMdd HHmmss")))
                    ' Clearing happens only after the save call, so the data is written before the
                    ' detail is emptied.
                    If oBuild.NulltoFalse(xmlSetting.AutoSaveClear) = True Then CleaOutDetail()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' バックアップ: every BackupTime minutes the data goes to bakup.dat, as at closing.
    ''' </summary>
    Private Sub tmrBackup_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrBackup.Tick
        If oBuild.dtSettingData.Rows.Count > 0 Then
            ' The backup always goes to the same file name in oBuild.SavePath, so each tick
            ' overwrites the previous backup.
            oBuild.BackupCsvData(String.Format("{0}\bakup.dat", oBuild.SavePath))
        End If
    End Sub

    ''' <summary>
    ''' フリーワードの制御: while the main form is in front, the output screen's free word box keeps the focus.
    ''' </summary>
    Private Sub tmrActive_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrActive.Tick
        ' The focus is taken back only when this form is the active form and the box can accept
        ' focus. The Focused check stops it from calling Focus again on every tick.
        If Form.ActiveForm Is Me AndAlso txtOutFreeWord.CanFocus AndAlso Not txtOutFreeWord.Focused Then
            txtOutFreeWord.Focus()
        End If
    End Sub

    ''' <summary>
    ''' 出力明細のクリア: both tables and grids, the detail boxes, the totals and the online counters.
    ''' </summary>
    Private Sub CleaOutDetail()
        ' The setting and output rows are cleared before SetDataSurce is called, so it runs
        ' against the emptied tables.
        oBuild.dtSettingData.Rows.Clear()
        oBuild.dtOutputData.Rows.Clear()
        oBuild.SetDataSurce()
        For Each txt As TextBox In New TextBox() {txtOutMeiFileName, txtOutMeiOpenDataFile, txtOutMeiWrenchType, txtDispOutMeiWrenchType, txtOutMeiWrenchName,
                                                  txtOutMeiUnitCode, txtOutMeiShimetsukeHani, txtOutMeiTani, txtOutMeiSeiban1, txtOutMeiSeiban2, txtOutTotalCount}
            txt.Text = ""
        Next
        ' Each online output entry has its address and current pattern number set back to "0".
        For Each onlineOut As RensatoOnlineProperty In oBuild.rensatoOnlineOut
            onlineOut.iAddress = CStr(0)
            onlineOut.iNowPattrnNo = CStr(0)
        Next
    End Sub


#Region "親機設定"


    Private Sub btnSetChannel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetChannel.Click

        ' A port number of 0 means no port is configured, and no command is sent. The same check
        ' opens every receiver command below.
        If CDbl(xmlSetting.WirelessWrenchPortNo) = 0 Then
            MsgBox(My.Resources.msgPortNothing)
            Exit Sub
        End If

        If cmbMainteChReciever.SelectedIndex = -1 Then
            MsgBox(My.Resources.ValRecieverChNotSelect)
            cmbMainteChReciever.Focus()
            Exit Sub
        End If

        ' The receiver buttons stay disabled until clsW raises a completion or ConnectError event.
        ' Each handler for those events re-enables them, so every command must end in one of those
        ' events.
        SetRecieverControl(False)
        lblStatus.Text = String.Empty
        lblStatus.Text = "親機接続中..."

        clsW.intCom = CInt(xmlSetting.WirelessWrenchPortNo)
        ' The channel is the combo index plus 10, so the first item gives channel 10.
        clsW.intChannel = cmbMainteChReciever.SelectedIndex + 10

        clsW.ChangeChannel()

    End Sub

    Private Sub btnReadChannel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadChannel.Click

        If CDbl(xmlSetting.WirelessWrenchPortNo) = 0 Then
            MsgBox(My.Resources.msgPortNothing)
            Exit Sub
        End If

        SetRecieverControl(False)
        lblStatus.Text = String.Empty
        lblStatus.Text = "親機接続中..."

        clsW.intCom = CInt(xmlSetting.WirelessWrenchPortNo)
        ' The channel passed here is whatever the combo shows plus 10; with nothing selected it is
        ' 9. SetReadChRcv then selects the item that matches the channel read back.
        clsW.intChannel = cmbMainteChReciever.SelectedIndex + 10

        clsW.GetChannel()

    End Sub

    Private Sub btnChangeMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeMode.Click

        If CDbl(xmlSetting.WirelessWrenchPortNo) = 0 Then
            MsgBox(My.Resources.msgPortNothing)
            Exit Sub
        End If

        ' An empty selection stops the command before the buttons are disabled.
        If cmbChangeMode.SelectedItem = String.Empty Then
            MsgBox(My.Resources.ValRecieverModeNotSelect)
            Exit Sub
        End If

        SetRecieverControl(False)
        lblStatus.Text = String.Empty
        lblStatus.Text = "親機接続中..."

        clsW.intCom = CInt(xmlSetting.WirelessWrenchPortNo)

        ' Only the items "0:親" and "1:子" map to a mode value, 0 and 1.
        If cmbChangeMode.SelectedItem = "0:親" Then
            clsW.ChangeMode(0)

        ElseIf cmbChangeMode.SelectedItem = "1:子" Then
            clsW.ChangeMode(1)
        End If

    End Sub

    Private Sub btnSetPanId_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetPanId.Click

        If CDbl(xmlSetting.WirelessWrenchPortNo) = 0 Then
            MsgBox(My.Resources.msgPortNothing)
            Exit Sub
        End If

        If txtPanIdReciever.Text = String.Empty Then
            MsgBox(My.Resources.ValRecieverPanIdNotInput)
            txtPanIdReciever.Focus()
            Exit Sub
        End If

        ' The PAN ID must be numeric and between 1 and 6553 inclusive. For example, 0 and 6554
        ' both show the range message.
        If Not IsNumeric(txtPanIdReciever.Text) Then
            MsgBox(String.Format(My.Resources.ValNumeric, lblPanIdReciever2.Text))
            txtPanIdReciever.Focus()
            Exit Sub
        Else
            If CInt(txtPanIdReciever.Text) <= 0 Then
                MsgBox(String.Format(My.Resources.ValNumericRange1_6553, lblPanIdReciever2.Text))
                txtPanIdReciever.Focus()
                Exit Sub
            End If
            If 6553 < CInt(txtPanIdReciever.Text) Then
                MsgBox(String.Format(My.Resources.ValNumericRange1_6553, lblPanIdReciever2.Text))
                txtPanIdReciever.Focus()
                Exit Sub
            End If
        End If

        SetRecieverControl(False)
        lblStatus.Text = String.Empty
        lblStatus.Text = "親機接続中..."

        clsW.intCom = CInt(xmlSetting.WirelessWrenchPortNo)
        ' The text has already passed the checks above, so NulltoZero only converts it to a number
        ' here.
        clsW.intPANID = oBuild.NulltoZero(txtPanIdReciever.Text)

        clsW.ChangePanID()

    End Sub

    Private Sub btnReadPanId_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadPanId.Click

        If CDbl(xmlSetting.WirelessWrenchPortNo) = 0 Then
            MsgBox(My.Resources.msgPortNothing)
            Exit Sub
        End If

        SetRecieverControl(False)
        lblStatus.Text = String.Empty
        lblStatus.Text = "親機接続中..."

        clsW.intCom = CInt(xmlSetting.WirelessWrenchPortNo)

        clsW.GetPanID()

    End Sub

    Private Sub btnSetDstid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetDstid.Click

        If CDbl(xmlSetting.WirelessWrenchPortNo) = 0 Then
            MsgBox(My.Resources.msgPortNothing)
            Exit Sub
        End If

        ' This field gets only a blank check here; txtValue_KeyPress limits typing in it to digits
        ' and backspace.
        If txtDstidReciever.Text = String.Empty Then
            MsgBox(My.Resources.ValRecieverDstIdNotInput)
            txtDstidReciever.Focus()
            Exit Sub
        End If

        SetRecieverControl(False)
        lblStatus.Text = String.Empty
        lblStatus.Text = "親機接続中..."

        clsW.intCom = CInt(xmlSetting.WirelessWrenchPortNo)
        clsW.intDstid = oBuild.NulltoZero(txtDstidReciever.Text)

        clsW.ChangeDstID()

    End Sub

    Private Sub ReadChRcv(ByRef b As Boolean) Handles clsW.ReadChRcv
        ' The clsW events are sent to the UI thread through Invoke, so the controls are changed on
        ' the thread that owns them. Invoke waits until the UI update finishes, and the other
        ' event handlers below follow the same pattern.
        Me.Invoke(New DelegateReadChRcv(AddressOf SetReadChRcv), New Object() {b})
    End Sub

    Private Sub SetReadChRcv(ByVal result As Boolean)
        ' The item is chosen by its text, so the combo must hold the channel number as text for a
        ' match. If nothing matches, the selection is not changed.
        cmbMainteChReciever.SelectedItem = clsW.intChannel.ToString
        lblStatus.Text = "親機チャンネル読み込み完了"
        SetRecieverControl(True)

    End Sub

    Private Sub ReadPanRcv(ByRef b As Boolean) Handles clsW.ReadPanRcv
        Me.Invoke(New DelegateReadPanRcv(AddressOf SetReadPanRcv), New Object() {b})
    End Sub

    Private Sub SetReadPanRcv(ByVal result As Boolean)
        ' The PAN ID that clsW read back is shown in the entry box, ready to be edited and written
        ' again.
        txtPanIdReciever.Text = clsW.intPANID
        lblStatus.Text = "親機PANID読み込み完了"
        SetRecieverControl(True)

    End Sub

    Private Sub ChangeChRcv(ByRef b As Boolean) Handles clsW.ChangeChRcv
        Me.Invoke(New DelegateChangeChRcv(AddressOf SetChangeChRcv), New Object() {b})
    End Sub

    Private Sub SetChangeChRcv(ByVal result As Boolean)
        lblStatus.Text = "親機チャンネル書き込み完了"
        ' Of the completion handlers, only the channel write also shows a message box. It appears
        ' before the buttons are re-enabled.
        MsgBox(My.Resources.msgRecieverCh)
        SetRecieverControl(True)
    End Sub

    Private Sub ChangePanRcv(ByRef b As Boolean) Handles clsW.ChangePanRcv
        Me.Invoke(New DelegateChangePanRcv(AddressOf SetChangePanRcv), New Object() {b})
    End Sub

    Private Sub SetChangePanRcv(ByVal result As Boolean)
        lblStatus.Text = "親機PANID書き込み完了"
        SetRecieverControl(True)
    End Sub

    Private Sub ChangeDstRcv(ByRef b As Boolean) Handles clsW.ChangeDstRcv
        Me.Invoke(New DelegateChangeDstRcv(AddressOf SetChangeDstRcv), New Object() {b})
    End Sub

    Private Sub SetChangeDstRcv(ByVal result As Boolean)
        lblStatus.Text = "親機宛先ID書き込み完了"
        SetRecieverControl(True)
    End Sub

    Private Sub ChangeModeRcv(ByRef b As Boolean) Handles clsW.ChangeModeRcv
        Me.Invoke(New DelegateChangeModeRcv(AddressOf SetChangeModeRcv), New Object() {b})
    End Sub

    Private Sub SetChangeModeRcv(ByVal result As Boolean)
        lblStatus.Text = "親機モード切替完了"
        SetRecieverControl(True)
    End Sub

    Private Sub ConnectError(ByRef s As String) Handles clsW.ConnectError
        Me.Invoke(New DelegateConnectError(AddressOf SetConnectError), New Object() {s})

    End Sub

    Private Sub SetConnectError(ByVal exMsg As String)
        ' The error text from clsW replaces the status text, and the buttons are enabled again so
        ' the user can retry.
        lblStatus.Text = exMsg
        SetRecieverControl(True)
    End Sub

    ''' <summary>
    ''' The value is declared as Object but assigned to Boolean Enabled properties, so callers pass
    ''' True or False.
    ''' </summary>
    Private Sub SetRecieverControl(ByVal inEnable As Object)
        btnReadChannel.Enabled = inEnable
        btnSetChannel.Enabled = inEnable
        btnChangeMode.Enabled = inEnable
        btnSetPanId.Enabled = inEnable
        btnSetDstid.Enabled = inEnable
        btnReadPanId.Enabled = inEnable
    End Sub

#End Region

    'タブ遷移5

    Public Sub cmbModNoChild_SelectionChangeCommitted(ByVal sender _
    As Object, ByVal e As System.EventArgs) _
    Handles cmbModNoChild.SelectionChangeCommitted

        ' Only model RM240 uses the PAN ID and destination ID boxes. For any other model, both are
        ' reset to 0 and hidden.
        If cmbModNoChild.SelectedItem = "RM240" Then
            txtPanId.Visible = True
            txtDstid.Visible = True
            lblPanId.BackColor = System.Drawing.Color.White
            lblDstid.BackColor = System.Drawing.Color.White

            ' A Nothing sender lets other code call this handler to refresh the boxes without
            ' moving the focus.
            If sender IsNot Nothing Then
                txtPanId.Focus()
            End If

        Else
            txtPanId.Text = 0
            txtDstid.Text = 0
            txtPanId.Visible = False
            txtDstid.Visible = False
            lblPanId.BackColor = System.Drawing.SystemColors.Control
            lblDstid.BackColor = System.Drawing.SystemColors.Control
        End If


    End Sub


    Private Sub cmbTani_SelectedIndexChanged(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) _
      Handles cmbMainteTani.SelectedIndexChanged

        ' The list is left unchanged when no model is shown.
        If txtMainteModel.Text = "" Then
            Exit Sub
        End If

        cmbMainteWrenchType.Items.Clear()
        cmbMainteWrenchType.Text = ""

        Dim strRENSATO As String = ""
        ' rensato and a non-empty rensato.txtModel are required here. The prefix only affects the N･m and
        ' lbf･in lists; the other units use fixed names.
        If rensato.txtModel.Substring(0, 1) = oBuild.iDpw Then
            strRENSATO = "DPW"
        Else
            strRENSATO = "RENSATO"
        End If

        ' Each unit gives its own list. N･m and lbf･in use the prefix chosen above, so "N･m" with
        ' the DPW prefix lists DPW-0.1 through DPW-850. kgf･cm always uses RENSATO, kgf･m always
        ' uses DPW and KN always uses APC. Any other unit leaves the list empty.
        Select Case cmbMainteTani.SelectedItem

            Case "N･m"
                cmbMainteWrenchType.Items.Add(String.Format("{0}-0.1", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-0.5", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-1.0", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-1.5", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-3", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-5", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-10", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-25", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-50", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-100", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-200", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-300", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-400", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-600", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-850", strRENSATO))

            Case "lbf･in"
                cmbMainteWrenchType.Items.Add(String.Format("{0}-0.88i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-4.4i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-8.8i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-13i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-26i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-44i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-88i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-220i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-440i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-880i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-1800i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-2600i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-3500i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-5300i", strRENSATO))
                cmbMainteWrenchType.Items.Add(String.Format("{0}-7500i", strRENSATO))

            Case "kgf･cm"
                cmbMainteWrenchType.Items.Add("RENSATO-1k")
                cmbMainteWrenchType.Items.Add("RENSATO-5k")
                cmbMainteWrenchType.Items.Add("RENSATO-10k")
                cmbMainteWrenchType.Items.Add("RENSATO-15k")
                cmbMainteWrenchType.Items.Add("RENSATO-30k")
                cmbMainteWrenchType.Items.Add("RENSATO-50k")
                cmbMainteWrenchType.Items.Add("RENSATO-100k")
                cmbMainteWrenchType.Items.Add("RENSATO-250k")
                cmbMainteWrenchType.Items.Add("RENSATO-500k")
                cmbMainteWrenchType.Items.Add("RENSATO-1000k")
                cmbMainteWrenchType.Items.Add("RENSATO-2000k")
                cmbMainteWrenchType.Items.Add("RENSATO-3000k")
                cmbMainteWrenchType.Items.Add("RENSATO-4000k")
                cmbMainteWrenchType.Items.Add("RENSATO-6000k")
                cmbMainteWrenchType.Items.Add("RENSATO-8500k")

            Case "kgf･m"
                cmbMainteWrenchType.Items.Add("DPW-1k")
                cmbMainteWrenchType.Items.Add("DPW-2.5k")
                cmbMainteWrenchType.Items.Add("DPW-5k")
                cmbMainteWrenchType.Items.Add("DPW-10k")
                cmbMainteWrenchType.Items.Add("DPW-20k")
                cmbMainteWrenchType.Items.Add("DPW-30k")

            Case "KN"
                cmbMainteWrenchType.Items.Add("APC-2.5")
                cmbMainteWrenchType.Items.Add("APC-5")
                cmbMainteWrenchType.Items.Add("APC-10")
                cmbMainteWrenchType.Items.Add("APC-15")

        End Select

    End Sub

    Private Sub txtValue_KeyPress(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                              Handles txtDstidReciever.KeyPress, txtPanIdReciever.KeyPress, txtDstid.KeyPress, txtPanId.KeyPress
        ' This rule applies to all four PAN and destination ID boxes, on the screen and the
        ' receiver tab. Setting Handled blocks any other key, so letters, signs and decimal points
        ' cannot be typed.
        If (("0"c <= e.KeyChar) AndAlso (e.KeyChar <= "9"c) OrElse e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back)) Then
            'キー入力された文字が0～9か、バックスペースのとき
            'そのまま
        Else
            '上記以外の時は、イベントをキャンセル
            e.Handled = True
        End If

    End Sub


    Private Sub btnEnc_False_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnc_False.Click

        ' Encryption is switched only when a rensato object exists and the status strip reads
        ' "接続中". Otherwise the click does nothing.
        If Not IsNothing(rensato) Then

            If tsText.Text.Equals("接続中") Then
                rensato.SetEncryptionOFF()
            End If

        End If

    End Sub

    Private Sub btnEnc_True_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnc_True.Click

        If Not IsNothing(rensato) Then

            If tsText.Text.Equals("接続中") Then
                rensato.SetEncryptionON()
            End If

        End If

    End Sub

End Class
