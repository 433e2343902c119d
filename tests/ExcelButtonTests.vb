Imports ClosedXML.Excel

' J29 as the user runs it: download the memory of the clsAdrec stand-in's cable wrench (COM3/), then
' press the Excel button, which hands the grids to the build class's export.
Public Class ExcelButtonTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private ReadOnly answer As Timer = AnswerBoxes()
    Private f As frmMain

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(dir, "COM3"))
        File.WriteAllText(Path.Combine(dir, "COM3", "wrench.txt"), String.Join(vbLf, "txtType=RTW-100", "txtName=LINE1", "txtCode=U1",
            "txtAria=10-30", "txtModel=1RTW", "txtModelSub=A", "txtTani=N･m", "intPt=1", "intBatPower=3", "dataLow=10,20", "dataHi=20,30",
            "dataCnt=2,2", "dataMemo=1,1", "rec=1,1,15.5,0,2024/05/01 09:00:00", "rec=1,2,26.5,0,2024/05/01 09:01:00",
            "rec=2,1,25.5,0,2024/05/01 10:00:00", "rec=2,2,31.5,0,2024/05/01 10:01:00"))
        Directory.SetCurrentDirectory(dir)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        f.Dispose()
        answer.Dispose()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(dir, True)
    End Sub

    ' The main screen of the build class, connected by cable, with both patterns downloaded.
    Private Sub Download(ByVal buildClass As String)
        File.WriteAllText(Path.Combine(dir, "setting.ini"), "[setting]" & vbLf & "BuildClass=" & buildClass & vbLf & "ViewPattern=PT99" & vbLf & "MainteMode=Master" & vbLf)
        f = New frmMain()
        f.Show()
        f.xmlSetting.CableWrenchPortNo = "3"
        f.mnConnect.PerformClick()
        WaitFor(Function() f.txtSetWrenchName.Text = "LINE1" AndAlso f.Enabled)
        f.mnOutPutOpe.PerformClick()
        f.tabOut.SelectedTab = f.t2
        f.mnReadData.PerformClick()
        WaitFor(Function() f.dgvOutSettings.Rows.Count = 2 AndAlso f.lblStatus.Text = RENSATO.NET.My.Resources.msgReadEnd)
    End Sub

    Private Function Shown() As IXLWorksheet
        Return New XLWorkbook(Path.Combine(dir, "Excel", "Book1.xlsx")).Worksheet(1)
    End Function

    ' The torque layout, labelled with the output grid's headers as the build class named them.
    <Theory>
    <InlineData("CRensato")>
    <InlineData("CDpw")>
    Public Sub ExcelButtonExportsTheDownload(ByVal buildClass As String)
        Download(buildClass)
        f.mnExcel.PerformClick()
        Dim ws = Shown()
        Assert.Equal({RENSATO.NET.My.Resources.Lowertorque & "：", RENSATO.NET.My.Resources.Uppertorque & "："}, {ws.Cell(4, 1).Value, ws.Cell(5, 1).Value})
        Assert.Equal(New Object() {20.0, 15.5, 26.5}, {ws.Cell(5, 2).Value, ws.Cell(15, 2).Value, ws.Cell(15, 3).Value})
        Assert.Equal(New Object() {30.0, 31.5}, {ws.Cell(23, 2).Value, ws.Cell(33, 3).Value})
    End Sub

    ' TransferType CSV: one block per settings row, each with its own row's readings.
    <Fact>
    Public Sub RtwCsvBlocksFollowTheirSettingsRows()
        Download("CRtw")
        f.xmlSetting.TransferType = "CSV"
        f.tsExcel.PerformClick()
        Dim ws = Shown()
        Assert.Equal(New Object() {15.5, 26.5, 25.5, 31.5}, {ws.Cell(5, 2).Value, ws.Cell(6, 2).Value, ws.Cell(8, 2).Value, ws.Cell(9, 2).Value})
        Assert.Equal(New Object() {"PT01", "PT02"}, {ws.Cell(5, 4).Value, ws.Cell(8, 4).Value})
    End Sub

    ' No worker is set after a download; the load test is still written.
    <Fact>
    Public Sub Apc2ExportsWithoutWorkers()
        Download("CApc2")
        f.mnExcel.PerformClick()
        Dim ws = Shown()
        Assert.Equal(New Object() {15.5, 31.5, "良"}, {ws.Cell(17, 6).Value, ws.Cell(20, 6).Value, ws.Cell(20, 8).Value})
    End Sub

End Class
