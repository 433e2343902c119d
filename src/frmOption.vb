''' <summary>
''' Options dialog that loads settings from its owner form's xmlSetting into controls on load, lets
''' the user edit them, and on confirm validates input, writes values back to xmlSetting and calls
''' oBuild.SaveXmlFile before closing. Load must run first because it captures the owner into
''' frmOwner, which every other handler reads through. Hour and minute combos are bound to
''' DataTables whose -1 row means "not set", and a shared handler keeps each hour/minute pair both
''' set or both blank. Backup time is kept as total minutes and shown split into hours and minutes.
''' </summary>
Public Class frmOption
    ''' <summary>
    ''' Read only on load: "PT3" or "PT99" shows the snug torque group, and any other value,
    ''' including Nothing, hides it.
    ''' </summary>
    Public strViewPattern As String
    Dim frmOwner As frmMain

    Private Sub frmOption_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Owner is converted implicitly to frmMain, so the dialog must be shown with a frmMain
        ' owner for the settings reads below to work.
        frmOwner = Me.Owner
        ' The item is matched by its text, which is the stored number followed by the localized
        ' seconds suffix.
        cmbViewTime.SelectedItem = frmOwner.xmlSetting.ViewTime & My.Resources.Resources.second
        ' Any TransferType other than "EXCEL" selects CSV.
        If frmOwner.xmlSetting.TransferType = "EXCEL" Then
            r_Excel.Checked = True
        Else
            r_CSV.Checked = True
        End If
        txtSnugTorque.Text = frmOwner.xmlSetting.SnugTorque

        If strViewPattern = "PT3" Or strViewPattern = "PT99" Then
            grpSnugTorque.Visible = True
        Else
            grpSnugTorque.Visible = False
        End If

        ' For "CRtw" both optional groups are hidden, the form shrinks and is re-centred on its
        ' owner, e.g. owner X 100 and width 800 with form width 319 gives 100 + 481 \ 2 = 340.
        If frmOwner.strBuildClass = "CRtw" Then
            grpAutoSave.Visible = False
            grpFreeWord.Visible = False
            Me.Size = New Size(319, 226)
            btnSetting.Location = New Point(115, 146)
            btnCancel.Location = New Point(206, 146)
            Me.Location = New Point(Owner.Location.X + (Owner.Width - Me.Width) \ 2,
                                    Owner.Location.Y + (Owner.Height - Me.Height) \ 2)
        End If

        '自動保存設定
        '時刻コンボボックス
        SetCmbHour(cmbAutoSaveHour1)
        SetCmbHour(cmbAutoSaveHour2)
        SetCmbHour(cmbAutoSaveHour3)
        '分コンボボックス
        SetCmbMinute(cmbAutoSaveMinute1)
        SetCmbMinute(cmbAutoSaveMinute2)
        SetCmbMinute(cmbAutoSaveMinute3)
        ' The combos are bound above before this point, because SelectedValue can only match a row
        ' once DataSource is set.
        chkAutoSave.Checked = frmOwner.oBuild.NulltoFalse(frmOwner.xmlSetting.AutoSaveUmu)
        ' Stored auto-save values are loaded only when the feature is on; otherwise the combos
        ' stay on their first, blank row.
        If chkAutoSave.Checked Then
            txtAutoSavePath.Text = frmOwner.xmlSetting.AutoSavePath
            ' NulltoOff turns a blank or missing stored hour into -1, which selects the blank row.
            cmbAutoSaveHour1.SelectedValue = NulltoOff(frmOwner.xmlSetting.AutoSaveHour1)
            cmbAutoSaveMinute1.SelectedValue = NulltoOff(frmOwner.xmlSetting.AutoSaveMinute1)
            cmbAutoSaveHour2.SelectedValue = NulltoOff(frmOwner.xmlSetting.AutoSaveHour2)
            cmbAutoSaveMinute2.SelectedValue = NulltoOff(frmOwner.xmlSetting.AutoSaveMinute2)
            cmbAutoSaveHour3.SelectedValue = NulltoOff(frmOwner.xmlSetting.AutoSaveHour3)
            cmbAutoSaveMinute3.SelectedValue = NulltoOff(frmOwner.xmlSetting.AutoSaveMinute3)
            chkAutoSaveClear.Checked = frmOwner.oBuild.NulltoFalse(frmOwner.xmlSetting.AutoSaveClear)
            ' BackupTime holds total minutes, e.g. 125 gives 2 by integer division here and 5 by
            ' Mod below.
            txtBackupHour.Text = frmOwner.oBuild.NulltoZero(frmOwner.xmlSetting.BackupTime \ 60)
            txtBackupMinute.Text = frmOwner.oBuild.NulltoZero(frmOwner.xmlSetting.BackupTime Mod 60)
            pnlAutoSave.Enabled = True
        Else
            pnlAutoSave.Enabled = False
        End If

        '自由入力ワード
        chkFreeWord.Checked = frmOwner.oBuild.NulltoFalse(frmOwner.xmlSetting.FreeWordUmu)
        ' The word is loaded even when the feature is off, in which case it holds whatever was
        ' last saved, such as the Remark default.
        txtFreeWord.Text = frmOwner.oBuild.NulltoBlank(frmOwner.xmlSetting.FreeWord)
        If chkFreeWord.Checked Then
            pnlFreeWord.Enabled = True
        Else
            pnlFreeWord.Enabled = False
        End If

    End Sub

    Private Sub btnSetting_Click(sender As Object, e As EventArgs) Handles btnSetting.Click
        Dim val As Double
        ' Snug torque is checked whether or not its group is visible.
        If IsNumeric(txtSnugTorque.Text) = False Then
            MsgBox(String.Format(My.Resources.Resources.ValNumeric, grpSnugTorque.Text))
            txtSnugTorque.Focus()
            Exit Sub
        End If
        val = Double.Parse(txtSnugTorque.Text)
        ' Accepted range is above 0 up to 100: 0 is rejected, 100 passes and 100.5 is rejected.
        If val <= 0 OrElse 100 < val Then
            MsgBox(String.Format(My.Resources.Resources.ValNumericRange1_100, grpSnugTorque.Text))
            txtSnugTorque.Focus()
            Exit Sub
        End If
        '入力チェック
        If chkAutoSave.Checked Then
            If txtAutoSavePath.Text = String.Empty Then
                MsgBox(String.Format(My.Resources.Resources.ValNoInput, lblAutoSavePath.Text))
                txtAutoSavePath.Focus()
                Exit Sub
            End If
            ' A slot counts as set when its hour is not -1, and at least one of the three slots
            ' must be set.
            If cmbAutoSaveHour1.SelectedValue = -1 And cmbAutoSaveHour2.SelectedValue = -1 And cmbAutoSaveHour3.SelectedValue = -1 Then
                MsgBox(String.Format(My.Resources.Resources.ValNoInput, Label4.Text))
                cmbAutoSaveHour1.Focus()
                Exit Sub
            End If
            If txtBackupHour.Text = String.Empty And txtBackupMinute.Text = String.Empty Then
                MsgBox(String.Format(My.Resources.Resources.ValNoInput, My.Resources.Resources.ValBackupTime))
                txtBackupMinute.Focus()
                Exit Sub
            End If
            ' The empty check above misses inputs like "0" and "00"; this one rejects any pair
            ' that adds up to 0 minutes.
            If frmOwner.oBuild.NulltoZero(txtBackupHour.Text) * 60 + frmOwner.oBuild.NulltoZero(txtBackupMinute.Text) = 0 Then
                MsgBox(String.Format(My.Resources.Resources.ValNoInput, My.Resources.Resources.ValBackupTime))
                txtBackupMinute.Focus()
                Exit Sub
            End If
        End If
        If chkFreeWord.Checked And txtFreeWord.Text = String.Empty Then
            MsgBox(String.Format(My.Resources.Resources.ValNoInput, lblFreeWord.Text))
            txtFreeWord.Focus()
            Exit Sub
        End If

        '設定した値を設定ファイルに保存
        '----------------------------------
        frmOwner.xmlSetting.ViewTime = Replace(cmbViewTime.SelectedItem, My.Resources.Resources.second, "")
        If r_Excel.Checked = True Then
            frmOwner.xmlSetting.TransferType = "EXCEL"
        Else
            frmOwner.xmlSetting.TransferType = "CSV"
        End If
        frmOwner.xmlSetting.SnugTorque = txtSnugTorque.Text

        '自動保存設定
        frmOwner.xmlSetting.AutoSaveUmu = chkAutoSave.Checked
        If chkAutoSave.Checked Then
            frmOwner.xmlSetting.AutoSavePath = txtAutoSavePath.Text
            ' Only slots with an hour are saved; its minute is at least 0 because the pairing
            ' handler sets it when the hour is chosen.
            If -1 < cmbAutoSaveHour1.SelectedValue Then
                frmOwner.xmlSetting.AutoSaveHour1 = cmbAutoSaveHour1.SelectedValue
                frmOwner.xmlSetting.AutoSaveMinute1 = cmbAutoSaveMinute1.SelectedValue
            Else
                frmOwner.xmlSetting.AutoSaveHour1 = String.Empty
                frmOwner.xmlSetting.AutoSaveMinute1 = String.Empty
            End If
            If -1 < cmbAutoSaveHour2.SelectedValue Then
                frmOwner.xmlSetting.AutoSaveHour2 = cmbAutoSaveHour2.SelectedValue
                frmOwner.xmlSetting.AutoSaveMinute2 = cmbAutoSaveMinute2.SelectedValue
            Else
                frmOwner.xmlSetting.AutoSaveHour2 = String.Empty
                frmOwner.xmlSetting.AutoSaveMinute2 = String.Empty
            End If
            If -1 < cmbAutoSaveHour3.SelectedValue Then
                frmOwner.xmlSetting.AutoSaveHour3 = cmbAutoSaveHour3.SelectedValue
                frmOwner.xmlSetting.AutoSaveMinute3 = cmbAutoSaveMinute3.SelectedValue
            Else
                frmOwner.xmlSetting.AutoSaveHour3 = String.Empty
                frmOwner.xmlSetting.AutoSaveMinute3 = String.Empty
            End If
            frmOwner.xmlSetting.AutoSaveClear = chkAutoSaveClear.Checked
            ' Stored back as total minutes, e.g. 1 hour and 30 minutes gives 90.
            frmOwner.xmlSetting.BackupTime = frmOwner.oBuild.NulltoZero(txtBackupHour.Text) * 60 + frmOwner.oBuild.NulltoZero(txtBackupMinute.Text)
        Else
            ' With auto-save off, the path and slots are cleared and the clear flag and backup
            ' time go back to "False" and 5.
            frmOwner.xmlSetting.AutoSavePath = String.Empty
            frmOwner.xmlSetting.AutoSaveHour1 = String.Empty
            frmOwner.xmlSetting.AutoSaveMinute1 = String.Empty
            frmOwner.xmlSetting.AutoSaveHour2 = String.Empty
            frmOwner.xmlSetting.AutoSaveMinute2 = String.Empty
            frmOwner.xmlSetting.AutoSaveHour3 = String.Empty
            frmOwner.xmlSetting.AutoSaveMinute3 = String.Empty
            frmOwner.xmlSetting.AutoSaveClear = "False"
            frmOwner.xmlSetting.BackupTime = "5"
        End If

        '自由入力ワード
        frmOwner.xmlSetting.FreeWordUmu = chkFreeWord.Checked
        If chkFreeWord.Checked Then
            frmOwner.xmlSetting.FreeWord = txtFreeWord.Text
        Else
            ' With the free word off, the stored word becomes the Remark resource text.
            frmOwner.xmlSetting.FreeWord = My.Resources.Resources.Remark
        End If

        '設定ファイル書き込み
        frmOwner.oBuild.SaveXmlFile()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    '参照ボタン
    Private Sub btnRef_Click(sender As Object, e As EventArgs) Handles btnRef.Click
        Dim fbd As New FolderBrowserDialog()
        fbd.Description = My.Resources.Resources.msgSelectFolder
        ' Browsing starts at the Desktop root, and the chosen path replaces the text box only on
        ' OK.
        fbd.RootFolder = System.Environment.SpecialFolder.Desktop
        fbd.ShowNewFolderButton = True
        If fbd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtAutoSavePath.Text = fbd.SelectedPath
        End If
        fbd.Dispose()
    End Sub

    '自動保存チェックボックス
    Private Sub chkAutoSave_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAutoSave.CheckStateChanged
        ' Enabling or disabling the panel switches all its child inputs at once, matching the
        ' state set on load.
        If chkAutoSave.Checked Then
            pnlAutoSave.Enabled = True
        Else
            pnlAutoSave.Enabled = False
        End If
    End Sub

    '自由入力ワードチェックボックス
    Private Sub chkFreeWord_CheckStateChanged(sender As Object, e As EventArgs) Handles chkFreeWord.CheckStateChanged
        If chkFreeWord.Checked Then
            pnlFreeWord.Enabled = True
        Else
            pnlFreeWord.Enabled = False
        End If
    End Sub

    '自動保存時刻コンボボックス
    Private Sub cmbAutoSaveTime_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbAutoSaveHour1.SelectionChangeCommitted,
                                                                                                   cmbAutoSaveMinute1.SelectionChangeCommitted,
                                                                                                   cmbAutoSaveHour2.SelectionChangeCommitted,
                                                                                                   cmbAutoSaveMinute2.SelectionChangeCommitted,
                                                                                                   cmbAutoSaveHour3.SelectionChangeCommitted,
                                                                                                   cmbAutoSaveMinute3.SelectionChangeCommitted
        ' One handler serves all six combos and finds the partner by control name: hour to its
        ' minute, minute to its hour, and any other name falls to the last branch as the third
        ' hour.
        Dim cmb As ComboBox
        cmb = TryCast(sender, ComboBox)
        Dim cmbTo As ComboBox
        If cmb.Name = "cmbAutoSaveHour1" Then
            cmbTo = cmbAutoSaveMinute1
        ElseIf cmb.Name = "cmbAutoSaveHour2" Then
            cmbTo = cmbAutoSaveMinute2
        ElseIf cmb.Name = "cmbAutoSaveHour3" Then
            cmbTo = cmbAutoSaveMinute3
        ElseIf cmb.Name = "cmbAutoSaveMinute1" Then
            cmbTo = cmbAutoSaveHour1
        ElseIf cmb.Name = "cmbAutoSaveMinute2" Then
            cmbTo = cmbAutoSaveHour2
        Else
            '"cmbAutoSaveMinute3"
            cmbTo = cmbAutoSaveHour3
        End If
        ' Clearing either side clears its partner, and picking a value while the partner is blank
        ' sets it to 0, e.g. hour 7 with a blank minute becomes 7:00 and minute 30 with a blank
        ' hour becomes 0:30. The ! suffix makes the literals Single to match the id column, and
        ' these code-side assignments do not raise SelectionChangeCommitted again.
        If cmb.SelectedValue = -1 Then
            cmbTo.SelectedValue = -1!
        ElseIf -1 < cmb.SelectedValue And cmbTo.SelectedValue = -1 Then
            cmbTo.SelectedValue = 0!
        End If
    End Sub

    '数値項目のテキストボックス入力制限
    Private Sub txtValueOfInt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBackupHour.KeyPress,
                                                                                        txtBackupMinute.KeyPress
        ' Chr(48) to Chr(57) are the characters 0 to 9; any other key except Backspace is
        ' swallowed by setting Handled.
        If e.KeyChar < Chr(48) OrElse Chr(57) < e.KeyChar Then
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    '自動保存時刻にコンボボックスのセット
    Private Sub SetCmbHour(ByVal inCmb As ComboBox)
        Dim dtHour As New DataTable
        ' The id column is Single, so SelectedValue comes back as a number and can be compared
        ' with -1 and with the Single from NulltoOff.
        dtHour.Columns.Add("id", GetType(Single))
        dtHour.Columns.Add("name", GetType(String))
        ' The -1 row with an empty name is first so the blank "off" choice heads the list; hours
        ' below 10 get an extra space to line up, e.g. "  7" and " 12".
        dtHour.Rows.Add(-1, "")
        For i As Integer = 0 To 23
            If i < 10 Then
                dtHour.Rows.Add(i, "  " & i)
            Else
                dtHour.Rows.Add(i, " " & i)
            End If
        Next
        inCmb.DataSource = dtHour
        inCmb.DisplayMember = "name"
        inCmb.ValueMember = "id"
    End Sub

    '自動保存時分にコンボボックスのセット
    Private Sub SetCmbMinute(ByVal inCmb As ComboBox)
        Dim dtMinute As New DataTable
        dtMinute.Columns.Add("id", GetType(Single))
        dtMinute.Columns.Add("name", GetType(String))
        dtMinute.Rows.Add(-1, "")
        ' Minutes come in 5-minute steps, 12 rows from 0 to 55, named with two digits such as "
        ' 05".
        For i As Integer = 0 To 55 Step 5
            dtMinute.Rows.Add(i, " " & i.ToString("00"))
        Next
        inCmb.DataSource = dtMinute
        inCmb.DisplayMember = "name"
        inCmb.ValueMember = "id"
    End Sub

    'Null変換" --> -1
    Public Function NulltoOff(ByVal o As Object) As Single
        ' DBNull, Nothing and an empty string all map to -1; other values go through CDbl and are
        ' narrowed to Single on return, so non-numeric text makes CDbl throw.
        If IsDBNull(o) Then Return -1
        If IsNothing(o) Then Return -1
        If o.ToString = "" Then Return -1
        Return CDbl(o)
    End Function

End Class
