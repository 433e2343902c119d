' Saves and restores a wrench's system settings, and saves its maintenance settings, as Shift_JIS
' text files with one value per line that mirror the controls on fMain. SetSettingsDataToFile and
' ReadSettingData must agree line by line: 24 fixed header lines, then preset rows whose columns
' and line count depend on the tab selected in tabWrenchMode. The file does not record that tab,
' so a save and a load only line up when the same tab is selected for both. The writer reads
' fMain's controls and fMain.rensato; the reader sets those controls, rebuilds dgvSetSettings and
' resets the class's own rensato total. Each method shows its own exceptions in a message box
' instead of passing them to the caller.
Option Explicit On
Option Strict Off

Partial Public MustInherit Class CBuildClass
#Region "プロパティ"
#End Region

#Region "システム設定書き込み"
    ''--------------------------------------------------------------------------------
    '' システム設定　ファイルへ書き込み
    ''--------------------------------------------------------------------------------
    Public Sub SetSettingsDataToFile(ByVal strFileName As String)
        ' Any exception, such as a path that cannot be opened, ends in the message box at the
        ' bottom, so the caller gets no sign that the save failed.
        Try
            With fMain
                '**********************Wrenchはここまで***************

                ''PTは最大10行
                Using sw As New System.IO.StreamWriter(strFileName, False,
                                    System.Text.Encoding.GetEncoding("shift_jis"))
                    ' The writer was opened with append set to False, so each save replaces the
                    ' whole file. These first five lines are read back in this order: type, name,
                    ' date/time, unit code and tightening range.
                    sw.WriteLine(.txtSetWrenchType.Text)
                    sw.WriteLine(.txtSetWrenchName.Text)
                    sw.WriteLine(.txtSetNichiji.Text)
                    sw.WriteLine(.txtSetUnitCode.Text)
                    sw.WriteLine(.txtSetShimetsukeHani.Text)

                    '自動オートモード
                    If (.r_gAutoMode_on.Checked = True) Then
                        ' Each of the six on/off settings becomes the literal text True or False.
                        ' The reader tests for exactly True, so any other text loads as the off
                        ' option.
                        sw.WriteLine("True")
                    Else
                        sw.WriteLine("False")
                    End If

                    '送信
                    If (.r_gSend_on.Checked = True) Then
                        sw.WriteLine("True")
                    Else
                        sw.WriteLine("False")
                    End If

                    'ブザー音
                    If (.r_gBuzzerStatus_on.Checked = True) Then
                        sw.WriteLine("True")
                    Else
                        sw.WriteLine("False")
                    End If

                    'リリースリセット
                    If (.r_gReset_on.Checked = True) Then
                        sw.WriteLine("True")
                    Else
                        sw.WriteLine("False")
                    End If

                    'ロック
                    If (.r_gLock_on.Checked = True) Then
                        sw.WriteLine("True")
                    Else
                        sw.WriteLine("False")
                    End If

                    'モータオートオフ
                    If (.r_gMotorStatus_on.Checked = True) Then
                        sw.WriteLine("True")
                    Else
                        sw.WriteLine("False")
                    End If

                    '日時
                    sw.WriteLine(.txtSetNichiji.Text)
                    'スリーブ
                    If (.r_gSleep_OFF.Checked = True) Then
                        ' Sleep is stored as minutes. Both the OFF button and the case where no
                        ' button is checked write 0, which the reader turns back into the control
                        ' name r_gSleep_OFF.
                        sw.WriteLine("0")
                    ElseIf (.r_gSleep_5.Checked = True) Then
                        sw.WriteLine("5")
                    ElseIf (.r_gSleep_10.Checked = True) Then
                        sw.WriteLine("10")
                    ElseIf (.r_gSleep_30.Checked = True) Then
                        sw.WriteLine("30")
                    ElseIf (.r_gSleep_60.Checked = True) Then
                        sw.WriteLine("60")
                    Else
                        sw.WriteLine("0")
                    End If
                    'オートオフ
                    If (.r_gAutoOff_0.Checked = True) Then
                        ' Auto-off is written as the number in the checked control's name (0, 1, 4
                        ' or 8), with 0 as the fallback. The reader rebuilds the control name from
                        ' r_gAutoOff_ plus this value.
                        sw.WriteLine("0")
                    ElseIf (.r_gAutoOff_1.Checked = True) Then
                        sw.WriteLine("1")
                    ElseIf (.r_gAutoOff_4.Checked = True) Then
                        sw.WriteLine("4")
                    ElseIf (.r_gAutoOff_8.Checked = True) Then
                        sw.WriteLine("8")
                    Else
                        sw.WriteLine("0")
                    End If
                    ' １ページ目：タブの名前で判定
                    Select Case (fMain.tabWrenchMode.SelectedTab.Name)
                        Case "tabPAngle"
                            '間歇タイマ
                            sw.WriteLine(.tkbIntervalTimer.Value)
                            '予告
                            sw.WriteLine("0%")
                            ' The reader assigns these placeholders to cmbYokoku2 to cmbYokoku5
                            ' and to the five pattern combos, so an angle save loads back with 0%
                            ' and OFF.
                            sw.WriteLine("0%")
                            sw.WriteLine("0%")
                            sw.WriteLine("0%")
                            sw.WriteLine("OFF")
                            sw.WriteLine("OFF")
                            sw.WriteLine("OFF")
                            sw.WriteLine("OFF")
                            sw.WriteLine("OFF")
                        ' Outside the angle tab the first slot holds cmbYokoku1's item, which the
                        ' reader recognises by its percent sign. An unselected combo writes only a
                        ' line break, so the line count does not change.
                        Case Else
                            '間歇タイマ
                            sw.WriteLine(.cmbYokoku1.SelectedItem)
                            '予告
                            sw.WriteLine(.cmbYokoku2.SelectedItem)
                            sw.WriteLine(.cmbYokoku3.SelectedItem)
                            sw.WriteLine(.cmbYokoku4.SelectedItem)
                            sw.WriteLine(.cmbYokoku5.SelectedItem)
                            sw.WriteLine(.cmbYokokuPattrn1.SelectedItem)
                            sw.WriteLine(.cmbYokokuPattrn2.SelectedItem)
                            sw.WriteLine(.cmbYokokuPattrn3.SelectedItem)
                            sw.WriteLine(.cmbYokokuPattrn4.SelectedItem)
                            sw.WriteLine(.cmbYokokuPattrn5.SelectedItem)
                    End Select

                    'PattN -> ---------------------------------- debug 2015/10/02
                    Dim maxline As Integer = 0
                    Dim linecnt As Integer = 0
                    ' maxline is the last row index written: 9 gives ten rows and 0 gives row 0
                    ' only. A model whose first character equals WrenchModeCd.Angle writes one row
                    ' unless optPattern is set; every other model writes ten. An empty txtModel
                    ' makes Substring throw, which skips every row, but the header already written
                    ' stays in the file when the Using block closes.
                    If (.rensato.txtModel.Substring(0, 1) = WrenchModeCd.Angle) Then
                        If (.rensato.optPattern = True) Then
                            maxline = 9 'pattN
                        Else
                            maxline = 0 'pattE
                        End If
                    Else
                        maxline = 9
                    End If

                    ' Each row has its own Try. A failing row, such as an index past the grid's
                    ' last row, shows a message and the loop goes on. Any lines already written
                    ' for that row stay in the file and shift the rows after it.
                    For linecnt = 0 To maxline
                        Try
                            'PTを設定
                            Select Case (fMain.tabWrenchMode.SelectedTab.Name)
                                Case "tabPRensato"
                                    ' Each row takes five lines for tabPRensato and six for the other
                                    ' tabs. For example, ten tabPAngle rows make 60 lines after
                                    ' the 24 header lines.
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukelow").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukehi").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukekanri").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("sendpt").Value)
                                    ' memomode is saved as 1 when the cell equals the Valid
                                    ' resource text and as 0 otherwise; the reader maps 1 back to
                                    ' Valid.
                                    sw.WriteLine(IIf(.dgvSetSettings.Rows(linecnt).Cells("memomode").Value = My.Resources.Valid, "1", "0"))
                                Case "tabPAngle"
                                    ' The angle layout stores snug and the two angle limits, then
                                    ' the same three trailing values as the other modes. Snug is
                                    ' the first line of the row, which the reader takes into w2.
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("snug").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("anglelow").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("anglehi").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukekanri").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("sendpt").Value)
                                    sw.WriteLine(IIf(.dgvSetSettings.Rows(linecnt).Cells("memomode").Value = My.Resources.Valid, "1", "0"))
                                Case "tabPNidojime"
                                    ' Nidojime rows start with rndlow and NejiKensa rows start
                                    ' with rndhi. Their remaining five values use the same layout
                                    ' as a tabPRensato row.
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("rndlow").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukelow").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukehi").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukekanri").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("sendpt").Value)
                                    sw.WriteLine(IIf(.dgvSetSettings.Rows(linecnt).Cells("memomode").Value = My.Resources.Valid, "1", "0"))
                                Case "tabPNejiKensa"
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("rndhi").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukelow").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukehi").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("shimetukekanri").Value)
                                    sw.WriteLine(.dgvSetSettings.Rows(linecnt).Cells("sendpt").Value)
                                    sw.WriteLine(IIf(.dgvSetSettings.Rows(linecnt).Cells("memomode").Value = My.Resources.Valid, "1", "0"))
                            End Select

                        Catch ex2 As Exception
                            ' Reports the failed row and continues with the next index.
                            MsgBox(ex2.Message)
                        End Try
                    Next
                End Using
            End With
        Catch ex As Exception
            ' Catches failures outside the row loop, including opening the file.
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "システム設定読み込み"
    ''--------------------------------------------------------------------------------
    '' システム設定　ファイル読み込み
    ''--------------------------------------------------------------------------------
    Public Sub ReadSettingData(ByVal strFilename As String)
        ' Reads the lines in the order SetSettingsDataToFile wrote them. An exception stops the
        ' load at that point and leaves the controls already set, so a partial load is possible.
        Try
            ' The encoding matches the writer's Shift_JIS, so Japanese text in names reads back
            ' unchanged.
            Using sr As New System.IO.StreamReader(strFilename,
                             System.Text.Encoding.GetEncoding("shift_jis"))
                ' linecnt and cnt drive the preset-row loop. alarmLine and lineText hold single
                ' lines that must be checked before they are used.
                Dim linecnt As Integer
                Dim alarmLine As String
                Dim lineText As String
                Dim cnt As Integer

                With fMain
                    'レンチタイプ    
                    .txtSetWrenchType.Text = sr.ReadLine
                    ' The display box gets the wrench type with its prefix removed by
                    ' DeletePrefix. txtSetWrenchType keeps the raw text, so the next save writes
                    ' it unchanged.
                    .txtDispSetWrenchType.Text = DeletePrefix(.txtSetWrenchType.Text)
                    'レンチ名
                    .txtSetWrenchName.Text = sr.ReadLine
                    '日時
                    .txtSetNichiji.Text = sr.ReadLine
                    'ユニットコード
                    .txtSetUnitCode.Text = sr.ReadLine
                    '締め付け範囲(kN)(双方向は指定不可)  高低4行
                    .txtSetShimetsukeHani.Text = sr.ReadLine
                    '総数(送信値)
                    .txtSetTotalCount.Text = 0
                    ' This uses the class's own rensato, not fMain.rensato. The total count is not stored
                    ' in the file, so it starts at 0 after every load.
                    rensato.intTotal = 0   '総数
                    '自動オートモード
                    If (sr.ReadLine = "True") Then
                        ' Each flag line must be exactly True to select the on button. Any other
                        ' text, including a missing line at end of file, selects the paired off
                        ' button.
                        .r_gAutoMode_on.Checked = True
                    Else
                        .r_gAutoMode_off.Checked = True
                    End If
                    '送信
                    If (sr.ReadLine = "True") Then
                        .r_gSend_on.Checked = True
                    Else
                        .r_gSend_off.Checked = True
                    End If
                    'ブザー音
                    If (sr.ReadLine = "True") Then
                        .r_gBuzzerStatus_on.Checked = True
                    Else
                        .r_gBuzzerStatus_off.Checked = True
                    End If
                    'リリースリセット
                    If (sr.ReadLine = "True") Then
                        .r_gReset_on.Checked = True
                    Else
                        .r_gReset_off.Checked = True
                    End If
                    'ロック
                    If (sr.ReadLine = "True") Then
                        .r_gLock_on.Checked = True
                    Else
                        .r_gLock_off.Checked = True
                    End If
                    'モータオートオフ
                    If (sr.ReadLine = "True") Then
                        .r_gMotorStatus_on.Checked = True
                    Else
                        .r_gMotorStatus_off.Checked = True
                    End If
                    '日時
                    .txtSetNichiji.Text = sr.ReadLine
                    ' This second date/time line overwrites the value read earlier. After every
                    ' load the date/time option is switched off.
                    .r_gNichiji_off.Checked = True
                    'スリーブ
                    lineText = sr.ReadLine
                    ' These comparisons are numeric under Option Strict Off: 1 becomes 0, then 0
                    ' becomes OFF, so both values load as r_gSleep_OFF, while 5, 10, 30 and 60
                    ' keep their own names. A line that is not numeric throws a conversion error,
                    ' which ends the load.
                    If (lineText = 1) Then lineText = "0"
                    If (lineText = 0) Then lineText = "OFF"
                    ' TryCast gives Nothing when gSleep has no control of that name. Setting
                    ' Checked then throws, the outer handler reports it, and no further lines are
                    ' read.
                    TryCast(.gSleep.Controls("r_gSleep_" & lineText), RadioButton).Checked = True
                    'オートオフ
                    lineText = sr.ReadLine
                    ' The same name lookup as sleep: the saved number selects r_gAutoOff_ with
                    ' that suffix, and an unknown value ends the load.
                    TryCast(.gAutoOff.Controls("r_gAutoOff_" & lineText), RadioButton).Checked = True
                    ''間歇タイマ・予告
                    alarmLine = sr.ReadLine
                    ' A percent sign marks a save made outside the angle tab: the timer is set to
                    ' 2 and the text selects cmbYokoku1. Otherwise the line is the angle timer
                    ' number; for example, 3 sets the timer to 3 and cmbYokoku1 falls back to 0%.
                    ' If the line is missing, IndexOf throws and the load ends.
                    If (alarmLine.IndexOf("%") >= 0) Then
                        .tkbIntervalTimer.Value = 2  '無段階の割合
                        .cmbYokoku1.SelectedItem = alarmLine
                    Else
                        .tkbIntervalTimer.Value = CInt(alarmLine)
                        .cmbYokoku1.SelectedItem = "0%"
                    End If

                    ''予告
                    '2段目
                    .cmbYokoku2.SelectedItem = sr.ReadLine
                    '3段目
                    .cmbYokoku3.SelectedItem = sr.ReadLine
                    '4段目
                    .cmbYokoku4.SelectedItem = sr.ReadLine
                    '5段目
                    .cmbYokoku5.SelectedItem = sr.ReadLine
                    ' The five pattern lines end the 24-line header. In an angle save they read
                    ' OFF, and the four alarm lines above them read 0%.
                    .cmbYokokuPattrn1.SelectedItem = sr.ReadLine
                    .cmbYokokuPattrn2.SelectedItem = sr.ReadLine
                    .cmbYokokuPattrn3.SelectedItem = sr.ReadLine
                    .cmbYokokuPattrn4.SelectedItem = sr.ReadLine
                    .cmbYokokuPattrn5.SelectedItem = sr.ReadLine
                    'PTを設定
                    .dgvSetSettings.Rows.Clear()
                    cnt = 0
                    With fMain
                        Dim strPTname() As String
                        ' PtName holds comma-separated row labels. Anything that does not split
                        ' into exactly ten entries is replaced by PT01 to PT10, because strPTname
                        ' is indexed by the loop counter 0 to 9.
                        strPTname = Split(.xmlSetting.PtName, ",")
                        If (strPTname.Length <> 10) Then
                            strPTname = Split("PT01,PT02,PT03,PT04,PT05,PT06,PT07,PT08,PT09,PT10", ",")
                        End If
                        ' Up to ten rows are read no matter how many were written. A one-row save
                        ' ends when the next row's first line reaches end of file.
                        For linecnt = 0 To 9
                            Try
                                Dim w1 As String = String.Empty
                                Dim w2 As String = String.Empty
                                ' The file does not record which mode it was saved in. Rows are
                                ' read by the tab selected now: five lines per row for tabPRensato and
                                ' six for the others. Loading under a different tab than the one
                                ' saved shifts every later value.
                                If (.tabWrenchMode.SelectedTab.Name = "tabPRensato") Then
                                    w1 = sr.ReadLine
                                Else
                                    w2 = sr.ReadLine
                                End If
                                ' Only one of w1 and w2 is read per row, and the other keeps
                                ' String.Empty, so only the line actually read can be Nothing.
                                ' ReadLine returns Nothing at end of file, which ends the loop
                                ' before an empty row is added.
                                If (w1 Is Nothing) Then Exit For
                                If (w2 Is Nothing) Then Exit For
                                .dgvSetSettings.Rows.Add()
                                cnt = .dgvSetSettings.Rows.Count
                                ' Labels the row with the name at the same position; for example,
                                ' the third row read gets strPTname(2).
                                .dgvSetSettings.Rows(cnt - 1).Cells("No").Value = strPTname(linecnt)
                                Select Case (.tabWrenchMode.SelectedTab.Name)
                                    ' Columns the mode does not store are set to 0, so every row
                                    ' has a value in each column. w1 or w2 supplies the row's
                                    ' first value, and the rest come from the reader in the order
                                    ' they were written.
                                    Case "tabPRensato"
                                        .dgvSetSettings.Rows(cnt - 1).Cells("snug").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("anglelow").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("anglehi").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("rndlow").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("rndhi").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukelow").Value = ConvReadLine(w1)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukehi").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukekanri").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("sendpt").Value = ConvReadLine(sr.ReadLine)
                                        ' The comparison with the integer 1 is numeric under
                                        ' Option Strict Off: 1 loads as Valid, any other number
                                        ' loads as Invalid, and a non-numeric line throws into the
                                        ' row handler.
                                        .dgvSetSettings.Rows(cnt - 1).Cells("memomode").Value = IIf(sr.ReadLine = 1, My.Resources.Valid, My.Resources.Invalid)
                                    ' Angle rows fill snug and the angle limits from the file and
                                    ' set both round and both tightening limits to 0.
                                    Case "tabPAngle"
                                        .dgvSetSettings.Rows(cnt - 1).Cells("snug").Value = ConvReadLine(w2)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("anglelow").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("anglehi").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("rndlow").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("rndhi").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukelow").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukehi").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukekanri").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("sendpt").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("memomode").Value = IIf(sr.ReadLine = 1, My.Resources.Valid, My.Resources.Invalid)
                                    ' Nidojime rows take rndlow from their first line and set the
                                    ' angle columns and rndhi to 0.
                                    Case "tabPNidojime"
                                        .dgvSetSettings.Rows(cnt - 1).Cells("snug").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("anglelow").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("anglehi").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("rndlow").Value = ConvReadLine(w2)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("rndhi").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukelow").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukehi").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukekanri").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("sendpt").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("memomode").Value = IIf(sr.ReadLine = 1, My.Resources.Valid, My.Resources.Invalid)
                                    ' NejiKensa rows take rndhi from their first line and set the
                                    ' angle columns and rndlow to 0.
                                    Case "tabPNejiKensa"
                                        .dgvSetSettings.Rows(cnt - 1).Cells("snug").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("anglelow").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("anglehi").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("rndlow").Value = 0
                                        .dgvSetSettings.Rows(cnt - 1).Cells("rndhi").Value = ConvReadLine(w2)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukelow").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukehi").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("shimetukekanri").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("sendpt").Value = ConvReadLine(sr.ReadLine)
                                        .dgvSetSettings.Rows(cnt - 1).Cells("memomode").Value = IIf(sr.ReadLine = 1, My.Resources.Valid, My.Resources.Invalid)
                                End Select
                            Catch ex2 As Exception
                                ' The loop continues after a failing row, but the reader may stop
                                ' partway through that row, so every later row reads shifted
                                ' values.
                                MsgBox(ex2.Message)
                            End Try
                        Next
                    End With
                End With
            End Using
        Catch ex As Exception
            ' Catches failures outside the row loop, such as a file that cannot be opened or a
            ' line that ends the load early.
            MsgBox(ex.Message)
        End Try
    End Sub  'ReadSettingData
#End Region

#Region "メンテナンス設定書き込み処理"
    ''--------------------------------------------------------------------------------
    '' メンテ　設定ファイルへ書き込み　20180925
    ''--------------------------------------------------------------------------------
    Public Sub SetMentenanseDataToFile(ByVal strFileName As String)
        ' Writes the maintenance settings as a fixed sequence of 25 lines in Shift_JIS, replacing
        ' any existing file. Errors are shown in a message box and are not returned.
        Try
            With fMain
                ' The order of the writes below is the file layout. An unselected combo writes
                ' only a line break, so later values keep their positions.
                Using sw As New System.IO.StreamWriter(strFileName, False,
                                    System.Text.Encoding.GetEncoding("shift_jis"))
                    '**********************Wrenchはここから***************
                    'メンテ
                    sw.WriteLine(.txtMainteModel.Text)     'モデルメイン
                    sw.WriteLine(.txtMainteModelSub.Text)    'モデルサブ
                    sw.WriteLine(.lblMainteVer.Text)     'Rev.
                    sw.WriteLine(.txtMainteWrenchName.Text)    'Wrench
                    sw.WriteLine(.cmbMainteInspection.SelectedItem)     '点検時期
                    sw.WriteLine(.cmbMainteTani.SelectedItem)     '単位
                    sw.WriteLine(.cmbMainteWrenchType.SelectedItem)  ' レンチタイプ
                    sw.WriteLine(.txtMainteID.Text)  ' レンチID
                    sw.WriteLine(.cmbMainteCh.SelectedItem)     '最大チャンネル数
                    ' Span, nominal torque, zero and adjustment are taken from label captions
                    ' exactly as they are displayed.
                    sw.WriteLine(.lblSpan.Text)     'スパン値
                    sw.WriteLine(.lblTorque.Text)     '公称トルク値
                    sw.WriteLine(.lblZero.Text)     ' FSの補正前ゼロ点振り過ぎKN
                    ' V 20120720  下一行追加
                    sw.WriteLine(.lblAdjst.Text)     ' 調整
                    ' The nested IIf gives 1 when option 1 is checked, 2 when option 2 is checked,
                    ' and 0 when neither is.
                    sw.WriteLine(IIf(.r_gRengeOutWarninng_1.Checked = True, "1", IIf(.r_gRengeOutWarninng_2.Checked = True, "2", "0")))     '定格を超えた時に警告を出す。
                    sw.WriteLine(IIf(.r_gOutRengeCount_on.Checked = True, "True", "False"))
                    sw.WriteLine(IIf(.r_gPowerOff_on.Checked = True, "True", "False"))
                    sw.WriteLine(IIf(.r_gCountView_on.Checked = True, "True", "False"))
                    sw.WriteLine(IIf(.r_gAfterSendDelete_on.Checked = True, "True", "False"))
                    ' These two lines are True when the off button is checked, the reverse of the
                    ' lines around them, so True here means the off option was selected.
                    sw.WriteLine(IIf(.r_gOnline_off.Checked = True, "True", "False"))
                    sw.WriteLine(IIf(.r_gDirection_off.Checked = True, "True", "False"))
                    sw.WriteLine(IIf(.r_gInjiBz_on.Checked = True, "True", "False"))
                    sw.WriteLine(.cmbWarninngAction.SelectedItem)    '警告時の動作
                    sw.WriteLine(.cmbBuzzerLow.SelectedItem)     'ブザー（低）
                    sw.WriteLine(.cmbBuzzerHigh.SelectedItem)     'ブザー（高）
                    ' The last line records whether rdoEnc_True is checked, as True or False.
                    sw.WriteLine(IIf(.rdoEnc_True.Checked = True, "True", "False"))
                    '**********************Wrenchはここまで***************
                End Using
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub  'SetMentenanseDataToFile
#End Region

End Class
