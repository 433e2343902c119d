Imports ClosedXML.Excel

' Excel exports (J29, J30) through the build classes' own methods; the Excel stand-in saves each
' workbook, which is opened here with ClosedXML.
Public Class ExcelTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private ReadOnly answer As Timer = AnswerBoxes()
    Private f As frmMain

    Public Sub New()
        Directory.CreateDirectory(dir)
        Directory.SetCurrentDirectory(dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        f.Dispose()
        answer.Dispose()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(dir, True)
    End Sub

    ' The build class joined to the main screen as frmMain_Load joins it (the torque layout), with one
    ' settings row (limits 10 to 50) when asked, and the readings 55, 5 and 20 of pattern PT01.
    Private Sub Open(ByVal buildClass As String, ByVal settings As Boolean)
        Dim build As CBuildClass = Activator.CreateInstance(GetType(CBuildClass).Assembly.GetType("RENSATO.NET." & buildClass))
        f = New frmMain()
        f.oBuild = build
        build.fMain = f
        build.rensato = New AdrecClassLibrary.clsAdrec()
        build.SetDataSurce()
        build.ChangeKoumokuName(0, 999)
        f.t2.Text = "Data"
        If settings Then build.dtSettingData.Rows.Add(1, 0, "PT01", 0, 0, 0, 10, 50, 3, "W1", "1", 0, "")
        Dim n As Integer = 0
        For Each v As Decimal In {55, 5, 20}
            n += 1
            build.dtOutputData.Rows.Add(1, "PT01", v, 0, New Date(2024, 5, 1, 9, n, 0), n, 0, n, 0, "PT01", "")
        Next
    End Sub

    ' The workbook that the Excel stand-in saved on being shown.
    Private Function Shown() As XLWorkbook
        Return New XLWorkbook(Path.Combine(dir, "Excel", "Book1.xlsx"))
    End Function

    Private Shared Function Fill(ByVal c As IXLCell) As Integer
        Return c.Style.Fill.BackgroundColor.Color.ToArgb() And &HFFFFFF
    End Function

    ' Readings in a band across the sheet: upper limit reached in red, below the lower in yellow.
    <Theory>
    <InlineData("CRensato")>
    <InlineData("CDpw")>
    Public Sub ExcelFormatMarksReadingsOutOfRange(ByVal buildClass As String)
        Open(buildClass, True)
        f.oBuild.WriteExcelFormat()
        Dim ws = Shown().Worksheet(1)
        Assert.Equal(50.0, ws.Cell(5, 2).Value)
        Assert.Equal(New Object() {1.0, 2.0, 3.0}, {ws.Cell(14, 2).Value, ws.Cell(14, 3).Value, ws.Cell(14, 4).Value})
        Assert.Equal(55.0, ws.Cell(15, 2).Value)
        Assert.Equal(&HFF8080, Fill(ws.Cell(15, 2)))
        Assert.Equal(&HFFFF99, Fill(ws.Cell(15, 3)))
        Assert.Equal(XLFillPatternValues.None, ws.Cell(15, 4).Style.Fill.PatternType)
        Assert.Equal("PT01", ws.Cell(14, 1).Value)
    End Sub

    ' One reading per row under the values of the settings row, times as dates.
    <Theory>
    <InlineData("CRensato")>
    <InlineData("CDpw")>
    Public Sub CsvFormatListsReadingsByRow(ByVal buildClass As String)
        Open(buildClass, True)
        f.oBuild.WriteCsvFormat()
        Dim ws = Shown().Worksheet(1)
        Assert.Equal("PT01", ws.Cell(8, 1).Value)
        Assert.Equal(New Object() {"PT01", 55.0, 5.0, 20.0}, {ws.Cell(13, 1).Value, ws.Cell(13, 2).Value, ws.Cell(14, 2).Value, ws.Cell(15, 2).Value})
        Assert.Equal(New Date(2024, 5, 1, 9, 1, 0), ws.Cell(13, 3).Value)
    End Sub

    ' A first settings row without readings keeps its whole block: the next row's header starts below it.
    <Theory>
    <InlineData(True, 2, 12, 30, 33)>
    <InlineData(False, 1, 8, 21, 26)>
    Public Sub RowWithoutReadingsKeepsItsHeader(ByVal excelFormat As Boolean, ByVal col As Integer, ByVal first As Integer, ByVal second As Integer, ByVal reading As Integer)
        Open("CRensato", False)
        f.oBuild.dtSettingData.Rows.Add(2, 0, "PT02", 0, 0, 0, 10, 50, 3, "W2", "2", 0, "")
        f.oBuild.dtSettingData.Rows.Add(1, 0, "PT01", 0, 0, 0, 10, 50, 3, "W1", "1", 0, "")
        If excelFormat Then f.oBuild.WriteExcelFormat() Else f.oBuild.WriteCsvFormat()
        Dim ws = Shown().Worksheet(1)
        Assert.Equal(New Object() {"PT02", "PT01", 55.0}, {ws.Cell(first, col).Value, ws.Cell(second, col).Value, ws.Cell(reading, 2).Value})
    End Sub

    ' Without settings rows the whole memory is listed from row 9.
    <Theory>
    <InlineData("CRensato")>
    <InlineData("CDpw")>
    Public Sub CsvMemoryListsTheWholeMemory(ByVal buildClass As String)
        Open(buildClass, False)
        f.oBuild.WriteCsvMemory()
        Dim ws = Shown().Worksheet(1)
        Assert.Equal(New Object() {55.0, 5.0, 20.0, 3.0}, {ws.Cell(9, 2).Value, ws.Cell(10, 2).Value, ws.Cell(11, 2).Value, ws.Cell(11, 7).Value})
        Assert.Equal(New Date(2024, 5, 1, 9, 3, 0), ws.Cell(11, 4).Value)
    End Sub

    ' PASS / FAIL against the upper limit, FAIL filled red; the CSV form has no title row.
    <Theory>
    <InlineData(True, 6)>
    <InlineData(False, 5)>
    Public Sub RtwJudgesAgainstTheUpperLimit(ByVal excelFormat As Boolean, ByVal first As Integer)
        Open("CRtw", True)
        If excelFormat Then f.oBuild.WriteExcelFormat() Else f.oBuild.WriteCsvFormat()
        Dim ws = Shown().Worksheet(1)
        Assert.Equal(New Object() {55.0, "FAIL", "PASS", "PASS"}, {ws.Cell(first, 2).Value, ws.Cell(first, 5).Value, ws.Cell(first + 1, 5).Value, ws.Cell(first + 2, 5).Value})
        Assert.Equal(&HFF8080, Fill(ws.Cell(first, 2)))
        Assert.Equal(XLFillPatternValues.None, ws.Cell(first + 1, 2).Style.Fill.PatternType)
        Assert.Equal(New Object() {"PT01", 10.0, 50.0, "W1"}, {ws.Cell(first, 4).Value, ws.Cell(first, 6).Value, ws.Cell(first, 7).Value, ws.Cell(first, 8).Value})
    End Sub

    ' Each block holds its own row's readings, also on a second export and after the user picked PT02.
    <Fact>
    Public Sub RtwBlocksHoldTheirOwnReadings()
        Open("CRtw", True)
        f.oBuild.dtSettingData.Rows.Add(2, 0, "PT02", 0, 0, 0, 10, 20, 2, "W2", "2", 0, "")
        f.oBuild.dtOutputData.Rows.Add(2, "PT02", 25, 0, New Date(2024, 5, 1, 10, 0, 0), 1, 0, 4, 0, "PT02", "")
        f.dgvOutSettings.Rows(1).Selected = True
        For Each book In {"Book1", "Book2"}
            f.oBuild.WriteExcelFormat()
            Dim ws = New XLWorkbook(Path.Combine(dir, "Excel", book & ".xlsx")).Worksheet(1)
            Assert.Equal(New Object() {55.0, 5.0, 20.0, "", 25.0, "FAIL"}, Enumerable.Range(6, 5).Select(Function(r) ws.Cell(r, 2).Value).Concat({ws.Cell(10, 5).Value}))
        Next
        f.txtOutMeiSeiban1.Text = "A"
        f.txtOutMeiSeiban2.Text = "1"
        f.oBuild.WriteDassenCsvFormat(dir)
        Dim csv = File.ReadAllLines(Path.Combine(dir, "-A-1.csv"), Encoding.GetEncoding("shift_jis"))
        Assert.Equal({"55", "5", "20", "25"}, csv.Skip(4).Select(Function(l) l.Split(","c)(1)))
        ' Dates as the Japanese culture writes them (test.sh runs in it).
        Assert.Equal("2024/05/01", csv(4).Split(","c)(2))
    End Sub

    ' Load tests: 良 when the reading reaches the set value (10), 否 filled; merged, bordered cells.
    <Theory>
    <InlineData("CApc", 16)>
    <InlineData("CApc2", 17)>
    Public Sub ApcJudgesAgainstTheSetValue(ByVal buildClass As String, ByVal first As Integer)
        Open(buildClass, True)
        f.oBuild.WriteExcelFormat()
        Dim ws = Shown().Worksheet(1)
        Assert.Equal(New Object() {"良", "否", "良"}, {ws.Cell(first, 8).Value, ws.Cell(first + 1, 8).Value, ws.Cell(first + 2, 8).Value})
        Assert.Equal(&HFF8080, Fill(ws.Cell(first + 1, 8)))
        Assert.Equal(XLFillPatternValues.None, ws.Cell(first, 8).Style.Fill.PatternType)
        Assert.Equal(&HFFFF00, Fill(ws.Cell(first - 1, 1)))
        Assert.Equal(55.0, ws.Cell(first, 6).Value)
        Assert.True(ws.Cell(first, 6).IsMerged())
        Assert.Equal(XLBorderStyleValues.Thin, ws.Cell(12, 5).Style.Border.LeftBorder)
    End Sub

    ' J30: the per-wrench CSVs counted per place into the template's sheet for the date.
    <Fact>
    Public Sub CalcCountsPassAndFailPerPlace()
        Open("CRtw", True)
        f.txtOutMeiWrenchType.Text = "JRTW-100"
        f.txtSetWrenchType.Text = "JRTW-100"
        For Each serial As String In {"1", "2"}
            f.txtOutMeiSeiban1.Text = "A"
            f.txtOutMeiSeiban2.Text = serial
            f.oBuild.WriteDassenCsvFormat(dir)
        Next
        ' The template is read from the start path, which under the test runner is the runner's folder.
        Dim template As String = Path.Combine(Application.StartupPath, "hinagata.xltx")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "hinagata.xltx"), template, True)
        Try
            f.oBuild.CalcCsvData(dir)
        Finally
            File.Delete(template)
        End Try
        Using wb As New XLWorkbook(Path.Combine(dir, "脱線防止ガード敷設.xlsx"))
            Assert.Equal(XLWorksheetVisibility.Hidden, wb.Worksheet("集計表").Visibility)
            Dim ws = wb.Worksheet(Replace(CStr(New Date(2024, 5, 1)), "/", ""))
            Assert.True(ws.Protection.IsProtected)
            Assert.Equal(New Object() {50.0, 10.0, 4.0, 2.0}, {ws.Cell("H24").Value, ws.Cell("H25").Value, ws.Cell("D25").Value, ws.Cell("D26").Value})
            Assert.Equal("JRTW-100", ws.Cell("E24").Value)
            Assert.Equal({"A-1", "A-2"}, {CStr(ws.Cell("H26").Value), CStr(ws.Cell("H27").Value)}.OrderBy(Function(x) x))
        End Using
    End Sub

End Class
