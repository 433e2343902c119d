' Copies one wrench reading, held in rensato's per-id arrays, onto the main form, then zeroes the
' display after a configured delay. SetOnlineData1 stops the display timer and fills either the
' single-wrench text boxes or the ucOutput4, ucOutput8 or ucOutput16 slot picked from
' OrderWrenchId. It colours values against lower and upper limits according to the wrench mode
' and, in the single layout, can append a CSV row. It then stores the reading in
' rensatoOnlineOut(id) and restarts the timer, after which tmrSingleOutput_Tick replaces the
' single-wrench values with zeros of the same decimal width. intBeforeWrenchMode and timeStartTime
' carry state between calls: the first decides whether the output detail boxes are cleared, and
' the second gives the elapsed seconds written to the CSV.
Imports System.IO

Partial Public MustInherit Class CBuildClass

    ''' <summary>
    ''' Shows the reading stored under id, which indexes every per-wrench array read here and also
    ''' rensatoOnlineOut, so it must lie within all of their bounds. The target timer is stopped
    ''' first and started again only at the end, so an exception thrown in between leaves that timer
    ''' stopped.
    ''' </summary>
    Public Sub SetOnlineData1(ByVal id As Integer)

        ' NumberOfWrench is compared as text. "1" selects the single-wrench layout and its own
        ' timer, and any other value uses the tmrOutput entry at GetDispIndexOfMultiWrench.
        If fMain.xmlSetting.NumberOfWrench = "1" Then
            tmrSingleOutput.Stop()
            ' ViewTime is read as seconds and scaled to milliseconds, e.g. "2.5" gives 2500.
            ' Stopping before setting the interval makes the countdown to the zero reset start
            ' over from this reading.
            tmrSingleOutput.Interval = CDbl(fMain.xmlSetting.ViewTime) * 1000
        Else
            ' The same index is used here for Stop and again at the end of the method for Start,
            ' so both calls act on the one timer that belongs to this display.
            tmrOutput(Me.GetDispIndexOfMultiWrench).Stop()
            tmrOutput(Me.GetDispIndexOfMultiWrench).Interval = CDbl(fMain.xmlSetting.ViewTime) * 1000
        End If
        Dim frm As frmMain = Me.fMain
        With frm
            Dim nowMode As Integer
            ' The mode is read once and reused for the label text, the panel choice, the colour
            ' overrides and the mode-change check against intBeforeWrenchMode.
            nowMode = Me.ConfWrenchMode(id)
            Dim typeName As String
            typeName = String.Empty
            ' Only empty type text is skipped. Any non-empty type is cut to its first three
            ' characters, so a value of one or two characters makes Substring throw
            ' ArgumentOutOfRangeException. Torque mode shows the three characters alone, the three
            ' angle-type modes append their resource name, and any other mode leaves typeName
            ' empty.
            If rensato.txtOnlineType(id).Length > 0 Then
                Select Case nowMode
                    Case wrenchMode.torque
                        typeName = String.Format("{0}", rensato.txtOnlineType(id).Substring(0, 3))
                    Case wrenchMode.angle
                        typeName = String.Format("{0} {1}", rensato.txtOnlineType(id).Substring(0, 3), My.Resources.WrenchModeNmAngle)
                    Case wrenchMode.nidojime
                        typeName = String.Format("{0} {1}", rensato.txtOnlineType(id).Substring(0, 3), My.Resources.WrenchModeNmPokayoke)
                    Case wrenchMode.nejiShime
                        typeName = String.Format("{0} {1}", rensato.txtOnlineType(id).Substring(0, 3), My.Resources.WrenchModeNmNejikensa)
                End Select
            End If

            .txtConnectWrench.Text = typeName

            ' intBeforeWrenchMode holds the mode of the previous call, so these boxes are cleared
            ' only when the mode changes. The Mei boxes are mostly refilled near the end of this
            ' method. The other txtOut boxes are written again only by the single-wrench branch,
            ' so in multi-wrench layouts they stay empty after a change. txtOutMeiOpenDataFile is
            ' not refilled here at all.
            If intBeforeWrenchMode <> nowMode Then
                .txtOutWrenchType.Text = ""
                .txtDispOutWrenchType.Text = ""
                .txtOutControlNo.Text = ""
                .txtOutLowerTorque.Text = ""
                .txtOutOperationDate.Text = ""
                .txtOutMeiOpenDataFile.Text = ""

                .txtOutMeiWrenchType.Text = ""
                .txtDispOutMeiWrenchType.Text = ""
                .txtOutMeiWrenchName.Text = ""
                .txtOutMeiUnitCode.Text = ""
                .txtOutMeiShimetsukeHani.Text = ""
                .txtOutMeiTani.Text = ""
                .txtOutMeiSeiban1.Text = ""
                .txtOutMeiSeiban2.Text = ""
            End If


            If fMain.xmlSetting.NumberOfWrench = "1" Then
                Select Case nowMode
                    ' Angle, nidojime and nejiShime show the angle panel with torque and rotation;
                    ' every other mode shows the torque-only panel.
                    Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                        .pnlMeaData.Visible = False
                        .pnlAngleData.Visible = True
                    Case Else
                        .pnlMeaData.Visible = True
                        .pnlAngleData.Visible = False
                End Select

                ' Both torque boxes get the same text, so whichever panel is visible shows the
                ' current value.
                .txtMeaData.Text = Me.ConvertMeaData(rensato.txtMeaData(id))

                .txtAngleMeaData.Text = Me.ConvertMeaData(rensato.txtMeaData(id))
                .txtAngleRndData.Text = Me.ConvertRndData(rensato.txtMeaRnd(id))

                'csv出力実行を確認する
                If blnOutCsvOutput Then
                    ' The file is opened in append mode with Shift_Jis encoding for each reading
                    ' and closed by the Using block, so rows build up across calls. It is opened
                    ' only while blnOutCsvOutput is set.
                    Using sw As New StreamWriter(strOutCsvFileName, True, System.Text.Encoding.GetEncoding("Shift_Jis"))
                        ' Each branch moves timeStartTime to now and writes the seconds since its
                        ' previous value, rounded to two places away from zero; readings 1.125 s
                        ' apart give 1.13. timeStartTime advances only when a row is written, so
                        ' the first row measures from whatever it held before this call.
                        If frm.startWrenchMode = wrenchMode.master Then
                            Dim prevTime As DateTime
                            prevTime = timeStartTime
                            timeStartTime = DateTime.Now
                            Dim diffTime As TimeSpan = timeStartTime - prevTime
                            'csv行を書き込む
                            sw.WriteLine(String.Format("{0},{1},{2}", Math.Round(diffTime.TotalSeconds, 2, MidpointRounding.AwayFromZero), rensato.txtMeaData(id), rensato.txtMeaRnd(id)))
                        Else
                            ' Outside master mode, the angle-type modes write time, torque text
                            ' and rotation text, while the other modes write only time and torque.
                            Select Case nowMode
                                Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                                    Dim prevTime As DateTime
                                    prevTime = timeStartTime
                                    timeStartTime = DateTime.Now
                                    Dim diffTime As TimeSpan = timeStartTime - prevTime
                                    'csv行を書き込む
                                    sw.WriteLine(String.Format("{0},{1},{2}", Math.Round(diffTime.TotalSeconds, 2, MidpointRounding.AwayFromZero), rensato.txtMeaData(id), rensato.txtMeaRnd(id)))

                                Case Else
                                    Dim prevTime As DateTime
                                    prevTime = timeStartTime
                                    timeStartTime = DateTime.Now
                                    Dim diffTime As TimeSpan = timeStartTime - prevTime
                                    sw.WriteLine(String.Format("{0},{1}", Math.Round(diffTime.TotalSeconds, 2, MidpointRounding.AwayFromZero), rensato.txtMeaData(id)))

                            End Select

                        End If

                    End Using
                End If

                ' Classification uses magnitudes only: the absolute measured value against the
                ' absolute lower and upper limits. With limits 10 and 20, a reading of -8 is
                ' under, 20 or -25 is upper, and 10 or 15 is normal. The lower limit therefore
                ' counts as OK, while the upper limit itself counts as over.
                Dim dbl_Mea As Single
                dbl_Mea = Math.Abs(rensato.meaOnlineData(id))
                If dbl_Mea < Math.Abs(rensato.dataOnlineLow(id)) Then
                    ' All three value boxes get the same colour even though only one panel is
                    ' visible, so the colour is right whichever panel is showing.
                    .txtMeaData.BackColor = Me.dispOutputColorUnder
                    .txtAngleMeaData.BackColor = Me.dispOutputColorUnder
                    .txtAngleRndData.BackColor = Me.dispOutputColorUnder

                ElseIf dbl_Mea >= Math.Abs(rensato.dataOnlineHi(id)) Then
                    .txtMeaData.BackColor = Me.dispOutputColorUpper
                    .txtAngleMeaData.BackColor = Me.dispOutputColorUpper
                    .txtAngleRndData.BackColor = Me.dispOutputColorUpper

                ElseIf dbl_Mea < Math.Abs(rensato.dataOnlineHi(id)) OrElse dbl_Mea > Math.Abs(rensato.dataOnlineLow(id)) Then
                    .txtMeaData.BackColor = Me.dispOutputColorNormal
                    .txtAngleMeaData.BackColor = Me.dispOutputColorNormal
                    .txtAngleRndData.BackColor = Me.dispOutputColorNormal
                End If

                ' The mode rules run after the torque colouring and can override it, judging by
                ' the rotation angle meaOnlineRnd instead. A limit of 0 turns its test off.
                Select Case nowMode
                    Case wrenchMode.angle
                        ' In angle mode, a non-zero upper limit at or below the angle marks all
                        ' three boxes upper, e.g. limit 30 with angle 30 or 35. Failing that, a
                        ' non-zero lower limit at or below the angle marks them normal. Otherwise
                        ' the torque-based colours stay. And evaluates both sides, but both sides
                        ' only read values.
                        If rensato.dataOnlineHi(id) <> 0 And rensato.dataOnlineHi(id) <= rensato.meaOnlineRnd(id) Then
                            .txtMeaData.BackColor = Me.dispOutputColorUpper
                            .txtAngleMeaData.BackColor = Me.dispOutputColorUpper
                            .txtAngleRndData.BackColor = Me.dispOutputColorUpper
                        ElseIf rensato.dataOnlineLow(id) <> 0 And rensato.dataOnlineLow(id) <= rensato.meaOnlineRnd(id) Then
                            .txtMeaData.BackColor = Me.dispOutputColorNormal
                            .txtAngleMeaData.BackColor = Me.dispOutputColorNormal
                            .txtAngleRndData.BackColor = Me.dispOutputColorNormal
                        End If
                    Case wrenchMode.nidojime
                        '角度型では弱点警報の場合は回転角度の色分けをOK帯色へ戻し、ロック感知角度の外側で弱点警報鳴動を行う
                        .txtAngleRndData.BackColor = Me.dispOutputColorNormal
                    Case wrenchMode.nejiShime
                        ' Here the rotation upper limit dataOnlineRndHi must be strictly below the
                        ' angle, so an angle equal to the limit stays normal, unlike the <= test
                        ' of angle mode. Only the rotation box changes.
                        If rensato.dataOnlineRndHi(id) <> 0 And rensato.dataOnlineRndHi(id) < rensato.meaOnlineRnd(id) Then
                            .txtAngleRndData.BackColor = Me.dispOutputColorUpper
                        Else
                            .txtAngleRndData.BackColor = Me.dispOutputColorNormal
                        End If
                End Select

                ' The raw type text is kept in txtOutWrenchType, and the box shown to the user
                ' gets DeletePrefix applied to it. The Mei pair below is filled the same way.
                .txtOutWrenchType.Text = rensato.txtOnlineType(id)
                .txtDispOutWrenchType.Text = DeletePrefix(.txtOutWrenchType.Text)


                .txtOutMeiWrenchType.Text = rensato.txtOnlineType(id)
                .txtDispOutMeiWrenchType.Text = DeletePrefix(.txtOutMeiWrenchType.Text)

                ' Limits are shown as stored, with their sign, while the colouring above compared
                ' their absolute values.
                .txtOutLowerTorque.Text = rensato.dataOnlineLow(id)
                .txtOutUpperTorque.Text = rensato.dataOnlineHi(id)

                ' The control number shows the current count over the set count, e.g. 3 and 10
                ' give "3 / 10".
                .txtOutControlNo.Text = rensato.intOnlineCnt(id) & " / " & rensato.dataOnlineCnt(id)
                .txtOutTotalCount.Text = rensato.intOnlineTotal(id)
                ' The single layout leaves the operation date blank, while the multi-wrench panels
                ' show txtOnlineDate(id).
                .txtOutOperationDate.Text = ""
            Else

                Dim arrOrder() As String = Split(fMain.xmlSetting.OrderWrenchId, ",")
                Dim intDispindex As Integer = 1
                ' The display slot is the 1-based position of rensato.comID in OrderWrenchId, compared
                ' as exact text with no trimming. If it is not listed, the slot ends up one past
                ' the list. Unless a control with that name exists, Find then returns an empty
                ' array and obj(0) throws.
                For Each orderId As String In arrOrder
                    If orderId = rensato.comID.ToString Then
                        Exit For
                    End If
                    intDispindex += 1
                Next

                Dim obj() As Control
                ' The control name is built from the layout size and the slot, e.g. NumberOfWrench
                ' "8" with comID third in the list gives "ucOutput8_3". The True argument makes
                ' Find search nested containers as well.
                obj = fMain.tbMain.Controls.Find("ucOutput" & fMain.xmlSetting.NumberOfWrench & "_" & intDispindex, True)
                ' Only "4", "8" and "16" are handled. For any other value no panel is updated, but
                ' the rest of the method still runs. The control found must be of the matching
                ' ucOutput type, or DirectCast throws InvalidCastException.
                Select Case fMain.xmlSetting.NumberOfWrench
                    Case "4"
                        ' lblWrenchId shows the id argument, while the slot was chosen from
                        ' rensato.comID, so the two are independent values.
                        DirectCast(obj(0), ucOutput4).lblWrenchId.Text = id
                        DirectCast(obj(0), ucOutput4).txtWrenchType.Text = rensato.txtOnlineType(id)
                        DirectCast(obj(0), ucOutput4).txtDispWrenchType.Text = DeletePrefix(DirectCast(obj(0), ucOutput4).txtWrenchType.Text)


                        DirectCast(obj(0), ucOutput4).txtLowerTorque.Text = rensato.dataOnlineLow(id)
                        DirectCast(obj(0), ucOutput4).txtUpperTorque.Text = rensato.dataOnlineHi(id)

                        DirectCast(obj(0), ucOutput4).txtControlNo.Text = rensato.intOnlineCnt(id) & " / " & rensato.dataOnlineCnt(id)
                        DirectCast(obj(0), ucOutput4).txtTotalCount.Text = rensato.intOnlineTotal(id)
                        ' Each panel gets its own date and unit labels. The main form's unit is
                        ' set through setTani after this block.
                        DirectCast(obj(0), ucOutput4).txtOperationDate.Text = rensato.txtOnlineDate(id)
                        DirectCast(obj(0), ucOutput4).lblTani.Text = rensato.txtOnLineTani(id)
                        DirectCast(obj(0), ucOutput4).lblAngleTani.Text = rensato.txtOnLineTani(id)

                        ' The panel choice follows the same rule as the single-wrench layout:
                        ' angle-type modes show the angle panel.
                        Select Case nowMode
                            Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                                DirectCast(obj(0), ucOutput4).pnlMeaData.Visible = False
                                DirectCast(obj(0), ucOutput4).pnlAngleData.Visible = True
                            Case Else
                                DirectCast(obj(0), ucOutput4).pnlMeaData.Visible = True
                                DirectCast(obj(0), ucOutput4).pnlAngleData.Visible = False
                        End Select

                        DirectCast(obj(0), ucOutput4).lblMeaData.Text = Me.ConvertMeaData(rensato.txtMeaData(id))
                        DirectCast(obj(0), ucOutput4).lblAngleMeaData.Text = Me.ConvertMeaData(rensato.txtMeaData(id))
                        DirectCast(obj(0), ucOutput4).lblAngleRndData.Text = Me.ConvertRndData(rensato.txtMeaRnd(id))

                        ' Unlike the 8 and 16 panels, which use the numeric meaOnlineData, this
                        ' branch parses the text value with Double.Parse under the current
                        ' culture. That call throws FormatException for text that is not a number.
                        Dim dbl_Mea As Double
                        dbl_Mea = Math.Abs(Double.Parse(rensato.txtMeaData(id)))
                        ' Same magnitude bands as the single-wrench display, applied to the panel
                        ' labels: under, then at or above the upper limit, then normal.
                        If dbl_Mea < Math.Abs(rensato.dataOnlineLow(id)) Then
                            DirectCast(obj(0), ucOutput4).lblMeaData.BackColor = Me.dispOutputColorUnder
                            DirectCast(obj(0), ucOutput4).lblAngleMeaData.BackColor = Me.dispOutputColorUnder
                            DirectCast(obj(0), ucOutput4).lblAngleRndData.BackColor = Me.dispOutputColorUnder
                        ElseIf dbl_Mea >= Math.Abs(rensato.dataOnlineHi(id)) Then
                            DirectCast(obj(0), ucOutput4).lblMeaData.BackColor = Me.dispOutputColorUpper
                            DirectCast(obj(0), ucOutput4).lblAngleMeaData.BackColor = Me.dispOutputColorUpper
                            DirectCast(obj(0), ucOutput4).lblAngleRndData.BackColor = Me.dispOutputColorUpper
                        ElseIf dbl_Mea < Math.Abs(rensato.dataOnlineHi(id)) OrElse dbl_Mea > Math.Abs(rensato.dataOnlineLow(id)) Then
                            DirectCast(obj(0), ucOutput4).lblMeaData.BackColor = Me.dispOutputColorNormal
                            DirectCast(obj(0), ucOutput4).lblAngleMeaData.BackColor = Me.dispOutputColorNormal
                            DirectCast(obj(0), ucOutput4).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                        End If

                        ' Same mode overrides as the single-wrench branch. Angle mode judges all
                        ' labels by the rotation angle, nidojime resets only the rotation label,
                        ' and nejiShime uses the strict rotation upper limit.
                        Select Case nowMode
                            Case wrenchMode.angle
                                If rensato.dataOnlineHi(id) <> 0 And rensato.dataOnlineHi(id) <= rensato.meaOnlineRnd(id) Then
                                    DirectCast(obj(0), ucOutput4).lblMeaData.BackColor = Me.dispOutputColorUpper
                                    DirectCast(obj(0), ucOutput4).lblAngleMeaData.BackColor = Me.dispOutputColorUpper
                                    DirectCast(obj(0), ucOutput4).lblAngleRndData.BackColor = Me.dispOutputColorUpper
                                ElseIf rensato.dataOnlineLow(id) <> 0 And rensato.dataOnlineLow(id) <= rensato.meaOnlineRnd(id) Then
                                    DirectCast(obj(0), ucOutput4).lblMeaData.BackColor = Me.dispOutputColorNormal
                                    DirectCast(obj(0), ucOutput4).lblAngleMeaData.BackColor = Me.dispOutputColorNormal
                                    DirectCast(obj(0), ucOutput4).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                                End If
                            Case wrenchMode.nidojime
                                '角度型では弱点警報の場合は回転角度の色分けをOK帯色へ戻し、ロック感知角度の外側で弱点警報鳴動を行う
                                DirectCast(obj(0), ucOutput4).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                            Case wrenchMode.nejiShime
                                If rensato.dataOnlineRndHi(id) <> 0 And rensato.dataOnlineRndHi(id) < rensato.meaOnlineRnd(id) Then
                                    DirectCast(obj(0), ucOutput4).lblAngleRndData.BackColor = Me.dispOutputColorUpper
                                Else
                                    DirectCast(obj(0), ucOutput4).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                                End If
                        End Select


                        ' ChangeOutputTorqueLabel takes one panel per layout size in separate
                        ' parameters. The panel goes in the position for its type, and the other
                        ' two are Nothing.
                        Me.ChangeOutputTorqueLabel(nowMode, DirectCast(obj(0), ucOutput4), Nothing, Nothing)

                    Case "8"
                        DirectCast(obj(0), ucOutput8).lblWrenchId.Text = id
                        DirectCast(obj(0), ucOutput8).txtWrenchType.Text = rensato.txtOnlineType(id)
                        DirectCast(obj(0), ucOutput8).txtDispWrenchType.Text = DeletePrefix(DirectCast(obj(0), ucOutput8).txtWrenchType.Text)

                        DirectCast(obj(0), ucOutput8).txtLowerTorque.Text = rensato.dataOnlineLow(id)
                        DirectCast(obj(0), ucOutput8).txtUpperTorque.Text = rensato.dataOnlineHi(id)


                        DirectCast(obj(0), ucOutput8).txtControlNo.Text = rensato.intOnlineCnt(id) & " / " & rensato.dataOnlineCnt(id)
                        DirectCast(obj(0), ucOutput8).txtTotalCount.Text = rensato.intOnlineTotal(id)
                        DirectCast(obj(0), ucOutput8).txtOperationDate.Text = rensato.txtOnlineDate(id)
                        DirectCast(obj(0), ucOutput8).lblTani.Text = rensato.txtOnLineTani(id)
                        DirectCast(obj(0), ucOutput8).lblAngleTani.Text = rensato.txtOnLineTani(id)


                        Select Case nowMode
                            Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                                DirectCast(obj(0), ucOutput8).pnlMeaData.Visible = False
                                DirectCast(obj(0), ucOutput8).pnlAngleData.Visible = True
                            Case Else
                                DirectCast(obj(0), ucOutput8).pnlMeaData.Visible = True
                                DirectCast(obj(0), ucOutput8).pnlAngleData.Visible = False
                        End Select

                        DirectCast(obj(0), ucOutput8).lblMeaData.Text = Me.ConvertMeaData(rensato.txtMeaData(id))
                        DirectCast(obj(0), ucOutput8).lblAngleMeaData.Text = Me.ConvertMeaData(rensato.txtMeaData(id))
                        DirectCast(obj(0), ucOutput8).lblAngleRndData.Text = Me.ConvertRndData(rensato.txtMeaRnd(id))

                        ' Single-precision magnitude from meaOnlineData, compared exactly as in
                        ' the single-wrench branch.
                        Dim dbl_Mea As Single
                        dbl_Mea = Math.Abs(rensato.meaOnlineData(id))
                        If dbl_Mea < Math.Abs(rensato.dataOnlineLow(id)) Then
                            DirectCast(obj(0), ucOutput8).lblMeaData.BackColor = Me.dispOutputColorUnder
                            DirectCast(obj(0), ucOutput8).lblAngleMeaData.BackColor = Me.dispOutputColorUnder
                            DirectCast(obj(0), ucOutput8).lblAngleRndData.BackColor = Me.dispOutputColorUnder

                        ElseIf dbl_Mea >= Math.Abs(rensato.dataOnlineHi(id)) Then
                            DirectCast(obj(0), ucOutput8).lblMeaData.BackColor = Me.dispOutputColorUpper
                            DirectCast(obj(0), ucOutput8).lblAngleMeaData.BackColor = Me.dispOutputColorUpper
                            DirectCast(obj(0), ucOutput8).lblAngleRndData.BackColor = Me.dispOutputColorUpper

                        ElseIf dbl_Mea < Math.Abs(rensato.dataOnlineHi(id)) OrElse
                            dbl_Mea > Math.Abs(rensato.dataOnlineLow(id)) Then
                            DirectCast(obj(0), ucOutput8).lblMeaData.BackColor = Me.dispOutputColorNormal
                            DirectCast(obj(0), ucOutput8).lblAngleMeaData.BackColor = Me.dispOutputColorNormal
                            DirectCast(obj(0), ucOutput8).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                        End If

                        ' Mode overrides identical to the 4-slot panel, applied to this panel's
                        ' labels.
                        Select Case nowMode
                            Case wrenchMode.angle
                                If rensato.dataOnlineHi(id) <> 0 And rensato.dataOnlineHi(id) <= rensato.meaOnlineRnd(id) Then
                                    DirectCast(obj(0), ucOutput8).lblMeaData.BackColor = Me.dispOutputColorUpper
                                    DirectCast(obj(0), ucOutput8).lblAngleMeaData.BackColor = Me.dispOutputColorUpper
                                    DirectCast(obj(0), ucOutput8).lblAngleRndData.BackColor = Me.dispOutputColorUpper
                                ElseIf rensato.dataOnlineLow(id) <> 0 And rensato.dataOnlineLow(id) <= rensato.meaOnlineRnd(id) Then
                                    DirectCast(obj(0), ucOutput8).lblMeaData.BackColor = Me.dispOutputColorNormal
                                    DirectCast(obj(0), ucOutput8).lblAngleMeaData.BackColor = Me.dispOutputColorNormal
                                    DirectCast(obj(0), ucOutput8).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                                End If

                            Case wrenchMode.nidojime
                                '角度型では弱点警報の場合は回転角度の色分けをOK帯色へ戻し、ロック感知角度の外側で弱点警報鳴動を行う
                                DirectCast(obj(0), ucOutput8).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                            Case wrenchMode.nejiShime
                                If rensato.dataOnlineRndHi(id) <> 0 And rensato.dataOnlineRndHi(id) < rensato.meaOnlineRnd(id) Then
                                    DirectCast(obj(0), ucOutput8).lblAngleRndData.BackColor = Me.dispOutputColorUpper
                                Else
                                    DirectCast(obj(0), ucOutput8).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                                End If
                        End Select


                        ' The 8-slot panel goes in the second parameter.
                        Me.ChangeOutputTorqueLabel(nowMode, Nothing, DirectCast(obj(0), ucOutput8), Nothing)
                    Case "16"
                        ' The 16-slot panel receives no wrench-type text. Only the id, limits,
                        ' counts, date, units and values are written.
                        DirectCast(obj(0), ucOutput16).lblWrenchId.Text = id

                        DirectCast(obj(0), ucOutput16).txtLowerTorque.Text = rensato.dataOnlineLow(id)
                        DirectCast(obj(0), ucOutput16).txtUpperTorque.Text = rensato.dataOnlineHi(id)


                        DirectCast(obj(0), ucOutput16).txtControlNo.Text = rensato.intOnlineCnt(id) & " / " & rensato.dataOnlineCnt(id)
                        DirectCast(obj(0), ucOutput16).txtTotalCount.Text = rensato.intOnlineTotal(id)
                        DirectCast(obj(0), ucOutput16).txtOperationDate.Text = rensato.txtOnlineDate(id)
                        DirectCast(obj(0), ucOutput16).lblTani.Text = rensato.txtOnLineTani(id)
                        DirectCast(obj(0), ucOutput16).lblAngleTani.Text = rensato.txtOnLineTani(id)


                        Select Case nowMode
                            Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime
                                DirectCast(obj(0), ucOutput16).pnlMeaData.Visible = False
                                DirectCast(obj(0), ucOutput16).pnlAngleData.Visible = True
                            Case Else
                                DirectCast(obj(0), ucOutput16).pnlMeaData.Visible = True
                                DirectCast(obj(0), ucOutput16).pnlAngleData.Visible = False
                        End Select

                        DirectCast(obj(0), ucOutput16).lblMeaData.Text = Me.ConvertMeaData(rensato.txtMeaData(id))
                        DirectCast(obj(0), ucOutput16).lblAngleMeaData.Text = Me.ConvertMeaData(rensato.txtMeaData(id))
                        DirectCast(obj(0), ucOutput16).lblAngleRndData.Text = Me.ConvertRndData(rensato.txtMeaRnd(id))

                        ' Same numeric source and bands as the 8-slot panel.
                        Dim dbl_Mea As Single
                        dbl_Mea = Math.Abs(rensato.meaOnlineData(id))
                        If dbl_Mea < Math.Abs(rensato.dataOnlineLow(id)) Then
                            DirectCast(obj(0), ucOutput16).lblMeaData.BackColor = Me.dispOutputColorUnder
                            DirectCast(obj(0), ucOutput16).lblAngleMeaData.BackColor = Me.dispOutputColorUnder
                            DirectCast(obj(0), ucOutput16).lblAngleRndData.BackColor = Me.dispOutputColorUnder

                        ElseIf dbl_Mea >= Math.Abs(rensato.dataOnlineHi(id)) Then
                            DirectCast(obj(0), ucOutput16).lblMeaData.BackColor = Me.dispOutputColorUpper
                            DirectCast(obj(0), ucOutput16).lblAngleMeaData.BackColor = Me.dispOutputColorUpper
                            DirectCast(obj(0), ucOutput16).lblAngleRndData.BackColor = Me.dispOutputColorUpper

                        ElseIf dbl_Mea < Math.Abs(rensato.dataOnlineHi(id)) OrElse
                            dbl_Mea > Math.Abs(rensato.dataOnlineLow(id)) Then
                            DirectCast(obj(0), ucOutput16).lblMeaData.BackColor = Me.dispOutputColorNormal
                            DirectCast(obj(0), ucOutput16).lblAngleMeaData.BackColor = Me.dispOutputColorNormal
                            DirectCast(obj(0), ucOutput16).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                        End If

                        ' This switch mirrors the other layouts; nidojime again resets only the
                        ' rotation label.
                        Select Case nowMode
                            Case wrenchMode.angle
                                If rensato.dataOnlineHi(id) <> 0 And rensato.dataOnlineHi(id) <= rensato.meaOnlineRnd(id) Then
                                    DirectCast(obj(0), ucOutput16).lblMeaData.BackColor = Me.dispOutputColorUpper
                                    DirectCast(obj(0), ucOutput16).lblAngleMeaData.BackColor = Me.dispOutputColorUpper
                                    DirectCast(obj(0), ucOutput16).lblAngleRndData.BackColor = Me.dispOutputColorUpper
                                ElseIf rensato.dataOnlineLow(id) <> 0 And rensato.dataOnlineLow(id) <= rensato.meaOnlineRnd(id) Then
                                    DirectCast(obj(0), ucOutput16).lblMeaData.BackColor = Me.dispOutputColorNormal
                                    DirectCast(obj(0), ucOutput16).lblAngleMeaData.BackColor = Me.dispOutputColorNormal
                                    DirectCast(obj(0), ucOutput16).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                                End If
                            Case wrenchMode.nidojime
                                DirectCast(obj(0), ucOutput16).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                            Case wrenchMode.nejiShime
                                If rensato.dataOnlineRndHi(id) <> 0 And rensato.dataOnlineRndHi(id) < rensato.meaOnlineRnd(id) Then
                                    DirectCast(obj(0), ucOutput16).lblAngleRndData.BackColor = Me.dispOutputColorUpper
                                Else
                                    DirectCast(obj(0), ucOutput16).lblAngleRndData.BackColor = Me.dispOutputColorNormal
                                End If
                        End Select


                        ' The 16-slot panel goes in the last parameter.
                        Me.ChangeOutputTorqueLabel(nowMode, Nothing, Nothing, DirectCast(obj(0), ucOutput16))
                End Select

            End If


            ' These steps run for every layout.
            .txtOutWrenchID.Text = id
            ' IIf evaluates both arguments before choosing. An id of 0 shows an empty combo box
            ' instead of "0".
            .cmbID.Text = IIf(id = 0, "", id.ToString())
            setTani(rensato.txtOnLineTani(id))

            ' rensatoOnlineOut(id) receives this reading's identification fields. txtName, txtCode
            ' and txtAria are read without using id, so every id receives the values rensato holds
            ' at the time of the call.
            Me.rensatoOnlineOut(id).txtType = rensato.txtOnlineType(id)
            Me.rensatoOnlineOut(id).txtName = rensato.txtName
            Me.rensatoOnlineOut(id).txtCode = rensato.txtCode
            Me.rensatoOnlineOut(id).txtArea = rensato.txtAria
            Me.rensatoOnlineOut(id).txtTani = rensato.txtOnLineTani(id)
            Me.rensatoOnlineOut(id).txtModel = rensato.txtOnlineModel(id)
            Me.rensatoOnlineOut(id).txtModelSub = rensato.txtOnlineModelSub(id)


            ' New arrays are filled so rensatoOnlineOut(id) keeps its own copy of the first ten
            ' entries, unaffected by later changes to rensato's arrays. rensato.dataRndLow, dataRndHi and
            ' dataRnd must each hold at least ten values. They are read without using id.
            Dim dataSaveLow(9) As Single
            Dim dataSaveHi(9) As Single
            Dim dataSaveData(9) As Single

            Dim idx As Integer = 0
            ' The loop index covers 0 through 9, matching the ten-element arrays declared above.
            Do While idx < 10
                dataSaveLow(idx) = rensato.dataRndLow(idx)
                dataSaveHi(idx) = rensato.dataRndHi(idx)
                dataSaveData(idx) = rensato.dataRnd(idx)
                idx += 1
            Loop

            Me.rensatoOnlineOut(id).dataRndLow = dataSaveLow
            Me.rensatoOnlineOut(id).dataRndHi = dataSaveHi
            Me.rensatoOnlineOut(id).dataRnd = dataSaveData

            ' The Mei boxes are refilled after any mode-change clear above, from the same values
            ' just stored in rensatoOnlineOut(id).
            .txtOutMeiWrenchType.Text = rensato.txtOnlineType(id)
            .txtOutMeiWrenchName.Text = rensato.txtName
            .txtOutMeiUnitCode.Text = rensato.txtCode
            .txtOutMeiShimetsukeHani.Text = rensato.txtAria
            .txtOutMeiTani.Text = rensato.txtOnLineTani(id)
            .txtOutMeiSeiban1.Text = rensato.txtOnlineModel(id)
            .txtOutMeiSeiban2.Text = rensato.txtOnlineModelSub(id)
            .txtOutMeiShimetsukeHani.Text = rensato.txtAria

            Try
                ' A battery level of 0 hides the power bar; any other level is shown as the level
                ' minus one, e.g. 3 shows 2. Any exception raised here is caught and ignored, so
                ' the grid selection, the mode record and the timer restart below still run.
                If rensato.intOnlineBatPower(id) = 0 Then
                    fMain.pbPower.Visible = False
                Else
                    fMain.pbPower.Visible = True
                    fMain.pbPower.Value = rensato.intOnlineBatPower(id) - 1
                End If

            Catch ex As Exception
            End Try

            '追加
            With fMain.dgvOutSettings
                ' This acts only on a non-empty grid, and only when the last row is not already
                ' selected, so an existing selection of that row is not set again.
                If .Rows.Count > 0 AndAlso Not .Rows(.Rows.Count - 1).Selected Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End With

            ' The mode is recorded after every display step, so the next call's check at the top
            ' compares against this reading's mode.
            Me.intBeforeWrenchMode = nowMode

            ' Restarts the timer stopped at the top, beginning the ViewTime countdown. In the
            ' single layout, tmrSingleOutput_Tick then zeroes the display.
            If fMain.xmlSetting.NumberOfWrench = "1" Then
                Me.tmrSingleOutput.Start()
            Else
                tmrOutput(Me.GetDispIndexOfMultiWrench).Start()
            End If
        End With


    End Sub

    ''' <summary>
    ''' Resets the single-wrench display for rensato.comID to zero and stops tmrSingleOutput, so the
    ''' reset happens once per reading until SetOnlineData1 starts the timer again.
    ''' </summary>
    Private Sub tmrSingleOutput_Tick() Handles tmrSingleOutput.Tick
        ' The boxes reset are those of rensato.comID at tick time, which need not be the id last
        ' shown.
        Dim meaVal As String = ConvertMeaData(rensato.txtMeaData(rensato.comID))

        ' The zero keeps the decimal width of the current value. If the converted text is "12.34",
        ' it splits into "12" and "34", and padding the empty strMea to two characters gives
        ' "0.00". Text with no point gives "0".
        Dim strMeaDatas() As String = meaVal.Split(".")
        Dim strMea As String = String.Empty
        If strMeaDatas.Length <= 1 Then
            strMea = "0"
        Else
            strMea = "0." & strMea.PadLeft(strMeaDatas(1).Length, "0"c)
        End If

        Dim strRnd As String = String.Empty
        ' The rotation text is zeroed the same way; converted text of "45.6" gives "0.0".
        Dim rndVal As String = ConvertMeaData(rensato.txtMeaRnd(rensato.comID))
        Dim strRndDatas() As String = rndVal.Split(".")
        If strRndDatas.Length <= 1 Then
            strRnd = "0"
        Else
            strRnd = "0." & strRnd.PadLeft(strRndDatas(1).Length, "0"c)
        End If

        ' The main form boxes and the per-id boxes txtMea, txtMea2 and txtRnd all get the zero
        ' text and a white background, replacing the limit colours set by SetOnlineData1.
        fMain.txtMeaData.Text = strMea
        Me.txtMea(rensato.comID).Text = strMea
        fMain.txtMeaData.BackColor = Color.White
        Me.txtMea(rensato.comID).BackColor = Color.White

        fMain.txtAngleMeaData.Text = strMea
        fMain.txtAngleRndData.Text = strRnd

        Me.txtMea2(rensato.comID).Text = strMea
        Me.txtRnd(rensato.comID).Text = strRnd
        fMain.txtAngleMeaData.BackColor = Color.White
        fMain.txtAngleRndData.BackColor = Color.White

        Me.txtMea2(rensato.comID).BackColor = Color.White
        Me.txtRnd(rensato.comID).BackColor = Color.White
        Me.tmrSingleOutput.Stop()
        Return
    End Sub

End Class
