' Handles the replies that the rensato object raises for wrench commands. Each event handler
' passes its arguments through Invoke to a paired method that updates toolbar and menu enablement,
' status text and the flags in cM. An output load runs as a chain. MeaRead in "output" mode calls
' OutModeChange. Its reply, MeaOut, starts OutRead and the tMonitoring timer. Each OutReadRcv adds
' records, and EndReadData merges the work tables, filters the grids and sends cmdMeaChange. The
' steps share bOut, iNowRecordNum, strMeaMode and tMonitoring.iCmd.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region "RENSATO Envet"

    ''' <summary>
    ''' 計測器使用開始コマンド戻り値
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MeaBorn(ByVal id As Integer)
        ' When cmbID is enabled, the read and write buttons change only if the reply's id equals
        ' the selected ID and pOut is hidden. For example, with "2" selected, a reply for id 2
        ' updates them through bWireless(1), because the array is indexed from id minus one.
        If Me.cmbID.Enabled Then
            Dim intID As Integer
            If Integer.TryParse(Me.cmbID.Text, intID) Then
                If CDbl(Me.cmbID.Text) = id Then
                    If Not pOut.Visible Then
                        Me.tsReadData.Enabled = True
                        Me.tsWriteData.Enabled = bWireless(id - 1)
                    End If
                End If
            End If
            bWireless(id - 1) = True
        Else
            ' With cmbID disabled, index 0 of bWireless is used whatever id the reply carries.
            Me.tsReadData.Enabled = True
            Me.tsWriteData.Enabled = bWireless(0)
        End If
    End Sub
    ''' <summary>
    ''' 計測器使用停止コマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_MeaDeadRcv(ByRef id As Integer) Handles rensato.MeaDeadRcv

        ' Invoke runs MeaDead on the thread that owns the form and waits for it, so the controls
        ' are only touched there, whichever thread raised the event.
        Me.Invoke(New DelegateMeaDead(AddressOf MeaDead), id)

    End Sub
    ''' <summary>
    ''' Disables all four data buttons and clears the three read flags in cM, so no earlier read is
    ''' still marked as done.
    ''' </summary>
    Private Sub MeaDead(ByVal id As Integer)
        Me.tsChangeMode.Enabled = False
        Me.tsReadData.Enabled = False
        Me.tsWriteData.Enabled = False
        Me.tsDeleteData.Enabled = False
        bWireless(id - 1) = False
        cM.bRead = False
        cM.bManteRead = False
        cM.bPrfRead = False
    End Sub
    Private Sub rensato_MeaGetUpRcv(ByRef id As Integer, ByRef ack As String) Handles rensato.MeaGetUpRcv

        ' The ack is not passed on, and MeaGetUp does not use id, so any reply re-enables the
        ' whole form.
        Me.Invoke(New DelegateMeaGetUp(AddressOf MeaGetUp), id)

    End Sub
    Private Sub MeaGetUp(ByVal id As Integer)
        Me.Enabled = True
        Me.ToolStrip1.Enabled = True
        Me.MenuStrip1.Enabled = True

    End Sub
    ''' <summary>
    ''' 計測モード変更コマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_MeaChangeRcv(ByRef id As Integer, ByRef ack As String) Handles rensato.MeaChangeRcv

        Me.Invoke(New DelegateMeaChange(AddressOf MeaChange), id, ack)

    End Sub
    Private Sub MeaChange(ByVal id As Integer, ByVal ack As String)
        Me.ToolStrip1.Enabled = True
        Me.MenuStrip1.Enabled = True

        ' After a successful change, only "output" mode does more work: while bOut is False it
        ' issues cmdMeaRead, whose reply arrives in MeaRead. EndReadData sets bOut True before its
        ' own cmdMeaChange, so that reply does not start another read.
        If ack = "ACK" Then
            Select Case strMeaMode

                Case "read"
                Case "output"
                    If bOut = False Then
                        rensato.cmdMeaRead()
                    End If
                Case "write"
                Case "delete"
            End Select
        Else
            ' Any ack other than "ACK" drops back to settings mode and shows a gray
            ' connect-failure status.
            VB.MsgBox(My.Resources.msgNotConnectWrench)
            cM.strNowMode = "settings"
            cM.ChangeDefaultMode(Me)

            Me.tsText.Text = My.Resources.msgConnectFailure
            Me.tsText.BackColor = Color.Gray
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' 計測器読み込みコマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_MeaReadRcv(ByRef id As Integer, ByRef ack As String) Handles rensato.MeaReadRcv

        Me.Invoke(New DelegateMeaRead(AddressOf MeaRead), id, ack)

    End Sub
    Private Sub MeaRead(ByVal id As Integer, ByVal ack As String)
        If ack = "ACK" Then
            ' bRead is set before the output branch, so cM.ChangeMenu below sees it even when no
            ' records are stored.
            cM.bRead = True
            Me.lblStatus.Text = My.Resources.msgReadEnd
            Call oBuild.SetSettingsData(id)
            rOnline_off.Checked = True
            Me.btnOutCsvOutput.Enabled = False
            If Me.tabWrenchMode.SelectedTab.Name = "tabPAngle" Then Me.r_gLock_on.Checked = True
            If strMeaMode = "output" Then
                'タブページの監視に使用するファイルレコード数を取得する
                If rensato.intTotal > 0 Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.ProgressBar1.Value = 0
                    Me.ProgressBar1.Visible = True
                    ' A comID of 0 comes from an earlier load whose cmbID text was not a whole
                    ' number. The whole settings and output tables are then cleared and this id's
                    ' tracking counters reset. Otherwise, only rows for the selected ID are
                    ' removed.
                    If rensato.comID = 0 Then
                        Call Me.oBuild.dtOutputData.Rows.Clear()
                        Call Me.oBuild.dtSettingData.Rows.Clear()

                        Call Me.oBuild.SetDataSurce()

                        'タブページの監視に使用するレコード数を0クリア
                        Me.oBuild.rensatoOnlineOut(id).iNowPattrnNo = 0
                        Me.oBuild.rensatoOnlineOut(id).iAddress = 0

                    Else
                        ' An empty cmbID maps to 0; otherwise the text itself is passed.
                        Call Me.oBuild.ClearDataGridOfComId(IIf(Me.cmbID.Text = "", 0, Me.cmbID.Text))

                    End If

                    ' comID records the ID of this load, so the next load takes the clear branch
                    ' above that matches it.
                    Dim intComID As Integer
                    If Integer.TryParse(Me.cmbID.Text, intComID) Then
                        rensato.comID = intComID
                    Else
                        rensato.comID = 0
                    End If
                    Me.txtOutMeiFileName.Text = ""
                    Me.txtOutMeiOpenDataFile.Text = CStr(VB.Now)

                    ' rensato is handed to oBuild before OutModeChange, whose reply leads to MeaOut
                    ' and the record load.
                    Me.oBuild.RENSATO = rensato

                    rensato.OutModeChange()
                Else
                    Me.lblStatus.Text = My.Resources.msgNoMemory

                End If
            End If
        Else
            cM.bRead = False
            VB.MsgBox(My.Resources.msgSettingReadFailed)
        End If

        cM.ChangeMenu(Me)
        Me.ToolStrip1.Enabled = True
        Me.MenuStrip1.Enabled = True
    End Sub

    ''' <summary>
    ''' 計測器書き込みコマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_MeaWriteRcv(ByRef id As Integer, ByRef ack As String) Handles rensato.MeaWriteRcv

        Me.Invoke(New DelegateMeaWrite(AddressOf MeaWrite), id, ack)

    End Sub
    Private Sub MeaWrite(ByVal id As Integer, ByVal ack As String)
        ' Only "TOUT" and "MEMO" are treated as failures; any other ack counts as a completed
        ' write.
        If ack = "TOUT" Then
            VB.MsgBox(My.Resources.msgNotConnectWrench)
        ElseIf ack = "MEMO" Then
            VB.MsgBox(My.Resources.Rensato_RemainMemory)
        Else
            Me.lblStatus.Text = My.Resources.msgWriteEnd
            Dim iWrenchMode As Integer = Me.oBuild.ConfWrenchMode
            '電動機超工具名称変更 20190305
            Dim strConnectWrench As String = String.Empty
            ' Every case takes the first three characters of txtType, so a non-empty type must
            ' have at least three characters. A mode not listed leaves the name empty.
            If rensato.txtType.Length > 0 Then
                Select Case iWrenchMode
                    Case WrenchModeNo.WrenchModeNmSeihan
                        strConnectWrench = String.Format("{0}", rensato.txtType.Substring(0, 3))
                    Case WrenchModeNo.WrenchModeNmAngle
                        ' For example, a type starting "ABC" in angle mode shows "ABC " followed
                        ' by the angle-mode resource text, while the Seihan case shows just "ABC".
                        strConnectWrench = String.Format("{0} {1}", rensato.txtType.Substring(0, 3), My.Resources.WrenchModeNmAngle)

                    Case WrenchModeNo.WrenchModeNmPokayoke
                        strConnectWrench = String.Format("{0} {1}", rensato.txtType.Substring(0, 3), My.Resources.WrenchModeNmPokayoke)

                    Case WrenchModeNo.WrenchModeNmNejikensa
                        strConnectWrench = String.Format("{0} {1}", rensato.txtType.Substring(0, 3), My.Resources.WrenchModeNmNejikensa)
                End Select
            End If
            Me.txtConnectWrench.Text = strConnectWrench
            ' After a successful write, the output-tab fields and this id's grid rows are blanked.
            Me.txtOutWrenchType.Text = ""
            Me.txtOutControlNo.Text = ""
            Me.txtOutLowerTorque.Text = ""
            Me.txtOutUpperTorque.Text = ""
            Me.txtOutTotalCount.Text = ""
            Me.txtOutOperationDate.Text = ""
            Me.txtOutMeiOpenDataFile.Text = ""

            Me.txtOutMeiWrenchType.Text = ""
            Me.txtOutMeiWrenchName.Text = ""
            Me.txtOutMeiUnitCode.Text = ""
            Me.txtOutMeiShimetsukeHani.Text = ""
            Me.txtOutMeiTani.Text = ""
            Me.txtOutMeiSeiban1.Text = ""
            Me.txtOutMeiSeiban2.Text = ""
            Call Me.oBuild.ClearDataGridOfComId(id)
        End If

        Me.ToolStrip1.Enabled = True
        Me.MenuStrip1.Enabled = True
    End Sub

    ''' <summary>
    ''' 計測器クリアコマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_MeaClearRcv(ByRef id As Integer, ByRef ack As String) Handles rensato.MeaClearRcv

        Me.Invoke(New DelegateMeaDelete(AddressOf MeaDelete), id, ack)

    End Sub
    Private Sub MeaDelete(ByVal id As Integer, ByVal ack As String)
        ' Only "TOUT" is reported as a failure; any other ack proceeds with the cleared state.
        If ack = "TOUT" Then
            VB.MsgBox(My.Resources.msgDeleteFailed)
        Else
            ' On the maintenance panel, reading is re-enabled and writing disabled. "Master"
            ' maintenance mode also enables Open.
            If pMante.Visible Then
                Me.tsReadData.Enabled = True
                Me.mnReadData.Enabled = True

                Me.tsWriteData.Enabled = False
                Me.mnWriteData.Enabled = False
                If strMainteMode = "Master" Then
                    Me.tsOpen.Enabled = True
                    Me.mnOpen.Enabled = True
                End If
            End If
            Me.txtSetTotalCount.Text = CStr(0)
            Me.txtOutTotalCount.Text = CStr(0)
            If strMeaMode = "delete" Then
                ' Grid rows are removed only when the delete came from "delete" measurement mode;
                ' the totals are zeroed in every non-timeout case.
                Call Me.oBuild.ClearDataGridOfComId(IIf(Me.cmbID.Text = "", 0, Me.cmbID.Text))
            End If

        End If

        Me.ToolStrip1.Enabled = True
        Me.MenuStrip1.Enabled = True
    End Sub
    ''' <summary>
    ''' 計測器点検モード変更コマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_ManteChangeRcv(ByRef ack As String) Handles rensato.ManteChangeRcv

        Me.Invoke(New DelegateMeaMante(AddressOf MeaMante), ack)

    End Sub
    Private Sub MeaMante(ByVal ack As String)
        ' The flag follows the ack, and ChangeMenu then rebuilds the menus from cM.
        If ack = "ACK" Then
            cM.bManteRead = True
        Else
            cM.bManteRead = False
        End If
        cM.ChangeMenu(Me)
    End Sub
    ''' <summary>
    ''' 点検モード読み込みコマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_ManteReadRcv(ByRef ack As String) Handles rensato.ManteReadRcv

        Me.Invoke(New DelegateMeaManteRead(AddressOf MeaManteRead), ack)

    End Sub
    Private Sub MeaManteRead(ByVal ack As String)
        If ack = "ACK" Then
            Me.lblStatus.Text = My.Resources.msgReadEnd
            cM.bManteRead = True
            Me.oBuild.SetManteData()
        Else
            cM.bManteRead = False
        End If
        cM.ChangeMenu(Me)
        Me.ToolStrip1.Enabled = True
        Me.MenuStrip1.Enabled = True
    End Sub
    ''' <summary>
    ''' 計測器点検モード書き込みコマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_ManteWriteRcv(ByRef ack As String) Handles rensato.ManteWriteRcv

        Invoke(New DelegateMeaManteWrite(AddressOf MeaManteWrite), ack)

    End Sub
    Private Sub MeaManteWrite(ByVal ack As String)
        If ack = "ACK" Then
            Me.lblStatus.Text = My.Resources.msgWriteEnd
        ElseIf ack = "TOUT" Then
            Me.lblStatus.Text = My.Resources.msgTimeout
        Else
            ' Replies other than "ACK" and "TOUT" are shown to the user as they arrive.
            VB.MsgBox(ack)
        End If
        Me.ToolStrip1.Enabled = True
        Me.MenuStrip1.Enabled = True
    End Sub
    ''' <summary>
    ''' 計測器出力モード変更コマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_OutChangeRcv(ByRef id As Integer, ByRef ack As String) Handles rensato.OutChangeRcv

        Me.Invoke(New DelegateMeaOut(AddressOf MeaOut), id, ack)
    End Sub
    Private Sub MeaOut(ByVal id As Integer, ByVal ack As String)
        If ack = "ACK" Then
            ' DataTable.Clone copies only the schema, so the work tables start empty. Incoming
            ' records fill them without touching the displayed tables until EndReadData merges
            ' them.
            Me.oBuild.dtWorkSetting = Me.oBuild.dtSettingData.Clone
            Me.oBuild.dtWorkOutput = Me.oBuild.dtOutputData.Clone

            ' Holding Ctrl when the reply arrives requests OutRead(1) with a fixed progress
            ' maximum of 6000. Otherwise OutRead(0) uses intTotal as the maximum. iCmd remembers
            ' which read was requested, for the timeout path and the filter step.
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                Me.ProgressBar1.Maximum = 6000
                Me.oBuild.blnAllOutput = True

                rensato.OutRead(1)
                Me.tMonitoring.iCmd = 1
            Else
                Me.ProgressBar1.Maximum = rensato.intTotal
                Me.oBuild.blnAllOutput = False

                rensato.OutRead(0)
                Me.tMonitoring.iCmd = 0
            End If

            Me.tMonitoring.Interval = 3000
            ' iNowRecordNum is reset, so the first tick after 3000 ms compares intRecord against
            ' 0.
            iNowRecordNum = 0
            Me.tMonitoring.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' 計測器出力読み込みコマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_OutReadRcv(ByRef id As Integer, ByRef cmd As Integer, ByRef stus As Integer, ByRef ack As String) Handles rensato.OutReadRcv
        ' AckSet is called on the raising thread, before the UI work is queued.
        rensato.AckSet(id, cmd, stus)
        Invoke(New DelegateMeaOutRead(AddressOf MeaOutRead), id, cmd, stus, ack)
    End Sub
    Private Sub MeaOutRead(ByVal id As Integer, ByVal cmd As Integer, ByVal stus As Integer, ByVal ack As String)
        ' A "NACK" reply inserts nothing, but the status handling below still runs.
        If ack <> "NACK" Then
            Me.oBuild.OutPutDataInsertOfAll(id, cmd)
        End If
        Me.lblStatus.Text = String.Empty
        Me.MenuStrip1.Enabled = False
        Me.ToolStrip1.Enabled = False

        ' A stus of 6 returns with the timer still running and the menus disabled. Any other stus
        ' ends the load through EndReadData as a completed read.
        If stus = 6 Then
            Exit Sub
        End If

        Me.Invoke(New DelegateMeaOutReadEnd(AddressOf EndReadData), My.Resources.msgReadEnd, cmd)
    End Sub
    Private Sub tMonitoring_Elapsed() Handles tMonitoring.Elapsed
        ' The load times out when rensato.intRecord has not changed between two ticks. For example,
        ' 120 at one tick and 120 again 3000 ms later stops the load.
        If iNowRecordNum = rensato.intRecord Then
            ' The timer is stopped before ending the load, so a later tick cannot call EndReadData
            ' a second time.
            Me.tMonitoring.Stop()
            Me.Invoke(New DelegateMeaOutReadEnd(AddressOf EndReadData), My.Resources.msgTimeout, Me.tMonitoring.iCmd)
        Else
            iNowRecordNum = rensato.intRecord
        End If
    End Sub
    ''' <summary>
    ''' Reached both on completion and on timeout; only the msgReadEnd text merges the work tables.
    ''' </summary>
    Private Sub EndReadData(ByVal s As String, ByVal cmd As Integer)
        Me.tMonitoring.Stop()
        If s = My.Resources.msgReadEnd Then
            ' LoadDataRow with True accepts each row at once. A row whose primary key already
            ' exists is updated instead of added.
            For Each rb As DataRow In Me.oBuild.dtWorkSetting.Rows
                Me.oBuild.dtSettingData.LoadDataRow(rb.ItemArray, True)
            Next

            For Each rr As DataRow In Me.oBuild.dtWorkOutput.Rows
                Me.oBuild.dtOutputData.LoadDataRow(rr.ItemArray, True)
            Next
            Me.oBuild.SetDataSurce()

            ' Views are filtered only after a normal read (iCmd 0) with comMode False. For
            ' example, a cmbID of "2" gives "comid = 2".
            If Me.tMonitoring.iCmd = 0 And rensato.comMode = False Then

                Me.oBuild.dtSettingDataView.RowFilter = String.Format("comid = {0}", Me.cmbID.Text)

                ' With no settings row for this ID there is no current row, and the output view is
                ' narrowed to the ID alone.
                If Me.dgvOutSettings.CurrentRow Is Nothing Then
                    Me.oBuild.dtOutputDataView.RowFilter = String.Format("comid = {0}", Me.cmbID.Text)
                Else
                    Me.oBuild.dtOutputDataView.RowFilter = String.Format("address = {0} AND comid = {1}", Me.dgvOutSettings.CurrentRow.Cells("clmAddress").Value, Me.cmbID.Text)
                End If

            End If

            ' The first settings row, and then the first data row, are selected so both grids open
            ' with a current row.
            If 0 < Me.dgvOutSettings.RowCount Then
                Me.dgvOutSettings.Rows(0).Selected = True
                If 0 < Me.dgvOutMeaData.RowCount Then Me.dgvOutMeaData.Rows(0).Selected = True
            End If

        End If

        Me.ProgressBar1.Visible = False
        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Maximum = 0
        Me.Cursor = Cursors.Default
        Me.dgvOutSettings.Cursor = Cursors.Default
        Me.MenuStrip1.Enabled = True
        Me.ToolStrip1.Enabled = True

        ' bOut must be True before cmdMeaChange, because MeaChange checks it to avoid starting
        ' another read.
        bOut = True
        rensato.cmdMeaChange()

        ' The status is written last, because MeaOutRead cleared it while records were arriving.
        Me.lblStatus.Text = s
    End Sub
    ''' <summary>
    ''' 計測器出力モードから計測モード変更コマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rensato_OnLineReadRcv(ByRef id As Short, ByRef cmd As Short) Handles rensato.OnLineReadRcv

        ' Unlike the other replies, id and cmd arrive as Short and are passed on as they are.
        Invoke(New DelegateMeaOnline(AddressOf MeaOnline), id, cmd)

    End Sub


#End Region

   
End Class
