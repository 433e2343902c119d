Imports Res = RENSATO.NET.My.Resources.Resources

' Wrench jobs through frmMain's own handlers, with the clsAdrec stand-in's wrench files:
' COM3/ holds one cable wrench, COM4/ two wireless wrenches (ids 1 and 2).
Public Class WrenchTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own folder, wrench files
    ''' and form.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Tests rewrite, extend or delete this file to change what the cable wrench answers.
    ''' </summary>
    Private ReadOnly cable As String = Path.Combine(dir, "COM3", "wrench.txt")
    ''' <summary>
    ''' Started in the constructor and disposed last, this timer answers every modal box a test
    ''' raises and keeps the box text in seen.
    ''' </summary>
    Private ReadOnly answer As Timer
    Private f As frmMain
    Private ReadOnly seen As New List(Of String)
    ''' <summary>
    ''' The timer reads this field at each tick through a lambda, so a test can set it just before
    ''' the file dialog opens.
    ''' </summary>
    Private fileAnswer As String

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(dir, "COM3"))
        Directory.CreateDirectory(Path.Combine(dir, "COM4"))
        File.WriteAllText(cable, Wrench("LINE1", 1))
        File.WriteAllText(Path.Combine(dir, "COM4", "a.txt"), Wrench("WL1", 1))
        File.WriteAllText(Path.Combine(dir, "COM4", "b.txt"), Wrench("WL2", 2))
        ' The working directory and the data folder both point at dir, so setting.ini,
        ' Setting.xml, bakup.dat and saved files all land where Dispose deletes them.
        Directory.SetCurrentDirectory(dir)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", dir)
        ' The timer is started before Open so that boxes shown while the form loads are answered
        ' too.
        answer = AnswerBoxes(seen, Function() fileAnswer)
        Open("CRensato")
    End Sub

    ' The master screen of the build class, its ports those of the stand-in.
    Private Sub Open(buildClass As String)
        File.WriteAllText(Path.Combine(dir, "setting.ini"), "[setting]" & vbLf & "BuildClass=" & buildClass & vbLf & "ViewPattern=PT99" & vbLf & "MainteMode=Master" & vbLf)
        f = New frmMain()
        f.Show()
        ' The ports are set after Show so they replace whatever the load took from Setting.xml; 3
        ' and 4 match the COM3 and COM4 folders.
        f.xmlSetting.CableWrenchPortNo = "3"
        f.xmlSetting.WirelessWrenchPortNo = "4"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        f.Dispose()
        answer.Dispose()
        ' The working directory is moved out of dir first, since dir is the folder being deleted.
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' The wrench data is key=value lines joined by LF. dataLow and dataHi give two patterns'
    ''' limits, each rec line is a stored result, live is a live reading, and cal holds values read
    ''' back by the calibration tests.
    ''' </summary>
    Private Shared Function Wrench(name As String, id As Integer) As String
        Return String.Join(vbLf, "# Stands in for one torque wrench (clsAdrec stand-in).", "txtType=RTW-100", "txtName=" & name,
            "txtCode=U1", "txtAria=10-30", "txtModel=1RTW", "txtModelSub=A", "txtTani=N･m", "txtVer=1.00",
            "txtDate=" & Now.ToString("yyyy/MM/dd HH:mm:ss"), "intPt=1", "intBatPower=3", "intChildID=" & id,
            "dataLow=10,20", "dataHi=20,30", "dataCnt=2,2", "dataMemo=1,1", "intSpan=500", "intChannel=11", "intDisp=150",
            "rec=1,1,15.5,0,2024/05/01 09:00:00", "rec=1,2,16.5,0,2024/05/01 09:01:00", "live=1,1,17.5,0", "cal=1200,15.2,30,0.5,12.5,15.2")
    End Function

    Private Sub Connect()
        f.mnConnect.PerformClick()
        ' The name appears once the wrench has been read, and Enabled comes back once the connect
        ' has ended.
        WaitFor(Function() f.txtSetWrenchName.Text = "LINE1" AndAlso f.Enabled)
    End Sub

    Private Sub ConnectWireless()
        f.mnWirelessConnect.PerformClick()
        ' Both flags set means both wrenches in COM4 have announced themselves.
        WaitFor(Function() f.bWireless(0) AndAlso f.bWireless(1))
    End Sub

    <Fact>
    Public Sub J4_ConnectReadsTheSettings()
        Connect()
        ' Row 0 shows pattern 1's low limit of 10, and row 1 shows pattern 2's high limit of 30.
        Assert.Equal("10", CStr(f.dgvSetSettings.Rows(0).Cells("shimetukelow").Value))
        Assert.Equal("30", CStr(f.dgvSetSettings.Rows(1).Cells("shimetukehi").Value))
        ' The count is two stored records; J19 shows that deleting the rec lines brings it to 0.
        Assert.Equal("2", f.txtSetTotalCount.Text)
    End Sub

    <Fact>
    Public Sub J4_ReconnectWithoutCablePort()
        Connect()
        f.xmlSetting.CableWrenchPortNo = "0"
        ' The second connect, now with port 0, gives msgNotSettingWireline as the only box of the
        ' test.
        f.mnConnect.PerformClick()
        Assert.Equal(Res.msgNotSettingWireline, seen.Single())
        ' The old port is closed, so nothing is offered as connected.
        Assert.Equal(Res.ConFailure, f.tsText.Text)
        Assert.False(f.mnReadData.Enabled)
    End Sub

    <Fact>
    Public Sub J15_ReadShowsTheWrenchAsItIsNow()
        Connect()
        ' The name is changed in the file behind the open connection, so the read must show LINE2
        ' rather than what the connect read.
        File.WriteAllText(cable, ReadShared(cable).Replace("txtName=LINE1", "txtName=LINE2"))
        f.mnReadData.PerformClick()
        WaitFor(Function() f.txtSetWrenchName.Text = "LINE2")
    End Sub

    <Fact>
    Public Sub J18_WrittenSettingsReadBack()
        Connect()
        f.txtSetWrenchName.Text = "NEWNAME"
        ' Pattern 1's high limit becomes 25; the written dataHi keeps pattern 2's 30 and ends in a
        ' 0.
        f.dgvSetSettings.Rows(0).Cells("shimetukehi").Value = 25
        f.mnWriteData.PerformClick()
        WaitFor(Function() f.lblStatus.Text = RENSATO.NET.My.Resources.msgWriteEnd)
        Assert.Contains("txtName=NEWNAME", ReadShared(cable))
        Assert.Contains("dataHi=25,30,0", ReadShared(cable))
        ' Clearing the name first means the wait below can pass only through a fresh read.
        f.txtSetWrenchName.Text = ""
        f.mnReadData.PerformClick()
        WaitFor(Function() f.txtSetWrenchName.Text = "NEWNAME")
    End Sub

    ' A date other than today, once confirmed, still leaves the advance alarms to be checked.
    <Fact>
    Public Sub J18_ConfirmedDateStillChecksTheAlarms()
        Connect()
        ' The same index in both alarm combos raises ValAdvanceAlerm1, as J17 shows, so seen is
        ' cleared to count only the write's own messages.
        f.cmbYokoku1.SelectedIndex = 3
        f.cmbYokoku2.SelectedIndex = 3
        f.txtSetNichiji.Text = Now.AddDays(-1).ToString()
        seen.Clear()
        f.mnWriteData.PerformClick()
        ' The date question comes first and is answered Yes, and the alarm check then still runs.
        Assert.Equal({Res.msgDateCheck, Res.ValAdvanceAlerm1}, seen)
    End Sub

    <Fact>
    Public Sub J16_TheClickedRowIsEdited()
        Connect()
        Dim shown As String = Nothing
        ' Row 2 has no settings yet, so the dialog shows 0; the edit must land in row 2 and not in
        ' the row selected before the click.
        ClickCell(Of frmSetting)(f.dgvSetSettings, "shimetukelow", 2,
                                 Sub(d)
                                     shown = d.Text & " " & d.txt2.Text
                                     d.txt1.Text = "30" : d.txt2.Text = "40"
                                     d.btnOK.PerformClick()
                                 End Sub)
        Assert.Equal("パターン3 設定 0", shown)
        ' Rows 0 and 2 are read as low/high pairs: row 0 keeps 10 and 20, and row 2 takes 30 and
        ' 40.
        Assert.Equal({"10", "20", "30", "40"}, {0, 2}.SelectMany(Function(i) {CStr(f.dgvSetSettings.Rows(i).Cells("shimetukelow").Value), CStr(f.dgvSetSettings.Rows(i).Cells("shimetukehi").Value)}))
    End Sub

    ' CApc2 keeps its displacement (dataRnd) in the torque tab's 設定変位値.
    <Fact>
    Public Sub J15_J18_Apc2Displacement()
        ' The displacement is added to the file, and the form is then reopened with the CApc2
        ' build class before connecting.
        File.AppendAllText(cable, vbLf & "dataRnd=3,4")
        f.Close()
        Open("CApc2")
        Connect()
        Assert.Equal({"3", "4"}, {0, 1}.Select(Function(i) CStr(f.dgvSetSettings.Rows(i).Cells("snug").Value)))
        ' Row 1's low column still shows dataLow's second value, 20.
        Assert.Equal("20", CStr(f.dgvSetSettings.Rows(1).Cells("shimetukelow").Value))
        f.dgvSetSettings.Rows(0).Cells("snug").Value = 5
        f.mnWriteData.PerformClick()
        WaitFor(Function() f.lblStatus.Text = RENSATO.NET.My.Resources.msgWriteEnd)
        ' Only the first displacement changes: 3,4 is written back as 5,4,0.
        Assert.Contains("dataRnd=5,4,0", ReadShared(cable))
    End Sub

    <Fact>
    Public Sub J19_DeleteClearsTheStoredRecords()
        Connect()
        f.mnDeleteData.PerformClick()
        ' The records leave the file, and the form then shows a count of 0 with its tool strip
        ' enabled again.
        WaitFor(Function() Not ReadShared(cable).Contains("rec="))
        WaitFor(Function() f.txtSetTotalCount.Text = "0" AndAlso f.ToolStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub J20_SleepAndWake()
        ConnectWireless()
        f.cmbID.SelectedIndex = 0
        f.btnSleepOn.PerformClick()
        ' Sleep clears wrench 1's announced flag and disables the mode-change item.
        WaitFor(Function() Not f.bWireless(0) AndAlso Not f.tsChangeMode.Enabled)
        ' The tool strip is disabled by hand so that the wait below proves waking enables it
        ' again.
        f.ToolStrip1.Enabled = False
        f.btnSleepOff.PerformClick()
        WaitFor(Function() f.ToolStrip1.Enabled AndAlso f.tsReadData.Enabled)
    End Sub

    <Fact>
    Public Sub J22_DownloadFillsTheGrids()
        Connect()
        Download()
        ' There are two rows for the two rec lines. lblStatus is checked too, so the whole read
        ' has ended.
        WaitFor(Function() f.dgvOutMeaData.Rows.Count = 2 AndAlso f.lblStatus.Text = RENSATO.NET.My.Resources.msgReadEnd)
        Assert.Equal(1, f.dgvOutSettings.Rows.Count)
        Assert.Equal("16.5", CStr(f.dgvOutMeaData.Rows(1).Cells("meadata").Value))
    End Sub

    <Fact>
    Public Sub J23_LiveResultArrives()
        Connect()
        f.mnOutPutOpe.PerformClick()
        f.tabOut.SelectedTab = f.t1
        f.xmlSetting.ViewTime = "1"
        ' The free word typed here is copied into the live row.
        f.txtOutFreeWord.Text = "LOT7"
        ' The reading keeps its own pattern and time, whatever the last read left in intPt and txtDate.
        f.rensato.intPt = 255
        f.rensato.txtDate = New Date(1800, 1, 1)
        f.rOnline_on.Checked = True
        f.btnChange.PerformClick()
        WaitFor(Function() f.dgvOutMeaData.Rows.Count = 1)
        Assert.Equal("17.5", CStr(f.dgvOutMeaData.Rows(0).Cells("meadata").Value))
        Assert.IsType(Of Date)(f.dgvOutMeaData.Rows(0).Cells("shimetime").Value)
        Assert.IsType(Of String)(f.dgvOutMeaData.Rows(0).Cells("ptno").Value)
        Assert.Equal("LOT7", CStr(f.dgvOutMeaData.Rows(0).Cells("freeWord").Value))
        ' After the view time the display goes back to zero on white.
        WaitFor(Function() f.txtMeaData.Text = "0.0" AndAlso f.txtMeaData.BackColor = Drawing.Color.White)
    End Sub

    <Fact>
    Public Sub J23_LiveResultsOfWirelessWrenchesInTheirSlots()
        ' These are set before connecting: with OrderWrenchId 2,1,3,4, wrench 2 fills slot 1 and
        ' wrench 1 fills slot 2, as the id labels confirm.
        f.xmlSetting.NumberOfWrench = "4"
        f.xmlSetting.OrderWrenchId = "2,1,3,4"
        f.xmlSetting.ViewTime = "1"
        ConnectWireless()
        f.cmbID.SelectedIndex = 0
        WaitFor(Function() f.tsReadData.Enabled)
        f.mnOutPutOpe.PerformClick()
        ' The online group is pressed on the page of tabOut that shows it, as the user finds it.
        SelectPageOf(f.tabOut, f.btnChange)
        f.rOnline_on.Checked = True
        f.btnChange.PerformClick()
        Dim slot = Function(i As Integer) CType(f.tbMain.Controls.Find("ucOutput4_" & i, True)(0), ucOutput4)
        ' Both wrench files carry the same live line, so both slots show 17.5.
        WaitFor(Function() slot(1).lblMeaData.Text = "17.5" AndAlso slot(2).lblMeaData.Text = "17.5")
        Assert.Equal("2", slot(1).lblWrenchId.Text)
        Assert.Equal("1", slot(2).lblWrenchId.Text)
        ' 17.5 lies between pattern 1's limits of 10 and 20, hence the normal colour.
        Assert.Equal(f.oBuild.dispOutputColorNormal, slot(1).lblMeaData.BackColor)
        ' After the view time each slot goes back to zero.
        WaitFor(Function() slot(1).lblMeaData.Text = "0.0" AndAlso slot(2).lblMeaData.Text = "0.0")
    End Sub

    ''' <summary>
    ''' Page t2 is selected so that the read menu fills the output grids with the stored records.
    ''' </summary>
    Private Sub Download()
        f.mnOutPutOpe.PerformClick()
        f.tabOut.SelectedTab = f.t2
        f.mnReadData.PerformClick()
    End Sub

    <Fact>
    Public Sub J22_StalledDownloadEndsWithTimeout()
        ' The wrench goes silent once it has taken the download command.
        Connect()
        ' Deleting the wrench file once the download command is acknowledged leaves the later
        ' requests unanswered.
        AddHandler f.rensato.OutChangeRcv, Sub(ByRef id As Integer, ByRef ack As String) File.Delete(cable)
        Download()
        WaitFor(Function() f.lblStatus.Text = Global.RENSATO.NET.My.Resources.msgTimeout)
        ' No row arrives before the timeout.
        Assert.Equal(0, f.dgvOutMeaData.Rows.Count)
    End Sub

    <Fact>
    Public Sub J22_WirelessDownloadWithNothingStored()
        ConnectWireless()
        f.cmbID.SelectedIndex = 0
        WaitFor(Function() f.tsReadData.Enabled)
        ' Wrench 1 answers each record with NACK; the test's handler goes ahead of the form's.
        Dim port = f.rensato
        ' The form's handlers are detached by emptying the field and attached again by restoring
        ' it, after the test's handler.
        f.rensato = Nothing
        AddHandler port.OutReadRcv, Sub(ByRef id As Integer, ByRef cmd As Integer, ByRef stus As Integer, ByRef ack As String) ack = "NACK"
        f.rensato = port
        Download()
        ' The end of the load resets the progress bar and gives the menus back.
        WaitFor(Function() f.ProgressBar1.Maximum = 0 AndAlso f.ToolStrip1.Enabled AndAlso f.lblStatus.Text = Res.msgReadEnd)
        ' With every record refused, both grids stay empty.
        Assert.Equal(0, f.dgvOutSettings.Rows.Count + f.dgvOutMeaData.Rows.Count)
    End Sub

    <Fact>
    Public Sub J27_ClearEmptiesTheOutputScreen()
        Connect()
        Download()
        ' Waiting for the wrench name too makes sure the whole load has ended before Clear.
        WaitFor(Function() f.dgvOutMeaData.Rows.Count = 2 AndAlso f.txtOutMeiWrenchName.Text = "LINE1")
        f.btnOutMeiClear.PerformClick()
        Assert.Equal(0, f.dgvOutSettings.Rows.Count)
        Assert.Equal(0, f.dgvOutMeaData.Rows.Count)
        ' Both boxes are joined, so one empty string means both are empty.
        Assert.Equal("", f.txtOutMeiWrenchName.Text & f.txtOutMeiOpenDataFile.Text)
    End Sub

    <Fact>
    Public Sub J13_AutoSaveAtItsTimeAndBackup()
        Connect()
        Download()
        WaitFor(Function() f.dgvOutMeaData.Rows.Count = 2)
        ' Hour and Minute come from Now below. Past second 55 the test first waits five seconds,
        ' so both values are read in the new minute rather than in one that may end before the
        ' timer checks.
        If Now.Second > 55 Then Threading.Thread.Sleep(5000)
        f.xmlSetting.AutoSaveUmu = True
        f.xmlSetting.AutoSavePath = dir
        f.xmlSetting.AutoSaveHour1 = Now.Hour
        f.xmlSetting.AutoSaveMinute1 = Now.Minute
        ' AutoSaveClear empties the grid after the save, which the last wait checks.
        f.xmlSetting.AutoSaveClear = True
        ' The options dialog is left with Cancel; the main form then takes up the auto-save times.
        Dim cancel As New Timer With {.Interval = 100}
        AddHandler cancel.Tick, Sub() Application.OpenForms.OfType(Of frmOption)().ToList().ForEach(Sub(o) o.btnCancel.PerformClick())
        cancel.Start()
        f.mnOption.PerformClick()
        cancel.Dispose()
        ' A 200 ms backup interval makes the timer check quickly.
        f.tmrBackup.Interval = 200
        WaitFor(Function() File.Exists(Path.Combine(dir, "Adrec", "AdrecNET", "bakup.dat")))
        ' The wait needs exactly one file whose name holds a space and ends in _0.dat, and an
        ' emptied grid.
        WaitFor(Function() Directory.GetFiles(dir, "* *_0.dat").Length = 1 AndAlso f.dgvOutMeaData.Rows.Count = 0)
    End Sub

    <Fact>
    Public Sub J31_MaintenanceReadAndWrite()
        Mante()
        ' Mante has already read the maintenance data, so the new name must reach the file.
        f.txtMainteWrenchName.Text = "M2"
        f.mnWriteData.PerformClick()
        WaitFor(Function() f.lblStatus.Text = RENSATO.NET.My.Resources.msgWriteEnd)
        Assert.Contains("txtName=M2", ReadShared(cable))
    End Sub

    <Fact>
    Public Sub J36_J37_Calibration()
        Connect()
        f.tsProofreadOpe.PerformClick()
        f.mnChangeMode.PerformClick()
        ' The mode change shows the first cal value, 1200, and the read then shows intSpan, 500.
        WaitFor(Function() f.txtPrfAd.Text = "1200")
        f.mnReadData.PerformClick()
        WaitFor(Function() f.txtPrfSpan.Text = "500")
        f.txtPrfSpan.Text = "510"
        f.mnWriteData.PerformClick()
        WaitFor(Function() f.lblStatus.Text = RENSATO.NET.My.Resources.msgWriteEnd)
        Assert.Contains("intSpan=510", ReadShared(cable))
    End Sub

    <Fact>
    Public Sub J37_CalibrationCsvInMissingFolder()
        Connect()
        f.tsProofreadOpe.PerformClick()
        ' The CSV goes to a folder that does not exist, which gives one message, and the CSV
        ' output stays off with its start caption.
        f.txtPrfCsv.Text = Path.Combine(dir, "missing", "prf.csv")
        f.btnPrfCsvOutput.PerformClick()
        Assert.Single(seen)
        Assert.Equal(RENSATO.NET.My.Resources.csvStart, f.btnPrfCsvOutput.Text)
        Assert.False(f.oBuild.blnPrfCsvOutput)
    End Sub

    <Fact>
    Public Sub J5_WirelessWrenchesAnnounceAndOneIsPicked()
        ConnectWireless()
        f.cmbID.SelectedIndex = 1
        WaitFor(Function() f.tsReadData.Enabled)
        f.mnReadData.PerformClick()
        WaitFor(Function() f.txtSetWrenchName.Text = "WL2" AndAlso f.mnWriteData.Enabled)
        ' Wrench 1 typed ("01": a text equal to an item would select it, which typing doesn't):
        ' wrench 2's settings can't be written to it.
        TypeId("01")
        Assert.False(f.mnWriteData.Enabled)
        ' 0 is no wireless ID.
        TypeId("0")
        Assert.Equal("", f.cmbID.Text)
    End Sub

    ' Types text into the ID combo and leaves it.
    Private Sub TypeId(text As String)
        ' Focus moves in, the text is set and focus moves away, so whatever runs on leaving the
        ' combo sees the typed text.
        f.cmbID.Focus()
        f.cmbID.Text = text
        f.txtSetWrenchName.Focus()
    End Sub

    <Fact>
    Public Sub J6_ModeChange()
        f.mnChangeMode.PerformClick()
        Assert.Equal({RENSATO.NET.My.Resources.msgNotConnect}, seen)
        Connect()
        ' The tool strip is disabled by hand so that the wait proves the mode change ended and
        ' gave it back.
        f.ToolStrip1.Enabled = False
        f.mnChangeMode.PerformClick()
        WaitFor(Function() f.ToolStrip1.Enabled)
        ' With the file gone the wrench no longer answers, so the next mode change fails, and both
        ' the status and the last message report it.
        File.Delete(cable)
        f.mnOutPutOpe.PerformClick()
        f.mnChangeMode.PerformClick()
        WaitFor(Function() f.tsText.Text = RENSATO.NET.My.Resources.msgConnectFailure)
        Assert.Equal(RENSATO.NET.My.Resources.msgNotConnectWrench, seen.Last())
    End Sub

    <Fact>
    Public Sub J10_J11_SystemTimeAndVersion()
        f.tsSystemTime.PerformClick()
        Assert.InRange(CDate(f.txtSetNichiji.Text), Now.AddSeconds(-5), Now)
        f.mnInfo.PerformClick()
        Assert.Equal("Ver." & GetType(frmMain).Assembly.GetName().Version.ToString(), seen.Single())
    End Sub

    <Fact>
    Public Sub J12_QuitStoresModeSavesDataAndClosesThePort()
        Connect()
        Download()
        WaitFor(Function() f.dgvOutMeaData.Rows.Count = 2)
        f.xmlSetting.AutoSaveUmu = True
        f.xmlSetting.AutoSavePath = dir
        ' Nidojime is checked so that quitting stores StartWrenchMode 2 in Setting.xml.
        f.rdoNidojime.Checked = True
        ' The port object is kept in port before quit so the test can still send it a command
        ' after the form has quit.
        Dim port = f.rensato, ack As String = Nothing
        f.mnQuit.PerformClick()
        f.rensato = Nothing
        Assert.Equal(RENSATO.NET.My.Resources.msgAutoSave, seen.Single())
        Assert.True(File.Exists(Path.Combine(dir, "Adrec", "AdrecNET", "bakup.dat")))
        Assert.Single(Directory.GetFiles(dir, "* *"))
        Assert.Contains("<StartWrenchMode>2</StartWrenchMode>", File.ReadAllText(Path.Combine(dir, "Adrec", "AdrecNET", "Setting.xml")))
        AddHandler port.MeaChangeRcv, Sub(ByRef id As Integer, ByRef a As String) ack = a
        port.cmdMeaChange()
        WaitFor(Function() ack = "TOUT")
    End Sub

    <Fact>
    Public Sub J17_AdvanceAlarmCombos()
        ' Index 3 in alarm 2 sets its pattern combo to 1. The same index in alarm 1 then gives
        ' ValAdvanceAlerm1, and index 2 in alarm 3 gives valAdvanceAlerm3.
        f.cmbYokoku2.SelectedIndex = 3
        Assert.Equal(1, f.cmbYokokuPattrn2.SelectedIndex)
        f.cmbYokoku1.SelectedIndex = 3
        f.cmbYokoku3.SelectedIndex = 2
        Assert.Equal({RENSATO.NET.My.Resources.ValAdvanceAlerm1, RENSATO.NET.My.Resources.valAdvanceAlerm3}, seen)
        ' Pattern 0 puts alarm 2 back to index 0.
        f.cmbYokokuPattrn2.SelectedIndex = 0
        Assert.Equal(0, f.cmbYokoku2.SelectedIndex)
    End Sub

    <Fact>
    Public Sub J21_SettingsFile()
        ' A save that stops on its message before a read, or with no output data, leaves the
        ' free-word timer running.
        f.xmlSetting.FreeWordUmu = True
        f.tmrActive.Enabled = True
        f.mnOutPutOpe.PerformClick()
        f.tabOut.SelectedTab = f.t2
        ' On page t2 with no data, save gives msgNotExist; on the settings screen before any read,
        ' it gives msgNotReadSetting.
        f.mnSave.PerformClick()
        f.mnSettingOpe.PerformClick()
        f.mnSave.PerformClick()
        Assert.Equal({RENSATO.NET.My.Resources.msgNotExist, RENSATO.NET.My.Resources.msgNotReadSetting}, seen)
        Assert.True(f.tmrActive.Enabled)
        seen.Clear()
        Connect()
        ' The save's file dialog takes this name through the answering timer.
        fileAnswer = Path.Combine(dir, "a.set")
        f.mnSave.PerformClick()
        Assert.Equal({RENSATO.NET.My.Resources.msgEnd}, seen)
        ' Both edits are undone by opening the saved file: the name goes back to LINE1 and the
        ' high limit back to 20.
        f.txtSetWrenchName.Text = ""
        f.dgvSetSettings.Rows(0).Cells("shimetukehi").Value = 25
        f.mnOpen.PerformClick()
        Assert.Equal("LINE1", f.txtSetWrenchName.Text)
        Assert.Equal("20", CStr(f.dgvSetSettings.Rows(0).Cells("shimetukehi").Value))
    End Sub

    <Fact>
    Public Sub J24_OnlineCsv()
        ' Wireless wrench 1 runs an angle pattern (dataRnd set), wrench 2 a torque pattern.
        File.AppendAllText(Path.Combine(dir, "COM4", "a.txt"), vbLf & "dataRnd=30,0" & vbLf & "live=1,2,18.5,31")
        f.xmlSetting.NumberOfWrench = "4"
        f.xmlSetting.ViewTime = "0.3"
        ConnectWireless()
        f.cmbID.SelectedIndex = 0
        WaitFor(Function() f.tsReadData.Enabled)
        f.mnOutPutOpe.PerformClick()
        SelectPageOf(f.tabOut, f.btnChange)
        f.rOnline_on.Checked = True
        f.btnChange.PerformClick()
        fileAnswer = Path.Combine(dir, "online.csv")
        f.btnOutCsvOutput.PerformClick()
        Assert.Equal(RENSATO.NET.My.Resources.csvStop, f.btnOutCsvOutput.Text)
        ' Wrench 2's torque row comes last.
        WaitFor(Function() Text.RegularExpressions.Regex.IsMatch(ReadShared(fileAnswer), "(?m)^\d\d:\d\d:\d\d\.\d\d,17\.5\r?$"))
        ' Each CSV line starts with a time in hundredths of a second, and the angle row adds 31
        ' after 18.5.
        Assert.Matches("(?m)^\d\d:\d\d:\d\d\.\d\d,18\.5,31\r?$", ReadShared(fileAnswer))
        ' The slots' one-shot timers reset them before the form closes.
        WaitFor(Function() f.tbMain.Controls.OfType(Of ucOutput4).All(Function(u) u.lblMeaData.BackColor = Drawing.Color.White))
        ' A second press stops the output, which restores the start caption and clears the flag.
        f.btnOutCsvOutput.PerformClick()
        Assert.Equal(RENSATO.NET.My.Resources.csvStart, f.btnOutCsvOutput.Text)
        Assert.False(f.oBuild.blnOutCsvOutput)
    End Sub

    <Fact>
    Public Sub J25_SettingsRowShowsItsReadingsColoured()
        ' Pattern 1 takes two tightenings per address, so its third reading starts address 2.
        File.AppendAllText(cable, vbLf & "rec=1,3,25.5,0,2024/05/01 09:02:00" & vbLf & "rec=2,1,22.5,0,2024/05/01 09:03:00")
        Connect()
        Download()
        WaitFor(Function() f.dgvOutSettings.Rows.Count = 3 AndAlso f.lblStatus.Text = RENSATO.NET.My.Resources.msgReadEnd)
        Dim colours As New List(Of Drawing.Color)
        ' Reading FormattedValue raises CellFormatting for that cell, so colours.Last() is the
        ' colour of the very cell being read.
        AddHandler f.dgvOutMeaData.CellFormatting, Sub(s, e) If f.dgvOutMeaData.Columns(e.ColumnIndex).Name = "meadata" Then colours.Add(e.CellStyle.BackColor)
        Dim shown = Function(row As Integer)
                        ' Moving the current cell shows that row's readings in dgvOutMeaData.
                        f.dgvOutSettings.CurrentCell = f.dgvOutSettings.Rows(row).Cells("clmName")
                        colours.Clear()
                        Return String.Join(" ", f.dgvOutMeaData.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("meadata").FormattedValue & "/" & colours.Last().Name))
                    End Function
        Assert.Equal("22.5/White", shown(2))
        ' 25.5 is over pattern 1's high limit of 20, hence pink; 22.5 lies inside pattern 2's 20
        ' to 30 and stays white.
        Assert.Equal("25.5/Pink", shown(1))
        Assert.Equal("15.5/White 16.5/ffe9edf1", shown(0))
    End Sub

    <Fact>
    Public Sub J28_OutputDataFile()
        Connect()
        Download()
        WaitFor(Function() f.dgvOutMeaData.Rows.Count = 2 AndAlso f.lblStatus.Text = RENSATO.NET.My.Resources.msgReadEnd)
        ' The downloaded data is saved, the screen cleared and the file opened, which must bring
        ' back both readings and the wrench name.
        fileAnswer = Path.Combine(dir, "out.dat")
        f.mnSave.PerformClick()
        Assert.Equal({RENSATO.NET.My.Resources.msgEnd}, seen)
        f.btnOutMeiClear.PerformClick()
        f.mnOpen.PerformClick()
        Assert.Equal({"15.5", "16.5"}, f.dgvOutMeaData.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("meadata").Value)))
        Assert.Equal("LINE1", f.txtOutMeiWrenchName.Text)
        ' Connecting again clears the opened file before the wrench's data comes in.
        Connect()
        ' Both the opened file's name and its operation date are gone once Connect's wait has
        ' passed.
        Assert.Equal("", f.txtOutMeiOpenDataFile.Text & f.txtOutOperationDate.Text)
        Assert.Equal(0, f.dgvOutMeaData.Rows.Count)
    End Sub

    Private Sub Mante()
        Connect()
        f.mnMenteOpe.PerformClick()
        f.mnChangeMode.PerformClick()
        WaitFor(Function() f.mnReadData.Enabled)
        f.mnReadData.PerformClick()
        WaitFor(Function() f.txtMainteModel.Text = "1RTW" AndAlso f.lblSpan.Text = "500")
    End Sub

    <Fact>
    Public Sub J31_MaintenanceWriteIsChecked()
        Mante()
        ' A value over the range, zero and a non-number each give the 1-to-255 message naming the
        ' ID label.
        For Each id In {"300", "0", "x"}
            f.txtMainteID.Text = id
            f.mnWriteData.PerformClick()
            Assert.Equal(String.Format(Res.ValNumericRange1_255, f.lblMainteID.Text), seen.Last())
        Next
        f.txtMainteID.Text = "1"
        f.cmbModNoChild.SelectedItem = "RM240"
        f.txtPanId.Text = "7000"
        f.mnWriteData.PerformClick()
        ' 7000 exceeds 6553, so the write stops at its message and nothing reaches the file.
        Assert.Equal(String.Format(Res.ValNumericRange1_6553, f.lblPanIdWrench.Text), seen.Last())
        Assert.DoesNotContain("intModNo=2", ReadShared(cable))
        ' A PanId of 100 passes, and the module number is written.
        f.txtPanId.Text = "100"
        f.mnWriteData.PerformClick()
        WaitFor(Function() ReadShared(cable).Contains("intModNo=2"))
    End Sub

    <Fact>
    Public Sub J32_MaintenanceFileSavedAndOpened()
        Mante()
        fileAnswer = Path.Combine(dir, "mante.dat")
        f.mnSave.PerformClick()
        Assert.Equal(Res.msgEnd, seen.Last())
        f.txtMainteWrenchName.Text = "OTHER"
        f.lblSpan.Text = "0"
        f.mnOpen.PerformClick()
        Assert.Equal("LINE1", f.txtMainteWrenchName.Text)
        Assert.Equal("500", f.lblSpan.Text)
    End Sub

    <Fact>
    Public Sub J33_UnitListsWrenchTypesModuleShowsPanId()
        Mante()
        f.cmbMainteTani.SelectedItem = "kgf･m"
        Assert.Equal({"DPW-1k", "DPW-2.5k", "DPW-5k", "DPW-10k", "DPW-20k", "DPW-30k"}, f.cmbMainteWrenchType.Items.Cast(Of String))
        f.cmbModNoChild.SelectedItem = "RM240"
        ' The handler is called directly because setting SelectedItem in code does not raise
        ' SelectionChangeCommitted.
        f.cmbModNoChild_SelectionChangeCommitted(f.cmbModNoChild, EventArgs.Empty)
        Assert.True(f.txtPanId.Visible)
        f.cmbModNoChild.SelectedItem = "AM201"
        f.cmbModNoChild_SelectionChangeCommitted(f.cmbModNoChild, EventArgs.Empty)
        Assert.False(f.txtPanId.Visible)
        ' Hiding the PanId box also resets it to 0.
        Assert.Equal("0", f.txtPanId.Text)
    End Sub

    <Fact>
    Public Sub J34_ReceiverSettingsCheckedThenSent()
        f.mnMenteOpe.PerformClick()
        f.btnSetChannel.PerformClick()
        f.txtPanIdReciever.Text = "7000"
        f.btnSetPanId.PerformClick()
        f.btnSetDstid.PerformClick()
        f.btnChangeMode.PerformClick()
        f.xmlSetting.WirelessWrenchPortNo = "0"
        f.btnReadPanId.PerformClick()
        ' Five presses with nothing chosen are each stopped by their own check, in this order; the
        ' last needs a wireless port, and port 0 means none.
        Assert.Equal({Res.ValRecieverChNotSelect, String.Format(Res.ValNumericRange1_6553, f.lblPanIdReciever2.Text), Res.ValRecieverDstIdNotInput, Res.ValRecieverModeNotSelect, Res.msgPortNothing}, seen)
        ' The port can't open here: the command ends in ConnectError's text, the buttons back.
        f.xmlSetting.WirelessWrenchPortNo = "4"
        f.cmbMainteChReciever.SelectedIndex = 5
        f.btnSetChannel.PerformClick()
        WaitFor(Function() f.lblStatus.Text = Res.msgConnectFailure AndAlso f.btnSetChannel.Enabled)
    End Sub

    <Fact>
    Public Sub J35_EncryptionOnAndOff()
        Connect()
        f.mnMenteOpe.PerformClick()
        f.btnEnc_True.PerformClick()
        WaitFor(Function() ReadShared(cable).Contains("optEncryption=True"))
        f.btnEnc_False.PerformClick()
        WaitFor(Function() ReadShared(cable).Contains("optEncryption=False"))
    End Sub

    Private Sub Proofread()
        Connect()
        f.tsProofreadOpe.PerformClick()
        f.mnChangeMode.PerformClick()
        WaitFor(Function() f.txtPrfAd.Text = "1200")
        f.mnReadData.PerformClick()
        WaitFor(Function() f.txtPrfSpan.Text = "500")
    End Sub

    <Fact>
    Public Sub J36_CalibrationWriteIsChecked()
        Proofread()
        f.txtPrfSpan.Text = ""
        f.txtPrfAdjst.Text = "300"
        f.mnWriteData.PerformClick()
        ' Both faults come in one message, one line each, and focus goes to the first bad field.
        Assert.Equal(String.Format(Res.ValNoInput, f.lblPrfSpan.Text) & vbCrLf & String.Format(Res.ValNumericRange0_255, f.lblPrfAdjst.Text) & vbCrLf, seen.Last())
        Assert.True(f.txtPrfSpan.Focused)
        Assert.Contains("intSpan=500", ReadShared(cable))
    End Sub

    <Fact>
    Public Sub J38_AngleClearZeroGetGyroWarning()
        Proofread()
        WaitFor(Function() f.txtPrfAngle.Text = "12.5")
        f.btnAngleViewClear.PerformClick()
        Assert.Equal("0.0", f.txtPrfAngle.Text)
        f.txtPrfZero.Text = ""
        f.btnPrfGet.PerformClick()
        ' Get fills the zero with the AD value, 1200.
        Assert.Equal("1200", f.txtPrfZero.Text)
        f.chkPrfGyroZero.Checked = True
        seen.Clear()
        ' Only the uncheck gives msgGyroZero, since seen was cleared after the check.
        f.chkPrfGyroZero.Checked = False
        Assert.Equal(Res.msgGyroZero, seen.Single())
        ' With the file gone, clearing the angle data reports its message.
        File.Delete(cable)
        f.btnPrfClear.PerformClick()
        WaitFor(Function() seen.Contains(Res.msgDeleteAngleData))
    End Sub

    <Fact>
    Public Sub J39_CalibrationFileSavedAndOpened()
        Proofread()
        fileAnswer = Path.Combine(dir, "cal.dat")
        f.mnSave.PerformClick()
        Assert.Equal(Res.msgEnd, seen.Last())
        f.txtPrfSpan.Text = "1"
        ' Opening the saved file replaces the edited span with the saved 500.
        f.mnOpen.PerformClick()
        Assert.Equal("500", f.txtPrfSpan.Text)
    End Sub

End Class
