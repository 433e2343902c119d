' Validates and resets the main form's settings, maintenance and calibration inputs, and formats
' the output screen for the current wrench mode. The three validation functions read fMain
' controls directly. validationSettingsData and validationManteData return True when a check
' fails, after showing a message box. validationproofreadData instead gathers every failure into
' one returned string. AllClear and ClearDataGridOfComId empty the shared dtSettingData and
' dtOutputData tables and then call SetDataSurce to rebind the grids. The small lookup functions
' map an index from 1 to 4 onto panel-specific controls, and any other index falls back to the
' first panel.
Partial Public MustInherit Class CBuildClass


    ''' <summary>
    ''' 設定データの入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function validationSettingsData() As Boolean
        ' Cell values are read as Object and compared with 0 through late binding, so one routine
        ' serves whichever numeric column the selected tab uses.
        Dim prevValue As Object
        Dim value As Object
        Dim inputDate As DateTime
        Dim today As DateTime

        With fMain
            ' The angle tab keys each pattern row on its snug value. Every other tab keys it on
            ' shimetukelow. The same column choice is repeated in the two later checks.
            Select Case .tabWrenchMode.SelectedTab.Name
                Case "tabPAngle"
                    value = .dgvSetSettings.Rows(0).Cells("snug").Value
                Case Else
                    value = .dgvSetSettings.Rows(0).Cells("shimetukelow").Value
            End Select
            ' The first pattern row must be set. A zero there stops validation at once, and True
            ' tells the caller the input failed.
            If value = 0 Then
                MsgBox(My.Resources.ValPatten1, MsgBoxStyle.OkOnly)
                Return True
            End If

            ' Looks for a gap, meaning a non-zero row that follows a zero row. Example: rows 0 to
            ' 2 hold 5, 0 and 7, so i = 2 trips the check. On OK, row 2 and every row after it are
            ' cleared.
            For i As Integer = 1 To .dgvSetSettings.Rows.Count - 1
                Select Case .tabWrenchMode.SelectedTab.Name
                    Case "tabPAngle"
                        value = .dgvSetSettings.Rows(i).Cells("snug").Value
                        prevValue = .dgvSetSettings.Rows(i - 1).Cells("snug").Value
                    Case Else
                        value = .dgvSetSettings.Rows(i).Cells("shimetukelow").Value
                        prevValue = .dgvSetSettings.Rows(i - 1).Cells("shimetukelow").Value
                End Select
                If value <> 0 AndAlso prevValue = 0 Then
                    If MsgBox(My.Resources.ValPatternSetting1 & vbCrLf & My.Resources.ValPatternSetting2, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        ' Zeroes every numeric column from the gap row to the end and marks those
                        ' rows with the Invalid resource text. Because those rows are now zero,
                        ' later iterations of the outer loop cannot trip again on them.
                        For j As Integer = i To .dgvSetSettings.Rows.Count - 1
                            .dgvSetSettings.Rows(j).Cells("snug").Value = 0
                            .dgvSetSettings.Rows(j).Cells("anglelow").Value = 0
                            .dgvSetSettings.Rows(j).Cells("anglehi").Value = 0
                            .dgvSetSettings.Rows(j).Cells("rndlow").Value = 0
                            .dgvSetSettings.Rows(j).Cells("rndhi").Value = 0
                            .dgvSetSettings.Rows(j).Cells("shimetukelow").Value = 0
                            .dgvSetSettings.Rows(j).Cells("shimetukehi").Value = 0
                            .dgvSetSettings.Rows(j).Cells("shimetukekanri").Value = 0
                            .dgvSetSettings.Rows(j).Cells("sendpt").Value = 0
                            .dgvSetSettings.Rows(j).Cells("memomode").Value = My.Resources.Invalid
                        Next
                    Else
                        Return True
                    End If
                End If
            Next

            ' k runs from 1 to Count and addresses row k - 1, so every row is visited, including
            ' the first.
            For k As Integer = 1 To .dgvSetSettings.Rows.Count
                ' sendpt equal to 0 means the row has no follow-on pattern and is skipped. Any
                ' other value must lie from 1 to 10.
                If .dgvSetSettings.Rows(k - 1).Cells("sendpt").Value <> 0 Then
                    If 10 < .dgvSetSettings.Rows(k - 1).Cells("sendpt").Value OrElse .dgvSetSettings.Rows(k - 1).Cells("sendpt").Value < 0 Then
                        MsgBox(My.Resources.ValPatternNo1 & vbCrLf & My.Resources.ValPatternNo2, MsgBoxStyle.OkOnly)
                        Return True
                    End If
                    Select Case .tabWrenchMode.SelectedTab.Name
                        Case "tabPAngle"
                            ' sendpt is a 1-based row number. A value of 3 inspects grid row index
                            ' 2, and that target row must have a non-zero key value.
                            If .dgvSetSettings.Rows(CInt(.dgvSetSettings.Rows(k - 1).Cells("sendpt").Value - 1)).Cells("snug").Value = 0 Then
                                MsgBox(My.Resources.ValPatternNo1 & vbCrLf & My.Resources.ValPatternNo2, MsgBoxStyle.OkOnly)
                                Return True
                            End If
                        Case Else
                            If .dgvSetSettings.Rows(CInt(.dgvSetSettings.Rows(k - 1).Cells("sendpt").Value - 1)).Cells("shimetukelow").Value = 0 Then
                                MsgBox(My.Resources.ValPatternNo1 & vbCrLf & My.Resources.ValPatternNo2, MsgBoxStyle.OkOnly)
                                Return True
                            End If
                    End Select
                End If
            Next

            ' 日付のチェック
            If DateTime.TryParse(.txtSetNichiji.Text, inputDate) Then
                ' Dates are compared through ToLongDateString, so only the calendar day matters
                ' and the time of day is ignored. Text that does not parse as a date skips this
                ' confirmation entirely.
                today = DateTime.Now
                If inputDate.ToLongDateString <> today.ToLongDateString Then
                    ' Confirming a date other than today goes on to the advance-alarm checks below.
                    If MsgBox(My.Resources.msgDateCheck, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                        Return True
                    End If
                End If
            End If

            ' 予告アラームの重複チェック
            For n As Integer = 1 To 5
                ' The five advance-alarm combos are found by name, cmbYokoku1 through cmbYokoku5,
                ' inside the gYokoku container.
                Dim cmbYokoku As ComboBox = TryCast(fMain.gYokoku.Controls("cmbYokoku" & n), ComboBox)
                ' A combo at index 0 is exempt, so several combos can all sit at index 0. Any
                ' other selection must have text that no other combo shares.
                If cmbYokoku.SelectedIndex <> 0 Then
                    For p As Integer = 1 To 5
                        If n <> p Then
                            Dim cmbOther As ComboBox = TryCast(fMain.gYokoku.Controls("cmbYokoku" & p), ComboBox)
                            If cmbYokoku.Text = cmbOther.Text Then
                                MsgBox(My.Resources.ValAdvanceAlerm1, MsgBoxStyle.OkOnly)
                                Return True
                            End If
                        End If
                    Next
                End If
            Next

            ' 予告アラームの順序チェック
            For s As Integer = 1 To 4
                ' Only neighbouring pairs are compared, and each pair is checked only when both
                ' members have a non-zero index. Example: indexes 3, 0, 1 pass because the pair
                ' 3/0 and the pair 0/1 are both skipped. Indexes 3, 2 fail.
                Dim cmbCurrent As ComboBox = TryCast(fMain.gYokoku.Controls("cmbYokoku" & s), ComboBox)
                Dim cmbNext As ComboBox = TryCast(fMain.gYokoku.Controls("cmbYokoku" & (s + 1)), ComboBox)
                If cmbCurrent.SelectedIndex <> 0 AndAlso cmbNext.SelectedIndex <> 0 AndAlso cmbNext.SelectedIndex < cmbCurrent.SelectedIndex Then
                    MsgBox(My.Resources.valAdvanceAlerm3, MsgBoxStyle.OkOnly)
                    Return True
                End If
            Next
        End With
        ' False means every settings check passed.
        Return False
    End Function

    ''' <summary>
    ''' メンテナンスの入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function validationManteData() As Boolean
        ' txtMainteID must hold a number from 1 to 255.
        If Not IsNumeric(fMain.txtMainteID.Text) OrElse CInt(fMain.txtMainteID.Text) <= 0 OrElse 255 < CInt(fMain.txtMainteID.Text) Then
            ' IsNumeric runs before CInt, and OrElse short-circuits, so text that is not numeric
            ' never reaches CInt. Text such as "0.4" passes IsNumeric, but CInt rounds it to 0 and
            ' it is rejected.
            MsgBox(String.Format(My.Resources.ValNumericRange1_255, fMain.lblMainteID.Text), MsgBoxStyle.OkOnly)
            ' Focus goes to the failing box before True is returned, so the user lands on the
            ' field to correct.
            fMain.txtMainteID.Focus()
            Return True
        End If
        ' The PAN ID is validated only when the RM240 model is selected. For any other model, only
        ' the ID range above applies.
        If fMain.cmbModNoChild.SelectedItem = "RM240" Then
            If Not IsNumeric(fMain.txtPanId.Text) Then
                MsgBox(String.Format(My.Resources.ValNumeric, fMain.lblPanIdWrench.Text), MsgBoxStyle.OkOnly)
                fMain.txtPanId.Focus()
                Return True
            End If
            ' A value that is not numeric gets its own message first. A numeric value then has to
            ' pass both range tests below, which share the 1 to 6553 message.
            If CInt(fMain.txtPanId.Text) <= 0 Then
                MsgBox(String.Format(My.Resources.ValNumericRange1_6553, fMain.lblPanIdWrench.Text), MsgBoxStyle.OkOnly)
                fMain.txtPanId.Focus()
                Return True
            End If
            If 6553 < CInt(fMain.txtPanId.Text) Then
                MsgBox(String.Format(My.Resources.ValNumericRange1_6553, fMain.lblPanIdWrench.Text), MsgBoxStyle.OkOnly)
                fMain.txtPanId.Focus()
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' 校正の入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function validationproofreadData() As String
        ' msg collects one line per failure, each ending in vbCrLf. row records only the first
        ' failing field, because every assignment to it is guarded by row = "".
        Dim msg As String = ""
        Dim row As String = ""
        ' ■校正スパン設定
        If fMain.txtPrfSpan.Text = String.Empty Then
            msg += String.Format(My.Resources.ValNoInput, fMain.lblPrfSpan.Text) + vbCrLf
            If row = "" Then
                row = ",txtPrfSpan"
            End If
        Else
            ' 数値チェック
            If CheckNumeric(fMain.txtPrfSpan.Text, fMain.lblPrfSpan.Text, msg) = False Then
                If row = "" Then
                    row = ",txtPrfSpan"
                End If
            End If
        End If

        ' ■校正トルク設定
        If fMain.txtPrfTorque.Text = String.Empty Then
            msg += String.Format(My.Resources.ValNoInput, fMain.lblPrfTorque.Text) + vbCrLf
            If row = "" Then
                row = ",txtPrfTorque"
            End If
        Else
            ' 数値チェック
            If CheckNumeric(fMain.txtPrfTorque.Text, fMain.lblPrfTorque.Text, msg) = False Then
                If row = "" Then
                    row = ",txtPrfTorque"
                End If
            End If
        End If

        ' ■ゼロ位置設定
        If fMain.txtPrfZero.Text = String.Empty Then
            msg += String.Format(My.Resources.ValNoInput, fMain.lblPrfZero.Text) + vbCrLf
            If row = "" Then
                row = ",txtPrfZero"
            End If
        Else
            ' 数値チェック
            If CheckNumeric(fMain.txtPrfZero.Text, fMain.lblPrfZero.Text, msg) = False Then
                If row = "" Then
                    row = ",txtPrfZero"
                End If
            End If
        End If

        ' ■アドバンス調整値
        If fMain.txtPrfAdjst.Text = String.Empty Then
            msg += String.Format(My.Resources.ValNoInput, fMain.lblPrfAdjst.Text) + vbCrLf
            If row = "" Then
                row = ",txtPrfAdjst"
            End If
        Else
            ' 数値チェック
            If CheckNumeric(fMain.txtPrfAdjst.Text, fMain.lblPrfAdjst.Text, msg) = False Then
                If row = "" Then
                    row = ",txtPrfAdjst"
                End If
            Else
                ' 数値をチェック（0～255)
                If (Integer.Parse(fMain.txtPrfAdjst.Text) < 0) OrElse (255 < Integer.Parse(fMain.txtPrfAdjst.Text)) Then
                    msg += String.Format(My.Resources.ValNumericRange0_255, fMain.lblPrfAdjst.Text) + vbCrLf
                    If row = "" Then
                        row = ",txtPrfAdjst"
                    End If
                End If
            End If
        End If

        ' ■スパントルク（CW)
        If fMain.txtPrfCw.Text = String.Empty Then
            msg += String.Format(My.Resources.ValNoInput, fMain.lblPrfCw.Text) + vbCrLf
            If row = "" Then
                row = ",txtPrfCw"
            End If
        Else
            ' 数値チェック
            If CheckNumeric(fMain.txtPrfCw.Text, fMain.lblPrfCw.Text, msg) = False Then
                If row = "" Then
                    row = ",txtPrfCw"
                End If
            End If
        End If

        ' ■スパントルク（CCW)
        If fMain.txtPrfCcw.Text = String.Empty Then
            msg += String.Format(My.Resources.ValNoInput, fMain.lblPrfCcw.Text) + vbCrLf
            If row = "" Then
                row = ",txtPrfCcw"
            End If
        Else
            ' 数値チェック
            If CheckNumeric(fMain.txtPrfCcw.Text, fMain.lblPrfCcw.Text, msg) = False Then
                If row = "" Then
                    row = ",txtPrfCcw"
                End If
            End If
        End If

        ' ■Ｇセンサゼロ点設定
        If fMain.txtPrfGyroZero.Text = String.Empty Then
            msg += String.Format(My.Resources.ValNoInput, fMain.lblPrfGyroZero.Text) + vbCrLf
            If row = "" Then
                row = ",txtPrfGyroZero"
            End If
        Else
            ' 数値チェック
            If CheckNumeric(fMain.txtPrfGyroZero.Text, fMain.lblPrfGyroZero.Text, msg) = False Then
                If row = "" Then
                    row = ",txtPrfGyroZero"
                End If
            End If
        End If
        ' An empty result means every field passed. Otherwise the messages are followed by a comma
        ' and the first failing TextBox name. Example: an empty span and a non-numeric torque give
        ' two message lines followed by ",txtPrfSpan".
        Return msg + row

    End Function

    ''' <summary>
    ''' 全てのデータをクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AllClear()
        ' Both tables are emptied before SetDataSurce runs, so the grids are rebound to empty data
        ' before the text boxes are blanked.
        dtSettingData.Rows.Clear()
        dtOutputData.Rows.Clear()
        SetDataSurce()
        ' コントロールに対しての、設定データの初期化
        fMain.txtSetWrenchType.Text = ""
        fMain.txtSetWrenchName.Text = ""
        fMain.txtSetNichiji.Text = ""
        fMain.txtSetUnitCode.Text = ""
        fMain.txtSetShimetsukeHani.Text = ""
        fMain.txtSetTotalCount.Text = ""
        fMain.txtOutWrenchType.Text = ""
        fMain.txtOutControlNo.Text = ""
        fMain.txtOutLowerTorque.Text = ""
        fMain.txtOutUpperTorque.Text = ""
        fMain.txtOutTotalCount.Text = ""
        fMain.txtOutOperationDate.Text = ""
        ' コントロールに対しての、計測データの初期化
        fMain.txtOutMeiOpenDataFile.Text = ""
        fMain.txtOutMeiWrenchType.Text = ""
        fMain.txtOutMeiWrenchName.Text = ""
        fMain.txtOutMeiUnitCode.Text = ""
        fMain.txtOutMeiShimetsukeHani.Text = ""
        fMain.txtOutMeiTani.Text = ""
        fMain.txtOutMeiSeiban1.Text = ""
        fMain.txtOutMeiSeiban2.Text = ""
        ' メンテナンスを初期化
        fMain.txtMainteWrenchName.Text = ""

    End Sub

    ''' <summary>
    ''' 画面設定一覧、計測一覧の待受を行っているものを
    ''' クリアするユーティリティ処理
    ''' </summary>
    ''' <param name="inComId"></param>
    Public Sub ClearDataGridOfComId(ByVal inComId As Integer)
        ' 計測
        For i As Integer = dtOutputData.Rows.Count - 1 To 0 Step -1
            If dtOutputData.Rows(i)("comID") = inComId Then
                dtOutputData.Rows(i).Delete()
            End If
        Next
        ' AcceptChanges commits the deletions, so rows marked Deleted are physically removed
        ' before the view is rebuilt.
        dtOutputData.AcceptChanges()
        ' 設定
        For i As Integer = dtSettingData.Rows.Count - 1 To 0 Step -1
            If dtSettingData.Rows(i)("comID") = inComId Then
                dtSettingData.Rows(i).Delete()
            End If
        Next
        dtSettingData.AcceptChanges()

        ' データソースの設定
        SetDataSurce()

        ' フィルター条件の再設定
        dtOutputDataView.RowFilter = String.Format("comid = {0}", IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text))
        dtSettingDataView.RowFilter = String.Format("comid = {0}", IIf(fMain.cmbID.Text = "", 0, fMain.cmbID.Text))

        ' 現在のパターンNoの初期化
        rensatoOnlineOut(rensato.comID).iNowPattrnNo = CStr(0)
        ' アドレスの初期化
        rensatoOnlineOut(rensato.comID).iAddress = CStr(0)
    End Sub

    ''' <summary>
    ''' 紙出力用のフォーマット設定
    ''' </summary>
    ''' <param name="intWrenchMode"></param>
    ''' <remarks></remarks>
    Public Sub SetFormat(ByVal intWrenchMode As wrenchMode)
        ' OEM８０１は条件にてタイトル名を変更
        If fMain.strOEM = "ON" Then
            Select Case intWrenchMode
                Case wrenchMode.nidojime
                    fMain.lblOutTitle.Text = My.Resources.lblOutTitle1
                Case wrenchMode.nejiShime
                    fMain.lblOutTitle.Text = My.Resources.lblOutTitle2
                Case Else
                    fMain.lblOutTitle.Text = My.Resources.lblOutTitle3
            End Select
        End If
        ' サイズの変更
        If fMain.xmlSetting.NumberOfWrench = "1" Then
            ChangeOutputTorqueLabel(intWrenchMode, Nothing, Nothing, Nothing)
        End If

        ' 項目名の変更
        ChangeOutputKoumokuName(intWrenchMode)

        ' All rnd columns are hidden first. Any mode not listed in the Select below therefore
        ' leaves them all hidden, while outputAll shows only the measurement rnddata column.
        fMain.dgvOutSettings.Columns("clmRnd").Visible = False
        fMain.dgvOutSettings.Columns("clmRndLow").Visible = False
        fMain.dgvOutSettings.Columns("clmRndHi").Visible = False
        fMain.dgvOutMeaData.Columns("rnddata").Visible = False

        Select Case intWrenchMode
            Case wrenchMode.angle
                fMain.dgvOutSettings.Columns("clmRnd").Visible = True
                fMain.dgvOutSettings.Columns("clmRndLow").Visible = False
                fMain.dgvOutSettings.Columns("clmRndHi").Visible = False
                fMain.dgvOutMeaData.Columns("rnddata").Visible = True
            Case wrenchMode.nidojime
                fMain.dgvOutSettings.Columns("clmRnd").Visible = False
                fMain.dgvOutSettings.Columns("clmRndLow").Visible = True
                fMain.dgvOutSettings.Columns("clmRndHi").Visible = False
                fMain.dgvOutMeaData.Columns("rnddata").Visible = True
            Case wrenchMode.nejiShime
                fMain.dgvOutSettings.Columns("clmRnd").Visible = False
                fMain.dgvOutSettings.Columns("clmRndLow").Visible = False
                fMain.dgvOutSettings.Columns("clmRndHi").Visible = True
                fMain.dgvOutMeaData.Columns("rnddata").Visible = True
            Case wrenchMode.outputAll
                fMain.dgvOutSettings.Columns("clmRnd").Visible = False
                fMain.dgvOutSettings.Columns("clmRndLow").Visible = False
                fMain.dgvOutSettings.Columns("clmRndHi").Visible = False
                fMain.dgvOutMeaData.Columns("rnddata").Visible = True
        End Select

        ' 測定データの時刻表示のフォーマットを設定する
        fMain.dgvOutMeaData.Columns("shimetime").DefaultCellStyle.Format = "yyyy\/MM\/dd HH\:mm\:ss"
    End Sub

    ''' <summary>
    ''' 単位（トルクレンチの単位）を設定する
    ''' </summary>
    ''' <param name="inTani"></param>
    Private Sub setTani(ByVal inTani As String)
        ' 全てのLabelの単位を設定する
        With fMain
            ' The CApc build always shows kN on ten unit boxes and ignores inTani. Every other
            ' build writes inTani only to txtTani and txtAngleTani.
            If fMain.strBuildClass = "CApc" Then
                .txtTani.Text = "kN"
                .txtAngleTani.Text = "kN"
                .txtWTani1.Text = "kN"
                .txtWTani2.Text = "kN"
                .txtWTani3.Text = "kN"
                .txtWTani4.Text = "kN"
                .txtWTani21.Text = "kN"
                .txtWTani22.Text = "kN"
                .txtWTani23.Text = "kN"
                .txtWTani24.Text = "kN"
            Else
                .txtTani.Text = inTani
                .txtAngleTani.Text = inTani
            End If

        End With
    End Sub

    ''' <summary>
    ''' 読み込みデータがNULLならば"0"を返す
    ''' </summary>
    ''' <param name="inReadLine"></param>
    ''' <returns></returns>
    Private Function ConvReadLine(ByRef inReadLine As String) As String
        ' In VB, comparing a String with Nothing using = is True for both Nothing and "", so an
        ' empty read also becomes "0". The ByRef argument itself is never changed.
        If inReadLine = Nothing Then
            Return "0"
        End If
        Return inReadLine
    End Function


    ''Add Start 2015/11/12
    ''' <summary>
    ''' インデックスからLabelを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function lblId(ByVal index As Integer) As System.Windows.Forms.Label
        ' Indexes 1 to 4 look in panels P1 to P4 for the child named lblId plus the index, such as
        ' lblId2 inside P2. Any other index returns lblId1 from P1. The other lookup functions
        ' below follow the same pattern. A name that is not found yields Nothing.
        Select Case index
            Case 1
                Return CType(fMain.P1.Controls("lblId" & index.ToString), System.Windows.Forms.Label)
            Case 2
                Return CType(fMain.P2.Controls("lblId" & index.ToString), System.Windows.Forms.Label)
            Case 3
                Return CType(fMain.P3.Controls("lblId" & index.ToString), System.Windows.Forms.Label)
            Case 4
                Return CType(fMain.P4.Controls("lblId" & index.ToString), System.Windows.Forms.Label)
            Case Else
                Return CType(fMain.P1.Controls("lblId1"), System.Windows.Forms.Label)
        End Select
    End Function

    ''' <summary>
    ''' インデックスからTextBoxを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function txtType(ByVal index As Integer) As System.Windows.Forms.TextBox
        ' Same panel mapping as lblId, using txtType plus the index. Out-of-range indexes fall
        ' back to txtType1 in P1.
        Select Case index
            Case 1
                Return CType(fMain.P1.Controls("txtType" & index.ToString), System.Windows.Forms.TextBox)
            Case 2
                Return CType(fMain.P2.Controls("txtType" & index.ToString), System.Windows.Forms.TextBox)
            Case 3
                Return CType(fMain.P3.Controls("txtType" & index.ToString), System.Windows.Forms.TextBox)
            Case 4
                Return CType(fMain.P4.Controls("txtType" & index.ToString), System.Windows.Forms.TextBox)
            Case Else
                Return CType(fMain.P1.Controls("txtType1"), System.Windows.Forms.TextBox)
        End Select
    End Function

    ''' <summary>
    ''' インデックスからTextBoxを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function txtUnit(ByVal index As Integer) As System.Windows.Forms.TextBox
        ' Same panel mapping, using txtUnit plus the index. Out-of-range indexes fall back to
        ' txtUnit1 in P1.
        Select Case index
            Case 1
                Return CType(fMain.P1.Controls("txtUnit" & index.ToString), System.Windows.Forms.TextBox)
            Case 2
                Return CType(fMain.P2.Controls("txtUnit" & index.ToString), System.Windows.Forms.TextBox)
            Case 3
                Return CType(fMain.P3.Controls("txtUnit" & index.ToString), System.Windows.Forms.TextBox)
            Case 4
                Return CType(fMain.P4.Controls("txtUnit" & index.ToString), System.Windows.Forms.TextBox)
            Case Else
                Return CType(fMain.P1.Controls("txtUnit1"), System.Windows.Forms.TextBox)
        End Select
    End Function

    ''Add End 2015/11/12
    ''' <summary>
    ''' インデックスからTotalCntを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function txtTotalCnt(ByVal index As Integer) As System.Windows.Forms.TextBox
        ' Same panel mapping, using txtTotalCnt plus the index. Out-of-range indexes fall back to
        ' txtTotalCnt1 in P1.
        Select Case index
            Case 1
                Return CType(fMain.P1.Controls("txtTotalCnt" & index.ToString), System.Windows.Forms.TextBox)
            Case 2
                Return CType(fMain.P2.Controls("txtTotalCnt" & index.ToString), System.Windows.Forms.TextBox)
            Case 3
                Return CType(fMain.P3.Controls("txtTotalCnt" & index.ToString), System.Windows.Forms.TextBox)
            Case 4
                Return CType(fMain.P4.Controls("txtTotalCnt" & index.ToString), System.Windows.Forms.TextBox)
            Case Else
                Return CType(fMain.P1.Controls("txtTotalCnt1"), System.Windows.Forms.TextBox)
        End Select
    End Function


    ''Add Start 2015/11/12
    ''' <summary>
    ''' インデックスからTextBoxを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function txtHani(ByVal index As Integer) As System.Windows.Forms.TextBox
        ' Same panel mapping, using txtHani plus the index. Out-of-range indexes fall back to
        ' txtHani1 in P1.
        Select Case index
            Case 1
                Return CType(fMain.P1.Controls("txtHani" & index.ToString), System.Windows.Forms.TextBox)
            Case 2
                Return CType(fMain.P2.Controls("txtHani" & index.ToString), System.Windows.Forms.TextBox)
            Case 3
                Return CType(fMain.P3.Controls("txtHani" & index.ToString), System.Windows.Forms.TextBox)
            Case 4
                Return CType(fMain.P4.Controls("txtHani" & index.ToString), System.Windows.Forms.TextBox)
            Case Else
                Return CType(fMain.P1.Controls("txtHani1"), System.Windows.Forms.TextBox)
        End Select
    End Function


    ''' <summary>
    ''' インデックスからTextBoxを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function txtName(ByVal index As Integer) As System.Windows.Forms.TextBox
        ' Same panel mapping, using txtName plus the index. Out-of-range indexes fall back to
        ' txtName1 in P1.
        Select Case index
            Case 1
                Return CType(fMain.P1.Controls("txtName" & index.ToString), System.Windows.Forms.TextBox)
            Case 2
                Return CType(fMain.P2.Controls("txtName" & index.ToString), System.Windows.Forms.TextBox)
            Case 3
                Return CType(fMain.P3.Controls("txtName" & index.ToString), System.Windows.Forms.TextBox)
            Case 4
                Return CType(fMain.P4.Controls("txtName" & index.ToString), System.Windows.Forms.TextBox)
            Case Else
                Return CType(fMain.P1.Controls("txtName1"), System.Windows.Forms.TextBox)
        End Select
    End Function

    ' Add Strat 2016/11/22 匠縮小案件対応
    ''' <summary>
    ''' インデックスからTextBoxを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function txtMea(ByVal index As Integer) As System.Windows.Forms.TextBox
        ' Uses the pMea1 to pMea4 panels instead of P1 to P4, looking up txtMea plus the index.
        Select Case index
            Case 1
                Return CType(fMain.pMea1.Controls("txtMea" & index.ToString), System.Windows.Forms.TextBox)
            Case 2
                Return CType(fMain.pMea2.Controls("txtMea" & index.ToString), System.Windows.Forms.TextBox)
            Case 3
                Return CType(fMain.pMea3.Controls("txtMea" & index.ToString), System.Windows.Forms.TextBox)
            Case 4
                Return CType(fMain.pMea4.Controls("txtMea" & index.ToString), System.Windows.Forms.TextBox)
            Case Else
                Return CType(fMain.pMea1.Controls("txtMea1"), System.Windows.Forms.TextBox)
        End Select
    End Function

    ''' <summary>
    ''' Searches the pRnd panels. The index is appended after the 2, so index 1 looks for txtMea21
    ''' in pRnd1 and index 4 looks for txtMea24 in pRnd4.
    ''' </summary>
    Private Function txtMea2(ByVal index As Integer) As System.Windows.Forms.TextBox
        Select Case index
            Case 1
                Return CType(fMain.pRnd1.Controls("txtMea2" & index.ToString), System.Windows.Forms.TextBox)
            Case 2
                Return CType(fMain.pRnd2.Controls("txtMea2" & index.ToString), System.Windows.Forms.TextBox)
            Case 3
                Return CType(fMain.pRnd3.Controls("txtMea2" & index.ToString), System.Windows.Forms.TextBox)
            Case 4
                Return CType(fMain.pRnd4.Controls("txtMea2" & index.ToString), System.Windows.Forms.TextBox)
            Case Else
                Return CType(fMain.pRnd1.Controls("txtMea21"), System.Windows.Forms.TextBox)
        End Select
    End Function


    ''' <summary>
    ''' インデックスからTextBoxを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function txtRnd(ByVal index As Integer) As System.Windows.Forms.TextBox
        ' Searches the pRnd panels for txtRnd plus the index. Out-of-range indexes fall back to
        ' txtRnd1 in pRnd1.
        Select Case index
            Case 1
                Return CType(fMain.pRnd1.Controls("txtRnd" & index.ToString), System.Windows.Forms.TextBox)
            Case 2
                Return CType(fMain.pRnd2.Controls("txtRnd" & index.ToString), System.Windows.Forms.TextBox)
            Case 3
                Return CType(fMain.pRnd3.Controls("txtRnd" & index.ToString), System.Windows.Forms.TextBox)
            Case 4
                Return CType(fMain.pRnd4.Controls("txtRnd" & index.ToString), System.Windows.Forms.TextBox)
            Case Else
                Return CType(fMain.pRnd1.Controls("txtRnd1"), System.Windows.Forms.TextBox)
        End Select
    End Function

    ''' <summary>
    ''' インデックスからPanelを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function pMea(ByVal index As Integer) As System.Windows.Forms.Panel
        ' Returns the measurement panel itself rather than a child control. Any index outside 1 to
        ' 4 gives pMea1.
        Select Case index
            Case 1
                Return fMain.pMea1
            Case 2
                Return fMain.pMea2
            Case 3
                Return fMain.pMea3
            Case 4
                Return fMain.pMea4
            Case Else
                Return fMain.pMea1
        End Select
    End Function


    ''' <summary>
    ''' インデックスからPanelを検索する
    ''' </summary>
    ''' <param name="index"></param>
    Private Function pRnd(ByVal index As Integer) As System.Windows.Forms.Panel
        ' Returns the rnd panel for indexes 1 to 4. Any other index gives pRnd1, matching the
        ' fallback used by txtRnd and txtMea2.
        Select Case index
            Case 1
                Return fMain.pRnd1
            Case 2
                Return fMain.pRnd2
            Case 3
                Return fMain.pRnd3
            Case 4
                Return fMain.pRnd4
            Case Else
                Return fMain.pRnd1
        End Select
    End Function
    ' Add End 2016/11/22 匠縮小案件対応

End Class
