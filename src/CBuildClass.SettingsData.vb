Option Strict Off
Option Explicit On

Partial Public MustInherit Class CBuildClass

    ''' <summary>
    ''' トルク設定データ
    ''' </summary>
    Public Sub SetSettingsData(ByVal id)

        ' An exception anywhere below shows its message and abandons the rest of the fill.
        ' Controls not yet reached keep their previous values.
        Try
            ' Copies the settings in rensato into the main form's controls in a fixed order:
            ' header texts, option buttons, control visibility, sleep and auto-off buttons, alarm
            ' combos, the online-output copy, the manual-setting grid and the battery bar.
            ' SetSettingsDataToRensato reads the same controls back, so each control filled here
            ' is the one that method reads. The untyped id is only used as the index into
            ' rensatoOnlineOut.
            With fMain

                '2013/10/29
                '本番モードで表示する
                Dim nowMode As Integer = ConfWrenchMode()
                Dim strConnectWrench As String = String.Empty

                ' An empty type leaves the connect text empty. Otherwise the first three
                ' characters are used, so a non-empty type must be at least three long.
                If rensato.txtType.Length > 0 Then
                    ' Modes not listed here, such as pattern setting, leave the connect text
                    ' empty.
                    Select Case nowMode
                        Case WrenchModeNo.WrenchModeNmSeihan
                            ' For a type such as "ABCD-12", this mode shows just "ABC". The other
                            ' listed modes append their resource label after a space, giving text
                            ' like "ABC " followed by that label.
                            strConnectWrench = String.Format("{0}", rensato.txtType.Substring(0, 3))

                        Case WrenchModeNo.WrenchModeNmAngle
                            strConnectWrench = String.Format("{0} {1}", rensato.txtType.Substring(0, 3), My.Resources.WrenchModeNmAngle)

                            '   2018/12/19
                        Case WrenchModeNo.WrenchModeNmPokayoke
                            strConnectWrench = String.Format("{0} {1}", rensato.txtType.Substring(0, 3), My.Resources.WrenchModeNmPokayoke)

                        Case WrenchModeNo.WrenchModeNmNejikensa
                            strConnectWrench = String.Format("{0} {1}", rensato.txtType.Substring(0, 3), My.Resources.WrenchModeNmNejikensa)
                    End Select
                End If
                '2013/10/29
                .txtConnectWrench.Text = strConnectWrench

                '・機種
                .txtSetWrenchType.Text = rensato.txtType

                '・機種
                .txtDispSetWrenchType.Text = DeletePrefix(rensato.txtType)

                '・機種名称
                .txtSetWrenchName.Text = rensato.txtName

                '・日時設定
                .txtSetNichiji.Text = CStr(rensato.txtDate)

                '・管理コード
                .txtSetUnitCode.Text = rensato.txtCode

                '・締め付け範囲
                .txtSetShimetsukeHani.Text = rensato.txtAria

                '・締付け総数
                .txtSetTotalCount.Text = CStr(rensato.intTotal)

                '・機種
                .txtOutWrenchType.Text = rensato.txtType

                '・機種
                .txtDispOutWrenchType.Text = DeletePrefix(.txtOutWrenchType.Text)

                '・機種
                .txtOutMeiWrenchType.Text = rensato.txtType

                '・機種
                .txtDispOutMeiWrenchType.Text = DeletePrefix(.txtOutMeiWrenchType.Text)

                '・機種名称
                .txtOutMeiWrenchName.Text = rensato.txtName

                '・管理コード
                .txtOutMeiUnitCode.Text = rensato.txtCode

                '・締め付け範囲
                .txtOutMeiShimetsukeHani.Text = rensato.txtAria

                '・製番
                .txtOutMeiSeiban1.Text = rensato.txtModel

                '・製番
                .txtOutMeiSeiban2.Text = rensato.txtModelSub

                '・単位
                .txtOutMeiTani.Text = rensato.txtTani

                '・メンテナンス
                .txtMainteWrenchName.Text = rensato.txtName
                ' setTani runs after the unit text box has been filled from the same txtTani
                ' value.
                setTani(rensato.txtTani) 'MTM対応

                '自動モード
                If rensato.optAuto = True Then
                    ' Each option is set by checking either its on button or its off button. Both
                    ' branches are needed, because checking a radio button clears the other
                    ' buttons in its group, and so the previous load's choice is replaced in
                    ' either case.
                    .r_gAutoMode_on.Checked = True
                Else
                    .r_gAutoMode_off.Checked = True
                End If
                'ブザーステータス　OFF/ON
                If rensato.optBuzz = True Then
                    ' Buzzer follows the same on/off pattern.
                    .r_gBuzzerStatus_on.Checked = True
                Else
                    .r_gBuzzerStatus_off.Checked = True
                End If
                'リセット動作　OFF/ON
                If rensato.optCont = True Then
                    ' This is the Reset group, which can be hidden further down for angle models.
                    .r_gReset_on.Checked = True
                Else
                    .r_gReset_off.Checked = True
                End If
                'OKランプ（ロック）　OFF/ON
                If rensato.optLock = True Then
                    ' This is the Lock group, which is hidden in the same case as Reset.
                    .r_gLock_on.Checked = True
                Else
                    .r_gLock_off.Checked = True
                End If
                'モータステータス　OFF/OFF
                If rensato.optMotr = True Then
                    .r_gMotorStatus_on.Checked = True
                Else
                    .r_gMotorStatus_off.Checked = True
                End If
                '送信条件 OFF/ON
                If rensato.optSend = True Then
                    .r_gSend_on.Checked = True
                Else
                    .r_gSend_off.Checked = True
                End If
                ' The first character of txtModel must be numeric. An empty or non-numeric model
                ' throws into the outer Catch, and nothing below is filled. Angle models hide
                ' Lock, Reset and Sleep unless startWrenchMode is 999, which matches the forced
                ' values written back in SetSettingsDataToRensato.
                If CDbl(.rensato.txtModel.Substring(0, 1)) = WrenchModeCd.Angle Then  'Add 2015/12/12 Pattern設定の値を保存しないよう修正
                    ' For an angle model the Lock, Reset and Sleep groups and their labels are
                    ' shown only when the start mode equals wrenchMode.master. In every other case
                    ' all six controls are made visible, so a hidden state from an earlier load is
                    ' always undone.
                    If Not .startWrenchMode.Equals(wrenchMode.master) Then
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
                Else
                    ' Non-angle models always show all three groups.
                    .gLock.Visible = True
                    .lblLock.Visible = True
                    .gReset.Visible = True
                    .lblReset.Visible = True
                    .gSleep.Visible = True
                    .lblSleep.Visible = True
                End If
                'パターンモード OFF/ON
                If rensato.optPattern = True Then
                    ' Pattern status is set after the visibility step, so a model value that makes
                    ' the CDbl above throw leaves this option, and everything after it, unchanged.
                    .r_gPatternStatus_on.Checked = True
                Else
                    .r_gPatternStatus_off.Checked = True
                End If

                ' The date option is reset to off on every load, so a date is sent only when the
                ' user turns it on again.
                .r_gNichiji_off.Checked = True

                '省電力設定
                Dim optCount As String = rensato.intSleep.ToString
                '2013/09/25 HAISI
                If optCount = 1 Then
                    ' With Option Strict Off the string is compared as a number. An intSleep of 1
                    ' becomes "0", and the next test then turns it into "OFF". So 0 and 1 both
                    ' select r_gSleep_OFF, and 5 selects r_gSleep_5.
                    optCount = "0"
                End If
                '2013/09/25 HAISI
                If optCount = 0 Then
                    ' "OFF" matches the r_gSleep_OFF button name that SetSettingsDataToRensato
                    ' tests for.
                    optCount = "OFF"
                End If

                ' If no button matches the value, TryCast returns Nothing and the next line throws
                ' into the outer Catch. Battery and grid data are then left unfilled.
                Dim RB_sleep As RadioButton = TryCast(.gSleep.Controls("r_gSleep_" & optCount), RadioButton)
                ' The button is looked up by name inside the gSleep group, so the value text must
                ' equal the name suffix exactly.
                RB_sleep.Checked = True

                ' optCount is reused for the auto-off value. Unlike sleep, it is passed through as
                ' the plain number with no mapping.
                optCount = rensato.intTimer.ToString

                ' intTimer must be 0, 1, 4 or 8, the only values the write side produces, or this
                ' lookup fails the same way.
                Dim RB_autoOff As RadioButton = TryCast(.gAutoOff.Controls("r_gAutoOff_" & optCount), RadioButton)
                ' Checking the matched button clears the other auto-off buttons in the same group.
                RB_autoOff.Checked = True

                'アラームパターン＆警報レベル
                '2013/10/08 mODIFY
                SetAlermCombo(0, 0, .cmbYokoku1, .cmbYokokuPattrn1)
                ' All five alarm level and pattern pairs are first reset to zero. The mode switch
                ' below then refills them, or leaves them at zero.
                SetAlermCombo(0, 0, .cmbYokoku2, .cmbYokokuPattrn2)
                SetAlermCombo(0, 0, .cmbYokoku3, .cmbYokokuPattrn3)
                SetAlermCombo(0, 0, .cmbYokoku4, .cmbYokokuPattrn4)
                SetAlermCombo(0, 0, .cmbYokoku5, .cmbYokokuPattrn5)

                Select Case nowMode

                    'パターンモード
                    Case WrenchModeNo.WrenchModePatternSetting

                        ' In pattern setting mode the combos stay at zero. The first alarm slot is
                        ' instead loaded into the interval timer.
                        SetAlermCombo(0, 0, .cmbYokoku1, .cmbYokokuPattrn1)
                        SetAlermCombo(0, 0, .cmbYokoku2, .cmbYokokuPattrn2)
                        SetAlermCombo(0, 0, .cmbYokoku3, .cmbYokokuPattrn3)
                        SetAlermCombo(0, 0, .cmbYokoku4, .cmbYokokuPattrn4)
                        SetAlermCombo(0, 0, .cmbYokoku5, .cmbYokokuPattrn5)

                        'パターンモード時　警報値を取り込んだSRAMデータから手動で設定する
                        '2013/10/06 Modified
                        If rensato.intAlarm(0) >= 2 And rensato.intAlarm(0) <= 8 Then

                            ' Values 2 to 8 are taken as they are. Anything else falls back to 2,
                            ' so an intAlarm(0) of 0 or 10 shows 2, while 5 shows 5.
                            .tkbIntervalTimer.Value = rensato.intAlarm(0)

                        Else

                            .tkbIntervalTimer.Value = 2

                        End If

                    ' Every other mode shows the stored levels and buzzer patterns in the five
                    ' combo pairs.
                    Case Else
                        ' Slots 0 to 4 pair each alarm level with its buzzer pattern.
                        SetAlermCombo(rensato.intAlarm(0), rensato.intAlmBuzz(0), .cmbYokoku1, .cmbYokokuPattrn1)
                        SetAlermCombo(rensato.intAlarm(1), rensato.intAlmBuzz(1), .cmbYokoku2, .cmbYokokuPattrn2)
                        SetAlermCombo(rensato.intAlarm(2), rensato.intAlmBuzz(2), .cmbYokoku3, .cmbYokokuPattrn3)
                        SetAlermCombo(rensato.intAlarm(3), rensato.intAlmBuzz(3), .cmbYokoku4, .cmbYokokuPattrn4)
                        SetAlermCombo(rensato.intAlarm(4), rensato.intAlmBuzz(4), .cmbYokoku5, .cmbYokokuPattrn5)
                End Select

                '2013/10/08 End

                '----------------------------------------------------
                'オンライン時出力用に値を保存する
                '----------------------------------------------------
                rensatoOnlineOut(id).txtType = rensato.txtType
                ' The header fields are copied into the entry for this id, which keeps them for
                ' online output. The field named txtArea receives rensato.txtAria.
                rensatoOnlineOut(id).txtName = rensato.txtName
                rensatoOnlineOut(id).txtCode = rensato.txtCode
                rensatoOnlineOut(id).txtArea = rensato.txtAria
                rensatoOnlineOut(id).txtTani = rensato.txtTani
                rensatoOnlineOut(id).txtModel = rensato.txtModel
                rensatoOnlineOut(id).txtModelSub = rensato.txtModelSub
                '----------------------------------------------------

                '------------------------------------
                '手動設定
                '------------------------------------
                .dgvSetSettings.Rows.Clear()

                ' indx holds the grid row count after each Add. limit is the last point index the
                ' row loop fills.
                Dim indx As Integer = 0
                Dim limit As Integer = 0
                ' PtName must hold exactly ten comma-separated names. Otherwise the defaults are
                ' used, so "A,B" shows PT01 to PT10.
                Dim ptArray() As String = Split(fMain.xmlSetting.PtName, ",")
                ' The grid's No column uses these names, indexed by point number.
                If ptArray.Length <> 10 Then
                    ptArray = Split("PT01,PT02,PT03,PT04,PT05,PT06,PT07,PT08,PT09,PT10", ",")
                End If
                ' limit decides how many grid rows exist, and SetSettingsDataToRensato later walks
                ' exactly those rows.
                limit = 0
                ' An angle model with pattern off gets only one row (i = 0). Every other case gets
                ' ten rows (i = 0 to 9).
                If CDbl(.rensato.txtModel.Substring(0, 1)) = WrenchModeCd.Angle Then  'Add 2015/12/12 Pattern設定の値を保存しないよう修正)

                    If .rensato.optPattern Then
                        ' Pattern on gives all ten points, the same as a non-angle model.
                        limit = 9
                    Else
                        ' Pattern off shows only point 0. The write side then clears points 1 to 9
                        ' so they match.
                        limit = 0
                    End If

                Else

                    ' Non-angle models always get ten rows.
                    limit = 9
                End If

                'MTM対応　小数点2桁化対応
                For i As Integer = 0 To limit

                    ' A failure on one point shows a message and moves on to the next point. The
                    ' row already added stays, with whatever cells were set.
                    Try
                        ' Each point adds its row before any cell is set, so even a failing point
                        ' leaves a row in the grid.
                        .dgvSetSettings.Rows.Add()
                        ' Rows.Count is read after Add, so indx - 1 is the row just added.
                        indx = .dgvSetSettings.Rows.Count
                        ' The cell layout depends on the selected mode tab, while the row count
                        ' above depends on the model code, so the two can differ.
                        Select Case .tabWrenchMode.SelectedTab.Name
                            '角度モード用
                            Case "tabPAngle"
                                ' On the angle tab a zero dataRnd means the point is unused, and
                                ' the row shows zeros. dataLow and dataHi hold the angle limits
                                ' here, not torque limits.
                                If rensato.dataRnd(i) <> 0 Then
                                    ' On this tab snug holds dataRnd. The torque and rnd limit
                                    ' columns are zeroed so only angle values show.
                                    .dgvSetSettings.Rows(indx - 1).Cells("No").Value = ptArray(i) 'Pt名称変更反映
                                    ' For example, a point with dataRnd 30, dataLow 10 and dataHi
                                    ' 50 shows snug 30, anglelow 10 and anglehi 50, with all
                                    ' torque columns at 0.
                                    .dgvSetSettings.Rows(indx - 1).Cells("snug").Value =
                                    rensato.dataRnd(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("anglelow").Value =
                                    rensato.dataLow(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("anglehi").Value = rensato.dataHi(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("rndlow").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("rndhi").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukelow").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukehi").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukekanri").Value =
                                    rensato.dataCnt(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("sendpt").Value =
                                    rensato.dataPt(i)
                                    ' A memo value of 1 shows Valid, and any other value shows
                                    ' Invalid.
                                    .dgvSetSettings.Rows(indx - 1).Cells("memomode").Value =
                                    IIf(rensato.dataMemo(i) = 1, My.Resources.Valid, My.Resources.Invalid)

                                Else
                                    ' Unused points are shown entirely as zeros with memo Invalid,
                                    ' whatever other values they hold.
                                    .dgvSetSettings.Rows(indx - 1).Cells("No").Value = ptArray(i) 'Pt名称変更反映
                                    .dgvSetSettings.Rows(indx - 1).Cells("snug").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("anglelow").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("anglehi").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("rndlow").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("rndhi").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukelow").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukehi").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukekanri").Value =
                                    0
                                    .dgvSetSettings.Rows(indx - 1).Cells("sendpt").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("memomode").Value = My.Resources.Invalid
                                End If
                            Case Else
                                ' The check is reversed from the angle tab. A nonzero dataRnd
                                ' marks angle data, which this tab does not show, so that point is
                                ' displayed as zeros; CApc2 keeps it, showing dataRnd in snug.
                                If rensato.dataRnd(i) <> 0 And fMain.strBuildClass <> "CApc2" Then
                                    ' Under this condition the stored torque limits are not shown
                                    ' at all. The write side will then read these zeros back as
                                    ' the point's values.
                                    .dgvSetSettings.Rows(indx - 1).Cells("No").Value = ptArray(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("snug").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("anglelow").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("anglehi").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("rndlow").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("rndhi").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukelow").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukehi").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukekanri").Value =
                                    0
                                    .dgvSetSettings.Rows(indx - 1).Cells("sendpt").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("memomode").Value = My.Resources.Invalid
                                Else
                                    .dgvSetSettings.Rows(indx - 1).Cells("No").Value = ptArray(i) 'Pt名称変更反映
                                    ' Only CApc2 shows its dataRnd in snug. Every other build
                                    ' class shows 0, and the angle columns are always 0 on these
                                    ' tabs.
                                    .dgvSetSettings.Rows(indx - 1).Cells("snug").Value = IIf(fMain.strBuildClass = "CApc2", rensato.dataRnd(i), 0)
                                    .dgvSetSettings.Rows(indx - 1).Cells("anglelow").Value = 0
                                    .dgvSetSettings.Rows(indx - 1).Cells("anglehi").Value = 0
                                    ' Both rnd limits are shown here, whatever the tab. The write
                                    ' side then keeps only the column that belongs to the selected
                                    ' tab.
                                    .dgvSetSettings.Rows(indx - 1).Cells("rndlow").Value =
                                    rensato.dataRndLow(i)
                                    ' The torque limits go into the shimetuke columns, which is
                                    ' the opposite of the angle tab, where dataLow and dataHi fill
                                    ' the angle columns.
                                    .dgvSetSettings.Rows(indx - 1).Cells("rndhi").Value = rensato.dataRndHi(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukelow").Value = rensato.dataLow(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukehi").Value = rensato.dataHi(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("shimetukekanri").Value =
                                    rensato.dataCnt(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("sendpt").Value = rensato.dataPt(i)
                                    .dgvSetSettings.Rows(indx - 1).Cells("memomode").Value =
                                    IIf(rensato.dataMemo(i) = 1, My.Resources.Valid, My.Resources.Invalid)
                                End If

                        End Select
                    Catch ex As Exception

                        ' The message is shown per point, so a bad point can raise up to ten
                        ' message boxes in one load.
                        MsgBox(ex.Message)

                    End Try

                Next

                '2013/09/25 ADD
                If rensato.intBatPower = 0 Then
                    ' A zero battery value hides the bar and leaves its Value as it was.
                    .pbPower.Visible = False
                Else
                    .pbPower.Visible = True
                    ' This runs last, so an earlier failure leaves the bar in its previous state.
                    .pbPower.Value = rensato.intBatPower - 1
                End If
                '2013/09/25 END
            End With

        Catch ex As Exception

            ' This is reached by any failure outside the per-point loop, such as a short type, a
            ' non-numeric model, or a missing sleep or auto-off button.
            MsgBox(ex.Message)

        End Try

    End Sub

    '----------------------------------------------------------------------------------------
    Public Sub SetSettingsDataToRensato()

        ' An exception stops the remaining writes. Anything already copied into rensato keeps its new
        ' value.
        Try
            ' Copies the form's current controls back into rensato, mirroring SetSettingsData:
            ' header texts, options, sleep and auto-off, date, alarms, then the per-point values
            ' from each grid row. The steps run in order, and nothing is rolled back, so a failure
            ' part way through leaves rensato partly updated.
            With fMain

                ' Only these four header texts are read back. The type and unit fields that
                ' SetSettingsData filled elsewhere are not copied.
                rensato.txtType = .txtSetWrenchType.Text
                rensato.txtName = .txtSetWrenchName.Text
                rensato.txtCode = .txtSetUnitCode.Text
                rensato.txtAria = .txtSetShimetsukeHani.Text

                '2015/12/12 Patternモード以外の場合は強制設定
                If .startWrenchMode.Equals(wrenchMode.master) = False AndAlso CDbl(.rensato.txtModel.Substring(0, 1)) = WrenchModeCd.Angle Then  'Add 2015/12/12 Pattern設定の値を保存しないよう修正)

                    ' For a non-master start with an angle model, Lock and Reset are forced on and
                    ' sleep to 0. Those three groups are hidden in this case, so their buttons are
                    ' not read.
                    rensato.optLock = True
                    rensato.optCont = True
                    rensato.intSleep = 0
                    '自動モード
                    If .r_gAutoMode_on.Checked = True Then
                        ' The visible options are read the same way in both branches: checked on
                        ' gives True, and anything else gives False.
                        rensato.optAuto = True
                    Else
                        rensato.optAuto = False
                    End If
                    'ブザーステータス　OFF/ON
                    If .r_gBuzzerStatus_on.Checked = True Then
                        rensato.optBuzz = True
                    Else
                        rensato.optBuzz = False
                    End If
                    'モータステータス　OFF/OFF
                    If .r_gMotorStatus_on.Checked = True Then
                        rensato.optMotr = True
                    Else
                        rensato.optMotr = False
                    End If
                    '送信条件 OFF/ON
                    If .r_gSend_on.Checked = True Then
                        rensato.optSend = True
                    Else
                        rensato.optSend = False
                    End If
                    'パターンモード OFF/ON
                    If .r_gPatternStatus_on.Checked = True Then
                        rensato.optPattern = True
                    Else
                        rensato.optPattern = False
                    End If

                Else

                    '自動モード
                    If .r_gAutoMode_on.Checked = True Then
                        ' In this branch every option, including Reset, Lock and sleep, is taken
                        ' from its buttons.
                        rensato.optAuto = True
                    Else
                        rensato.optAuto = False
                    End If
                    'ブザーステータス　OFF/ON
                    If .r_gBuzzerStatus_on.Checked = True Then
                        rensato.optBuzz = True
                    Else
                        rensato.optBuzz = False
                    End If
                    'リセット動作　OFF/ON
                    If .r_gReset_on.Checked = True Then
                        ' Reset is stored in optCont, the same field that SetSettingsData used to
                        ' choose the r_gReset button.
                        rensato.optCont = True
                    Else
                        rensato.optCont = False
                    End If
                    'OKランプ（ロック）　OFF/ON
                    If .r_gLock_on.Checked = True Then
                        ' Lock is stored in optLock.
                        rensato.optLock = True
                    Else
                        rensato.optLock = False
                    End If
                    'モータステータス　OFF/OFF
                    If .r_gMotorStatus_on.Checked = True Then
                        rensato.optMotr = True
                    Else
                        rensato.optMotr = False
                    End If
                    '送信条件 OFF/ON
                    If .r_gSend_on.Checked = True Then
                        rensato.optSend = True
                    Else
                        rensato.optSend = False
                    End If
                    'パターンモード OFF/ON
                    If .r_gPatternStatus_on.Checked = True Then
                        rensato.optPattern = True
                    Else
                        rensato.optPattern = False
                    End If

                    '省電力設定
                    If .r_gSleep_OFF.Checked = True Then
                        ' Sleep values 0, 5, 10, 30 and 60 match the r_gSleep_ button names that
                        ' the load looks up. If no button is checked, sleep is stored as 0.
                        rensato.intSleep = 0
                    ElseIf .r_gSleep_5.Checked = True Then
                        rensato.intSleep = 5
                    ElseIf .r_gSleep_10.Checked = True Then
                        rensato.intSleep = 10
                    ElseIf .r_gSleep_30.Checked = True Then
                        rensato.intSleep = 30
                    ElseIf .r_gSleep_60.Checked = True Then
                        rensato.intSleep = 60
                    Else
                        rensato.intSleep = 0
                    End If

                End If
                'オートオフ
                If .r_gAutoOff_0.Checked = True Then
                    ' Auto-off is read in both branches. 0, 1, 4 and 8 follow the button names,
                    ' and if no button is checked the value is 0.
                    rensato.intTimer = 0
                ElseIf .r_gAutoOff_1.Checked = True Then
                    rensato.intTimer = 1
                ElseIf .r_gAutoOff_4.Checked = True Then
                    rensato.intTimer = 4
                ElseIf .r_gAutoOff_8.Checked = True Then
                    rensato.intTimer = 8
                Else
                    rensato.intTimer = 0
                End If
                '日時設定
                If .r_gNichiji_on.Checked = True Then
                    ' The date is written only when the date option is on. SetSettingsData clears
                    ' that option on every load.
                    rensato.optDate = True
                    ' DateTime.Parse uses the current culture. Unparsable text throws into the
                    ' outer Catch, so alarms and torque values are not written.
                    rensato.txtDate = DateTime.Parse(.txtSetNichiji.Text)
                Else
                    ' With the option off, txtDate keeps its previous value and only the flag is
                    ' cleared.
                    rensato.optDate = False
                End If
                '手動データ設定
                Select Case .tabWrenchMode.SelectedTab.Name

                        '角度モード用
                    Case "tabPAngle"

                        ' Only the first alarm slot is used on this tab, and it holds the interval
                        ' timer. The other four levels are zeroed and every buzzer pattern is set
                        ' to OFF.
                        rensato.intAlarm(0) = .tkbIntervalTimer.Value   '警報値（上位１）
                        ' With these four slots at 0, the angle tab stores only the interval timer
                        ' in slot 0.
                        rensato.intAlarm(1) = 0                         '警報値（上位２）
                        rensato.intAlarm(2) = 0                         '警告値（上位３）
                        rensato.intAlarm(3) = 0                         '警告値（上位４）
                        rensato.intAlarm(4) = 0                         '警告値（アラーム）

                        '通所モード
                        SetIntAlmBuzz("OFF", 0)
                        ' Each buzzer slot from 0 to 4 is given the "OFF" pattern text, the same
                        ' as slot 0 above.
                        SetIntAlmBuzz("OFF", 1)
                        SetIntAlmBuzz("OFF", 2)
                        SetIntAlmBuzz("OFF", 3)
                        SetIntAlmBuzz("OFF", 4)

                    Case Else

                        ' A selection such as "80%" becomes 80.
                        rensato.intAlarm(0) = CInt(Replace(CStr(.cmbYokoku1.SelectedItem), "%", ""))   '警報値（上位１）
                        ' The other four level combos are read the same way as the first, by
                        ' stripping "%" and converting to an integer.
                        rensato.intAlarm(1) = CInt(Replace(CStr(.cmbYokoku2.SelectedItem), "%", ""))   '警報値（上位２）
                        rensato.intAlarm(2) = CInt(Replace(CStr(.cmbYokoku3.SelectedItem), "%", ""))   '警告値（上位３）
                        rensato.intAlarm(3) = CInt(Replace(CStr(.cmbYokoku4.SelectedItem), "%", ""))   '警告値（上位４）
                        rensato.intAlarm(4) = CInt(Replace(CStr(.cmbYokoku5.SelectedItem), "%", ""))   '警告値（アラーム）

                        '通所モード
                        SetIntAlmBuzz(CStr(.cmbYokokuPattrn1.SelectedItem), 0)
                        ' The pattern combo text is passed with its slot index, so pattern n is
                        ' stored at slot n - 1.
                        SetIntAlmBuzz(CStr(.cmbYokokuPattrn2.SelectedItem), 1)
                        SetIntAlmBuzz(CStr(.cmbYokokuPattrn3.SelectedItem), 2)
                        SetIntAlmBuzz(CStr(.cmbYokokuPattrn4.SelectedItem), 3)
                        SetIntAlmBuzz(CStr(.cmbYokokuPattrn5.SelectedItem), 4)

                End Select

                'トルク値
                For i As Integer = 0 To .dgvSetSettings.Rows.Count - 1
                    ' A non-numeric cell throws here, and that row's remaining fields are skipped.
                    ' Fields already written for the row stay updated, and the loop continues.
                    Try
                        ' Each tab keeps only its own columns and zeros the others in both rensato and
                        ' the grid, so the grid matches what will be sent. tabPRensato uses torque
                        ' low/hi, tabPAngle uses snug and angle low/hi, tabPNidojime adds rndlow,
                        ' and tabPNejiKensa adds rndhi.
                        Select Case .tabWrenchMode.SelectedTab.Name


                                '締付けモード用
                            Case "tabPRensato"
                                ' CApc2 keeps its displacement (snug) in dataRnd.
                                rensato.dataRnd(i) = IIf(fMain.strBuildClass = "CApc2", CSng(.dgvSetSettings.Rows(i).Cells("snug").Value), 0)
                                ' The rnd limits are not used by this tab and are stored as 0.
                                rensato.dataRndLow(i) = 0
                                rensato.dataRndHi(i) = 0

                                rensato.dataLow(i) =
                                                CSng(.dgvSetSettings.Rows(i).Cells("shimetukelow").Value)
                                rensato.dataHi(i) =
                                               CSng(.dgvSetSettings.Rows(i).Cells("shimetukehi").Value)

                                ' The stored snug is written back, so non-CApc2 rows show 0 after
                                ' saving.
                                .dgvSetSettings.Rows(i).Cells("snug").Value = rensato.dataRnd(i)
                                .dgvSetSettings.Rows(i).Cells("rndlow").Value = 0
                                .dgvSetSettings.Rows(i).Cells("rndhi").Value = 0
                                .dgvSetSettings.Rows(i).Cells("anglelow").Value = 0
                                .dgvSetSettings.Rows(i).Cells("anglehi").Value = 0
                                '角度モード用
                            Case "tabPAngle"
                                ' On the angle tab the angle columns fill dataLow and dataHi, the
                                ' same fields that other tabs use for torque.
                                rensato.dataRnd(i) =
                                                CSng(.dgvSetSettings.Rows(i).Cells("snug").Value)
                                rensato.dataRndLow(i) = 0
                                rensato.dataRndHi(i) = 0

                                rensato.dataLow(i) =
                                                CSng(.dgvSetSettings.Rows(i).Cells("anglelow").Value)
                                rensato.dataHi(i) =
                                               CSng(.dgvSetSettings.Rows(i).Cells("anglehi").Value)

                                .dgvSetSettings.Rows(i).Cells("rndlow").Value = 0
                                .dgvSetSettings.Rows(i).Cells("rndhi").Value = 0
                                .dgvSetSettings.Rows(i).Cells("shimetukelow").Value = 0
                                .dgvSetSettings.Rows(i).Cells("shimetukehi").Value = 0

                            Case "tabPNidojime"
                                ' The two-stage tab keeps only the low rnd limit alongside torque
                                ' low/hi.
                                rensato.dataRnd(i) = 0
                                rensato.dataRndLow(i) =
                                                   CSng(.dgvSetSettings.Rows(i).Cells("rndlow").Value)
                                rensato.dataRndHi(i) = 0

                                rensato.dataLow(i) =
                                                CSng(.dgvSetSettings.Rows(i).Cells("shimetukelow").Value)
                                rensato.dataHi(i) =
                                               CSng(.dgvSetSettings.Rows(i).Cells("shimetukehi").Value)

                                .dgvSetSettings.Rows(i).Cells("snug").Value = 0
                                .dgvSetSettings.Rows(i).Cells("rndhi").Value = 0
                                .dgvSetSettings.Rows(i).Cells("anglelow").Value = 0
                                .dgvSetSettings.Rows(i).Cells("anglehi").Value = 0

                            Case "tabPNejiKensa"
                                ' The screw inspection tab keeps only the high rnd limit alongside
                                ' torque low/hi.
                                rensato.dataRnd(i) = 0
                                rensato.dataRndLow(i) = 0
                                rensato.dataRndHi(i) =
                                                  CSng(.dgvSetSettings.Rows(i).Cells("rndhi").Value)

                                rensato.dataLow(i) =
                                                CSng(.dgvSetSettings.Rows(i).Cells("shimetukelow").Value)
                                rensato.dataHi(i) =
                                               CSng(.dgvSetSettings.Rows(i).Cells("shimetukehi").Value)

                                .dgvSetSettings.Rows(i).Cells("snug").Value = 0
                                .dgvSetSettings.Rows(i).Cells("rndlow").Value = 0
                                .dgvSetSettings.Rows(i).Cells("anglelow").Value = 0
                                .dgvSetSettings.Rows(i).Cells("anglehi").Value = 0
                        End Select

                        ' These three fields are written for every row whatever the tab. For a tab
                        ' name not listed above, only they change.
                        rensato.dataCnt(i) =
                                        CInt(.dgvSetSettings.Rows(i).Cells("shimetukekanri").Value)
                        ' The send point is converted with CInt, so a fractional value is rounded.
                        rensato.dataPt(i) = CInt(.dgvSetSettings.Rows(i).Cells("sendpt").Value)
                        ' The memo text is compared with the Valid resource, so Valid stores 1 and
                        ' any other text stores 0. This is the inverse of the load's mapping.
                        rensato.dataMemo(i) =
                                         CInt(IIf(.dgvSetSettings.Rows(i).Cells("memomode").Value =
                                                  My.Resources.Valid, 1, 0))

                    Catch ex As Exception

                        ' As on the load side, each failing row shows its own message.
                        MsgBox(ex.Message)
                    End Try

                Next


                '2015/10/02 設定の値取得されないように修正) Pattern設定がOFFの場合は以下の処理を実施
                If CDbl(.rensato.txtModel.Substring(0, 1)) = WrenchModeCd.Angle AndAlso .rensato.optPattern = 0 Then

                    ' This applies to angle models with pattern off, using the optPattern just
                    ' read from the form (False compares equal to 0). Point 0 keeps its values
                    ' except the send point, and points 1 to 9 are cleared in full.
                    rensato.dataPt(0) = 0

                    ' Points 1 to 9 have no grid row in this case, so they are zeroed here.
                    For i As Integer = 1 To 9

                        rensato.dataRnd(i) = 0
                        rensato.dataRndLow(i) = 0
                        rensato.dataRndHi(i) = 0
                        rensato.dataLow(i) = 0
                        rensato.dataHi(i) = 0
                        rensato.dataCnt(i) = 0
                        rensato.dataPt(i) = 0
                        rensato.dataMemo(i) = 0

                    Next

                End If
                '2015/10/02

            End With

        Catch ex As Exception

            ' An exception here ends the copy. Fields already written, including the header texts,
            ' keep their new values.
            MsgBox(ex.Message)

        End Try

    End Sub

End Class
