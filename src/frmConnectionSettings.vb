' Lets the user edit the serial connection settings held by the owning main form's xmlSetting: the
' cable and wireless wrench COM ports, the number of wireless wrenches and port encryption. Load
' fills the controls from xmlSetting, and the wireless ID button opens frmWirelessId for the
' chosen wrench count. The settings button first checks the saved wrench ID order for duplicates,
' then asks for confirmation before writing back and saving through oBuild. blnReturn tells the
' caller whether anything was saved.
Option Explicit On
Option Infer Off

Imports System.IO.Ports
Public Class frmConnectionSettings

    ''' <summary>
    ''' Set to True only after a confirmed save and False on cancel, so the caller can read it once
    ''' the form closes.
    ''' </summary>
    Public blnReturn As Boolean
    Private frmOwner As frmMain

    Private Sub frmConnectionSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'シリアルポートの名称を配列に取得します。
        Dim ports As String() = SerialPort.GetPortNames
        Dim dt_wrench As DataTable
        Dim sPort As String
        Dim iCom As Integer

        Try
            ' The form must be shown with its Owner set to a frmMain, because every setting is
            ' read through frmOwner.
            frmOwner = Owner
            'フォームに値をセット
            cmbWrenchPort.Items.Add("")
            cmbWirelessWrenchPort.Items.Add("")
            '取得したシリアルポート名称をリストボックスに設定します。
            For Each sPort In ports
                If Not Integer.TryParse(sPort.Replace("COM", ""), iCom) Then
                    iCom = 0
                End If
                cmbWrenchPort.Items.Add(sPort)
                cmbWirelessWrenchPort.Items.Add(sPort)
            Next sPort
            ' A saved port number of 0 or less leaves the combo unselected; otherwise, for
            ' example, 3 selects "COM3" if that port exists.
            If frmOwner.xmlSetting.CableWrenchPortNo > 0 Then
                cmbWrenchPort.SelectedItem = "COM" & frmOwner.xmlSetting.CableWrenchPortNo
            End If
            If frmOwner.xmlSetting.WirelessWrenchPortNo > 0 Then
                cmbWirelessWrenchPort.SelectedItem = "COM" & frmOwner.xmlSetting.WirelessWrenchPortNo
            End If

            'ワイヤレスレンチID
            dt_wrench = New DataTable
            dt_wrench.Columns.Add("id", GetType(Single))
            dt_wrench.Columns.Add("name", GetType(String))
            dt_wrench.Rows.Add(1, "1")
            dt_wrench.Rows.Add(4, "4")
            dt_wrench.Rows.Add(8, "8")
            dt_wrench.Rows.Add(16, "16")
            cmbWrench.DataSource = dt_wrench
            cmbWrench.DisplayMember = "name"
            cmbWrench.ValueMember = "id"
            ' The ids are Single and Mono matches SelectedValue by Equals, so the saved text is converted.
            cmbWrench.SelectedValue = CSng(frmOwner.xmlSetting.NumberOfWrench)
            ' With a single wrench there is no ID order to set, so the ID button is disabled.
            If cmbWrench.SelectedValue = "1" Then
                btnOrderWrenchId.Enabled = False
            Else
                btnOrderWrenchId.Enabled = True
            End If
            'シリアルポートの暗号化
            If frmOwner.xmlSetting.Encryption Then
                rdoEnc_True.Checked = True
            Else
                rdoEnc_False.Checked = True
            End If
            dt_wrench = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnOrderWrenchId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderWrenchId.Click
        Dim frm As New frmWirelessId
        frm.intNumberOfWrench = cmbWrench.SelectedValue
        frm.frmOwner = frmOwner
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetting.Click
        Dim msgbox_return As MsgBoxResult
        'ワイヤレスレンチID被りチェック
        Dim str_orderWrenchId() As String = Split(frmOwner.xmlSetting.OrderWrenchId, ",")
        ' Compares each of the first N saved IDs with every other one; with N = 4 and "3,5,3,7",
        ' entries 0 and 2 match.
        For iWrenchId As Object = 0 To cmbWrench.SelectedValue - 1
            Dim str_checkWrenchId As String = str_orderWrenchId(iWrenchId)
            For iWrenchIdCount As Object = 0 To cmbWrench.SelectedValue - 1
                If iWrenchId = iWrenchIdCount Then
                    Continue For
                End If
                If str_checkWrenchId = str_orderWrenchId(iWrenchIdCount) Then
                    ' On the first duplicate, the user is sent to the ID dialog, and the sub exits
                    ' without saving.
                    MsgBox(My.Resources.ErrOverlappedWirelessId)
                    Dim frm As New frmWirelessId
                    frm.intNumberOfWrench = cmbWrench.SelectedValue
                    frm.frmOwner = frmOwner
                    frm.ShowDialog()
                    frm.Dispose()
                    Exit Sub
                End If
            Next
        Next
        '変更内容を設定ファイルへ書き込む
        msgbox_return = MessageBox.Show(My.Resources.msgSettingChange1 & vbCrLf & _
                                        My.Resources.msgSettingChange2, _
                                        My.Resources.msgSettingChangeConfirmation, _
                                        MessageBoxButtons.YesNo)

        '「はい」が選択された時
        If msgbox_return = MsgBoxResult.Yes Then
            'ワイヤレスレンチ有線通信用ポート
            If cmbWrenchPort.SelectedIndex > -1 Then
                ' Only the number is stored, so "COM5" becomes 5.
                frmOwner.xmlSetting.CableWrenchPortNo = Replace(cmbWrenchPort.SelectedItem, "COM", "")
            End If
            'ワイヤレスレンチ無線通信用ポート
            If cmbWirelessWrenchPort.SelectedIndex > -1 Then
                frmOwner.xmlSetting.WirelessWrenchPortNo = Replace(cmbWirelessWrenchPort.SelectedItem, "COM", "")
            End If

            'ワイヤレスレンチID
            frmOwner.xmlSetting.NumberOfWrench = cmbWrench.SelectedValue

            'シリアルポートの暗号化
            If rdoEnc_True.Checked Then
                frmOwner.xmlSetting.Encryption = True
            Else
                frmOwner.xmlSetting.Encryption = False
            End If

            '内容を書き込む
            frmOwner.oBuild.SaveXmlFile()
            '再度オープンする
            blnReturn = True
            ' Closing only after SaveXmlFile ensures blnReturn is True only when the file has been
            ' written.
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        blnReturn = False
        Me.Close()
    End Sub

    Private Sub cmbWrench_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWrench.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on user changes, so Load applies the same rule
        ' itself.
        If cmbWrench.SelectedValue = "1" Then
            btnOrderWrenchId.Enabled = False
        Else
            btnOrderWrenchId.Enabled = True
        End If
    End Sub
End Class
