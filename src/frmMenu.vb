' Startup menu that reads setting.ini from the current working directory and either opens the main
' form straight away or shows a menu of wrench modes. Load first reads BuildClass, which picks the
' icon; an unknown value shows an error layout and stops. Next it reads ViewPattern and
' MainteMode. If Ctrl+Shift is held or the pattern is PT99, frmMain opens in master mode; if the
' pattern is PT1, it opens in torque mode; in both cases the menu then closes itself. Otherwise
' SetFormat lays out the panels, and each button opens its own modal frmMain built from the shared
' fields.
Imports AdrecClassLibrary
Imports System.Text
Public Class frmMenu

    'iniファイルのパス
    Dim iniFilePath As String

    'GetKeyState用スクリーン変数
    Dim startKey As Integer

    'メンテナンスモード
    Dim strMainteMode As String

    Dim strViewPattern As String

    Private Sub frmMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objForm04 As frmMain
        'iniファイルのパス
        Dim strBuffer As StringBuilder
        Dim strBuildClass As String
        ' The path comes from the process's current directory, not the executable's folder, so
        ' starting the program from another folder reads a different (or absent) setting.ini.
        iniFilePath = System.IO.Directory.GetCurrentDirectory() & "\setting.ini"

        strBuffer = New StringBuilder()
        ' The buffer size passed is a new StringBuilder's default capacity (16), unlike the 200
        ' used for the path keys further down.
        CBuildClass.GetPrivateProfileString("setting", "BuildClass", "default", strBuffer, strBuffer.Capacity, iniFilePath)
        lblBuildClass.Text = strBuffer.ToString()


        ' The label text is reused later as the build class handed to every frmMain, so it must
        ' hold the raw ini value.
        Select Case lblBuildClass.Text
            Case "CRensato"
                Me.Icon = My.Resources.adrec
            Case "CDpw"
                Me.Icon = My.Resources.adrec
            Case "CRtw"
                Me.Icon = My.Resources.rtw
            Case "CApc", "CApc2"
                Me.Icon = My.Resources.apc
            ' Any other value, including the fallback "default" when the key is missing, ends Load
            ' here. ViewPattern and MainteMode stay unread, and the only torque button left on
            ' screen is disabled.
            Case Else
                Me.Icon = My.Resources.adrec
                pnlPt1.Visible = True
                pnlPt2.Visible = False
                pnlPt3.Visible = False
                pnlRmt.Visible = False
                btnPt1Torque.Enabled = False
                lblErr.Visible = True
                Exit Sub
        End Select

        'setting.iniより表示モードのレベルをセットする
        strViewPattern = String.Empty
        strBuffer = New StringBuilder()
        CBuildClass.GetPrivateProfileString("setting", "ViewPattern", "default", strBuffer, strBuffer.Capacity, iniFilePath)
        strViewPattern = strBuffer.ToString()

        ' The form is created before the branch is chosen and is disposed unused at the else
        ' branch. startKey is the Keys.Control flag value if Ctrl is down at load, otherwise 0.
        objForm04 = New frmMain()
        'GetKeyState用スクリーン変数
        startKey = Control.ModifierKeys() And Keys.Control

        'setting.iniよりメンテナンスモードをセットする
        strBuffer = New StringBuilder()
        ' A missing MainteMode key yields "User".
        CBuildClass.GetPrivateProfileString("setting", "MainteMode", "User", strBuffer, strBuffer.Capacity, iniFilePath)
        strMainteMode = strBuffer.ToString()

        ' The view pattern is handed over before branching, so both direct-open paths carry it.
        objForm04.strViewPattern = strViewPattern

        'ShiftキーとCtrlキーが押されている場合は管理者画面表示
        '1.Ctrl+Shiftキーが押されている場合
        '2.表示レベルが「管理者」の場合
        If (Control.ModifierKeys() And (Keys.Shift Or Keys.Control)) = (Keys.Shift Or Keys.Control) Or strViewPattern = "PT99" Then

            'フォーム04を表示
            objForm04.strBuildClass = lblBuildClass.Text
            ' Masking with both flags and comparing requires each of them. Ctrl alone gives
            ' Control, which is not Shift Or Control, so the condition is false. Extra keys such
            ' as Alt do not matter. Unlike the button handlers, this path does not copy startKey.
            objForm04.startWrenchMode = CBuildClass.wrenchMode.master
            objForm04.strMainteMode = strMainteMode
            objForm04.rensato = New clsAdrec
            ' ShowDialog blocks until frmMain closes; the following Close ends the menu from
            ' inside Load, so the menu is never used in this path.
            objForm04.ShowDialog(Me)
            objForm04.Dispose()
            Me.Close()

        ElseIf strViewPattern = "PT1" Then

            'フォーム04を表示
            objForm04.strBuildClass = lblBuildClass.Text
            ' Same as the master path but in torque mode, which is what btnPt1Torque would open.
            objForm04.startWrenchMode = CBuildClass.wrenchMode.torque
            objForm04.strMainteMode = strMainteMode
            objForm04.rensato = New clsAdrec
            objForm04.ShowDialog(Me)
            objForm04.Dispose()
            Me.Close()

        Else
            objForm04.Dispose()
            '動作条件のリアルタイムモニタ起動モード確認処理
            Dim strLogoPath As String = String.Empty
            Dim strRmt As String = String.Empty
            strBuffer = New StringBuilder()
            ' Only the exact value "ON" later shows the real-time monitor panel.
            CBuildClass.GetPrivateProfileString("setting", "RealTimeMonitor", "default", strBuffer, strBuffer.Capacity, iniFilePath)
            strRmt = strBuffer.ToString()

            strLogoPath = String.Empty
            ' Path values get a 200-character buffer.
            strBuffer = New StringBuilder(200)
            CBuildClass.GetPrivateProfileString("setting", "LogoPath", "", strBuffer, strBuffer.Capacity, iniFilePath)

            strLogoPath = strBuffer.ToString()

            'ロゴ画像の設定
            If (0 < strLogoPath.Length) AndAlso (System.IO.File.Exists(strLogoPath)) Then
                ' The logo is replaced only when a non-empty path names an existing file;
                ' otherwise picLogo keeps its current image.
                picLogo.ImageLocation = strLogoPath
            End If
            Call SetFormat(strViewPattern, strRmt)

        End If

    End Sub

    ''' <summary>
    ''' Serves the torque buttons on all three panels. Each click builds a fresh frmMain and a new
    ''' clsAdrec, copies the menu's fields, waits for the modal form to close and disposes it; the
    ''' menu stays open.
    ''' </summary>
    Private Sub btnPt3Torque_Click(sender As Object, e As EventArgs) Handles btnPt3Torque.Click, btnPt2Torque.Click, btnPt1Torque.Click
        Dim objForm04 As New frmMain()
        objForm04.startKey = startKey
        objForm04.strBuildClass = lblBuildClass.Text
        objForm04.strMainteMode = strMainteMode
        objForm04.startWrenchMode = CBuildClass.wrenchMode.torque        'フォーム04を表示
        objForm04.strViewPattern = strViewPattern
        objForm04.rensato = New clsAdrec
        objForm04.ShowDialog(Me)
        objForm04.Dispose()
    End Sub

    ''' <summary>
    ''' Identical to the torque handler except for the angle wrench mode.
    ''' </summary>
    Private Sub btnPt3Angle_Click(sender As Object, e As EventArgs) Handles btnPt3Angle.Click
        Dim objForm04 As New frmMain()
        objForm04.startKey = startKey
        objForm04.strBuildClass = lblBuildClass.Text
        objForm04.strMainteMode = strMainteMode
        objForm04.startWrenchMode = CBuildClass.wrenchMode.angle        'フォーム04を表示
        objForm04.strViewPattern = strViewPattern
        objForm04.rensato = New clsAdrec
        objForm04.ShowDialog(Me)
        objForm04.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by the PT2 and PT3 buttons and identical to the torque handler except for the wrench
    ''' mode.
    ''' </summary>
    Private Sub btnPt3Nidojime_Click(sender As Object, e As EventArgs) Handles btnPt3Nidojime.Click, btnPt2Nidojime.Click
        Dim objForm04 As New frmMain()
        objForm04.startKey = startKey
        objForm04.strBuildClass = lblBuildClass.Text
        objForm04.strMainteMode = strMainteMode
        objForm04.startWrenchMode = CBuildClass.wrenchMode.nidojime        'フォーム04を表示
        objForm04.strViewPattern = strViewPattern
        objForm04.rensato = New clsAdrec
        objForm04.ShowDialog(Me)
        objForm04.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by the PT2 and PT3 buttons; opens frmMain in nejiShime mode.
    ''' </summary>
    Private Sub btnPt3Nejikensa_Click(sender As Object, e As EventArgs) Handles btnPt3Nejikensa.Click, btnPt2Nejikensa.Click
        Dim objForm04 As New frmMain()
        objForm04.startKey = startKey
        objForm04.strBuildClass = lblBuildClass.Text
        objForm04.strMainteMode = strMainteMode
        objForm04.startWrenchMode = CBuildClass.wrenchMode.nejiShime        'フォーム04を表示
        objForm04.strViewPattern = strViewPattern
        objForm04.rensato = New clsAdrec
        objForm04.ShowDialog(Me)
        objForm04.Dispose()
    End Sub


    Private Sub btnRtm_Click(sender As Object, e As EventArgs) Handles btnRtm.Click
        Dim p As Process
        Dim strRmtPath As String = String.Empty
        Dim strBuffer As StringBuilder
        'setting.iniよりリアルタイムモニタのパスを取得
        strRmtPath = String.Empty
        strBuffer = New StringBuilder(200)
        ' The path is read on every click, so a new path saved by btnRtmSetting applies without a
        ' restart.
        CBuildClass.GetPrivateProfileString("setting", "RealTimeMonitorPath", "default", strBuffer, strBuffer.Capacity, iniFilePath)

        strRmtPath = strBuffer.ToString()
        'リアルタイムモニタのパスがセットされていない場合はメッセージ表示
        If strRmtPath = "default" Or strRmtPath = String.Empty Then
            MsgBox("リアルタイムモニタのパスが設定されていません。" & vbCrLf & _
                   "「...」ボタンより設定してください。", MsgBoxStyle.Exclamation, "設定エラー")
            Exit Sub
        ElseIf IO.File.Exists(strRmtPath) = False Then
            MsgBox("リアルタイムモニタの実行ファイルが存在しません。" & vbCrLf & _
                   "「...」ボタンより再設定してください。", MsgBoxStyle.Exclamation, "設定エラー")
            Exit Sub
        End If

        p = Process.Start(strRmtPath)

        ' WaitForExit blocks the UI thread, so the menu does not respond until the monitor process
        ' exits.
        p.WaitForExit()
        p.Dispose()

    End Sub


    ''' <summary>
    ''' A cancelled dialog writes nothing. A chosen file is stored as a full path under
    ''' RealTimeMonitorPath for btnRtm_Click to read.
    ''' </summary>
    Private Sub btnRtmSetting_Click(sender As Object, e As EventArgs) Handles btnRtmSetting.Click
        Dim strPath As String = String.Empty
        Dim iRet As Integer
        Dim ofd As OpenFileDialog = New OpenFileDialog
        ofd.FileName = "リアルタイムモニタ.exe"
        ofd.InitialDirectory = "C:\Program Files (x86)\リアルタイムモニタ"
        ofd.Filter = "exeファイル(*.exe)|*.exe"
        ofd.FilterIndex = 1
        ofd.Title = "リアルタイムモニタの実行ファイルを選択してください"

        If ofd.ShowDialog() = DialogResult.OK Then
            ' Select a file dialog returns OK
            If ofd.SafeFileName <> "リアルタイムモニタ.exe" Then
                MsgBox("リアルタイムモニタの実行ファイルではありません。", MsgBoxStyle.Exclamation, "選択エラー")
                ofd.Dispose()
                Exit Sub
            End If
            iRet = CBuildClass.WritePrivateProfileString("setting", "RealTimeMonitorPath", ofd.FileName, iniFilePath)
        End If
        ofd.Dispose()

    End Sub

    ''' <summary>
    ''' Makes exactly one of the three mode panels visible. An unrecognised pattern falls back to
    ''' the PT1 panel with its torque button disabled and the error label shown, matching the
    ''' unknown-build layout in Load.
    ''' </summary>
    Private Sub SetFormat(ByVal inViewPattern As String, ByVal inRealTimeMonitor As String)
        Select Case inViewPattern
            Case "PT1"
                pnlPt1.Visible = True
                pnlPt2.Visible = False
                pnlPt3.Visible = False
                lblErr.Visible = False
            Case "PT2"
                pnlPt1.Visible = False
                pnlPt2.Visible = True
                pnlPt3.Visible = False
                lblErr.Visible = False
            Case "PT3"
                pnlPt1.Visible = False
                pnlPt2.Visible = False
                pnlPt3.Visible = True
                lblErr.Visible = False
            Case Else
                pnlPt1.Visible = True
                pnlPt2.Visible = False
                pnlPt3.Visible = False
                btnPt1Torque.Enabled = False
                lblErr.Visible = True
        End Select

        ' Only the exact string "ON" shows the monitor panel; "on", "default" or an empty value
        ' hide it.
        Select Case inRealTimeMonitor
            Case "ON"
                pnlRmt.Visible = True
            Case Else
                pnlRmt.Visible = False
        End Select

    End Sub

End Class
