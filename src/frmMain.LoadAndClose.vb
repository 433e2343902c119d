' Starts and ends the main window. On load it refuses a second running copy and reads the
' [setting] section of setting.ini in the current working directory. It then creates the variation
' object named there and wires it to this form and a new communication object, and picks master or
' user mode and the starting wrench mode from the file and the held modifier keys. On close it
' optionally backs up and auto-saves data, stores the selected wrench mode, saves XML settings,
' stops timers and closes the port. The open-file handler chooses the dialog filter and loader by
' cM.strNowMode. Every step after the class is created calls into oBuild late-bound, so its
' members are resolved only at run time.
Imports System.IO
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " -- 変数 -- "

    ''' <summary>
    ''' Filled with the assembly's simple name near the end of Load.
    ''' </summary>
    Private assemblyName As String
    Private _tabPageManager As TabPageManager

    ''' <summary>
    ''' Created in Load before oBuild and handed to it, so the form and the variation object share
    ''' one instance. It is closed in FormClosing when bConnect is True, and in the output branch of
    ''' the open handler.
    ''' </summary>
    Public WithEvents rensato As AdrecClassLibrary.clsAdrec

#End Region

#Region " --プロパティ-- "

    ''' <summary>
    ''' Typed as Object, so every member used on it is bound late. Holds an instance of the class
    ''' named by BuildClass in setting.ini; it is set in Load and cleared in FormClosing.
    ''' </summary>
    Public oBuild As Object

    '初期レンチモード設定用
    Public startWrenchMode As Integer   '0.Torque 1.Angle 2.NID 3.NES
    '初期MANTEモード用
    Public startKey As Integer
    'バリエーション用
    Public strBuildClass As String
    'MANTEモード用
    Public strMainteMode As String
    'VIEWパターン用
    Public strViewPattern As String
    'OEM用
    Public strOEM As String

    'XML設定用

#End Region

#Region " -- コントロール -- "

#End Region

    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '重複起動を防ぐ処理
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            ' The process count includes the current one, so more than one means another copy with
            ' this process's name is already running.
            MessageBox.Show(My.Resources.Err1)
            Application.Exit()
            Exit Sub
        End If

        Dim strFolderPath As String
        Dim strSettingfile As String
        Dim intLength As Integer
        Dim strSection As String
        Dim stbuild As StringBuilder
        Dim strKey As String


        ' The settings file is looked for in the current working directory, which may differ from
        ' the executable's folder when the program is started from elsewhere.
        strFolderPath = Directory.GetCurrentDirectory
        strSettingfile = strFolderPath & "\" & "setting.ini"

        stbuild = New StringBuilder()    'StringBufferクラスの初期化（初期値＝"default"）
        strSection = "setting"           'セクション[Section]
        strKey = "BuildClass"     'セッコウ名=Key
        ' If the key is missing, "default" comes back, which fails the name check below and ends
        ' the program.
        intLength = CBuildClass.GetPrivateProfileString(strSection, strKey, "default", stbuild, stbuild.Capacity, strSettingfile)  '指定されたKeyの値をstbuild（Outパラメータ）に格納する

        strBuildClass = stbuild.ToString                    'バリエーションクラス名称をStringBufferクラスから文字列型の変数に格納

        'ファイルに記述されていないバリエーションが記述されていた場合の回避処理
        If strBuildClass <> "CRensato" And strBuildClass <> "CDpw" And strBuildClass <> "CRtw" And strBuildClass <> "CApc" And strBuildClass <> "CApc2" Then
            ' Only the five listed names are accepted. Anything else shows the error and exits
            ' before any object is built.
            MessageBox.Show(My.Resources.msgSettingErr, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
            Exit Sub

        End If

        strViewPattern = String.Empty

        stbuild = New StringBuilder()    'StringBufferクラスの初期化（初期値＝"default"）
        strSection = "setting"           'セクション[Section]
        strKey = "ViewPattern"    'セッコウ名=Key
        ' ViewPattern drives the start mode below: PT99 selects master, PT1 selects torque, and
        ' any other value leaves startWrenchMode unchanged.
        intLength = CBuildClass.GetPrivateProfileString(strSection, strKey, "default", stbuild, stbuild.Capacity, strSettingfile)  'CASE#10 保守モード対応 20171025

        strViewPattern = stbuild.ToString

        stbuild = New StringBuilder()    'StringBufferクラスの初期化（初期値＝"default"）
        strSection = "setting"           'セクション[Section]
        strKey = "MainteMode"    'セッコウ名=Key
        intLength = CBuildClass.GetPrivateProfileString(strSection, strKey, "User", stbuild, stbuild.Capacity, strSettingfile)  'CASE#10 保守モード対応 20171025

        strMainteMode = stbuild.ToString

        stbuild = New StringBuilder()    'StringBufferクラスの初期化（初期値＝"default"）
        strSection = "setting"           'セクション[Section]
        strKey = "Oem"    'セッコウ名=Key
        intLength = CBuildClass.GetPrivateProfileString(strSection, strKey, "OFF", stbuild, stbuild.Capacity, strSettingfile)  'CASE#10 保守モード対応 20171025

        ' strOEM must be exactly ON for the bracketed title tag to be left out; the fallback OFF
        ' keeps it.
        strOEM = stbuild.ToString

        '起動時にShiftキーが押されていた場合の処理
        startKey = Control.ModifierKeys And Keys.Shift

        'CASE#1 通信クラス変更 20171217
        Me.rensato = New AdrecClassLibrary.clsAdrec

        ' The class name comes straight from setting.ini and is looked up as "RENSATO.NET." plus that
        ' name in this assembly, so each name accepted by the check above must match a class in
        ' this namespace exactly, including case.
        Dim buildtype As Type = Type.GetType(String.Format("RENSATO.NET.{0}", strBuildClass))
        ' Type.GetType returns Nothing for a name it cannot find, and CreateInstance then throws,
        ' so this step relies on the name check above.
        oBuild = Activator.CreateInstance(buildtype)

        ' The form and the communication object are handed over before any setup method runs on
        ' the instance.
        oBuild.fMain = Me
        oBuild.rensato = rensato    'CASE#1 通信クラス変更

        oBuild.SetDataSurce()   'CASE#10 データビュー初期化をCBuildClassに移動

        oBuild.ReadXmlFile()    'CASE#9 XMLファイル作成 20171113

        oBuild.InitTmrOutput() 'CASE#22 出力タイマの初期化 20180313

        'CASE#10 保守モードショートカットキー追加 20171102
        '通常起動時のレンチモードの設定
        If (Control.ModifierKeys And (Keys.Shift Or Keys.Control)) = (Keys.Shift Or Keys.Control) Or strViewPattern = "PT99" Then
            ' Shift and Control held together, or view pattern PT99, select master.
            startWrenchMode = CBuildClass.wrenchMode.master
        ElseIf strViewPattern = "PT1" Then
            startWrenchMode = CBuildClass.wrenchMode.torque
        End If

        Dim strOemTitle As String = String.Empty
        If strOEM <> "ON" Then
            strOemTitle = "[Adrec.NET]"
        End If

        ' startKey holds Keys.Shift if Shift was down at the earlier check; Shift at either
        ' moment, or mode 999, opens the master view.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Or startKey = Keys.Shift Or startWrenchMode = CBuildClass.wrenchMode.master Then
            ' With strOEM set to OFF, the title is txtForm, a space, the bracketed tag, a space
            ' and MASTER. With ON the tag is empty, leaving two spaces before the mode word.
            cM.strWindow = String.Format("{0} {1} MASTER", oBuild.txtForm, strOemTitle)   'タイトル
            cM.bStartMode = True    'マスターモード時の処理
        Else
            cM.strWindow = String.Format("{0} {1} USER", oBuild.txtForm, strOemTitle)   'タイトル
            cM.bStartMode = False   'ユーザーモード時の処理
        End If

        ' mnOpenFile_Click switches on this mode string, so the window starts in its settings
        ' branch.
        cM.strNowMode = "settings"
        cM.ChangeDefaultMode(Me)
        oBuild.bStartMode = cM.bStartMode

        Dim iLayoutMode As Integer
        ' Master is laid out as torque, while the real start mode is passed to ChangeKoumokuName
        ' as its own argument.
        If startWrenchMode = CBuildClass.wrenchMode.master Then
            iLayoutMode = CBuildClass.wrenchMode.torque
        Else
            iLayoutMode = startWrenchMode
        End If

        'CASE#44 言語IDの種類による項目名の表示崩れの対応 20181118
        oBuild.ChangeKoumokuName(iLayoutMode, startWrenchMode)

        'CASE#5 アイコン変更 20170526
        If IsNothing(oBuild.meicon) = False Then
            Me.Icon = oBuild.meicon
        End If

        pbPower.Value = 0   'CASE#1 通信クラス変更 20171217

        memomode.Items.Add(My.Resources.Valid)  'XMLファイルにベタ書きされていたコンボボックスの内容をdesignerに移行 20171019
        memomode.Items.Add(My.Resources.Invalid)

        tb1 = t1
        ' The ID page is taken out of the tab control but kept in removedIdTab so it can be put
        ' back later.
        removedIdTab = tbView                               'IDタブページの削除
        tabOut.TabPages.Remove(tbView)

        ' Built after tbView has been removed, and bound to the wrench-mode tab control.
        _tabPageManager = New TabPageManager(tabWrenchMode)

        'レンチモードの設定
        Select Case startWrenchMode
            Case CBuildClass.wrenchMode.torque
                rdoTorque.Checked = True
            Case CBuildClass.wrenchMode.angle
                rdoAngle.Checked = True
            Case CBuildClass.wrenchMode.nidojime
                rdoNidojime.Checked = True
            Case CBuildClass.wrenchMode.nejiShime
                rdoNejiShime.Checked = True
            Case Else
                ' Any start mode other than the four listed, master included, hides the
                ' wrench-mode selector.
                pnlSetWrenchMode.Visible = False
        End Select

        ChangePanel()

        assemblyName = Me.GetType().Assembly.GetName().Name     '初期表示用

        'ツールチップ
        ToolTip1.SetToolTip(lblWarning, My.Resources.tooltip1)
        ToolTip2.SetToolTip(lblInfomation, My.Resources.tooltip2)

        'フリーワードの制御
        txtFreeWord.Text = xmlSetting.FreeWord    'フォームレイアウト関連の初期設定 20171019

        SetAutoSaveTime()
        If xmlSetting.FreeWordUmu = True Then    'フォームレイアウト関連の初期設定 20171019
            ' The free-word timer runs only when the free-word feature is on. The menu handlers
            ' below stop it around their work and restart it under the same condition.
            tmrActive.Enabled = True
            pnlFreeWord.Visible = True
            dgvOutMeaData.Columns("freeWord").Visible = True
        Else
            pnlFreeWord.Visible = False
            dgvOutMeaData.Columns("freeWord").Visible = False
        End If

        ' bakup.dat is written by FormClosing when auto-save is on and setting rows exist, so a
        ' file left from the previous session is removed at each start.
        If File.Exists(String.Format("{0}\bakup.dat", oBuild.SavePath)) = True Then 'バックアップファイルが存在している場合は削除する
            File.Delete(String.Format("{0}\bakup.dat", oBuild.SavePath))
        End If

    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Every step sits in one Try with an empty Catch. An exception stops the rest of the
        ' cleanup without a message, and the close still proceeds.
        Try

            Dim nowTab As String
            Dim dt As DateTime
            Dim msgSave As MsgBoxResult
            Dim selectRb As RadioButton     'レンチモードに応じて処理を分ける 20170405

            'Null対策
            If oBuild.NulltoFalse(xmlSetting.AutoSaveUmu) = True And oBuild.dtSettingData.Rows.Count > 0 Then    'フォームレイアウト関連の初期設定 20171019
                'CASE#6 バックアップファイルの保存
                oBuild.BackupCsvData(String.Format("{0}\bakup.dat", oBuild.SavePath))

                ' The backup has already been written at this point, so it exists whether the user
                ' answers Yes or No.
                msgSave = MessageBox.Show(My.Resources.msgAutoSave, My.Resources.Confirm, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

                If msgSave = MsgBoxResult.Yes Then

                    dt = DateTime.Now

                    ' The file name is the current date and time, written as eight date digits, a
                    ' space and six time digits, under the auto-save folder.
                    oBuild.AutoSaveCsvData(String.Format("{0}\{1}", xmlSetting.AutoSavePath, dt.ToString("yyyyMMdd HHmmss")))

                End If

            End If

            ' Torque is the fallback, and the last checked button in this order wins. Its Tag
            ' becomes the stored start mode.
            selectRb = rdoTorque
            If rdoTorque.Checked = True Then selectRb = rdoTorque
            If rdoAngle.Checked = True Then selectRb = rdoAngle
            If rdoNejiShime.Checked = True Then selectRb = rdoNejiShime
            If rdoNidojime.Checked = True Then selectRb = rdoNidojime
            xmlSetting.StartWrenchMode = selectRb.Tag   'フォームレイアウト関連の初期設定 20171019

            ' Saved after StartWrenchMode is set, so the stored value reflects the selection at
            ' close.
            oBuild.SaveXmlFile()

            tmrAutoSave.Enabled = False
            tmrBackup.Enabled = False   'CASE#6 バックアップファイルの作成 20171020
            tmrActive.Enabled = False   'フリーワードの制御
            oBuild.stopTime()

            ' The port is closed only when bConnect is True.
            If bConnect = True Then

                '追加 20131105
                rensato.PortClose()

            End If

            ' Both references are cleared last, after every call made through them.
            cM = Nothing
            oBuild = Nothing

        Catch ex As Exception

        End Try

    End Sub

    Private Sub mnQuit_Click(sender As Object, e As EventArgs) Handles mnQuit.Click

        ' The free-word timer is stopped before Close; FormClosing then stops it again along with
        ' the other timers.
        If xmlSetting.FreeWordUmu = True Then    'フォームレイアウト関連の初期設定 20171019
            tmrActive.Enabled = False   'フリーワードの制御
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' An unknown mode string matches no branch, so no dialog is shown and the dialog object is
    ''' simply disposed.
    ''' </summary>
    Private Sub mnOpenFile_Click(sender As Object, e As EventArgs) Handles mnOpen.Click, tsOpen.Click

        If xmlSetting.FreeWordUmu = True Then    'フォームレイアウト関連の初期設定 20171019
            tmrActive.Enabled = False   'フリーワードの制御
        End If

        Dim ofd As OpenFileDialog
        ofd = New OpenFileDialog
        Dim intKount As Integer

        'CASE#1 通信クラス変更 20171217
        Select Case cM.strNowMode

            Case "settings"
                Select Case tabWrenchMode.SelectedTab.Name
                    ' tabPAngle, tabPNidojime and tabPNejiKensa share the first filter, and every
                    ' other tab uses the second.
                    Case "tabPAngle", "tabPNidojime", "tabPNejiKensa"
                        ofd.Filter = My.Resources.ofd_Filter1
                    Case Else
                        ofd.Filter = My.Resources.ofd_Filter2
                End Select

                ofd.FilterIndex = 1
                ofd.Title = My.Resources.ofd_Title
                If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' Nothing is loaded on Cancel. On OK the read flag and both Save commands are
                    ' enabled.
                    oBuild.ReadSettingData(ofd.FileName)
                    cM.bRead = True
                    mnSave.Enabled = True
                    tsSave.Enabled = True
                End If

            Case "output"
                ofd.Filter = My.Resources.ofd_Filter3
                ofd.FilterIndex = 1
                ofd.Title = My.Resources.ofd_Title
                If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    ' Both tables are emptied and rebound before the CSV is read, so rows from an
                    ' earlier file do not mix with the new ones.
                    oBuild.dtOutputData.Rows.Clear()
                    oBuild.dtSettingData.Rows.Clear()
                    oBuild.SetDataSurce()

                    intKount = 0
                    ' The loop runs while intKount is 0 to 256, so 257 entries are reset and
                    ' rensatoOnlineOut needs at least that many slots.
                    Do Until intKount > 256
                        oBuild.rensatoOnlineOut(intKount) = New RensatoOnlineProperty()
                        intKount = intKount + 1
                    Loop

                    cmbID.Text = String.Empty
                    oBuild.ReadCsvData(ofd.FileName)

                    ' A loaded output file is treated as offline. The connection state is reset to
                    ' NG, the ID box is cleared and disabled, and the port is closed.
                    cM.strConnect = "NG"
                    cM.ConnectChangeMenu(Me)

                    tsText.Text = String.Empty
                    tsText.BackColor = Color.White
                    cmbID.Text = String.Empty
                    bConnect = False
                    cmbID.Enabled = False
                    rensato.PortClose()
                    cM.ChangeOutTab(Me)

                End If

            Case "mante"

                ofd.Filter = My.Resources.ofd_Filter5
                ofd.FilterIndex = 1
                ofd.Title = My.Resources.ofd_Title
                If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    ' The mante and proofread branches both enable Save and the read and write
                    ' commands; they differ only in the flag they set.
                    oBuild.ReadMentenanseData(ofd.FileName)
                    mnSave.Enabled = True
                    tsSave.Enabled = True
                    cM.bManteRead = True
                    tsReadData.Enabled = True
                    mnReadData.Enabled = True
                    tsWriteData.Enabled = True
                    mnWriteData.Enabled = True

                End If

            Case "proofread"
                ofd.Filter = My.Resources.ofd_Filter6
                ofd.FilterIndex = 1
                ofd.Title = My.Resources.ofd_Title
                If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    oBuild.ReadProofreadData(ofd.FileName)
                    mnSave.Enabled = True
                    tsSave.Enabled = True
                    cM.bPrfRead = True
                    tsReadData.Enabled = True
                    mnReadData.Enabled = True
                    tsWriteData.Enabled = True
                    mnWriteData.Enabled = True

                End If

        End Select
        ' Disposed after whichever branch ran, including when the dialog was cancelled.
        ofd.Dispose()

        If xmlSetting.FreeWordUmu = True Then    'フォームレイアウト関連の初期設定 20171019
            ' Restarted under the same condition that stopped it at the top.
            tmrActive.Enabled = True    'フリーワードの制御
        End If

    End Sub

End Class
