' Applies replies from the measuring device, raised as rensato events, to the main form: online
' start and data arrival, calibration mode change, calibration read and write, calibration online
' data, and angle clearing. Most handlers pass the reply through Me.Invoke with a matching
' delegate, so the worker method runs on the form's thread. cM.bPrfRead becomes true only after a
' successful calibration read, and false when a mode-change or read reply fails. Calibration read
' and write replies both finish by enabling ToolStrip1 and MenuStrip1. Online data reaches oBuild
' only for wrenches admitted by the order list in the XML settings.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'スレッドデリゲート宣言
    Public Delegate Sub DelegateMeaChange(ByVal id As Integer, ByVal ack As String)
    ''' <summary>
    ''' Each signature must match the method it wraps in Invoke; for example, DelegateMeaCalRead
    ''' carries the single ack string to MeaCalRead.
    ''' </summary>
    Public Delegate Sub DelegateMeaDelete(ByVal id As Integer, ByVal ack As String)
    Public Delegate Sub DelegateMeaOnline(ByVal id As Integer, ByVal cmd As Integer)
    Public Delegate Sub DelegateMeaMante(ByVal ack As String)
    Public Delegate Sub DelegateMeaManteRead(ByVal ack As String)
    Public Delegate Sub DelegateMeaManteWrite(ByVal ack As String)
    Public Delegate Sub DelegateMeaOut(ByVal id As Integer, ByVal ack As String)
    Public Delegate Sub DelegateMeaOutRead(ByVal id As Integer, ByVal cmd As Integer, ByVal stus As Integer, ByVal ack As String)
    Public Delegate Sub DelegateMeaOutReadEnd(ByVal s As String, ByVal cmd As Integer)
    Public Delegate Sub DelegateMeaRead(ByVal id As Integer, ByVal ack As String)
    Public Delegate Sub DelegateMeaWrite(ByVal id As Integer, ByVal ack As String)
    Public Delegate Sub DelegateMeaCal(ByVal ack As String)
    Public Delegate Sub DelegateMeaCalOnline()
    Public Delegate Sub DelegateMeaCalRead(ByVal ack As String)
    Public Delegate Sub DelegateMeaCalWrite(ByVal ack As String)
    Public Delegate Sub DelegateReadPanRcv(ByVal result As Boolean)
    Public Delegate Sub DelegateReadChRcv(ByVal result As Boolean)
    Public Delegate Sub DelegateChangePanRcv(ByVal result As Boolean)
    Public Delegate Sub DelegateChangeChRcv(ByVal result As Boolean)
    Public Delegate Sub DelegateChangeDstRcv(ByVal result As Boolean)
    Public Delegate Sub DelegateChangeModeRcv(ByVal retult As Boolean)
    Public Delegate Sub DelegateConnectError(ByVal exMsg As String)
    Public Delegate Sub DelegateMeaGetUp(ByVal id As Integer)
    Public Delegate Sub DelegateMeaDead(ByVal id As Integer)
    Public Delegate Sub DelegateMeaBorn(ByVal id As Integer)
    Public Delegate Sub DelegateUsbDeviceRcv(ByVal com As Integer, ByVal ack As String)

    Private Sub MeaOnline(ByVal id As Integer, ByVal cmd As Integer)
        ' This runs first, before the id and wrench-order checks, so it happens for every online
        ' reply, including those later skipped.
        Me.rensato.AckSet(id, cmd, 6)

        'ComboBox選択値と異なる計測器からは受信しない
        If Me.cmbID.Enabled = True Then
            If Me.cmbID.Text <> "" Then
                ' A mismatch only clears the name and code; the rest of the method still runs for
                ' this id.
                If id <> Me.cmbID.Text Then
                    rensato.txtName = ""
                    rensato.txtCode = ""
                End If
            End If
        End If

        ' Any cmd other than these four codes does nothing beyond the steps above.
        If cmd = 56 Or cmd = 184 Then
            'オンライン開始

            'DB更新の変更
            Me.oBuild.OnlineReciever(id)
        ElseIf cmd = 57 Or cmd = 185 Then
            'オンライン データ到着

            If Me.xmlSetting.NumberOfWrench <> "1" Then
                Dim OrderWrenchId() As String
                ' Entries are compared as plain strings, so a setting written as "3, 5" yields "
                ' 5", which never matches comID 5.
                OrderWrenchId = Split(Me.xmlSetting.OrderWrenchId, ",")

                ' count is the 1-based position of rensato.comID in OrderWrenchId, or the list length
                ' plus one if it is absent. For example, with OrderWrenchId "3,5,7" and
                ' NumberOfWrench "2", comID 5 gives 2 and is stored, while comID 7 gives 3 and is
                ' skipped.
                Dim count = 1
                For Each j As String In OrderWrenchId
                    If j = rensato.comID.ToString Then
                        Exit For
                    End If
                    count = count + 1
                Next

                ' Val of a blank or non-numeric setting is 0, which is below every count, so all
                ' data is skipped.
                If Val(Me.xmlSetting.NumberOfWrench) < count Then
                    Exit Sub
                End If
            End If

            'DB更新の変更
            Me.oBuild.OnlineReciever(id)
            ' OnlineReciever runs before the insert, which matches the order of the start branch.
            Me.oBuild.OutPutDataInsert(id)
            Me.txtOutOperationDate.Text = rensato.txtOnlineDate(id)

        End If
    End Sub

    Private Sub rensato_CalChangeRcv(ByRef ack As String) Handles rensato.CalChangeRcv
        Me.Invoke(New DelegateMeaCal(AddressOf Me.MeaCal), ack)
    End Sub
    ''' <summary>
    ''' On ACK, the read commands are enabled, and the open commands are also enabled in Master
    ''' maintenance mode; any other reply only clears the read flag.
    ''' </summary>
    Private Sub MeaCal(ByVal ack As String)
        If ack = "ACK" Then
            Me.tsReadData.Enabled = True
            Me.mnReadData.Enabled = True
            If Me.strMainteMode = "Master" Then
                Me.tsOpen.Enabled = True
                Me.mnOpen.Enabled = True
            End If
        Else
            '失敗
            Me.cM.bPrfRead = False
        End If

    End Sub

    Private Sub rensato_CalReadRcv(ByRef ack As String) Handles rensato.CalReadRcv
        Me.Invoke(New DelegateMeaCalRead(AddressOf Me.MeaCalRead), ack)
    End Sub
    Private Sub MeaCalRead(ByVal ack As String)
        If ack = "ACK" Then
            lblStatus.Text = My.Resources.msgReadEnd
            cM.bPrfRead = True
            ' The unit is copied before SetProofreadData, so the proofread data is built with the
            ' unit from this reply.
            Me.cM.strPrfTani = rensato.txtTani
            Me.oBuild.SetProofreadData()
        Else
            cM.bPrfRead = False
        End If
        ' The menu state and bars are refreshed whether the read succeeded or not.
        cM.ChangeMenu(Me)
        Me.ToolStrip1.Enabled = True
        Me.MenuStrip1.Enabled = True
    End Sub

    Private Sub rensato_CalWriteRcv(ByRef ack As String) Handles rensato.CalWriteRcv
        Me.Invoke(New DelegateMeaCalWrite(AddressOf Me.MeaCalWrite), ack)
    End Sub
    Private Sub MeaCalWrite(ByVal ack As String)
        If ack = "ACK" Then
            lblStatus.Text = My.Resources.msgWriteEnd
        ElseIf ack = "TOUT" Then

        Else
            MsgBox(ack)
        End If
        Me.ToolStrip1.Enabled = True
        Me.MenuStrip1.Enabled = True
    End Sub

    Private Sub rensato_CalOnlineRcv() Handles rensato.CalOnlineRcv
        Me.Invoke(New DelegateMeaCalOnline(AddressOf Me.CalOnlineRcv))
    End Sub
    Private Sub CalOnlineRcv()
        Me.oBuild.SetProofreadOnlineData()
    End Sub

    Private Sub rensato_RndClearRcv(ByRef ack As String) Handles rensato.RndClearRcv
        ' Only a non-ACK reply gives feedback; success is silent.
        If ack <> "ACK" Then
            MsgBox(My.Resources.msgDeleteAngleData)
        End If
    End Sub

    Private Sub btnAngleViewClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAngleViewClear.Click
        ' Only the displayed value is reset; no request is sent to the device.
        Me.txtPrfAngle.Text = "0.0"
    End Sub
End Class
