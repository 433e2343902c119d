''' <summary>
''' Adapts the shared main-form tooling to a load-measuring inspection device that reports in kN.
''' ChangeKoumokuName is the broad setup pass: it relabels, hides and recolours the main form's
''' tabs, grids and menus, and sets the transfer type to EXCEL. The other overrides refine single
''' screens: the settings dialog, the wireless output panels, the connection dialog and the
''' measurement-grid column. ChangeSettingKoumokuName and SetSetting form a pair that copies the
''' selected settings row into the dialog and back, and bStartMode decides on both sides whether the
''' inspection-count field takes part. WriteExcelFormat drives Excel by late binding to build a
''' report sheet from the two output grids; both CSV writers are empty.
''' </summary>
Public Class CApc
    Inherits CBuildClass

    Public Const txtForm As String = "アンカープロチェッカー"

    ''' <summary>
    ''' Integer copies of Excel enumeration values, so that calls on the late-bound (Object-typed)
    ''' Excel objects can pass them without referencing the Excel type library.
    ''' </summary>
    Private xlEdgeLeft As Integer = 7
    Private xlContinuous As Integer = 1
    Private xlThin As Integer = 2
    Private xlEdgeTop As Integer = 8
    Private xlEdgeBottom As Integer = 9
    Private xlEdgeRight As Integer = 10
    Private xlInsideVertical As Integer = 11
    Private xlInsideHorizontal As Integer = 12
    Private xlCenter As Integer = -4108

    ''' <summary>
    ''' Main setup for this device. It runs top to bottom against fMain and sets visibility,
    ''' captions, the kN unit, grid headers, the option menus, the pattern colours, the icon and the
    ''' transfer type. Any exception is caught and ignored, so a failure part-way leaves the earlier
    ''' steps applied and skips the rest.
    ''' </summary>
    Public Overrides Sub ChangeKoumokuName(inWrenchMode As Integer, intStartWrenchMode As Integer)
        Try
            With fMain

                '通常の機種の場合

                '設定パネルの初期設定
                .pnlSetWrenchMode.Visible = False
                ' Hides the wrench-mode and connected-wrench panels and the free-word panel; this
                ' device's screens make no use of them.
                .pnlConnectWrench.Visible = False
                .pnlFreeWord.Visible = False

                .lblWrenchType.Text = "型式"                'KSHET通信フォーム
                .lblWrenchName.Text = "機器名称"
                .lblUnitCode.Text = "検査場所"
                .lblShimetsukeHani.Visible = False          '締付範囲設定
                .txtSetShimetsukeHani.Visible = False
                .lbltxtSetShimetsukeHani.Visible = False
                .lblTotalCount.Text = "メモリー数"
                .lblNichiji.Text = "日時"        'KSHET設定システム日時
                .lblReset.Text = "検査管理回数ﾘｾｯﾄ"   'KSHET設定リセットボタン
                .shimetukelow.HeaderText = "荷重設定値"     'KSHETセットタブデータグリッド
                .shimetukehi.HeaderText = "最大荷重値"      'KSHETセットタブデータグリッド
                .shimetukekanri.HeaderText = "検査回数"     'KSHETセットタブデータグリッド
                ' Hidden unconditionally here; the bStartMode branch further down decides its
                ' final visibility, so that branch must stay after this line.
                .shimetukekanri.Visible = False             'KSHET表示管理番号
                .snug.Visible = False                       'KSHETスナグトルク
                .anglehi.Visible = False                    '角度データ
                .anglelow.Visible = False     '角度データ
                .rndhi.Visible = False        'RNDデータ
                .rndlow.Visible = False       'RNDデータ
                .sendpt.Visible = False       '送信ポイント設定
                .gSend.Visible = False        '送信情報
                .lblSend.Visible = False      '送信情報
                .lblBuzzerStatus.Text = "ブザー音設定"    'KSHET設定システム日時
                .lblMotorStatus.Text = "振動設定"       'KSHET設定システム日時
                .lblLock.Text = "本体操作ロック"        'KSHET設定システム日時

                '出力タブの工目名変更
                '測定タブ
                .lblOutWrenchType.Text = "型式"                'KSHET通信フォーム
                .lblOutLowerTorque.Text = "荷重設定値"     'KSHETセットタブデータグリッド
                .lblOutUpperTorque.Text = "最大荷重値"      'KSHETセットタブデータグリッド
                .lblOutControlNo.Text = "検査回数"     'KSHETセットタブデータグリッド
                .lblOutTotalCount.Text = "メモリー数"     'KSHETセットタブデータグリッド
                .lblOutOperationDate.Text = "検査確定日時"  'KSHET測定データグリッド
                ' Fixes the displayed unit to kN; the same unit appears in the maintenance combo
                ' and the wireless panels.
                .txtTani.Text = "kN"

                .lblOutMeiWrenchType.Text = "型式"                'KSHETテーブルタブの型式変更
                .lblOutMeiWrenchName.Text = "機器名称"            '明細タブの機器名称
                .lblOutMeiUnitCode.Text = "検査場所"

                .lblOutMeiShimetsukeHani.Visible = False
                .txtOutMeiShimetsukeHani.Visible = False
                .lbltxtOutMeiShimetsukeHani.Visible = False

                '表のタブを測定とする
                .t2.Text = "検査器"

                ' With the angle and device-specific RND panels hidden, the plain measurement-data
                ' panel is the only one shown.
                .pApcRndData.Visible = False   'アプコン専用RNDデータ出力パネル

                .pnlAngleData.Visible = False   '角度データパネル
                .pnlMeaData.Visible = True      '測定データパネル

                'グリッドの変更
                With .dgvOutSettings

                    .Columns("clmAddress").HeaderText = "アドレス"
                    .Columns("clmName").HeaderText = "名称"
                    .Columns("clmShimeLow1").HeaderText = "荷重設定値"
                    .Columns("clmShimeHi1").HeaderText = "最大荷重値"
                    .Columns("clmShimeCnt").HeaderText = "検査回数"
                    .Columns("clmWorker").HeaderText = "作業者"

                    ' Hides the settings-grid columns that have no meaning for a load device.
                    ' WriteExcelFormat still reads clmPt, clmName and clmWorker by name, so these
                    ' columns must stay in the grid even while hidden.
                    .Columns("clmChangeValue").Visible = False      '設定内容変更
                    .Columns("clmRnd").Visible = False             'ランド
                    .Columns("clmRndLow").Visible = False
                    .Columns("clmRndHi").Visible = False

                    .Columns("comid").Visible = False
                    .Columns("clmPt").Visible = False        '送信ポイント
                    .Columns("clmCnnectWrench").Visible = False      '接続レンチ

                End With

                With .dgvOutMeaData

                    .Columns("address").HeaderText = "アドレス"
                    .Columns("ptno").HeaderText = "パターンNo"
                    .Columns("shimetime").HeaderText = "検査確定日時"
                    .Columns("meadata").HeaderText = "測定値"
                    .Columns("totalshimecnt").HeaderText = "メモリー数"

                    .Columns("shimecnt1").Visible = False
                    .Columns("shimecnt2").Visible = False
                    ' rnddata is hidden here, but ChangeGridColumn can re-show it for angle-type
                    ' modes, so the last of the two to run wins.
                    .Columns("rnddata").Visible = False
                    .Columns("pt").Visible = False
                    .Columns("freeWord").Visible = False

                End With

                '-----------------------------------------------

                'LowchekeKanリ数の有（オプション契約）
                If Me.bStartMode Then

                    ' With the flag set, the inspection-count column that was hidden above is
                    ' shown again; without it, the column stays hidden.
                    .shimetukekanri.Visible = True

                Else

                    .shimetukekanri.Visible = False

                End If

                '起動時モードをkshetとする
                .lblWrenchName2.Text = "機器名称"   'KSHET機名入力テキストボックス
                .lblBuzzerLow.Text = "設定値"       'KSHETブザー設定ラベル
                .lblBuzzerHigh.Text = "最大設定値"  'KSHETブザー設定ラベル

                'メインテのtani
                .cmbMainteTani.Items.Clear()
                ' Cleared first so that repeated calls do not pile up duplicate unit entries.
                .cmbMainteTani.Items.Add("KN")

                'オプションを使用不可
                .mnOption.Enabled = False
                .tsOption.Enabled = False

                'パターンの色を設定する
                dispOutputColorUnder = Color.Pink
                lstOutputColorUnder = Color.Pink
                xlsOutputColorUnder = Color.Pink

                dispOutputColorNormal = ColorTranslator.FromOle(RGB(128, 255, 255))
                lstOutputColorNormal = Color.White
                xlsOutputColorNormal = Color.White

                dispOutputColorUpper = ColorTranslator.FromOle(RGB(128, 255, 255))
                lstOutputColorUpper = Color.White
                xlsOutputColorUpper = Color.White

                '契約がない場合
                If Me.bStartMode = False Then

                    ' Without the flag, the reset and advance-notice groups are disabled, which
                    ' matches the hidden inspection-count column.
                    .gReset.Enabled = False
                    .gYokoku.Enabled = False

                End If

                '秘匿化モード
                Me.meIcon = My.Resources.apc

                'エンコーダを非活性
                .gEnc.Visible = False

                'tsWirelessを非表示
                .tsWireless.Visible = False

                'mnWirelessConnectを非表示
                .mnWirelessConnect.Visible = False

                'comIDを非表示
                .lblComID.Visible = False
                .cmbID.Visible = False

                'WrenchIDを非表示
                .lblOutWrenchId.Visible = False
                ' Hides the wireless, com-ID, wrench-ID and CSV controls. CSV output is blocked
                ' both here and by the empty WriteCsvFormat and WriteCsvMemory.
                .txtOutWrenchID.Visible = False

                'CSV出力ボタンを非表示
                .btnOutCsvOutput.Visible = False

                'オンライン変更2を変更
                .gOnline2.Width = 207

                'EXCEL出力にする
                .xmlSetting.TransferType = "EXCEL"

            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the settings dialog from the first selected row of dgvSetSettings, with no exception
    ''' handling, so at least one row must be selected or SelectedRows(0) throws. Field 3 carries
    ''' the inspection count only when bStartMode is set. Fields 4 and 6 are always hidden.
    ''' </summary>
    Public Overrides Sub ChangeSettingKoumokuName(f As frmSetting)

        'フォームを宣言
        With f

            .lbl1.Text = "荷重設定値"
            .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value

            .lbl2.Text = "最大荷重値"
            .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value

            .cmb1.SelectedItem = fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value

            If Me.bStartMode Then

                .lbl3.Text = "検査回数"
                .txt3.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value

                .lbl4.Visible = False
                .txt4.Visible = False
                .lbltxt4.Visible = False

            Else

                .lbl3.Visible = False
                .txt3.Visible = False
                .lbltxt3.Visible = False

                .lbl4.Visible = False
                .txt4.Visible = False
                .lbltxt4.Visible = False

            End If


            .lbl6.Visible = False
            .txt6.Visible = False
            .lbltxt6.Visible = False

            '秘匿化モード
            Me.meIcon = My.Resources.apc
        End With 'f
    End Sub

    ''' <summary>
    ''' Inverse of ChangeSettingKoumokuName: it writes the dialog's values back into the same
    ''' selected row. snug is forced to 0 because this device has no snug value. shimetukekanri is
    ''' written only under bStartMode, the only case in which txt3 was filled and shown.
    ''' </summary>
    Public Overrides Sub SetSetting(f As frmSetting)
        'フォームを宣言
        With f

            fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = 0
            fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value = .txt1.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value = .txt2.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value = .cmb1.SelectedItem

            If Me.bStartMode Then

                fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value = .txt3.Text

            End If

        End With 'f
    End Sub


    ''' <summary>
    ''' Does nothing for this device; the output captions are set in ChangeKoumokuName and
    ''' ChangeWirelessKoumokuName.
    ''' </summary>
    Public Overrides Sub ChangeOutputTorqueLabel(inWrenchMode As Integer, inUcOutput4 As ucOutput4, inUcOutput8 As ucOutput8, inUcOutput16 As ucOutput16)


    End Sub

    ''' <summary>
    ''' Decides the final state of the rnddata column. Angle, nidojime, nejiShime and outputAll
    ''' modes show it with a peak-angle header, and every other mode hides it.
    ''' </summary>
    Public Overrides Sub ChangeGridColumn(inWrenchMode As Integer)

        '通常の機種の場合

        With fMain.dgvOutMeaData

            'モード別の機種変更があるので設定

            Select Case inWrenchMode

                Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime, wrenchMode.outputAll       '測長式O型、L型、I型、KSHTE

                    .Columns("rnddata").HeaderText = "ピーク角度"
                    .Columns("rnddata").Visible = True

                Case Else

                    .Columns("rnddata").Visible = False

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Reapplies the load captions to the two settings-grid headers; inWrenchMode plays no part in
    ''' the result.
    ''' </summary>
    Public Overrides Sub ChangeOutputKoumokuName(inWrenchMode As Integer)

        '通常の機種の場合ー測定データーグリッドー

        With fMain.dgvOutMeaData

            fMain.dgvOutSettings.Columns("clmShimeLow1").HeaderText = "荷重設定値"
            fMain.dgvOutSettings.Columns("clmShimeHi1").HeaderText = "最大荷重値"

        End With

    End Sub
    ''' <summary>
    ''' Only the first non-Nothing panel is relabelled: if inUcOutput4 is given, the 8- and
    ''' 16-channel panels are left alone even when they are also passed. The 16-channel panel gets
    ''' no model-type caption.
    ''' </summary>
    Public Overrides Sub ChangeWirelessKoumokuName(inWrenchMode As Integer, inUcOutput4 As ucOutput4, inUcOutput8 As ucOutput8, inUcOutput16 As ucOutput16)

        'チャネル数を変更
        If inUcOutput4 IsNot Nothing Then

            inUcOutput4.lblWrenchType.Text = "型式"
            inUcOutput4.lblLowerTorque.Text = "荷重設定値"
            inUcOutput4.lblUpperTorque.Text = "最大荷重値"
            inUcOutput4.lblControlNo.Text = "検査回数"
            inUcOutput4.lblTotalCount.Text = "メモリー数"
            inUcOutput4.lblOperationDate.Text = "検査確定日時"
            inUcOutput4.lblTani.Text = "kN"
            inUcOutput4.lblAngleTani.Text = "kN"

        ElseIf inUcOutput8 IsNot Nothing Then

            inUcOutput8.lblWrenchType.Text = "型式"
            inUcOutput8.lblLowerTorque.Text = "荷重設定値"
            inUcOutput8.lblUpperTorque.Text = "最大荷重値"
            inUcOutput8.lblControlNo.Text = "検査回数"
            inUcOutput8.lblTotalCount.Text = "メモリー数"
            inUcOutput8.lblOperationDate.Text = "確定日時"
            inUcOutput8.lblTani.Text = "kN"
            inUcOutput8.lblAngleTani.Text = "kN"

        ElseIf inUcOutput16 IsNot Nothing Then

            inUcOutput16.lblLowerTorque.Text = "荷重設定値"
            inUcOutput16.lblUpperTorque.Text = "最大荷重値"
            inUcOutput16.lblControlNo.Text = "検査回数"
            inUcOutput16.lblTotalCount.Text = "メモリー数"
            inUcOutput16.lblOperationDate.Text = "確定日時"
            inUcOutput16.lblTani.Text = "kN"
            inUcOutput16.lblAngleTani.Text = "kN"

        End If

    End Sub

    ''' <summary>
    ''' Narrows the connection dialog and hides the wireless-port row. It then moves the wired-port
    ''' label and combo up into the freed top row and pulls the buttons in to fit the width of 316.
    ''' </summary>
    Public Overrides Sub ChangeKoumokuConnectionSettings(f As frmConnectionSettings)
        With f

            .Width = 316
            .btnSetting.Location = New Point(79, 129)
            .btnCancel.Location = New Point(192, 129)

            .lblWirelessWrenchPort.Visible = False
            .cmbWirelessWrenchPort.Visible = False

            .lblWrenchPort.Location = New Point(15, 35)
            .cmbWrenchPort.Location = New Point(130, 35)

            '通信の表示位置を変更
            .gEnc.Visible = False

        End With
    End Sub


    ''' <summary>
    ''' Builds the report in a new Excel instance: a header block, a settings block in rows 10 to
    ''' 13, column headers in row 15, and one detail row per measurement from row 16 on. On success
    ''' Excel is made visible and left open for the user. On any exception the message is shown and
    ''' QuitExcel is called with whatever instance exists, including Nothing if creation itself
    ''' failed.
    ''' </summary>
    Public Overrides Sub WriteExcelFormat()

        '*************************************************
        'EXCELエクセルへの出力
        '*************************************************
        Dim oExcel As Object = Nothing
        Dim oBook As Object

        Dim xlsOutSheet As Object

        Dim i As Integer = 0
        Dim meiRow As Integer = 0
        Dim rowCount As Integer = fMain.dgvOutSettings.Rows.Count

        Try

            fMain.Cursor = Cursors.WaitCursor
            fMain.ProgressBar1.Visible = True
            fMain.ProgressBar1.Maximum = Me.dtOutputData.Rows.Count
            fMain.ProgressBar1.Value = 0

            ' Late-bound creation, so it needs Excel installed; when it is missing, this line
            ' throws and control goes straight to the Catch.
            oExcel = CreateObject("Excel.Application")

            '新しいブックの追加
            oBook = oExcel.WorkBooks.Add
            xlsOutSheet = oBook.WorkSheets(1)

            ' With no settings rows nothing is written, and the sheet still gets column widths and
            ' is shown empty.
            If rowCount > 0 Then

                With xlsOutSheet

                    '明細書書き込み
                    .Name = fMain.t2.Text

                    '日付の出力
                    .Cells(1, 7).Value = "データ取込日時"

                    Me.SetMerge(.range(.Cells(1, 7), .Cells(1, 8)))

                    .Cells(1, 9).Value = Now

                    Me.SetMerge(.range(.Cells(1, 9), .Cells(1, 11)))

                    '2行目
                    .Cells(2, 1).Value = "ファイル名"
                    .Cells(2, 2).Value = fMain.txtOutMeiFileName.Text

                    '3行目
                    .Cells(3, 1).Value = "検査場所"
                    .Cells(3, 2).Value = fMain.txtOutMeiUnitCode.Text

                    '5行目

                    .Cells(5, 1).Value = "型式"
                    .Cells(5, 2).Value = fMain.txtSetWrenchType.Text
                    .Cells(6, 1).Value = "機器名称"
                    .Cells(6, 2).Value = fMain.txtSetWrenchName.Text
                    .Cells(7, 1).Value = "製造番号"
                    .Cells(7, 2).Value = String.Format("{0}-{1}", fMain.txtOutMeiSeiban1.Text, fMain.txtOutMeiSeiban2.Text)
                    .Cells(8, 1).Value = "単位"
                    .Cells(8, 2).Value = fMain.txtOutMeiTani.Text

                    .Cells(10, 1).Value = "設定No."
                    .Cells(11, 1).Value = "鉄筋径"
                    .Cells(12, 1).Value = "荷重設定値"
                    .Cells(13, 1).Value = "最大荷重値"

                    '設定の出力
                    Dim setStr(rowCount - 1, 2) As String
                    Dim ptList As New ArrayList
                    Dim j As Integer = 0

                    For i = 0 To rowCount - 1

                        setStr(i, 0) = fMain.dgvOutSettings.Rows(i).Cells("clmShimeLow1").Value
                        setStr(i, 1) = fMain.dgvOutSettings.Rows(i).Cells("clmShimeHi1").Value
                        setStr(i, 2) = fMain.dgvOutSettings.Rows(i).Cells("clmWorker").Value.ToString

                        ' Writes one settings column per distinct clmPt value. For example, pt
                        ' values 1, 1, 2 fill columns B and C and leave j at 2. setStr still gets
                        ' an entry for every row, duplicates included.
                        If Not ptList.Contains(fMain.dgvOutSettings.Rows(i).Cells("clmPt").Value) Then

                            .Cells(10, 2 + j).Value = fMain.dgvOutSettings.Rows(i).Cells("clmPt").Value
                            .Cells(11, 2 + j).Value = fMain.dgvOutSettings.Rows(i).Cells("clmName").Value
                            .Cells(12, 2 + j).Value = fMain.dgvOutSettings.Rows(i).Cells("clmShimeLow1").Value
                            .Cells(13, 2 + j).Value = fMain.dgvOutSettings.Rows(i).Cells("clmShimeHi1").Value
                            j = j + 1

                        End If

                        ptList.Add(fMain.dgvOutSettings.Rows(i).Cells("clmPt").Value)

                    Next

                    '枠の設定（最初にしておかないと枠がうまく出来ない）
                    .Range("A10:K13").Borders.LineStyle = xlContinuous
                    .Range("A10:K13").HorizontalAlignment = xlCenter


                    'ヘッダーの設定
                    .Cells(15, 1).Value = "メモリー番号"
                    .Cells(15, 2).Value = "鉄筋径"

                    Me.SetMerge(.range("B15:C15"))

                    .Cells(15, 4).Value = "設定値"
                    Me.SetMerge(.range("D15:E15"))

                    .Cells(15, 6).Value = "測定値"
                    Me.SetMerge(.range("F15:G15"))

                    .Cells(15, 8).Value = "良･否"
                    .Cells(15, 9).Value = "検査日時"
                    Me.SetMerge(.range("I15:J15"))

                    .Cells(15, 11).Value = "作業者"

                    .Range("A15:K15").Interior.ColorIndex = 6

                    meiRow = 16

                    'エクセル用データをテーブルへ取込
                    Dim dtOutmea As DataTable = TryCast(fMain.dgvOutMeaData.DataSource, DataView).Table

                    ' Each measurement row fills row 16 + i: memory count, pattern number, the
                    ' setting value looked up by address, the measured value, the result, the time
                    ' and the worker. Merged pairs keep the layout aligned with the row-15
                    ' headers.
                    For i = 0 To dtOutmea.Rows.Count - 1

                        .Cells(meiRow + i, 1).Value = dtOutmea.Rows(i).Item("totalshimecnt")
                        .Cells(meiRow + i, 2).Value = dtOutmea.Rows(i).Item("ptno")

                        Me.SetMerge(.range(.Cells(meiRow + i, 2), .Cells(meiRow + i, 3)))

                        ' address must be between 1 and the settings row count, or the array index
                        ' is out of range and the export stops in the Catch.
                        .Cells(meiRow + i, 4).Value = setStr(dtOutmea.Rows(i).Item("address") - 1, 0)

                        Me.SetMerge(.range(.Cells(meiRow + i, 4), .Cells(meiRow + i, 5)))

                        .Cells(meiRow + i, 6).Value = dtOutmea.Rows(i).Item("meadata")

                        Me.SetMerge(.range(.Cells(meiRow + i, 6), .Cells(meiRow + i, 7)))

                        ' Marks the row 良 when column index 2 of the row is at least the row's
                        ' lower load setting, and 否 otherwise. The next steps centre the mark and
                        ' shade 否 cells.
                        .Cells(meiRow + i, 8).Value = IIf(dtOutmea.Rows(i).Item(2) >= setStr(dtOutmea.Rows(i).Item("address") - 1, 0), "良", "否")

                        .range(.Cells(meiRow + i, 8), .Cells(meiRow + i, 8)).HorizontalAlignment = xlCenter

                        If .Cells(meiRow + i, 8).Value = "否" Then

                            .Cells(meiRow + i, 8).Interior.ColorIndex = 22

                        End If

                        .Cells(meiRow + i, 9).Value = dtOutmea.Rows(i).Item("shimetime")

                        Me.SetMerge(.range(.Cells(meiRow + i, 9), .Cells(meiRow + i, 10)))

                        .Cells(meiRow + i, 11).Value = setStr(dtOutmea.Rows(i).Item("address") - 1, 2)

                        .range(.Cells(meiRow + i, 11), .Cells(meiRow + i, 11)).HorizontalAlignment = xlCenter

                        ' Advances the bar once per detail row against a maximum taken from
                        ' dtOutputData, so the two row counts need to match.
                        fMain.ProgressBar1.Value = fMain.ProgressBar1.Value + 1

                    Next

                End With

            End If

            ' Applied outside the rowCount check, so even an empty sheet gets the same column
            ' layout.
            xlsOutSheet.Columns("A:A").ColumnWidth = 11.13
            xlsOutSheet.Columns("B:C").ColumnWidth = 7.25
            xlsOutSheet.Columns("D:E").ColumnWidth = 7.25
            xlsOutSheet.Columns("F:K").ColumnWidth = 7.25

            'Excelアプリケーションを表示する
            oExcel.visible = True

        Catch ex As Exception

            MsgBox(ex.Message)
            QuitExcel(oExcel)

        Finally

            fMain.ProgressBar1.Visible = False
            fMain.Cursor = Cursors.Default

        End Try

    End Sub



    ''' <summary>
    ''' Empty for this device; ChangeKoumokuName hides the CSV button and sets the transfer type to
    ''' EXCEL.
    ''' </summary>
    Public Overrides Sub WriteCsvFormat()

        '*****************************************
        'CSV出力(フォームなし)
        '*****************************************

    End Sub

    Public Overrides Sub WriteCsvMemory()

        '*****************************************
        'CSV出力(フォームあり）
        '*****************************************

    End Sub


    'セルの結合と位置の中央揃えを行う
    Private Sub SetMerge(r As Object)

        ' Merges the given range and centres it; the report uses it for every multi-cell header
        ' and detail field.
        r.mergeCells = True
        r.HorizontalAlignment = xlCenter

    End Sub

    ''' <summary>
    ''' Removes every hyphen, so "-12.5" becomes "12.5" and "1-2" becomes "12".
    ''' </summary>
    Public Overrides Function ConvertMeaData(d As String) As String
        Return d.Replace("-", "")
    End Function

    ''' <summary>
    ''' Returns the RND text unchanged.
    ''' </summary>
    Public Overrides Function ConvertRndData(d As String) As String
        Return d
    End Function

End Class
