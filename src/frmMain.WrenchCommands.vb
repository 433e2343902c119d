' Handles the wrench side of the main form: CSV logging and numeric-only text boxes on the
' calibration screen, opening a cable or wireless link, choosing the wireless ID, and sending the
' read or write command that fits the current screen mode. Both connect routines close any
' previous rensato, build a fresh clsAdrec, pass it to oBuild and call PortOpen. The string
' PortOpen returns is stored in cM.strConnect, and every read and write routine here refuses to
' run unless it is "OK". The ID in cmbID sets rensato.comID, the grid row filters and which
' toolbar and menu commands are enabled. Events from rensato are passed to the UI thread through
' Invoke, and a lost link clears the read flags.
Imports System.IO
Imports AdrecClassLibrary

Partial Public Class frmMain

#Region "校正画面処理"

	''' <summary>
	''' Only picks a path for the results CSV. CheckFileExists is off so a new name can be typed,
	''' and no file is created until logging is started.
	''' </summary>
	Private Sub btnFolderOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderOpen.Click
		Dim ofd As New OpenFileDialog

		'ファイル名
		ofd.FileName = "ad.csv"
		ofd.Filter = My.Resources.ofd_Filter4
		ofd.FilterIndex = 1
		ofd.Title = My.Resources.ofd_Title
		ofd.CheckFileExists = False

		Application.DoEvents()
		'ダイアログを表示する
		If ofd.ShowDialog() = DialogResult.OK Then
			Application.DoEvents()
			'OKボタンがクリックされたとき、選択されたファイル名を表示する
			txtPrfCsv.Text = ofd.FileName
		End If
	End Sub

	'結果用CSV設定
	Private Sub btnPrfCsvOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrfCsvOutput.Click

		' An empty path is refused before the button toggles, so logging cannot be switched on
		' without a target file.
		If txtPrfCsv.Text.Length = 0 Then
			MsgBox(My.Resources.ofd_Title)
			Return
		End If
		' The button caption doubles as the on/off state. When it reads csvStart, logging is
		' turned on and the file is recreated; any other caption turns logging off.
		If btnPrfCsvOutput.Text = My.Resources.csvStart Then
			btnPrfCsvOutput.Text = My.Resources.csvStop
			oBuild.blnPrfCsvOutput = True
			'ファイル作成
			Try
				' Append is False, so starting logging overwrites any earlier file with just the
				' header row. The file is written in Shift_JIS and closed as soon as the header is
				' written.
				Using fsw As New StreamWriter(txtPrfCsv.Text, False, System.Text.Encoding.GetEncoding("Shift_Jis"))
					fsw.WriteLine("A/D,測定値, ｼﾞｬｲﾛ, 角度")
				End Using
			Catch ex As Exception
				' A file that can't be made leaves logging off.
				MsgBox(ex.Message)
				btnPrfCsvOutput.Text = My.Resources.csvStart
				oBuild.blnPrfCsvOutput = False
			End Try
		Else
			btnPrfCsvOutput.Text = My.Resources.csvStart
			oBuild.blnPrfCsvOutput = False
		End If
	End Sub

	Private Sub btnPrfClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrfClear.Click
		rensato.RndClear()
	End Sub

	Private Sub btnPrfGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrfGet.Click
		' Takes the current meaAD value of rensato as the zero entry, converted to text.
		txtPrfZero.Text = rensato.meaAD
	End Sub

	Private Sub chkPrfGyroZero_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrfGyroZero.CheckedChanged
		' Only unchecking the box shows the warning; checking it shows nothing.
		If chkPrfGyroZero.Checked = False Then
			MsgBox(My.Resources.msgGyroZero)
		End If
	End Sub

	''' <summary>
	''' Allows digits, the minus sign and Backspace, and swallows every other key by setting
	''' Handled. The check looks at one key at a time, so a minus is accepted at any position;
	''' pasted text does not pass through KeyPress.
	''' </summary>
	Private Sub txtSigned_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrfTorque.KeyPress, txtPrfZero.KeyPress, txtPrfGyroZero.KeyPress
		If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
			If CType(e.KeyChar, String) <> "-" AndAlso e.KeyChar <> ChrW(Keys.Back) Then
				e.Handled = True
			End If
		End If
	End Sub

	''' <summary>
	''' Same filter as txtSigned_KeyPress but without the minus, for fields that take only unsigned
	''' digits.
	''' </summary>
	Private Sub txtAbs_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrfAdjst.KeyPress, txtPrfCw.KeyPress, txtPrfCcw.KeyPress, txtPrfSpan.KeyPress, txtPanIdReciever.KeyPress, txtPanId.KeyPress
		If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
			If e.KeyChar <> ChrW(Keys.Back) Then
				e.Handled = True
			End If
		End If
	End Sub
#End Region

	''' <summary>
	''' Opens the cable link with comMode True and comID fixed at 0. The form is disabled while
	''' connecting. On failure the connection settings dialog is shown and the form is re-enabled.
	''' On success it is re-enabled only in mante or proofread mode; in other modes a full
	''' cmdMeaRead is sent and the form stays disabled.
	''' </summary>
	Private Sub WrenchConnect()
		Dim comcheck As String = ""

		' The previous instance is closed first so that its port is released before a new one is
		' opened.
		If Not IsNothing(rensato) Then
			rensato.PortClose()
			rensato = Nothing
		End If
		rensato = New clsAdrec
		rensato.LogFlag = 1
		rensato.AutoChangeMode = True
		cM.bRead = False

		' 0 To 256 is inclusive, so 257 entries are reset. rensatoOnlineOut must have an upper bound
		' of at least 256.
		For i = 0 To 256
			oBuild.rensatoOnlineOut(i) = New RensatoOnlineProperty
		Next

		' oBuild keeps its own reference, so it must be reassigned every time rensato is
		' recreated.
		oBuild.rensato = rensato

		' Exits before PortOpen, marking the link as not connected since the old port is closed.
		If xmlSetting.CableWrenchPortNo = 0 Then
			MsgBox(My.Resources.msgNotSettingWireline, MsgBoxStyle.OkOnly, assemblyName)
			cM.strConnect = "NG"
			cM.ConnectChangeMenu(Me)
			bConnect = False
			Exit Sub
		End If

		rensato.comMode = True
		rensato.comNo = xmlSetting.CableWrenchPortNo
		rensato.comID = 0
		rensato.comRetry = 2
		rensato.Encryption = xmlSetting.Encryption

		' AllClear runs before PortOpen, so whatever it resets is reset even when the open then
		' fails.
		oBuild.AllClear()
		comcheck = rensato.PortOpen()

		Me.Enabled = False
		cmbID.Text = ""
		cmbID.Enabled = False
		cM.strConnect = comcheck
		' Any result other than exactly "OK" is shown as the error text and treated as a failed
		' connect.
		If comcheck <> "OK" Then
			MsgBox(comcheck)
			Dim f As New frmConnectionSettings
			oBuild.ChangeKoumokuConnectionSettings(f)
			f.ShowDialog(Me)
			f.Dispose()
			cM.strConnect = "NG"
			cM.ConnectChangeMenu(Me)
			bConnect = False
			Me.Enabled = True
			tsSerial.Enabled = True
			If cM.strNowMode = "output" Then
				cM.ChangeOutTab(Me)
			End If

		Else
			bConnect = True
			' Only the cable route sets NumberOfWrench to "1"; the wireless route leaves it
			' unchanged.
			xmlSetting.NumberOfWrench = "1"

			ChangePanel()
			cM.ConnectChangeMenu(Me)

			strMeaMode = "read"
			If cM.strNowMode = "mante" Or cM.strNowMode = "proofread" Then
				cM.ChangeMenu(Me)
				Me.Enabled = True
			Else
				rensato.cmdMeaRead(rensato.comID)
			End If

		End If
	End Sub

	''' <summary>
	''' Follows the same steps as WrenchConnect, but with comMode False, a starting comID of 1 and
	''' cmbID enabled. No read is sent after a successful open, and the form's Enabled state is only
	''' set on the failure paths.
	''' </summary>
	Private Sub WrenchWirelessConnect()
		Dim comcheck As String = ""

		If Not IsNothing(rensato) Then
			rensato.PortClose()
			rensato = Nothing
		End If

		rensato = New clsAdrec
		rensato.LogFlag = 1
		rensato.AutoChangeMode = True
		cM.bRead = False

		oBuild.rensato = rensato
		' A port number of 0 means no wireless port is set, so the UI is put back into its
		' disconnected state.
		If xmlSetting.WirelessWrenchPortNo = 0 Then
			MsgBox(My.Resources.msgNotSettingWireless, MsgBoxStyle.OkOnly)
			cM.strConnect = "NG"
			cM.ConnectChangeMenu(Me)
			bConnect = False
			Me.Enabled = True
			tsSerial.Enabled = True
			If cM.strNowMode = "output" Then
				cM.ChangeOutTab(Me)
			End If
			Exit Sub
		End If

		cmbID.Enabled = True
		rensato.comMode = False
		rensato.comNo = xmlSetting.WirelessWrenchPortNo
		rensato.comID = 1
		rensato.comRetry = 2
		rensato.Encryption = xmlSetting.Encryption

		oBuild.AllClear()
		cmbID.Text = String.Empty

		comcheck = rensato.PortOpen()

		cM.strConnect = comcheck
		If comcheck <> "OK" Then
			MsgBox(comcheck)

			Dim f As New frmConnectionSettings
			oBuild.ChangeKoumokuConnectionSettings(f)
			f.ShowDialog(Me)
			f.Dispose()
			cM.strConnect = "NG"
			cM.ConnectChangeMenu(Me)
			bConnect = False
			Me.Enabled = True
			tsSerial.Enabled = True
			If cM.strNowMode = "output" Then
				cM.ChangeOutTab(Me)
			End If

		Else
			bConnect = True

			ChangePanel()
			cM.ConnectChangeMenu(Me)

			strMeaMode = "read"
		End If

	End Sub

	Private Sub cmbID_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbID.SelectedIndexChanged
		' Any change of selection clears cM.bRead. Write stays unavailable for the newly chosen
		' wrench until its settings are read again.
		cM.bRead = False
		If cmbID.SelectedIndex > -1 Then
			changeCmbID()
		End If
	End Sub

	Private Sub cmbID_Leave(sender As System.Object, e As System.EventArgs) Handles cmbID.Leave
		Dim iValue As Integer
		' Text that is not a wireless ID (1 to 255) is cleared without changing the current ID.
		If Not Integer.TryParse(cmbID.Text, iValue) OrElse iValue < 1 OrElse iValue > bWireless.Length Then
			cmbID.Text = ""
			Exit Sub
		End If
		' Settings read from another wrench can't be written to this one.
		If iValue <> rensato.comID Then cM.bRead = False
		changeCmbID()
	End Sub

	Private Sub cmbID_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbID.KeyPress
		' Enter runs the same validation as leaving the box.
		If e.KeyChar = Chr(Keys.Return) Then
			cmbID_Leave(sender, e)
		End If
	End Sub

	Private Sub cmbID_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbID.KeyDown
		Dim iValue As Integer
		' KeyDown fires before the new character is added. Text that is already non-numeric is
		' cleared, for example "ab" followed by pressing 5 leaves "5".
		If Not Integer.TryParse(cmbID.Text, iValue) Then
			cmbID.Text = ""
			Exit Sub
		End If
	End Sub

	''' <summary>
	''' Converts the 1-based ID to a 0-based bWireless index and sets command availability for the
	''' visible panel. It then points rensato and both data views at that ID and sets up the grids
	''' for the wrench mode stored for it. Example: ID 3 gives index 2, so bWireless(2) decides read
	''' and delete, and the views filter on comid = 3.
	''' </summary>
	Private Sub changeCmbID()

		If cmbID.Text = "" Then Exit Sub

		Dim iValue As Integer
		If Integer.TryParse(cmbID.Text, iValue) Then
			iValue = iValue - 1
			' Select Case True takes the first visible panel in the order settings, output,
			' maintenance. If none is visible, the commands are left as they are.
			Select Case True
				Case pSettings.Visible
					' Write is enabled only after settings have been read; read and delete follow
					' bWireless alone.
					If cM.bRead Then
						tsReadData.Enabled = bWireless(iValue)
						mnReadData.Enabled = bWireless(iValue)
						tsWriteData.Enabled = bWireless(iValue)
						mnWriteData.Enabled = bWireless(iValue)
						tsDeleteData.Enabled = bWireless(iValue)
						mnDeleteData.Enabled = bWireless(iValue)
					Else
						tsReadData.Enabled = bWireless(iValue)
						mnReadData.Enabled = bWireless(iValue)
						tsWriteData.Enabled = False
						mnWriteData.Enabled = False
						tsDeleteData.Enabled = bWireless(iValue)
						mnDeleteData.Enabled = bWireless(iValue)
					End If

				Case pOut.Visible
					' On the t1 and tbMain tabs all three commands are disabled whatever the ID.
					If tabOut.SelectedTab.Name = "t1" Then
						tsReadData.Enabled = False
						mnReadData.Enabled = False
						tsWriteData.Enabled = False
						mnWriteData.Enabled = False
						tsDeleteData.Enabled = False
						mnDeleteData.Enabled = False
					ElseIf tabOut.SelectedTab.Name = "tbMain" Then
						tsReadData.Enabled = False
						mnReadData.Enabled = False
						tsWriteData.Enabled = False
						mnWriteData.Enabled = False
						tsDeleteData.Enabled = False
						mnDeleteData.Enabled = False
					Else
						tsReadData.Enabled = bWireless(iValue)
						mnReadData.Enabled = bWireless(iValue)
						tsWriteData.Enabled = False
						mnWriteData.Enabled = False
						tsDeleteData.Enabled = bWireless(iValue)
						mnDeleteData.Enabled = bWireless(iValue)
					End If
				Case pMante.Visible
					tsReadData.Enabled = False
					mnReadData.Enabled = False
					tsWriteData.Enabled = False
					mnWriteData.Enabled = False
					tsDeleteData.Enabled = False
					mnDeleteData.Enabled = False

			End Select
		End If
		rensato.comID = iValue + 1
		oBuild.dtSettingDataView.RowFilter = String.Format("comid = {0}", iValue + 1)
		' When output rows exist, the output view is narrowed to the current row's address as well
		' as the ID; otherwise only the ID filters it.
		If dgvOutSettings.Rows.Count > 0 Then
			oBuild.dtOutputDataView.RowFilter = String.Format("address = {0} AND comid = {1}", dgvOutSettings.CurrentRow.Cells.Item("clmAddress").Value, iValue + 1)
		Else
			oBuild.dtOutputDataView.RowFilter = String.Format("comid = {0}", iValue + 1)
		End If

		oBuild.SetOnlineData(iValue + 1)


		Dim iWrench As Integer

		' The wrench mode read from dtSettingData for this ID selects both the grid columns and
		' the format applied below.
		iWrench = oBuild.ConfWrenchModeFromDtSettingData(iValue + 1)

		Me.txtConnectWrench.Text = String.Empty
		' Uses the first row for this ID whose clmCnnectWrench is not empty; with no such row the
		' box stays blank.
		Dim drComid() As DataRow = oBuild.dtSettingData.Select(String.Format("comid = {0} AND clmCnnectWrench <> ''", iValue + 1))
		If drComid.Length > 0 Then
			Me.txtConnectWrench.Text = oBuild.NulltoBlank(drComid(0).Item("clmCnnectWrench"))
		End If

		oBuild.ChangeGridColumn(iWrench)
		oBuild.SetFormat(iWrench)


	End Sub

	'''レンチ単発
	Private Sub WrenchReadData()
		' Sends the read that fits cM.strNowMode. In settings mode, strMeaMode "read4" selects the
		' easy read and is then reset to "read", so the choice lasts for one read only.
		Dim id As Integer

		Try

			If cM.strConnect <> "OK" Then
				MsgBox(My.Resources.msgNotConnect)
				Exit Sub
			End If

			' Wireless links need an ID. When cmbID holds a number, it becomes comID for this
			' command and later ones.
			If rensato.comMode = False And cmbID.Text = "" Then
				MsgBox(My.Resources.msgNotSelectWirelessID)
				Exit Sub
			End If

			If Integer.TryParse(cmbID.Text, id) Then
				rensato.comID = id
			End If


			' Toolbar and menu are re-enabled here only on the early exits, in the proofread case
			' and on an exception. After the settings, output and mante commands are sent, they
			' stay disabled.
			ToolStrip1.Enabled = False
			MenuStrip1.Enabled = False

			ProgressBar1.BringToFront()

			Select Case cM.strNowMode
				Case "settings" '設定画面
					If strMeaMode = "read4" Then
						'かんたん読み取り中
						rensato.cmdMeaReadEasy(rensato.comID)
					Else
						'  すべて読み取り中
						rensato.cmdMeaRead(rensato.comID)
					End If
					strMeaMode = "read"

				Case "output"
					' On a wireless link, holding Ctrl when starting output shows
					' msgAllMemoryWrite and sends nothing.
					If rensato.comMode = False AndAlso (Control.ModifierKeys And Keys.Control) = Keys.Control Then
						MsgBox(My.Resources.msgAllMemoryWrite)
						ToolStrip1.Enabled = True
						MenuStrip1.Enabled = True
						Exit Sub
					End If
					strMeaMode = "output"
					bOut = False
					rensato.cmdMeaChange()

				Case "mante"
					'初期データ読み込み
					rensato.ManteRead(rensato.comID)

				Case "proofread"
					'初期データ読み込み
					ToolStrip1.Enabled = True
					MenuStrip1.Enabled = True

					rensato.CalRead()
			End Select

		Catch ex As Exception
			MsgBox(ex.Message)
			ToolStrip1.Enabled = True
			MenuStrip1.Enabled = True
		End Try

	End Sub

	'''レンチ一斉送信
	Private Sub WrenchWriteData()

		' A True result from a validation method stops the write with the controls re-enabled.
		' False lets the data be copied to rensato and sent.
		If cM.strConnect <> "OK" Then
			MsgBox(My.Resources.msgNotConnect)
			Exit Sub
		End If

		ToolStrip1.Enabled = False
		MenuStrip1.Enabled = False

		Select Case cM.strNowMode
			Case "settings" '設定画面
				If cM.bRead Then '読込済の場合、書き込み
					If oBuild.validationSettingsData = True Then
						ToolStrip1.Enabled = True
						MenuStrip1.Enabled = True
						Exit Sub
					Else
						' Commits the cell still being edited, so its value is included when the
						' grid is copied to rensato.
						Me.dgvSetSettings.EndEdit()
						oBuild.SetSettingsDataToRensato()

						rensato.cmdMeaWrite()

					End If

				Else
					MsgBox(My.Resources.msgNotReadSetting)
				End If

			' Output mode has nothing to write, so the Select is left and the controls are
			' re-enabled.
			Case "output"
				Exit Select
			Case "mante"
				If cM.bManteRead Then  '読込済の場合、書き込み

					If oBuild.validationManteData() = True Then
						ToolStrip1.Enabled = True
						MenuStrip1.Enabled = True
						Exit Sub
					Else
						oBuild.SetManteDataToRensato()
						rensato.ManteWrite()

					End If

				Else
					MsgBox(My.Resources.msgNotReadMainte)
				End If

			Case "proofread"
				'書込前validate
				Dim result_msg() As String = Split(oBuild.validationproofreadData(), ",")
				If result_msg(0) <> "" Then
					MsgBox(result_msg(0))
					pProofread.Controls(result_msg(1)).Focus()
					ToolStrip1.Enabled = True
					MenuStrip1.Enabled = True
					Return
				Else
					oBuild.SetProofreadDataToRensato()
					rensato.CalWrite()
				End If

		End Select

		ToolStrip1.Enabled = True
		MenuStrip1.Enabled = True
	End Sub


	'''レンチ一斉送信
	Private Sub WrenchWriteData4()

		' Easy-write counterpart of WrenchWriteData. Only settings mode does anything, with the
		' same bRead check and validation, and it sends cmdMeaWriteEasy.
		If cM.strConnect <> "OK" Then
			MsgBox(My.Resources.msgNotConnect)
			Exit Sub
		End If

		ToolStrip1.Enabled = False
		MenuStrip1.Enabled = False


		Select Case cM.strNowMode
			Case "settings" '設定画面
				If cM.bRead Then '読込済の場合、書き込み
					If oBuild.validationSettingsData = True Then
						ToolStrip1.Enabled = True
						MenuStrip1.Enabled = True
						Exit Sub

					Else
						Me.dgvSetSettings.EndEdit()
						oBuild.SetSettingsDataToRensato()
						rensato.cmdMeaWriteEasy()
					End If
				Else
					MsgBox(My.Resources.msgNotReadSetting)
				End If

		End Select

		ToolStrip1.Enabled = True
		MenuStrip1.Enabled = True

	End Sub

	Private Sub rensato_usbDeviceRcv(ByRef com As Integer, ByRef ack As String) Handles rensato.usbDeviceRcv
		' Invoke runs usbDeviceRcv on the form's UI thread and waits for it to finish; the ByRef
		' values are passed through the object array.
		Me.Invoke(New DelegateUsbDeviceRcv(AddressOf usbDeviceRcv), New Object() {com, ack})

	End Sub

	Private Sub usbDeviceRcv(ByVal com As Integer, ByVal ack As String)
		' "NG" and "OK" show a disconnect or connect message with the port number, "ENG" shows the
		' encryption message, and any other text is shown as it is.
		If ack = "NG" Then
			lblStatus.Text = String.Format(My.Resources.msgComDisconnect, com)
		ElseIf ack = "OK" Then
			lblStatus.Text = String.Format(My.Resources.msgComConnect, com)
		ElseIf ack = "ENG" Then
			lblStatus.Text = My.Resources.msgNotEncription
		Else
			lblStatus.Text = ack
		End If

		' Any ack other than "OK" while connected is treated as a lost link. cM.strConnect takes
		' the ack text, so read and write commands are refused until the next connect.
		If bConnect AndAlso ack <> "OK" Then
			cM.strConnect = ack
			cM.ConnectChangeMenu(Me)
			cM.bRead = False
			cM.bManteRead = False
			cM.bPrfRead = False

			ToolStrip1.Enabled = True
			MenuStrip1.Enabled = True
			bConnect = False
			cmbID.Text = String.Empty
			If ProgressBar1.Visible = True Then
				ProgressBar1.Visible = False
				Me.Cursor = Cursors.Default
				Me.Enabled = True
			End If

		End If

	End Sub

	Private Sub rensato_MeaBornRcv(ByRef id As Integer) Handles rensato.MeaBornRcv
		' Uses the same Invoke pattern to pass the id to MeaBorn on the UI thread.
		Me.Invoke(New DelegateMeaBorn(AddressOf MeaBorn), New Object() {id})
	End Sub


End Class
