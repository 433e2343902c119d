' Handles the main form's grid, tab and combo box events for the settings and output screens.
' Switching the wrench-mode tab shows or hides the limit columns and groups for that mode.
' Clicking a settings row opens frmSetting for it, then syncs the G-lock radio buttons from the
' row's shimetukehi value. Five advance-notice slots (cmbYokokuN with cmbYokokuPattrnN) are paired
' by the last character of their names and kept distinct and non-decreasing. On the output side,
' the selected settings row filters oBuild.dtOutputDataView, and CellFormatting colors the
' measurement grid against that row's limits. When xmlSetting.FreeWordUmu is true, tmrActive is
' paused around each modal dialog and restarted afterwards.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "設定画面処理"
    Private Sub tabWrenchMode_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabWrenchMode.Selected
        ' The Selected event can arrive with no tab selected, and reading .Name on Nothing would
        ' throw.
        If tabWrenchMode.SelectedTab Is Nothing Then
            Return
        End If
        ' Only the angle tab shows snug, the angle columns and the interval timer, hides gYokoku
        ' and disables r_gLock_off. The other three tabs differ only in which rnd column they show
        ' (none, rndlow or rndhi). A tab name not listed here leaves every visibility unchanged.
        Select Case tabWrenchMode.SelectedTab.Name
            Case "tabPRensato"
                snug.Visible = False
                anglelow.Visible = False
                anglehi.Visible = False
                rndlow.Visible = False
                rndhi.Visible = False
                shimetukelow.Visible = True
                shimetukehi.Visible = True
                grpIntervalTimer.Visible = False
                gYokoku.Visible = True
                r_gLock_off.Enabled = True
            Case "tabPAngle"
                snug.Visible = True
                anglelow.Visible = True
                anglehi.Visible = True
                rndlow.Visible = False
                rndhi.Visible = False
                shimetukelow.Visible = False
                shimetukehi.Visible = False
                grpIntervalTimer.Visible = True
                gYokoku.Visible = False
                r_gLock_off.Enabled = False
            Case "tabPNidojime"
                snug.Visible = False
                anglelow.Visible = False
                anglehi.Visible = False
                rndlow.Visible = True
                rndhi.Visible = False
                shimetukelow.Visible = True
                shimetukehi.Visible = True
                grpIntervalTimer.Visible = False
                gYokoku.Visible = True
                r_gLock_off.Enabled = True
            Case "tabPNejiKensa"
                snug.Visible = False
                anglelow.Visible = False
                anglehi.Visible = False
                rndlow.Visible = False
                rndhi.Visible = True
                shimetukelow.Visible = True
                shimetukehi.Visible = True
                grpIntervalTimer.Visible = False
                gYokoku.Visible = True
                r_gLock_off.Enabled = True
        End Select
    End Sub

    Private Sub dgvSettings_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvSetSettings.CellBeginEdit
        '編集中なのでメニュー無効化
        MenuStrip1.Enabled = False
        ToolStrip1.Enabled = False
    End Sub

    Private Sub dgvSettings_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvSetSettings.CellClick
        ' A header-row click has RowIndex -1 and would fail when it indexes Rows below.
        If e.RowIndex < 0 Then Return
        ' Mono raises CellClick before it moves the selection to the clicked row.
        dgvSetSettings.CurrentCell = dgvSetSettings.Rows(e.RowIndex).Cells(e.ColumnIndex)

        'あらかじめ行選択の処理を行っておかないと、セルエディットできない
        If dgvSetSettings.SelectedRows.Count > 0 Then

            ' The pause here and the restart after the dialog are both gated on the same
            ' FreeWordUmu flag, so the two must be changed together.
            If CBool(xmlSetting.FreeWordUmu) Then
                'タイマー最中ならタイマー停止（値反映が重いため)
                tmrActive.Enabled = False
            End If

            'リストのセルボタンから入力画面呼び出し
            Dim frm As New frmSetting
            ' The dialog gets the form's oBuild, a 1-based row number (row index 2 becomes "3")
            ' and the current tab name, which tells it the active wrench mode.
            frm.oBuild = oBuild
            '行NO
            frm.strNo = (e.RowIndex + 1).ToString

            frm.strTabPageSelectedName = tabWrenchMode.SelectedTab.Name
            ' ShowDialog blocks until the dialog closes, so the G-lock check below reads the row
            ' as edited. Dispose is called because a form shown modally is not disposed when it
            ' closes.
            frm.ShowDialog()
            frm.Dispose()

            If dgvSetSettings.CurrentRow.Index > 0 Then
                ' A positive upper limit in shimetukehi forces G-lock on and locks the off button.
                ' Otherwise the off button is enabled again but left unchecked. The comparison is
                ' late-bound on the cell's Object value.
                If dgvSetSettings.Rows(dgvSetSettings.CurrentRow.Index).Cells("shimetukehi").Value > 0 Then
                    'G-lockがONの時の処理
                    r_gLock_on.Checked = True
                    r_gLock_off.Enabled = False
                Else
                    r_gLock_off.Enabled = True
                End If
            End If

            If CBool(xmlSetting.FreeWordUmu) Then
                'カウントを進める
                tmrActive.Enabled = True
            End If

        End If
    End Sub
#End Region

#Region "予告"
    ''' <summary>共通プルダウン変更処理</summary>
    Private Sub cmbYokoku_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYokoku1.SelectedIndexChanged, cmbYokoku2.SelectedIndexChanged, cmbYokoku3.SelectedIndexChanged, cmbYokoku4.SelectedIndexChanged, cmbYokoku5.SelectedIndexChanged
        ' Slots are numbered 1 to 5, and each name ends in its slot digit. For example, cmbYokoku3
        ' pairs with cmbYokokuPattrn3 through cmb.Name.Last, which reads one character only.
        Const iYokokuCnt As Integer = 5         'コントロール集合
        Dim frontCmb As ComboBox                '予告の1つ前側のコンボボックス
        Dim pattrnCmb As ComboBox               'パターンのコンボボックス

        Dim cmb As ComboBox = TryCast(sender, ComboBox) '変更したコントロール
        pattrnCmb = TryCast(gYokoku.Controls("cmbYokokuPattrn" & cmb.Name.Last), ComboBox)

        ' Index 0 means empty. Clearing a slot resets its pattern to 0, and choosing a value gives
        ' an unset pattern index 1. The pattern handler reacts only to index 0, and it then sets a
        ' slot that is already 0, so the two handlers do not loop.
        Select Case cmb.SelectedIndex
            Case 0  '初期化
                pattrnCmb.SelectedIndex = 0
            Case Is > 0
                'まだ表示未設定テンプレートで連番の場合はパターンを連番
                If pattrnCmb.SelectedIndex <= 0 Then pattrnCmb.SelectedIndex = 1

        End Select

        '数字の重複チェック
        For i As Integer = 1 To iYokokuCnt
            Dim cmbCheck As ComboBox = TryCast(gYokoku.Controls("cmbYokoku" & i), ComboBox)

            ' An empty slot never takes part in the duplicate check. A nonzero value never equals
            ' an empty slot's 0, so empty slots never clash.
            If cmb.SelectedIndex = 0 Then
                '空である場合は何もしない
                Exit For
            End If

            If cmb.Name = cmbCheck.Name Then
                '同一コントロールの場合、チェックをパスする
                Continue For
            Else
                ' Setting slot 2 to 3 while slot 4 already holds 3 shows ValAdvanceAlerm1 and
                ' stops. The new selection stays in place and is not reverted.
                If cmb.SelectedIndex = cmbCheck.SelectedIndex Then
                    MsgBox(My.Resources.ValAdvanceAlerm1)
                    Exit Sub
                End If
            End If
        Next

        '前後の予告設定との兼ね合い
        Dim iYokokuNo As Integer = Integer.Parse(cmb.Name.Last)
        ' For slot 1 this looks up "cmbYokoku0" and gets Nothing, so slot 1 has no front check.
        frontCmb = TryCast(gYokoku.Controls("cmbYokoku" & iYokokuNo - 1), ComboBox)

        ' Each slot is checked against the slot before it and the slot after it.
        If cmb.SelectedIndex = 0 Then Exit Sub
        ' An empty front slot (0) never triggers this check. For example, with slot 1 at 4,
        ' setting slot 2 to 2 gives 2 < 4 and shows valAdvanceAlerm3.
        If frontCmb IsNot Nothing AndAlso cmb.SelectedIndex < frontCmb.SelectedIndex Then
            MsgBox(My.Resources.valAdvanceAlerm3)
            Exit Sub
        End If

        If iYokokuNo < iYokokuCnt Then
            Dim backYokoku As ComboBox = TryCast(gYokoku.Controls("cmbYokoku" & iYokokuNo + 1), ComboBox)
            ' The next slot counts only when it is nonzero. With slot 3 at 4, setting slot 2 to 5
            ' gives 1 <= 4 < 5 and warns; an empty slot 3 is skipped. Slot 5 has no next slot.
            If 1 <= backYokoku.SelectedIndex AndAlso backYokoku.SelectedIndex < cmb.SelectedIndex Then
                MsgBox(My.Resources.valAdvanceAlerm3)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>共通パターンプルダウン変更処理</summary>
    Private Sub cmbYokokuPattrn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYokokuPattrn1.SelectedIndexChanged, cmbYokokuPattrn2.SelectedIndexChanged, cmbYokokuPattrn3.SelectedIndexChanged, cmbYokokuPattrn4.SelectedIndexChanged, cmbYokokuPattrn5.SelectedIndexChanged
        Dim yokokuCmb As ComboBox           '予告のコンボボックス
        Dim cmb As ComboBox = TryCast(sender, ComboBox) '変更したコントロール
        ' The pattern is paired with its slot by the same last-character rule as in the slot
        ' handler.
        yokokuCmb = TryCast(gYokoku.Controls("cmbYokoku" & cmb.Name.Last), ComboBox)

        Select Case cmb.SelectedIndex
            Case 0  'パターンが空なら直前の設定項目を空にする
                ' Setting the slot to 0 runs cmbYokoku_SelectedIndexChanged with index 0. That
                ' handler sets this pattern to 0 again, which it already is.
                yokokuCmb.SelectedIndex = 0
        End Select
    End Sub
#End Region

    Private Sub tkbIntervalTimer_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbIntervalTimer.ValueChanged
        ' The label shows the track bar value followed by the resource unit text, for example 5
        ' and the seconds suffix.
        lblIntervalTimer.Text = tkbIntervalTimer.Value & My.Resources.second
    End Sub

#Region "起動時の出力設定レコード1つ選択"
    ''' <summary>出力タブの選択が変わった時にデータ再構築</summary>
    Private Sub tabOut_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabOut.SelectedIndexChanged
        ' A tab switch and a panel becoming visible both hand the whole form to cM.ChangeOutTab.
        cM.ChangeOutTab(Me)
    End Sub

    ''' <summary>出力タブの各パネル表示時</summary>
    Private Sub pOut_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pOut.VisibleChanged
        ' Senders that are not a Panel are ignored, and only becoming visible triggers the call,
        ' not being hidden.
        If Not IsNothing(TryCast(sender, Panel)) Then
            If CType(sender, Panel).Visible Then cM.ChangeOutTab(Me)
        End If
    End Sub

#End Region

    Private Sub txtTani_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTani.TextChanged
        ' Only the exact text "KN" is changed. Assigning Text raises TextChanged again, which then
        ' sees "kN" and does nothing.
        If txtTani.Text = "KN" Then txtTani.Text = "kN"
    End Sub

#Region "出力設定切り替え"
    ''' <summary>出力データの条件設定変更時</summary>
    Private Sub dgvOutSettings_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvOutSettings.CellClick
        If e.RowIndex < 0 Then Return
        ' Mono raises CellClick before it moves the selection to the clicked row.
        dgvOutSettings.CurrentCell = dgvOutSettings.Rows(e.RowIndex).Cells(e.ColumnIndex)

        If CBool(xmlSetting.FreeWordUmu) Then
            'タイマー最中ならタイマー停止（値反映が重いため)
            tmrActive.Enabled = False
        End If

        '出力設定画面
        Dim frm As New frmEntrySetting

        ' Only the name and worker columns open the dialog; other columns dispose it unshown. Clicks
        ' on them still stop and restart the timer.
        Select Case e.ColumnIndex
            ' The Case values are looked up by column name at run time, so reordering the columns
            ' does not change which click opens which tab. iTab is 0 for the name column and 1 for
            ' the worker column.
            Case dgvOutSettings.Columns("clmName").Index
                frm.iTab = 0
                frm.ShowDialog(Me)
                frm.Dispose()

            Case dgvOutSettings.Columns("clmWorker").Index
                frm.iTab = 1
                frm.ShowDialog(Me)
                frm.Dispose()
            Case Else
                frm.Dispose()
        End Select

        If CBool(xmlSetting.FreeWordUmu) Then
            'カウントを進める
            tmrActive.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Mono rebuilds a grid's generated columns on each new DataSource and when the grid's handle
    ''' is made, where .NET keeps them; a rebuilt column gets back the header, visibility and style
    ''' its build class gave it.
    ''' </summary>
    Private ReadOnly dgvOutColumns As New Dictionary(Of String, DataGridViewColumn)

    Private Sub dgvOut_ColumnRemoved(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles dgvOutSettings.ColumnRemoved, dgvOutMeaData.ColumnRemoved
        ' The key joins the grid name and the column name, for example "dgvOutMeaData.meadata", so
        ' same-named columns in the two grids do not collide. A later removal overwrites the
        ' stored column. sender is an Object, so .Name is late-bound.
        dgvOutColumns(sender.Name & "." & e.Column.Name) = e.Column
    End Sub

    Private Sub dgvOut_ColumnAdded(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles dgvOutSettings.ColumnAdded, dgvOutMeaData.ColumnAdded
        Dim col As DataGridViewColumn = Nothing
        ' A column with no stored entry keeps its new defaults. Only the header text, visibility
        ' and default cell style are carried over, not width or display order.
        If dgvOutColumns.TryGetValue(sender.Name & "." & e.Column.Name, col) Then
            e.Column.HeaderText = col.HeaderText
            e.Column.Visible = col.Visible
            e.Column.DefaultCellStyle = col.DefaultCellStyle
        End If
    End Sub

#Region "計測データ一覧での分岐"

    Private Sub dgvOutSettings_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOutSettings.SelectionChanged
        Dim dgv As DataGridView = dgvOutSettings

        Try
            ' With no selection, or an empty address, the previous RowFilter stays in effect. The
            ' values go straight into the filter text, so address 12 with comid 3 gives "address =
            ' 12 AND comid = 3". Read mode filters by address only, and every other mode also
            ' filters by comid.
            If dgv.SelectedRows.Count > 0 AndAlso Not IsNothing(dgv.SelectedRows(0).Cells("clmAddress").Value) Then

                Select Case oBuild.intOutputMode
                    Case CBuildClass.outputMode.tighten             '締め付けモード
                        oBuild.dtOutputDataView.RowFilter = String.Format("address = {0} AND comid = {1}", dgv.SelectedRows(0).Cells("clmAddress").Value, dgv.SelectedRows(0).Cells("comid").Value)
                    Case CBuildClass.outputMode.read                '読み取り
                        oBuild.dtOutputDataView.RowFilter = String.Format("address = {0}", dgv.SelectedRows(0).Cells("clmAddress").Value)
                    Case Else
                        oBuild.dtOutputDataView.RowFilter = String.Format("address = {0} AND comid = {1}", dgv.SelectedRows(0).Cells("clmAddress").Value, dgv.SelectedRows(0).Cells("comid").Value)
                End Select
            End If
        Catch ex As Exception
            ' A failure such as an invalid filter expression is shown in a message box instead of
            ' escaping the event.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub dgvOutMeaData_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvOutMeaData.CellFormatting

        '■測定データ
        If dgvOutMeaData.Columns(e.ColumnIndex).Name = "meadata" AndAlso TypeOf e.Value Is Decimal Then

            With dgvOutSettings
                If .SelectedRows.Count > 0 AndAlso Not IsNothing(.SelectedRows(0).Cells(0).Value) Then

                    ' The Decimal cell value is converted to Double, and absolute values are
                    ' compared with the magnitudes of the limits. For example, with a lower limit
                    ' of 10 and an upper limit of 20, -8 becomes 8 and gets the under color (only
                    ' while clmRnd is hidden). 25 gets the upper color, and 15 gets the normal
                    ' color on even rows, while odd rows keep the grid's default.
                    Dim decVal As Double = e.Value
                    Dim decData As Double = Math.Abs(decVal)

                    If decData < Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeLow1").Value)) Then
                        '下限より下の場合
                        If .SelectedRows(0).Cells("clmRnd").Visible = False Then

                            e.CellStyle.BackColor = oBuild.lstOutputColorUnder
                        End If
                    ElseIf decData >= Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeHi1").Value)) Then
                        '上限より上の場合
                        e.CellStyle.BackColor = oBuild.lstOutputColorUpper
                    ElseIf (decData > Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeLow1").Value)) OrElse decData < Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeHi1").Value))) Then
                        '下限と上限の間にある
                        If e.RowIndex Mod 2 = 0 Then e.CellStyle.BackColor = oBuild.lstOutputColorNormal
                    End If

                    ' While clmRnd is shown, the row's rnddata can overwrite the color set above.
                    ' A nonzero upper limit at or below |rnd| gives the upper color, for example
                    ' upper 20 with rnd 22. Otherwise, a nonzero lower limit at or below |rnd|
                    ' gives the normal color on even rows.
                    If .SelectedRows(0).Cells("clmRnd").Visible Then

                        If (Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeHi1").Value)) <> 0) And Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeHi1").Value)) <= Math.Abs(dgvOutMeaData.Rows(e.RowIndex).Cells("rnddata").Value) Then
                            e.CellStyle.BackColor = oBuild.lstOutputColorUpper
                        Else
                            If Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeLow1").Value)) <> 0 And Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeLow1").Value)) <= Math.Abs(dgvOutMeaData.Rows(e.RowIndex).Cells("rnddata").Value) Then
                                If e.RowIndex Mod 2 = 0 Then e.CellStyle.BackColor = oBuild.lstOutputColorNormal
                            End If
                        End If
                    End If
                End If
            End With
        End If

        '■RND
        If dgvOutMeaData.Columns(e.ColumnIndex).Name = "rnddata" AndAlso TypeOf e.Value Is Decimal Then

            With dgvOutSettings
                If .SelectedRows.Count > 0 AndAlso Not IsNothing(.SelectedRows(0).Cells(0).Value) Then

                    Dim decData As Double = e.Value
                    ' The RND cell is first colored from the same row's meadata magnitude, so it
                    ' starts with the same color the measurement cell would get. Select Case on
                    ' this Object value is late-bound.
                    Dim decVal As Object = Math.Abs(dgvOutMeaData.Rows(e.RowIndex).Cells("meadata").Value)

                    Select Case decVal
                        Case Is < Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeLow1").Value))
                            If .SelectedRows(0).Cells("clmRnd").Visible = False Then
                                e.CellStyle.BackColor = oBuild.lstOutputColorUnder
                            End If

                        Case Is >= Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeHi1").Value))
                            e.CellStyle.BackColor = oBuild.lstOutputColorUpper
                        Case Is > Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeLow1").Value)), Is < Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeHi1").Value))
                            If e.RowIndex Mod 2 = 0 Then e.CellStyle.BackColor = oBuild.lstOutputColorNormal
                    End Select

                    If .SelectedRows(0).Cells("clmRnd").Visible Then
                        If (Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeHi1").Value)) <> 0) And Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeHi1").Value)) <= Math.Abs(dgvOutMeaData.Rows(e.RowIndex).Cells("rnddata").Value) Then
                            e.CellStyle.BackColor = oBuild.lstOutputColorUpper
                        Else
                            If Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeLow1").Value)) <> 0 And Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmShimeLow1").Value)) <= Math.Abs(dgvOutMeaData.Rows(e.RowIndex).Cells("rnddata").Value) Then
                                If e.RowIndex Mod 2 = 0 Then e.CellStyle.BackColor = oBuild.lstOutputColorNormal
                            End If
                        End If
                    End If

                    ' Later blocks overwrite earlier colors. When clmRndLow is shown, the RND cell
                    ' gets plain striping: even rows take the normal color and odd rows take a
                    ' fixed light grey.
                    If .SelectedRows(0).Cells("clmRndLow").Visible Then
                        If e.RowIndex Mod 2 = 0 Then
                            e.CellStyle.BackColor = oBuild.lstOutputColorNormal
                        Else
                            e.CellStyle.BackColor = Color.FromArgb(255, 233, 237, 241)
                        End If
                    End If

                    If .SelectedRows(0).Cells("clmRndHi").Visible Then
                        ' The comparison is strict: |rnd| must exceed |clmRndHi| to get the upper
                        ' color. With an RND high limit of 30, 30 stripes and 31 is flagged. Since
                        ' this block runs last, it decides the final color whenever clmRndHi is
                        ' shown.
                        If Math.Abs(Double.Parse(.SelectedRows(0).Cells("clmRndHi").Value)) < Math.Abs(decData) Then
                            e.CellStyle.BackColor = oBuild.lstOutputColorUpper
                        ElseIf e.RowIndex Mod 2 = 0 Then
                            e.CellStyle.BackColor = oBuild.lstOutputColorNormal
                        Else
                            e.CellStyle.BackColor = Color.FromArgb(255, 233, 237, 241)
                        End If
                    End If
                End If
            End With
        End If
    End Sub

#End Region
#End Region

End Class
