''' <summary>
''' Adapts the shared main form, the settings dialog and the output panels to one load-inspection
''' device by relabelling and hiding controls, and exports the loaded data to a new Excel workbook.
''' ChangeKoumokuName and the other overrides write texts, visibility and result colours straight
''' onto controls of fMain, and branch on the shared bStartMode flag so the inspection-count column
''' and the reset groups appear only in that mode. ChangeSettingKoumokuName fills the settings
''' dialog from the selected row of dgvSetSettings, and SetSetting writes the same cells back, so
''' the two must agree on which fields bStartMode includes. WriteExcelFormat reads dgvOutSettings
''' and the table behind dgvOutMeaData, and links each measurement to its settings row through the
''' address column.
''' </summary>
Public Class CApc2
    Inherits CBuildClass

    Public Const txtForm As String = "アンカープロチェッカー"

    ''' <summary>
    ''' Excel is reached through CreateObject with late binding, so its enumeration constants are
    ''' not available by name and are held here as plain integers; xlContinuous and xlCenter are the
    ''' ones read in this class.
    ''' </summary>
    Dim xlEdgeLeft As Integer = 7
    Dim xlContinuous As Integer = 1
    Dim xlThin As Integer = 2
    Dim xlEdgeTop As Integer = 8
    Dim xlEdgeBottom As Integer = 9
    Dim xlEdgeRight As Integer = 10
    Dim xlInsideVertical As Integer = 11
    Dim xlInsideHorizontal As Integer = 12
    Dim xlCenter As Integer = -4108


    ''' <summary>
    ''' コントロールを非表示にします
    ''' </summary>
    ''' <param name="inWrenchMode"></param>
    ''' <remarks></remarks>
    Public Overrides Sub ChangeKoumokuName(ByVal inWrenchMode As Integer, ByVal intStartWrenchMode As Integer)
        With fMain
            ' The wrench-mode, connected-wrench and free-word panels are hidden together, and the
            ' tightening-range label, text box and unit label are hidden as a set further down.
            .pnlSetWrenchMode.Visible = False
            .pnlConnectWrench.Visible = False
            .pnlFreeWord.Visible = False

            .lblWrenchType.Text = "型式"
            .lblWrenchName.Text = "機器名称"
            .lblUnitCode.Text = "検査場所"
            .lblShimetsukeHani.Visible = False
            .txtSetShimetsukeHani.Visible = False
            .lbltxtSetShimetsukeHani.Visible = False
            .lblTotalCount.Text = "メモリー数"
            .lblNichiji.Text = "日時"
            .lblReset.Text = "検査管理回数ﾘｾｯﾄ"

            .snug.HeaderText = "設定変位値"
            .shimetukelow.HeaderText = "荷重設定値"
            .shimetukehi.HeaderText = "最大荷重値"
            .shimetukekanri.HeaderText = "検査回数"

            .sendpt.Visible = False


            .lblBuzzerStatus.Text = "ブザー音設定"
            .lblMotorStatus.Text = "振動設定"
            .lblLock.Text = "本体操作ロック"

            '出力タブタイトルの表示を変更
            .lblOutMeiWrenchType.Text = "型式"
            .lblOutMeiWrenchName.Text = "機器名称"
            .lblOutMeiUnitCode.Text = "検査場所"
            .lblOutMeiShimetsukeHani.Visible = False
            .txtOutMeiShimetsukeHani.Visible = False
            .lbltxtOutMeiShimetsukeHani.Visible = False
            ' t2 also supplies the Excel sheet name in WriteExcelFormat, so changing this text
            ' renames the exported sheet.
            .t2.Text = "検査器"              '3段ラベル1
            .lblOutWrenchType.Text = "型式"
            .lblOutLowerTorque.Text = "検査場所"                '2段目ラベル1
            .lblOutTotalCount.Text = "機器名称"              '3段目ラベル1
            .lblOutControlNo.Text = "メモリー数"
            .lblOutOperationDate.Visible = False


            .txtOutOperationDate.Visible = False   '確定日時

            '回転モードのデータグリッド
            .pApcRndData.Visible = True
            .pnlAngleData.Visible = False    'アングルコントロール
            .pnlMeaData.Visible = False      '測定値コントロール

            'ＣＳＶから読み込んだデータグリッドの項目名
            With .dgvOutMeaData
                .Columns("address").HeaderText = "アドレス"
                .Columns("ptno").HeaderText = "パターンNo"
                .Columns("shimetime").HeaderText = "検査確定日時"
                .Columns("totalshimecnt").HeaderText = "メモリー数"
                .Columns("meadata").HeaderText = "荷重値"
                ' ChangeGridColumn also sets this header and hides or shows this column, so
                ' whichever of the two methods runs later decides what the user sees.
                .Columns("rnddata").HeaderText = "移動距離"
                .Columns("shimecnt1").Visible = False
                .Columns("shimecnt2").Visible = False
                ' Moves the rnddata column to the third displayed position without changing its
                ' index in the Columns collection.
                .Columns("rnddata").DisplayIndex = 2
                .Columns("freeWord").Visible = False
            End With


            '設定値タブのデータグリッド
            With .dgvOutSettings
                'アングルトルクの値列の項目名＆Visible
                'トルクの項目名
                .Columns("clmChangeValue").HeaderText = "設定変位量"
                'アングルトルクＨ
                .Columns("clmShimeLow1").HeaderText = "荷重設定値"

                'アングルトルクＬ
                .Columns("clmShimeHi1").HeaderText = "最大荷重値"
                .Columns("clmPt").Visible = False
                .Columns("comid").Visible = False
                .Columns("clmCnnectWrench").Visible = False
                .Columns("clmShimeCnt").HeaderText = "検査回数"

            End With

            'リセット関連
            If bStartMode = True Then
                .shimetukekanri.Visible = True
            Else
                .shimetukekanri.Visible = False
            End If

            .lblWrenchName2.Text = "機器名称"
            .lblBuzzerLow.Text = "設定値"
            .lblBuzzerHigh.Text = "最大設定値"

            .mnOption.Enabled = False
            .tsOption.Enabled = False


            dispOutputColorUnder = Color.Pink 'フォーム表示色の規程値
            lstOutputColorUnder = Color.Pink 'フォーム表示色の規程値
            xlsOutputColorUnder = Color.Pink 'Excel出力色の規程値

            ' RGB builds an OLE colour value that FromOle turns into a Color, so normal and upper
            ' results get a light cyan on the form but white in the list and in Excel, while under
            ' results are pink in all three.
            dispOutputColorNormal = ColorTranslator.FromOle(RGB(128, 255, 255))
            lstOutputColorNormal = Color.White
            xlsOutputColorNormal = Color.White


            dispOutputColorUpper = ColorTranslator.FromOle(RGB(128, 255, 255)) 'フォーム表示色の規程値
            lstOutputColorUpper = Color.White 'フォーム表示色の規程値
            xlsOutputColorUpper = Color.White 'Excel出力色の規程値


            ' Outside start mode the reset and notice groups are disabled, which matches the
            ' inspection-count column hidden just above.
            If bStartMode = False Then '始業-終業-自動設定の場合
                .gReset.Enabled = False
                .gYokoku.Enabled = False
            End If

            'フォームのアイコン変更
            meIcon = My.Resources.apc

        End With

    End Sub
    ''' <summary>
    ''' 設定項目の名前、表示形態の変更
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ChangeSettingKoumokuName(ByVal f As frmSetting)

        With f
            .lbl6.Text = "設定変位値"
            ' A row must be selected in dgvSetSettings, because SelectedRows(0) throws when the
            ' collection is empty; the same holds for every read below and for SetSetting.
            .txt6.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value

            .lbl1.Text = "荷重設定値"
            .txt1.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value

            .lbl2.Text = "最大荷重値"
            .txt2.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value

            .cmb1.SelectedItem = fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value

            ' txt3 is filled and shown only in start mode, and in the other mode rows 3 and 4 of
            ' the dialog are both hidden.
            If bStartMode = True Then '始業-終業-自動設定の場合
                .lbl3.Text = "検査回数"
                .txt3.Text = fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value
                .lbltxt3.Visible = False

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

            meIcon = My.Resources.apc

        End With

    End Sub
    ''' <summary>
    ''' 設定項目をデータグリットビューへ設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub SetSetting(ByVal f As frmSetting)

        With f
            ' Writes the dialog texts back into the cells that ChangeSettingKoumokuName read, so
            ' the dialog and the grid keep the same field-to-cell mapping.
            fMain.dgvSetSettings.SelectedRows(0).Cells("snug").Value = .txt6.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukelow").Value = .txt1.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukehi").Value = .txt2.Text
            fMain.dgvSetSettings.SelectedRows(0).Cells("memomode").Value = .cmb1.SelectedItem
            ' The inspection count is copied only in start mode, because outside it txt3 was
            ' hidden and never filled from the grid.
            If bStartMode = True Then '始業-終業-自動設定の場合
                fMain.dgvSetSettings.SelectedRows(0).Cells("shimetukekanri").Value = .txt3.Text
            End If
        End With

    End Sub

    ''' <summary>
    ''' The body is empty, so a call through the base type produces no CSV output for this device.
    ''' </summary>
    Public Overrides Sub WriteCsvFormat()

    End Sub

    ''' <summary>
    ''' DataGridに表示されているデータをエクセルに出力
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub WriteExcelFormat()

        Dim xlApp As Object = Nothing
        Dim xlBook As Object
        Dim s, rowCount As Integer
        Dim meiRow As Integer
        Dim table As DataTable
        Dim setStr(,) As String
        Dim ptList As ArrayList
        Dim dv As DataView

        s = 0
        meiRow = 0

        ' The number of settings rows controls whether anything but column widths is written: at
        ' zero, the sheet stays empty and Excel is still shown.
        rowCount = fMain.dgvOutSettings.Rows.Count

        Try
            fMain.Cursor = Cursors.WaitCursor
            fMain.ProgressBar1.Visible = True
            ' The bar's maximum comes from dtOutputData, while the loop below advances it once per
            ' row of the table behind dgvOutMeaData.
            fMain.ProgressBar1.Maximum = dtOutputData.Rows.Count
            fMain.ProgressBar1.Value = 0

            ' Starts a new Excel instance through COM, so Excel must be installed; any failure
            ' from here on goes to the Catch block, which shows the message and passes xlApp,
            ' possibly Nothing, to QuitExcel.
            xlApp = CreateObject("Excel.Application")
            xlBook = xlApp.WorkBooks.Add

            With xlBook.WorkSheets(1)

                If rowCount > 0 Then

                    '設定値
                    .Name = fMain.t2.Text            '3段ラベル1
                    .Cells(1, 7).Value = "データ取込日時"
                    Me.SetMerge(.range(.Cells(1, 7), .Cells(1, 8)))
                    ' Now records the moment of export, not the moment the data were read from the
                    ' device.
                    .Cells(1, 9).Value = Now
                    Me.SetMerge(.range(.Cells(1, 9), .Cells(1, 11)))

                    .Cells(2, 1).Value = "ファイル名"
                    .Cells(2, 2).Value = fMain.txtOutMeiFileName.Text
                    .Cells(3, 1).Value = "検査場所"
                    .Cells(3, 2).Value = fMain.txtOutMeiUnitCode.Text
                    .Cells(5, 1).Value = "型式"
                    .Cells(5, 2).Value = fMain.txtSetWrenchType.Text
                    .Cells(6, 1).Value = "機器名称"
                    .Cells(6, 2).Value = fMain.txtSetWrenchName.Text

                    .Cells(7, 1).Value = "製造番号"
                    ' The two serial-number boxes are joined with a hyphen, so "12" and "345"
                    ' become "12-345".
                    .Cells(7, 2).Value = String.Format("{0}-{1}", fMain.txtOutMeiSeiban1.Text, fMain.txtOutMeiSeiban2.Text)
                    .Cells(8, 1).Value = "単位"
                    .Cells(8, 2).Value = fMain.txtOutMeiTani.Text

                    .Cells(10, 1).Value = "設定No."
                    .Cells(11, 1).Value = "鉄筋径"
                    .Cells(12, 1).Value = "設定変位値"
                    .Cells(13, 1).Value = "設定荷重値"
                    .Cells(14, 1).Value = "最大荷重値"

                    ' Gives one row per settings row and three columns: low setting, high setting
                    ' and worker. Three settings rows give indices 0 to 2, which the measurement
                    ' loop reaches as addresses 1 to 3.
                    ReDim setStr(rowCount - 1, 2)
                    ptList = New ArrayList
                    Dim count As Integer = 0

                    For s = 0 To rowCount - 1
                        setStr(s, 0) = fMain.dgvOutSettings.Rows(s).Cells("clmShimeLow1").Value
                        setStr(s, 1) = fMain.dgvOutSettings.Rows(s).Cells("clmShimeHi1").Value
                        setStr(s, 2) = fMain.dgvOutSettings.Rows(s).Cells("clmWorker").Value.ToString
                        ' A pattern number already seen is not written again, so the sheet
                        ' gets one column per distinct pattern, starting at B in first-seen
                        ' order. setStr still receives every row.
                        If ptList.Contains(fMain.dgvOutSettings.Rows(s).Cells("clmPt").Value) = False Then
                            .Cells(10, 2 + count).Value = fMain.dgvOutSettings.Rows(s).Cells("clmPt").Value
                            .Cells(11, 2 + count).Value = fMain.dgvOutSettings.Rows(s).Cells("clmName").Value
                            .Cells(12, 2 + count).Value = fMain.dgvOutSettings.Rows(s).Cells("clmChangeValue").Value
                            .Cells(13, 2 + count).Value = fMain.dgvOutSettings.Rows(s).Cells("clmShimeLow1").Value
                            .Cells(14, 2 + count).Value = fMain.dgvOutSettings.Rows(s).Cells("clmShimeHi1").Value
                            count += 1
                        End If
                        ptList.Add(fMain.dgvOutSettings.Rows(s).Cells("clmPt").Value)
                    Next
                    ' Borders and centring cover the fixed block A10:K14, whatever the number of
                    ' distinct pattern columns written.
                    .Range("A10:K14").Borders.LineStyle = xlContinuous
                    .Range("A10:K14").HorizontalAlignment = xlCenter

                    .Cells(16, 1).Value = "メモリー番号"
                    .Cells(16, 2).Value = "鉄筋径"
                    ' The header cells merged here, B:C, F:G and I:J, match the per-row merges in
                    ' the loop below, so each data value sits under its heading.
                    Me.SetMerge(.range("B16:C16"))

                    .Cells(16, 4).Value = "設定値"
                    .Cells(16, 5).Value = "変位値"
                    .Cells(16, 6).Value = "測定値"
                    Me.SetMerge(.range("F16:G16"))
                    .Cells(16, 8).Value = "良･否"
                    .Cells(16, 9).Value = "検査日時"
                    Me.SetMerge(.range("I16:J16"))
                    .Cells(16, 11).Value = "作業者"

                    .Range("A16:K16").Interior.ColorIndex = 6

                    meiRow = 17
                    ' The grid's DataSource must be a DataView; otherwise TryCast yields Nothing
                    ' and reading Table throws into the Catch. Table is the underlying DataTable,
                    ' so rows are exported in table order and not in the view's sort or filter.
                    dv = TryCast(fMain.dgvOutMeaData.DataSource, DataView)
                    table = dv.Table

                    For s = 0 To table.Rows.Count - 1
                        .Cells(meiRow + s, 1).Value = table.Rows(s).Item("totalshimecnt")
                        .Cells(meiRow + s, 2).Value = table.Rows(s).Item("ptno")
                        Me.SetMerge(.range(.Cells(meiRow + s, 2), .Cells(meiRow + s, 3)))

                        ' Each measurement's address picks its settings row as address - 1, so
                        ' address 1 reads settings row 0. An address outside 1 to rowCount throws,
                        ' which ends the export in the Catch block.
                        .Cells(meiRow + s, 4).Value = setStr(table.Rows(s).Item("address") - 1, 0)
                        .Cells(meiRow + s, 5).Value = table.Rows(s).Item("rnddata")
                        .Cells(meiRow + s, 6).Value = table.Rows(s).Item("meadata")
                        Me.SetMerge(.range(.Cells(meiRow + s, 6), .Cells(meiRow + s, 7)))

                        ' Judges each measurement against the low setting of its settings row,
                        ' using the table's column at index 2. For example, 30 against a setting
                        ' of 25 writes 良 and 20 writes 否; a 否 cell is then given colour index 22.
                        .Cells(meiRow + s, 8).Value = IIf(table.Rows(s).Item(2) >= setStr(table.Rows(s).Item("address") - 1, 0), "良", "否")

                        .range(.Cells(meiRow + s, 8), .Cells(meiRow + s, 8)).HorizontalAlignment = xlCenter
                        If .Cells(meiRow + s, 8).Value = "否" Then
                            .Cells(meiRow + s, 8).Interior.ColorIndex = 22
                        End If


                        .Cells(meiRow + s, 9).Value = table.Rows(s).Item("shimetime")
                        Me.SetMerge(.range(.Cells(meiRow + s, 9), .Cells(meiRow + s, 10)))

                        ' The worker name also comes from the settings row chosen by address, not
                        ' from the measurement row.
                        .Cells(meiRow + s, 11).Value = setStr(table.Rows(s).Item("address") - 1, 2)
                        .range(.Cells(meiRow + s, 11), .Cells(meiRow + s, 11)).HorizontalAlignment = xlCenter

                        fMain.ProgressBar1.Value = fMain.ProgressBar1.Value + 1
                    Next

                End If

                ' Column widths are set even when no settings rows exist, so an empty export still
                ' has the usual layout.
                .Columns("A:A").ColumnWidth = 11.13
                .Columns("B:C").ColumnWidth = 7.25
                .Columns("D:E").ColumnWidth = 7.25
                .Columns("F:K").ColumnWidth = 7.25

            End With

            ' Excel is only made visible, and the workbook stays unsaved for the user to save or
            ' close.
            xlApp.visible = True

        Catch ex As Exception
            MsgBox(ex.Message)
            QuitExcel(xlApp)
        Finally
            ' Runs after both success and failure, so the progress bar and the wait cursor never
            ' stay on screen.
            fMain.ProgressBar1.Visible = False
            fMain.Cursor = Cursors.Default

        End Try

    End Sub

    Public Overrides Sub WriteCsvMemory()

    End Sub

    ''' <summary>
    ''' セルを結合する
    ''' </summary>
    ''' <param name="r"></param>
    ''' <remarks></remarks>
    Private Sub SetMerge(ByVal r As Object)

        ' Every merged range is also centred, with xlCenter standing in for the Excel constant of
        ' that name.
        With r
            .mergeCells = True
            .HorizontalAlignment = xlCenter 'xlCenter
        End With

    End Sub

    Public Overrides Function ConvertMeaData(ByVal d As String) As String
        ' Removes every hyphen from the measurement text, so "-12.5" becomes "12.5" and a negative
        ' reading is stored without its sign.
        Return d.Replace("-", "")
    End Function

    Public Overrides Function ConvertRndData(ByVal d As String) As String
        ' Movement data are passed through unchanged.
        Return d
    End Function

    ''' <summary>
    ''' 出力データにアンカープロの条件にあう値を表示します。
    ''' </summary>
    ''' <param name="inWrenchMode"></param>
    ''' <remarks></remarks>
    Public Overrides Sub ChangeOutputTorqueLabel(ByVal inWrenchMode As Integer, ByVal inUcOutput4 As ucOutput4, ByVal inUcOutput8 As ucOutput8, inUcOutput16 As ucOutput16)

    End Sub

    ''' <summary>
    ''' 出力データグリッドビューのカラム表示内容の変更
    ''' </summary>
    ''' <param name="inWrenchMode"></param>
    ''' <remarks></remarks>
    Public Overrides Sub ChangeGridColumn(ByVal inWrenchMode As Integer)

        With fMain.dgvOutMeaData

            ' The three angle-type modes show rnddata under a peak-angle heading, and every other
            ' mode hides it, including the device's own movement-distance column.
            Select Case inWrenchMode

                Case wrenchMode.angle, wrenchMode.nidojime, wrenchMode.nejiShime 'GREEN
                    .Columns("rnddata").HeaderText = "ピーク角度"
                    .Columns("rnddata").Visible = True

                Case Else

                    .Columns("rnddata").Visible = False

            End Select

        End With

    End Sub

    ''' <summary>
    ''' 出力項目名の変更
    ''' </summary>
    ''' <param name="inWrenchMode"></param>
    ''' <remarks></remarks>
    Public Overrides Sub ChangeOutputKoumokuName(ByVal inWrenchMode As Integer)

        ' Only the two load headers of dgvOutSettings are changed, using the same texts that
        ' ChangeKoumokuName sets.
        With fMain.dgvOutMeaData

            'アングルトルクの値列の項目名＆Visible
            'トルクの項目名
            fMain.dgvOutSettings.Columns("clmShimeLow1").HeaderText = "荷重設定値"
            'アングルトルクＨ
            fMain.dgvOutSettings.Columns("clmShimeHi1").HeaderText = "最大荷重値"
        End With

    End Sub

    ''' <summary>
    ''' 出力タブ表示項目及び、出力タブデータグリッドの表示を変更する。
    ''' </summary>
    ''' <param name="inWrenchMode"></param>
    ''' <remarks></remarks>
    Public Overrides Sub ChangeWirelessKoumokuName(ByVal inWrenchMode As Integer, ByVal inUcOutput4 As ucOutput4, ByVal inUcOutput8 As ucOutput8, inUcOutput16 As ucOutput16)

        ' Only the first control that is not Nothing, checked in the order 4, 8, 16, is
        ' relabelled; the 16 variant has no wrench-type label set, and both unit labels read kN in
        ' every variant.
        If Not inUcOutput4 Is Nothing Then
            inUcOutput4.lblWrenchType.Text = "型式"       '2段目ラベル1
            inUcOutput4.lblLowerTorque.Text = "荷重設定値"      '2段目ラベル2
            inUcOutput4.lblUpperTorque.Text = "最大荷重値"
            inUcOutput4.lblControlNo.Text = "検査回数"       '2段目ラベル3
            inUcOutput4.lblTotalCount.Text = "メモリー数"
            inUcOutput4.lblOperationDate.Text = "検査確定日時"
            inUcOutput4.lblTani.Text = "kN"
            inUcOutput4.lblAngleTani.Text = "kN"
        ElseIf Not inUcOutput8 Is Nothing Then
            inUcOutput8.lblWrenchType.Text = "型式"
            inUcOutput8.lblLowerTorque.Text = "荷重設定値"
            inUcOutput8.lblUpperTorque.Text = "最大荷重値"
            inUcOutput8.lblControlNo.Text = "検査回数"
            inUcOutput8.lblTotalCount.Text = "メモリー数"
            inUcOutput8.lblOperationDate.Text = "確定日時"
            inUcOutput8.lblTani.Text = "kN"
            inUcOutput8.lblAngleTani.Text = "kN"
        ElseIf Not inUcOutput16 Is Nothing Then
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
    ''' The body is empty, so the connection-settings dialog keeps its labels for this device.
    ''' </summary>
    Public Overrides Sub ChangeKoumokuConnectionSettings(ByVal f As frmConnectionSettings)

    End Sub

End Class
