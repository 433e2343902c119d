' Abstract base class holding the state shared by every build variant: a settings table and a
' measured-output table whose schemas the constructor builds, per-index arrays, display colors and
' a reference to the main form. Subclasses supply the mode-dependent labels, value conversions and
' Excel/CSV writers through the MustOverride members. Setting.xml is loaded by ReadXmlFile, which
' falls back to defaults when the file is missing or unreadable, and is written by SaveXmlFile;
' both go through fMain.xmlSetting. fMain must therefore be assigned before these, InitTmrOutput
' or SetDataSurce run. SetDataSurce wraps each table in a DataView, binds it to a grid on the main
' form and then formats that grid's columns by name.
Option Strict Off
Option Explicit On
Imports AdrecClassLibrary
Imports System.IO
Imports System.Text
Imports System.Drawing

''' <summary>
''' CBuildClass
''' </summary>
Partial Public MustInherit Class CBuildClass
    'コンストラクター
    Public Sub New()
        ' Settings table schema. SetDgvFormat looks up clmAddress, clmRnd, clmRndLow, clmRndHi,
        ' clmShimeLow1, clmShimeHi1 and clmShimeCnt by these exact names. If one is renamed, the
        ' lookup returns Nothing and setting its style throws.
        dtSettingData.Columns.Add("clmAddress", Type.GetType("System.Int32"))
        dtSettingData.Columns.Add("clmChangeValue", Type.GetType("System.Decimal"))
        dtSettingData.Columns.Add("clmName", Type.GetType("System.String"))
        dtSettingData.Columns.Add("clmRnd", Type.GetType("System.Decimal"))
        dtSettingData.Columns.Add("clmRndLow", Type.GetType("System.Decimal"))
        dtSettingData.Columns.Add("clmRndHi", Type.GetType("System.Decimal"))
        dtSettingData.Columns.Add("clmShimeLow1", Type.GetType("System.Decimal"))
        dtSettingData.Columns.Add("clmShimeHi1", Type.GetType("System.Decimal"))
        dtSettingData.Columns.Add("clmShimeCnt", Type.GetType("System.Int32"))
        dtSettingData.Columns.Add("clmWorker", Type.GetType("System.String"))
        dtSettingData.Columns.Add("clmPt", Type.GetType("System.String"))
        dtSettingData.Columns.Add("comid", Type.GetType("System.Int32"))
        dtSettingData.Columns.Add("clmCnnectWrench", Type.GetType("System.String"))

        ' Output table schema. The dgvOutMeaData branch of SetDgvFormat sizes and aligns these
        ' columns by name and hides comid, so names here and there must stay in step.
        dtOutputData.Columns.Add("address", Type.GetType("System.Int32"))
        dtOutputData.Columns.Add("ptno", Type.GetType("System.String"))
        dtOutputData.Columns.Add("meadata", Type.GetType("System.Decimal"))
        dtOutputData.Columns.Add("rnddata", Type.GetType("System.Decimal"))
        dtOutputData.Columns.Add("shimetime", Type.GetType("System.DateTime"))
        dtOutputData.Columns.Add("shimecnt1", Type.GetType("System.Int32"))
        dtOutputData.Columns.Add("shimecnt2", Type.GetType("System.Int32"))
        dtOutputData.Columns.Add("totalshimecnt", Type.GetType("System.Int32"))
        dtOutputData.Columns.Add("comid", Type.GetType("System.Int32"))
        dtOutputData.Columns.Add("pt", Type.GetType("System.String"))
        dtOutputData.Columns.Add("freeWord", Type.GetType("System.String"))

        ' The arrays are declared with upper bound 256, which gives 257 slots (0 to 256). The loop
        ' fills every slot so no RensatoOnlineProperty is left as Nothing.
        For i As Integer = 0 To 256
            rensatoOnlineOut(i) = New RensatoOnlineProperty()
            OutSettingsPt(i) = False
        Next i
    End Sub

    Dim flgFull As Boolean = False ' 解析結果バッファ・全線を受けたフラグ

    Public Const iDpw As Integer = 4
    Public fMain As frmMain

    Public bStartMode As Boolean = False
    ''' <summary>
    ''' RGB packs red, green and blue into an OLE color integer, and ColorTranslator.FromOle turns
    ''' it back into a Color. The three arguments therefore read as red, green and blue in that
    ''' order.
    ''' </summary>
    Public wrenchModeColorOn As Color = ColorTranslator.FromOle(RGB(52, 180, 212))
    Public wrenchModeColorOff As Color = ColorTranslator.FromOle(RGB(76, 132, 188))
    ''' <summary>
    ''' The Under, Upper and Normal colors for display, list and Excel output have no initializer,
    ''' so they hold Color.Empty until something assigns them.
    ''' </summary>
    Public dispOutputColorUnder As Color
    Public dispOutputColorUpper As Color
    Public dispOutputColorNormal As Color
    Public lstOutputColorUnder As Color
    Public lstOutputColorUpper As Color
    Public lstOutputColorNormal As Color
    Public xlsOutputColorUnder As Color
    Public xlsOutputColorUpper As Color
    Public xlsOutputColorNormal As Color
    Public rensato As clsAdrec

    'タイマーインスタンス
    Private WithEvents tmrSingleOutput As New Timer
    '出力グリッドタイマー(グリッド公開するので全部つくる)
    Dim tmrOutput(16) As Timer
    '計測データ
    Public dtOutputData As New DataTable
    'データテーブルビュー(ビューにデータ設定すると、画面通知がおおくなり0、処理が遅く＝取りこぼす)
    Public dtOutputDataView As DataView
    '設定データ
    Public dtSettingData As New DataTable
    'データテーブルビュー(同）
    Public dtSettingDataView As DataView
    '作業用設定データテーブル（データを比較するため利用）
    Public dtWorkSetting As DataTable
    '作業用出力データテーブル
    Public dtWorkOutput As DataTable
    'ICON
    Public meIcon As Icon
    '設定／計測
    Public rensatoOnlineOut(256) As RensatoOnlineProperty
    Public intOutputMode As Integer
    Public ucOutput() As Control

    Public blnPrfCsvOutput As Boolean
    Public blnOutCsvOutput As Boolean
    Public strOutCsvFileName As String
    Public timeStartTime As DateTime
    Public timeRelative As TimeSpan
    Public blnAllOutput As Boolean = False
    Public intBeforeWrenchMode As Integer = 0
    ''' <summary>
    ''' Per-user local application data folder plus a fixed subfolder. SaveXmlFile creates this
    ''' folder before writing Setting.xml into it.
    ''' </summary>
    Public SavePath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Adrec\AdrecNET"

    Public xmlSettingFileNm As String = "Setting.xml"
    ''' <summary>
    ''' Declared without a type, so under Option Strict Off it is an Object. Field initializers run
    ''' in declaration order, so SavePath and xmlSettingFileNm are already set when this is
    ''' computed. The path is fixed at construction, and changing either field afterwards does not
    ''' update it.
    ''' </summary>
    Public SettingNmPath = SavePath & "\" & xmlSettingFileNm
    ''' <summary>
    ''' 出力結果（各レンチ１台の出力結果時に記録）
    ''' </summary>
    ''' <remarks></remarks>
    Public OutSettingsPt(256) As Boolean


    ''' <summary>スレッド通知(解析スレッドにて実行)
    ''' カスタマイズ要）親のカスタマイズ
    ''' </summary>
    Public MustOverride Sub ChangeKoumokuName(inWrenchMode As Integer, intStartWrenchMode As Integer)

    ''' <summary>スレッド通知(解析スレッドにて実行)
    ''' </summary>
    Public MustOverride Sub WriteExcelFormat()

    ''' <summary>スレッド通知(解析スレッドにて実行)
    ''' </summary>
    Public MustOverride Sub WriteCsvFormat()

    ''' <summary>スレッド通知(解析スレッドにて実行)
    ''' </summary>
    Public MustOverride Sub WriteCsvMemory()

    ''' <summary>表示用に変換</summary>
    ''' <param name="d">実測値</param>
    ''' <returns>変換後の数値（文字列）</returns>
    Public MustOverride Function ConvertMeaData(ByVal d As String) As String

    ''' <summary>表示用に変換</summary>
    ''' <param name="d">実測値</param>
    ''' <returns>変換後の数値（文字列）</returns>
    Public MustOverride Function ConvertRndData(ByVal d As String) As String

    ''' <summary>機器設定画面の項目名を変更</summary>
    Public MustOverride Sub ChangeSettingKoumokuName(ByVal f As frmSetting)

    ''' <summary>機器設定を実行</summary>
    Public MustOverride Sub SetSetting(ByVal f As frmSetting)

    ''' <summary>接続設定画面（レンチ名の表示）</summary>
    Public MustOverride Sub ChangeKoumokuConnectionSettings(ByVal f As frmConnectionSettings)

    ''' <summary>運転モードに応じたグリッドの列している</summary>
    Public MustOverride Sub ChangeGridColumn(ByVal inWrenchMode As Integer)

    ''' <summary>トルクモニター欄のラベルを設定</summary>
    Public MustOverride Sub ChangeOutputTorqueLabel( _
        ByVal inWrenchMode As Integer, _
        ByVal inUcOutput4 As ucOutput4, _
        ByVal inUcOutput8 As ucOutput8, _
        ByVal inUcOutput16 As ucOutput16 _
    )

    ''' <summary>運転モードに応じた項目名に更新している</summary>
    Public MustOverride Sub ChangeOutputKoumokuName(ByVal inWrenchMode As Integer)

    ''' <summary>接続ウインドウに出力する項目名を設定している</summary>
    Public MustOverride Sub ChangeWirelessKoumokuName( _
        ByVal inWrenchMode As Integer, _
        ByVal inUcOutput4 As ucOutput4, _
        ByVal inUcOutput8 As ucOutput8, _
        ByVal inUcOutput16 As ucOutput16 _
    )

    ''' <summary>
    ''' Shared pass-through to PrivateProfile with the same arguments; the integer result is
    ''' returned unchanged.
    ''' </summary>
    Public Shared Function GetPrivateProfileString( _
        ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As String, _
        ByVal lpReturnedString As StringBuilder, _
        ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer
        Return PrivateProfile.GetPrivateProfileString(lpAppName, lpKeyName, lpDefault, lpReturnedString, nSize, lpFileName)
    End Function

    ''' <summary>
    ''' Shared pass-through to PrivateProfile.WritePrivateProfileString; its result is returned as
    ''' is.
    ''' </summary>
    Public Shared Function WritePrivateProfileString( _
        ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpString As String, _
        ByVal lpFileName As String) As Integer
        Return PrivateProfile.WritePrivateProfileString(lpAppName, lpKeyName, lpString, lpFileName)
    End Function


    ''' <summary>
    ''' 出力タイマー設定
    ''' </summary>
    ''' <remarks>タイマー毎にデータを保持する必要があるため</remarks>
    Public Sub InitTmrOutput()
        ' Creates 17 timers, indices 0 to 16, matching the upper bound of tmrOutput. Each TimerEx
        ' receives its own index i, and all of them share the tmrOutput_Tick handler. They start
        ' disabled. fMain.xmlSetting must already be loaded (ReadXmlFile) because the interval
        ' comes from it.
        For i = 0 To 16
            ' ViewTime is in seconds and is scaled to milliseconds. With the default ViewTime of 1
            ' the interval is 1 * 1000 = 1000 ms.
            tmrOutput(i) = New TimerEx(i) With {.Interval = fMain.xmlSetting.ViewTime * 1000, .Enabled = False}
            AddHandler tmrOutput(i).Tick, AddressOf tmrOutput_Tick
        Next
    End Sub

#Region "Setting.xml関連"

    ''' <summary>
    ''' xmlの初期値を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDefaultXmlFile()

        ' Default values, all assigned as strings. ReadXmlFile calls this when Setting.xml is
        ' missing or fails to deserialize, and then saves the result.
        fMain.xmlSetting.CableWrenchPortNo = "0"
        fMain.xmlSetting.WirelessWrenchPortNo = "0"
        fMain.xmlSetting.PtName = ""
        fMain.xmlSetting.Encryption = "False"
        fMain.xmlSetting.ViewTime = "1"
        fMain.xmlSetting.TransferType = "EXCEL"
        fMain.xmlSetting.SnugTorque = "5"
        fMain.xmlSetting.NumberOfWrench = "1"
        ' Default order lists ids 1 through 16, comma separated.
        fMain.xmlSetting.OrderWrenchId = "1,2,3,4,5,6,7,8,9,10,11,12,13,14,15,16"
        fMain.xmlSetting.SavePtName = ""
        fMain.xmlSetting.AutoSaveUmu = "False"
        fMain.xmlSetting.AutoSavePath = ""
        fMain.xmlSetting.AutoSaveClear = "False"
        fMain.xmlSetting.AutoSaveHour1 = ""
        fMain.xmlSetting.AutoSaveMinute1 = ""
        fMain.xmlSetting.AutoSaveHour2 = ""
        fMain.xmlSetting.AutoSaveMinute2 = ""
        fMain.xmlSetting.AutoSaveHour3 = ""
        fMain.xmlSetting.AutoSaveMinute3 = ""
        fMain.xmlSetting.StartWrenchMode = "0"
        fMain.xmlSetting.BackupTime = "5"
        fMain.xmlSetting.FreeWordUmu = "False"
        ' The default free word text comes from the project resources rather than a literal.
        fMain.xmlSetting.FreeWord = My.Resources.Remark
    End Sub

    ''' <summary>
    ''' xmlの書き込みを行う
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveXmlFile() As Boolean

        ' The serializer writes this root object, and its elemSetting carries the current
        ' fMain.xmlSetting.
        Dim root As New clsXmlTemplate.root

        'シリアル化用のXmlSerializerオブジェクトを作成
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(clsXmlTemplate.root))
        'ファイルを開く(存在しない場合は自動で作成する)
        Dim fileName As String = SettingNmPath

        root.elemSetting = fMain.xmlSetting

        Try
            ' File.Exists returns False for a directory path, so CreateDirectory runs on every
            ' save. CreateDirectory does nothing when the folder already exists, so existing files
            ' are kept.
            If File.Exists(SavePath) = False Then

                Directory.CreateDirectory(SavePath)

            End If

            'XMLファイルに出力保存
            Using fs As New System.IO.FileStream(fileName, IO.FileMode.Create)
                ' FileMode.Create truncates an existing file, so the whole file is replaced by the
                ' serialized root.
                serializer.Serialize(fs, root)
            End Using
            serializer = Nothing
            Return True

        Catch ex As Exception
            ' Any failure, whether creating the folder, opening the file or serializing, is shown
            ' to the user and reported as False. ReadXmlFile checks this result before retrying.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            serializer = Nothing
            root = Nothing
        End Try

    End Function

    ''' <summary>
    ''' xmlの読み込みを行う
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadXmlFile() As Boolean

        Dim root As New clsXmlTemplate.root

        'シリアル化用のXmlSerializerオブジェクトを作成
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(clsXmlTemplate.root))
        'ファイルを開く(存在しない場合は自動で作成する)
        Dim fileName As String = SettingNmPath

        Try
            Try
                ' A missing file is first filled with defaults and saved, so the open below finds
                ' a file to read. If that save failed, the open throws and the inner Catch handles
                ' it.
                If File.Exists(fileName) = False Then

                    'xmlの初期値を設定
                    SetDefaultXmlFile()
                    'xmlの書き込み
                    SaveXmlFile()

                End If

                'XMLファイルから読み込み、逆シリアル化する
                Using fs As New System.IO.FileStream(fileName, System.IO.FileMode.Open)
                    ' A malformed or mismatched file makes Deserialize throw, which lands in the
                    ' inner Catch.
                    root = CType(serializer.Deserialize(fs), clsXmlTemplate.root)
                End Using
            Catch ex As Exception
                'xmlの初期値で作り直して読み込み直す
                SetDefaultXmlFile()
                ' When the defaults cannot even be written, the method gives up with False instead
                ' of calling itself again.
                If Not SaveXmlFile() Then Return False
                ' Reads back the defaults just written, so an unreadable file ends up replaced by
                ' the default settings. The result of that call becomes this call's result.
                Return ReadXmlFile()
            End Try

            ' Replaces the main form's settings object with the one read from disk; the defaults
            ' set above are only kept through the file.
            fMain.xmlSetting = root.elemSetting

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Errors outside the inner block, such as on the assignment above, are shown and
            ' reported as False.
            serializer = Nothing
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Quits the hidden Excel that a failed export started, so no invisible instance keeps
    ''' running; alerts are off so that no unseen save prompt keeps it alive.
    ''' </summary>
    Protected Shared Sub QuitExcel(ByVal xls As Object)
        ' xls is late bound (Option Strict Off), so DisplayAlerts and Quit are resolved at run
        ' time. A Nothing reference is simply ignored.
        If xls IsNot Nothing Then
            xls.DisplayAlerts = False
            xls.Quit()
        End If
    End Sub

    ''' <summary>
    ''' DataSource関連付け
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetDataSurce()

        ' The grid is bound to a DataView over dtOutputData, not to the table itself; rows added
        ' to the table appear through the view.
        dtOutputDataView = New DataView(dtOutputData)
        fMain.dgvOutMeaData.DataSource = dtOutputDataView

        'SetFormatメソッドを呼ぶ
        SetDgvFormat(fMain.dgvOutMeaData)

        'データソースに使用するDataViewの作成（1行目）と関連付け
        dtSettingDataView = New DataView(dtSettingData)
        ' Same binding for the settings table. Each grid is formatted only after its DataSource is
        ' set, because the columns SetDgvFormat touches are the ones generated by the binding.
        fMain.dgvOutSettings.DataSource = dtSettingDataView
        'SetFormatメソッドを呼ぶ
        SetDgvFormat(fMain.dgvOutSettings)
    End Sub

    ''' <summary>
    ''' DataGridView設定（印字したい項目や編集可否など）
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <remarks></remarks>
    Private Sub SetDgvFormat(ByVal dgv As DataGridView)

        ' A grid with no columns, for example before binding generated them, is left alone so the
        ' by-name lookups below cannot fail.
        If dgv.Columns.Count = 0 Then Exit Sub

        With dgv
            ' Dispatches on the control's Name so one method formats both grids. A grid with any
            ' other name passes through unchanged.
            Select Case dgv.Name
                Case "dgvOutSettings"

                    .Columns("clmRnd").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("clmRndLow").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("clmRndHi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("clmShimeLow1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("clmShimeHi1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("clmShimeCnt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("clmAddress").Width = 75
                    .Columns("clmRnd").Width = 120

                    ' Header clicks never reorder the settings rows, because every column is made
                    ' non-sortable.
                    For Each gridcol As DataGridViewColumn In .Columns
                        gridcol.SortMode = DataGridViewColumnSortMode.NotSortable
                    Next
                Case "dgvOutMeaData"

                    ' comid stays in the table but is hidden from the measured-data grid.
                    .Columns("comid").Visible = False
                    .Columns("address").Width = 75
                    .Columns("ptno").Width = 90
                    .Columns("meadata").Width = 60
                    .Columns("rnddata").Width = 85
                    .Columns("shimetime").Width = 145
                    .Columns("shimecnt1").Width = 55
                    .Columns("shimecnt2").Width = 70

                    'CApc2の時の設定
                    If frmMain.strBuildClass = "CApc" Or frmMain.strBuildClass = "CApc2" Then
                        .Columns("totalshimecnt").Width = 100
                    Else
                        .Columns("totalshimecnt").Width = 60
                    End If
                    .Columns("freeWord").Width = 97

                    .Columns("meadata").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("rnddata").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("shimecnt1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("shimecnt2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("totalshimecnt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    ' As with the settings grid, every output column is made non-sortable, so rows
                    ' stay in the order they were added to the table.
                    For Each gridcol As DataGridViewColumn In .Columns
                        gridcol.SortMode = DataGridViewColumnSortMode.NotSortable
                    Next

            End Select
        End With
    End Sub
End Class
