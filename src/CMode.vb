''' <summary>
''' Keeps the main form's screen mode and connection state in public fields and turns that state
''' into which of the form's four panels is shown and which paired toolbar (ts) and menu (mn) items
''' are enabled or visible. Callers assign the fields first, because every method reads them at call
''' time and stores nothing else. ChangeDefaultMode sets a baseline layout with the settings panel
''' shown, and ChangeMenu redraws the whole layout for the mode in strNowMode. ConnectChangeMenu
''' reapplies the layout after the connection state changes. Both of those call ChangeOutTab in
''' output mode, so the selected output tab has the last word on the file and data items.
''' </summary>
Public Class CMode


    ''' <summary>
    ''' Drives whether the maintenance operation items are enabled in the default layout, in
    ''' settings and output modes, and in the connected maintenance branch of ConnectChangeMenu.
    ''' While it is False, the user cannot switch into maintenance from those screens.
    ''' </summary>
    Public bStartMode As Boolean                        'スタート起動モード
    ''' <summary>
    ''' Compared with the exact lowercase values "settings", "mante", "proofread" and "output". Any
    ''' other value, including the initial empty string, matches no Case, so ChangeMenu changes
    ''' nothing and ConnectChangeMenu only updates the connection indicator.
    ''' </summary>
    Public strNowMode As String = ""                    'モード文字列
    ''' <summary>
    ''' Read only in settings mode: it enables data writing only while connected, in ChangeMenu and
    ''' in ConnectChangeMenu when the ID combo is disabled.
    ''' </summary>
    Public bRead As Boolean = False                    'メンテ時の現在値USBデータ読込済み
    ''' <summary>
    ''' In maintenance mode while connected, this one flag enables both data reading and data
    ''' writing, and Open and Save when the maintenance mode is "Master".
    ''' </summary>
    Public bManteRead As Boolean = False                    'メンテ時の現在値ワイヤレスデータ読込済み
    ''' <summary>
    ''' The proofread-mode counterpart of bManteRead: while connected it gates reading and writing,
    ''' plus Open and Save for "Master".
    ''' </summary>
    Public bPrfRead As Boolean = False                 '校正時の読込済み情報
    ''' <summary>
    ''' Matched exactly against three unit strings that use the halfwidth middle dot "･", so a value
    ''' spelled with another dot or other casing falls to the grpNm branch. Nothing also falls to
    ''' that branch.
    ''' </summary>
    Public strPrfTani As String                        '校正時の単位情報
    ''' <summary>
    ''' Only the exact string "OK" counts as connected; every other value, including Nothing, takes
    ''' the not-connected paths in all three layout methods.
    ''' </summary>
    Public strConnect As String                             'ワイヤレス接続済み
    ''' <summary>
    ''' Copied into the form's title in every mode branch and in the default layout, so it must be
    ''' assigned before any of these methods run.
    ''' </summary>
    Public strWindow As String                              'タイトル名

    ''' <summary>
    ''' Does no setup, so the Boolean fields start False and the unassigned String fields start as
    ''' Nothing until the caller fills them.
    ''' </summary>
    Public Sub New()
       
    End Sub

    ''' <summary>
    ''' デフォルト時のモード変更処理
    ''' </summary>
    ''' <param name="f">メインフォーム画面</param>
    Public Sub ChangeDefaultMode(ByVal f As frmMain)

        ' Gives the startup layout no matter what the connection state is: Open and output
        ' operations are on, and saving, Excel output and all device data transfers are off. It
        ' never touches the wireless, dump CSV, clock-setting or wrench-mode-panel controls, so
        ' those keep whatever state they already had.
        With f
            .pSettings.Visible = True           'インプット情報選択画面
            .pOut.Visible = False                 '出力選択画面
            .pMante.Visible = False             'メンテ画面
            .pProofread.Visible = False             '校正画面

            .Text = strWindow

            .tsOpen.Enabled = True             '開く（データ読込）
            .mnOpen.Enabled = True             '開く（データ読込）
            .tsSave.Enabled = False             '保存（データ書込）
            .mnSave.Enabled = False             '保存（データ書込）
            .tsExcel.Enabled = False              'エクセル出力
            .mnExcel.Enabled = False              'エクセル出力
            .tsSettingOpe.Enabled = False       'インプット情報操作
            .mnSettingOpe.Enabled = False       'インプット情報操作
            .tsOutputOpe.Enabled = True 'アウトプット情報操作
            .mnOutPutOpe.Enabled = True  'アウトプット情報操作
            ' Maintenance entry is available only when bStartMode was set before this call.
            .tsMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
            .mnMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
            .tsProofreadOpe.Visible = False     '校正情報操作
            .mnProofreadOpe.Visible = False     '校正情報操作
            .tsReadData.Enabled = False 'データ読込
            .mnReadData.Enabled = False 'データ読込
            .tsWriteData.Enabled = False 'データ書込
            .mnWriteData.Enabled = False 'データ書込
            .tsDeleteData.Enabled = False   'データ削除
            .mnDeleteData.Enabled = False   'データ削除

            'メンテモードの場合パスワード入力欄表示
            If .strMainteMode = "User" Then
                ' For "User", the info panel is shown, the wrench type and unit combos are locked,
                ' and the model is shown as a label instead of an editable panel. Any other value,
                ' not only "Master", gets the editable controls.
                .pnlMainteInfo.Visible = True
                .cmbMainteWrenchType.Enabled = False
                .cmbMainteTani.Enabled = False
                .gInjiBz.Visible = False
                .pnlMainteModel.Visible = False
                .lblMainteModel.Visible = True
            Else
                .pnlMainteInfo.Visible = False
                .cmbMainteWrenchType.Enabled = True
                .cmbMainteTani.Enabled = True
                .gInjiBz.Visible = True
                .pnlMainteModel.Visible = True
                .lblMainteModel.Visible = False

            End If

            'トルクPT-03設定時
            If .startWrenchMode = CBuildClass.wrenchMode.master Then
                ' There is no Else, so this method only ever shows these buttons for a master
                ' wrench; if another path showed them earlier, a non-master value leaves them
                ' visible.
                .btnSleepOn.Visible = True
                .btnSleepOff.Visible = True
                .btnRead4.Visible = True
                .btnWrite4.Visible = True
                .gPatternStatus.Visible = True
                .lblPatternStatus.Visible = True
            End If

            'OEMモードの場合
            If .strOEM = "ON" Then
                ' Also one-way: the connect-wrench panel is hidden for "ON", but any other value
                ' leaves its current visibility unchanged.
                .pnlConnectWrench.Visible = False
            End If

        End With
    End Sub

    ''' <summary>
    ''' メニュー制御処理
    ''' </summary>
    ''' <param name="f">メインフォーム画面</param>
    Public Sub ChangeMenu(ByVal f As frmMain)

        With f

            ' Each Case lays out one screen completely: panel visibility, title and items. A value
            ' that matches no Case leaves the form exactly as it was.
            Select Case strNowMode
                Case "settings"

                    ' Wireless connection is allowed in settings. The mode-change item stays
                    ' reachable from the menu while its toolbar button is hidden.
                    .tsWireless.Enabled = True          'ワイヤレス接続
                    .mnWirelessConnect.Enabled = True          'ワイヤレス接続
                    .tsChangeMode.Visible = False         'トルクレンチモード変更
                    .mnChangeMode.Enabled = True          'トルクレンチモード変更

                    .tsReadData.Text = My.Resources.Ts_Read        '読込

                    .pSettings.Visible = True           'インプット情報選択画面
                    .pOut.Visible = False                 '出力選択画面
                    .pMante.Visible = False             'メンテ画面
                    .pProofread.Visible = False             '校正画面

                    .Text = strWindow

                    .tsSettingOpe.Enabled = False       'インプット情報操作
                    .mnSettingOpe.Enabled = False       'インプット情報操作
                    .tsOutputOpe.Enabled = True        'アウトプット情報操作
                    .mnOutPutOpe.Enabled = True        'アウトプット情報操作
                    .tsMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
                    .mnMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
                    .tsProofreadOpe.Visible = False     '校正情報操作
                    .mnProofreadOpe.Visible = False     '校正情報操作
                    .tsOpen.Enabled = True             '開く（データ読込）
                    .mnOpen.Enabled = True             '開く（データ読込）
                    ' Unlike ChangeDefaultMode, Save is enabled here, so calling ChangeMenu after
                    ' ChangeDefaultMode in settings mode turns Save on.
                    .tsSave.Enabled = True             '保存（データ書込）
                    .mnSave.Enabled = True             '保存（データ書込）
                    .tsExcel.Enabled = False              'エクセル出力
                    .mnExcel.Enabled = False              'エクセル出力
                    .tsDassenCsv.Enabled = False     '抜線データ出力
                    .mnDassenCsv.Enabled = False     '抜線データ出力
                    .tsSerial.Enabled = True


                    .tsReadData.Text = My.Resources.Ts_Read        '読込

                    ' Only the connected case is handled, so when strConnect is not "OK" the read,
                    ' write, delete and clock items keep their previous state. ConnectChangeMenu
                    ' is what disables them in that case. Writing additionally waits for bRead, so
                    ' a fresh connection allows reading and deleting but not writing.
                    If strConnect = "OK" Then
                        .tsReadData.Enabled = True          'データ読込
                        .mnReadData.Enabled = True          'データ読込
                        .tsWriteData.Enabled = bRead          'データ書込
                        .mnWriteData.Enabled = bRead          'データ書込
                        .tsDeleteData.Enabled = True         'データ削除
                        .mnDeleteData.Enabled = True         'データ削除
                        .tsSystemTime.Enabled = True           '時刻設定
                        .mnSystemTime.Enabled = True           '時刻設定
                    End If

                    'トルクレンチモードをPT3に設定時
                    If .strViewPattern = "PT3" Then
                        .pnlSetWrenchMode.Visible = True          'トルクレンチモード設定ボタン表示
                    End If

                Case "mante"

                    ' Wireless connect and the maintenance entry are disabled while in
                    ' maintenance. All file and data items are cleared first so the connected
                    ' block below can turn on only what applies.
                    .tsWireless.Enabled = False              'ワイヤレス接続  
                    .mnWirelessConnect.Enabled = False              'ワイヤレス接続
                    .tsChangeMode.Visible = False             'トルクレンチモード変更
                    .mnChangeMode.Enabled = False             'トルクレンチモード変更
                    .pMante.Visible = True             'メンテ画面
                    .pOut.Visible = False                 '出力選択画面
                    .pSettings.Visible = False           'インプット情報選択　settings
                    .pProofread.Visible = False             '校正画面

                    .Text = strWindow

                    .tsSettingOpe.Enabled = True       'インプット情報　settings
                    .mnSettingOpe.Enabled = True       'インプット情報　settings
                    .tsOutputOpe.Enabled = True        'アウトプット情報操作
                    .mnOutPutOpe.Enabled = True        'アウトプット情報操作
                    .tsMenteOpe.Enabled = False             'メンテナンス情報操作
                    .mnMenteOpe.Enabled = False         'メンテナンス情報操作

                    ' "User" hides and disables proofreading. Every other value, including
                    ' "Master" or an unexpected string, shows and enables it.
                    If .strMainteMode = "User" Then
                        .tsProofreadOpe.Visible = False     '校正情報操作
                        .mnProofreadOpe.Visible = False     '校正情報操作
                        .tsProofreadOpe.Enabled = False     '校正情報操作
                        .mnProofreadOpe.Enabled = False     '校正情報操作
                        .mnChangeMode.Enabled = False
                    Else
                        .tsProofreadOpe.Visible = True     '校正情報操作
                        .mnProofreadOpe.Visible = True     '校正情報操作
                        .tsProofreadOpe.Enabled = True     '校正情報操作
                        .mnProofreadOpe.Enabled = True     '校正情報操作
                    End If
                    .tsOpen.Enabled = False             '開く（データ読込）
                    .mnOpen.Enabled = False             '開く（データ読込）
                    .tsSave.Enabled = False             '保存（データ書込）
                    .mnSave.Enabled = False             '保存（データ書込）
                    .tsExcel.Enabled = False              'エクセル出力
                    .mnExcel.Enabled = False              'エクセル出力
                    .tsDassenCsv.Enabled = False     '抜線データ出力
                    .mnDassenCsv.Enabled = False     '抜線データ出力
                    .tsReadData.Enabled = False             'データ読込
                    .mnReadData.Enabled = False             'データ読込
                    .tsWriteData.Enabled = False          'データ書込
                    .mnWriteData.Enabled = False          'データ書込

                    ' Without a connection, every file and data item stays disabled from the lines
                    ' above, and the mode-change items stay off.
                    If strConnect = "OK" Then

                        'トルクレンチモード変更制御
                        If .startWrenchMode = CBuildClass.wrenchMode.master Then
                            .tsChangeMode.Visible = True            'トルクレンチモード変更
                            .tsChangeMode.Enabled = True           'トルクレンチモード変更
                            .mnChangeMode.Enabled = True           'トルクレンチモード変更
                        End If

                        'メンテがマスタの場合
                        If .strMainteMode = "Master" Then
                            .tsOpen.Enabled = bManteRead           '開く（データ読込）
                            .mnOpen.Enabled = bManteRead           '開く（データ読込）
                            .tsSave.Enabled = bManteRead          '保存（データ書込）
                            .mnSave.Enabled = bManteRead           '保存（データ書込）
                        End If

                        ' Example: connected with bManteRead False leaves delete as the only data
                        ' item enabled; once a read sets the flag, read and write are enabled too.
                        .tsReadData.Enabled = bManteRead          'データ読込
                        .mnReadData.Enabled = bManteRead         'データ読込

                        .tsWriteData.Enabled = bManteRead          'データ書込
                        .mnWriteData.Enabled = bManteRead         'データ書込
                        .tsDeleteData.Enabled = True         'データ削除
                        .mnDeleteData.Enabled = True         'データ削除
                        .tsSystemTime.Enabled = False           '時刻設定
                        .mnSystemTime.Enabled = False           '時刻設定
                    End If
                    .pnlSetWrenchMode.Visible = False          'トルクレンチモード設定ボタン非表示

                Case "proofread"

                    .tsWireless.Enabled = False              'ワイヤレス接続
                    .mnWirelessConnect.Enabled = False              'ワイヤレス接続
                    ' The mode-change toolbar button is shown but stays disabled until the
                    ' connection check below enables it.
                    .tsChangeMode.Visible = True        'トルクレンチモード変更
                    .tsChangeMode.Enabled = False        'トルクレンチモード変更
                    .mnChangeMode.Enabled = False        'トルクレンチモード変更
                    .pMante.Visible = False             'メンテ画面
                    .pOut.Visible = False                 '出力選択画面
                    .pSettings.Visible = False           'インプット情報選択　settings
                    .pProofread.Visible = True             '校正画面

                    .Text = strWindow

                    .tsOpen.Enabled = False             '開く（データ読込）
                    .mnOpen.Enabled = False             '開く（データ読込）
                    .tsSave.Enabled = False             '保存（データ書込）
                    .mnSave.Enabled = False             '保存（データ書込）

                    .tsSettingOpe.Enabled = True       'インプット情報　settings
                    .mnSettingOpe.Enabled = True       'インプット情報　settings
                    .tsOutputOpe.Enabled = True        'アウトプット情報操作
                    .mnOutPutOpe.Enabled = True        'アウトプット情報操作
                    .tsMenteOpe.Enabled = True             'メンテナンス情報操作
                    .mnMenteOpe.Enabled = True             'メンテナンス情報操作
                    ' The proofread entry is disabled because this is already the proofread
                    ' screen, while the other three screens stay reachable.
                    .tsProofreadOpe.Enabled = False     '校正情報操作
                    .mnProofreadOpe.Enabled = False     '校正情報操作

                    .tsExcel.Enabled = False              'エクセル出力
                    .mnExcel.Enabled = False              'エクセル出力
                    .tsDassenCsv.Enabled = False     '抜線データ出力
                    .mnDassenCsv.Enabled = False     '抜線データ出力

                    If strConnect = "OK" Then
                        .tsChangeMode.Enabled = True        'トルクレンチモード変更
                        .mnChangeMode.Enabled = True        'トルクレンチモード変更

                        ' Same rule as maintenance: only "Master" gets Open and Save, gated by
                        ' bPrfRead; deleting and clock setting stay off in proofreading even when
                        ' connected.
                        If .strMainteMode = "Master" Then
                            .tsOpen.Enabled = bPrfRead           '開く（データ読込）
                            .mnOpen.Enabled = bPrfRead          '開く（データ読込）
                            .tsSave.Enabled = bPrfRead          '保存（データ書込）
                            .mnSave.Enabled = bPrfRead          '保存（データ書込）
                        End If
                        .tsReadData.Enabled = bPrfRead             'データ読込
                        .mnReadData.Enabled = bPrfRead             'データ読込
                        .tsWriteData.Enabled = bPrfRead          'データ書込
                        .mnWriteData.Enabled = bPrfRead          'データ書込
                        .tsDeleteData.Enabled = False         'データ削除
                        .mnDeleteData.Enabled = False         'データ削除
                        .tsSystemTime.Enabled = False           '時刻設定
                        .mnSystemTime.Enabled = False           '時刻設定
                    End If


                    ' Chooses the unit input group. For example, strPrfTani "lbf･in" shows
                    ' grpLbfin and puts "lbf･in" in txtLbfin, while any other value, including
                    ' Nothing, shows grpNm and leaves txtLbfin unchanged.
                    If strPrfTani = "kgf･cm" Or strPrfTani = "lbf･in" Or strPrfTani = "KN" Then
                        .grpNm.Visible = False
                        .grpLbfin.Visible = True
                        .txtLbfin.Text = strPrfTani
                    Else
                        .grpNm.Visible = True
                        .grpLbfin.Visible = False
                    End If
                    .pnlSetWrenchMode.Visible = False          'トルクレンチモード設定ボタン非表示

                ' The file and data items are not set directly in this branch; ChangeOutTab below
                ' decides them from the selected tab and the connection.
                Case "output"

                    .tsWireless.Enabled = True            'ワイヤレス接続
                    .mnWirelessConnect.Enabled = True            'ワイヤレス接続
                    .tsChangeMode.Visible = False           'トルクレンチモード変更
                    .mnChangeMode.Enabled = True           'トルクレンチモード変更
                    .tsReadData.Text = My.Resources.Ts_Read        '読込

                    .pOut.Visible = True                 '出力選択画面
                    .pSettings.Visible = False           'インプット情報選択　settings
                    .pMante.Visible = False             'メンテ画面
                    .pProofread.Visible = False             '校正画面

                    .tsSettingOpe.Enabled = True       'インプット情報　settings
                    .mnSettingOpe.Enabled = True       'インプット情報　settings
                    .tsOutputOpe.Enabled = False       'アウトプット情報操作
                    .mnOutPutOpe.Enabled = False       'アウトプット情報操作
                    ' The output entry itself is disabled since output is the current screen;
                    ' maintenance still depends on bStartMode.
                    .tsMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
                    .mnMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
                    .tsProofreadOpe.Visible = False     '校正情報操作
                    .mnProofreadOpe.Visible = False     '校正情報操作

                    .Text = strWindow
                    .tsSystemTime.Enabled = False           '時刻設定
                    .mnSystemTime.Enabled = False           '時刻設定

                    'タブ毎の制御
                    ChangeOutTab(f)

                    .pnlSetWrenchMode.Visible = False          'トルクレンチモード設定ボタン非表示
            End Select

        End With
    End Sub


    ''' <summary>
    ''' ワイヤレス接続時のメニュー制御処理
    ''' </summary>
    ''' <param name="f">メインフォーム画面</param>
    ''' <remarks>NGの場合にデータ読込書込系及びトルク設定変更ボタンを禁止</remarks>
    Public Sub ConnectChangeMenu(ByVal f As frmMain)

        ' Reapplies the layout after a connection change. The not-connected branch only disables
        ' items and never changes panels, while the connected branch also redoes the panels for
        ' the current mode.
        With f

            'ワイヤレス接続側矩ボタンはスタンドアローンの場合は押せない
            If strConnect <> "OK" Then

                .tsOpen.Enabled = False             '開く（データ読込）
                .mnOpen.Enabled = False             '開く（データ読込）
                .tsSave.Enabled = False             '保存（データ書込）
                .mnSave.Enabled = False             '保存（データ書込）
                .tsExcel.Enabled = False              'エクセル出力
                .mnExcel.Enabled = False              'エクセル出力
                .tsDassenCsv.Enabled = False     '抜線データ出力
                .mnDassenCsv.Enabled = False     '抜線データ出力
                .tsReadData.Enabled = False             'データ読込
                .mnReadData.Enabled = False             'データ読込
                .tsWriteData.Enabled = False          'データ書込
                .mnWriteData.Enabled = False          'データ書込
                .tsDeleteData.Enabled = False         'データ削除
                .mnDeleteData.Enabled = False         'データ削除

                .tsText.Text = My.Resources.ConFailure        '接続有無
                .tsText.BackColor = Color.Gray          '接続有無色
                ' Encryption visibility is taken from the form's settings in both branches, so it
                ' is refreshed on every connection change.
                .tsEncryption.Visible = f.xmlSetting.Encryption          '暗号化有無
                f.cmbID.Enabled = False
            Else
                .tsText.Text = My.Resources.Conecting        '接続有無
                ' The indicator color follows the ID combo: yellow while it is enabled and red
                ' once it is disabled. The settings branch below uses the same state to decide the
                ' data items.
                If f.cmbID.Enabled = True Then
                    .tsText.BackColor = Color.Yellow          '接続有無色
                Else
                    .tsText.BackColor = Color.Red          '接続有無色
                End If
                .tsEncryption.Visible = f.xmlSetting.Encryption          '暗号化有無

                ' There is no "proofread" Case, so in proofreading only the indicator and
                ' encryption lines above are updated.
                Select Case strNowMode
                    Case "settings"
                        .pSettings.Visible = True           'インプット情報選択画面
                        .pOut.Visible = False                 '出力選択画面
                        .pMante.Visible = False             'メンテ画面


                        .Text = strWindow
                        .tsSettingOpe.Enabled = False       'インプット情報操作
                        .mnSettingOpe.Enabled = False       'インプット情報操作
                        .tsOutputOpe.Enabled = True 'アウトプット情報操作
                        .mnOutPutOpe.Enabled = True 'アウトプット情報操作
                        .tsMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
                        .mnMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
                        .tsOpen.Enabled = True             '開く（データ読込）
                        .mnOpen.Enabled = True             '開く（データ読込）
                        .tsSave.Enabled = False              '保存（データ書込）
                        .mnSave.Enabled = False              '保存（データ書込）
                        .tsExcel.Enabled = False              'エクセル出力
                        .mnExcel.Enabled = False              'エクセル出力
                        .tsDassenCsv.Enabled = False       '抜線データ出力
                        .mnDassenCsv.Enabled = False       '抜線データ出力

                        'ID接続中の場合
                        If f.cmbID.Enabled = True Then
                            .tsReadData.Enabled = False 'データ読込
                            .mnReadData.Enabled = False 'データ読込
                            .tsWriteData.Enabled = False 'データ書込
                            .mnWriteData.Enabled = False 'データ書込
                            .tsDeleteData.Enabled = False   'データ削除
                            .mnDeleteData.Enabled = False   'データ削除
                        Else
                            .tsReadData.Enabled = False 'データ読込
                            .mnReadData.Enabled = False 'データ読込
                            .tsWriteData.Enabled = bRead 'データ書込
                            .mnWriteData.Enabled = bRead 'データ書込
                            .tsDeleteData.Enabled = True   'データ削除
                            .mnDeleteData.Enabled = True   'データ削除
                        End If

                    ' Unlike ChangeMenu, this keeps the maintenance entry tied to bStartMode and
                    ' disables reading and writing whatever bManteRead holds, leaving deletion as
                    ' the only data item enabled.
                    Case "mante"
                        .pMante.Visible = True             'メンテ画面
                        .pOut.Visible = False                 '出力選択画面
                        .pSettings.Visible = False           'インプット情報選択　settings
                        .Text = strWindow


                        .tsSettingOpe.Enabled = True       'インプット情報　settings
                        .mnSettingOpe.Enabled = True       'インプット情報　settings
                        .tsOutputOpe.Enabled = True        'アウトプット情報操作
                        .mnOutPutOpe.Enabled = True        'アウトプット情報操作
                        .tsMenteOpe.Enabled = bStartMode 'メンテナンス情報操作
                        .mnMenteOpe.Enabled = bStartMode 'メンテナンス情報操作


                        ' Open is offered for any value other than "User"; Save stays disabled
                        ' either way until ChangeMenu runs again.
                        If .strMainteMode = "User" Then
                            .tsOpen.Enabled = False             '開く（データ読込）
                            .mnOpen.Enabled = False             '開く（データ読込）
                            .tsSave.Enabled = False             '保存（データ書込）
                            .mnSave.Enabled = False             '保存（データ書込）

                        Else
                            .tsOpen.Enabled = True             '開く（データ読込）
                            .mnOpen.Enabled = True             '開く（データ読込）
                            .tsSave.Enabled = False             '保存（データ書込）
                            .mnSave.Enabled = False             '保存（データ書込）
                        End If

                        .tsExcel.Enabled = False              'エクセル出力
                        .mnExcel.Enabled = False              'エクセル出力
                        .tsDassenCsv.Enabled = False     '抜線データ出力
                        .mnDassenCsv.Enabled = False     '抜線データ出力
                        .tsReadData.Enabled = False             'データ読込
                        .mnReadData.Enabled = False             'データ読込
                        .tsWriteData.Enabled = False          'データ書込
                        .mnWriteData.Enabled = False          'データ書込
                        .tsDeleteData.Enabled = True         'データ削除
                        .mnDeleteData.Enabled = True         'データ削除
                    Case "output"
                        .pOut.Visible = True                 '出力選択画面
                        .pSettings.Visible = False           'インプット情報選択　settings
                        .pMante.Visible = False             'メンテ画面
                        .Text = strWindow
                        .tsSettingOpe.Enabled = True       'インプット情報　settings
                        .mnSettingOpe.Enabled = True       'インプット情報　settings
                        .tsOutputOpe.Enabled = False       'アウトプット情報操作
                        .mnOutPutOpe.Enabled = False       'アウトプット情報操作

                        '改訂READデータ操作可能
                        If .tabOut.SelectedTab.Name = "t2" Then
                            .tsReadData.Enabled = True          'データ読込
                        End If

                        'タブ毎の制御
                        ChangeOutTab(f)

                        ' Set after ChangeOutTab, because ChangeOutTab does not touch the
                        ' maintenance items.
                        .tsMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
                        .mnMenteOpe.Enabled = bStartMode        'メンテナンス情報操作
                End Select

            End If
        End With

    End Sub


    ''' <summary>
    ''' 出力でのタブの操作制御
    ''' </summary>
    ''' <param name="f">メインフォーム画面</param>
    Public Sub ChangeOutTab(ByVal f As frmMain)

        With f


            ' Indexes 0 and 2 turn off every file and data item. Any other index, including -1
            ' when no tab is selected, goes to the Else branch.
            If .tabOut.SelectedIndex = 0 Or .tabOut.SelectedIndex = 2 Then 'タブが「抜線・機能記録」「速度プリセット積算値」
                .tsOpen.Enabled = False             '開く（データ読込）
                .mnOpen.Enabled = False             '開く（データ読込）
                .tsSave.Enabled = False             '保存（データ書込）
                .mnSave.Enabled = False             '保存（データ書込）
                .tsExcel.Enabled = False              'エクセル出力
                .mnExcel.Enabled = False              'エクセル出力
                .tsDassenCsv.Enabled = False     '抜線データ出力
                .mnDassenCsv.Enabled = False     '抜線データ出力
                .tsReadData.Enabled = False             'データ読込
                .mnReadData.Enabled = False             'データ読込
                .tsWriteData.Enabled = False          'データ書込
                .mnWriteData.Enabled = False          'データ書込
                .tsDeleteData.Enabled = False         'データ削除
                .mnDeleteData.Enabled = False         'データ削除

            Else 'タブが「改訂READデータ」「個体記録データ」

                ' On these tabs, Open, Save, Excel and dump CSV are enabled whether or not a
                ' wireless connection exists.
                .tsOpen.Enabled = True             '開く（データ読込）
                .mnOpen.Enabled = True             '開く（データ読込）
                .tsSave.Enabled = True             '保存（データ書込）
                .mnSave.Enabled = True             '保存（データ書込）
                .tsExcel.Enabled = True              'エクセル出力
                .mnExcel.Enabled = True              'エクセル出力
                .tsDassenCsv.Enabled = True     '抜線データ出力
                .mnDassenCsv.Enabled = True     '抜線データ出力


                ' When not connected, read and delete are left as they were; callers in the
                ' not-connected path have already disabled them.
                If strConnect = "OK" Then

                    Dim inti As Integer

                    'ID入力してたらその値がTrueか判断
                    If Integer.TryParse(f.cmbID.Text, inti) Then

                        If inti > 0 Then
                            '１の場合は0になるので
                            inti -= 1

                            .tsReadData.Enabled = f.bWireless(inti)           'データ読込
                            .mnReadData.Enabled = f.bWireless(inti)           'データ読込
                            .tsDeleteData.Enabled = f.bWireless(inti)          'データ消去
                            .mnDeleteData.Enabled = f.bWireless(inti)          'データ消去
                        End If

                    Else
                        'ID選択していない（全て）
                        .tsReadData.Enabled = True           'データ読込
                        .mnReadData.Enabled = True           'データ読込
                        .tsDeleteData.Enabled = True          'データ消去
                        .mnDeleteData.Enabled = True          'データ消去
                    End If

                End If
                ' Writing is turned off on these tabs in every case, even when connected.
                .tsWriteData.Enabled = False          'データ書込
                .mnWriteData.Enabled = False          'データ書込

            End If
        End With


    End Sub


End Class
