' Stand-in for Microsoft Excel's automation server "Excel.Application", which the exports reach late
' bound through CreateObject("Excel.Application"); under Mono, CreateObject makes an instance of the
' class below by its ProgId. Excel can't be had here: the workbooks are real .xlsx workbooks kept
' through ClosedXML. Only the members the exports call are here; late binding matches their names
' without regard to case. Excel's window can't be shown either: Visible = True saves each workbook
' not yet saved as Excel\BookN.xlsx under the working directory, for the user to open.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Excel

    <ProgId("Excel.Application"), ComVisible(True)>
    Public Class Application

        Private ReadOnly books As New Workbooks()

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return books
            End Get
        End Property

        Public WriteOnly Property Visible As Boolean
            Set(ByVal value As Boolean)
                If value Then books.SaveUnsaved()
            End Set
        End Property

        ' No alert is ever shown here.
        Public WriteOnly Property DisplayAlerts As Boolean
            Set(ByVal value As Boolean)
            End Set
        End Property

        ' No Excel process runs here; as Excel does with DisplayAlerts False, workbooks not yet
        ' saved are left unsaved.
        Public Sub Quit()
        End Sub

        ' Excel takes paths with backslashes.
        Friend Shared Function MapPath(ByVal fileName As String) As String
            Return fileName.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

    End Class

    Public Class Workbooks

        Private ReadOnly books As New List(Of Workbook)

        ' A new workbook holds one sheet, Sheet1; one from a template holds the template's sheets.
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim xl As XLWorkbook
            If Template Is Nothing Then
                xl = New XLWorkbook()
                xl.AddWorksheet("Sheet1")
            Else
                xl = New XLWorkbook(Application.MapPath(CStr(Template)))
            End If
            Dim book As New Workbook(xl)
            books.Add(book)
            Return book
        End Function

        Friend Sub SaveUnsaved()
            For Each book As Workbook In books
                If Not book.saved Then
                    Dim folder As String = Path.Combine(Environment.CurrentDirectory, "Excel")
                    Directory.CreateDirectory(folder)
                    Dim n As Integer = 1
                    Do While File.Exists(Path.Combine(folder, "Book" & n & ".xlsx"))
                        n += 1
                    Loop
                    book.SaveAs(Path.Combine(folder, "Book" & n & ".xlsx"))
                End If
            Next
        End Sub

    End Class

    Public Class Workbook

        Friend ReadOnly xl As XLWorkbook
        Friend saved As Boolean
        Friend active As IXLWorksheet

        Friend Sub New(ByVal xl As XLWorkbook)
            Me.xl = xl
            active = xl.Worksheet(1)
        End Sub

        ' By position from 1, or by name.
        Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return New Worksheet(Me, xl.Worksheet(CStr(Index)))
                Return New Worksheet(Me, xl.Worksheet(CInt(Index)))
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return New Worksheet(Me, active)
            End Get
        End Property

        ' FileFormat 51 is xlOpenXMLWorkbook (.xlsx), the one format the exports save in; as in
        ' Excel, a name without an extension gets it.
        Public Sub SaveAs(ByVal Filename As String, Optional ByVal FileFormat As Integer = 51)
            Dim name As String = Application.MapPath(Filename)
            If Path.GetExtension(name) = "" Then name &= ".xlsx"
            xl.SaveAs(name)
            saved = True
        End Sub

    End Class

    Public Class Worksheet

        Private ReadOnly book As Workbook
        Private ReadOnly ws As IXLWorksheet

        Friend Sub New(ByVal book As Workbook, ByVal ws As IXLWorksheet)
            Me.book = book
            Me.ws = ws
        End Sub

        Public WriteOnly Property Name As String
            Set(ByVal value As String)
                ws.Name = value
            End Set
        End Property

        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Return New Range(ws.Cell(RowIndex, ColumnIndex).AsRange())
            End Get
        End Property

        ' An address such as "B24" or "A10:K13", or the two corner cells.
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                If Cell2 Is Nothing Then Return New Range(ws.Range(CStr(Cell1)))
                Return New Range(ws.Range(CType(Cell1, Range).r.FirstCell(), CType(Cell2, Range).r.LastCell()))
            End Get
        End Property

        ' Whole columns, such as "B:C".
        Public ReadOnly Property Columns(ByVal Index As String) As Range
            Get
                Return New Range(ws.Range(Index))
            End Get
        End Property

        ' As in Excel, the copy is named "name (2)", placed after the given sheet and made active.
        Public Sub Copy(ByVal After As Worksheet)
            Dim n As Integer = 2
            Do While book.xl.Worksheets.Contains(ws.Name & " (" & n & ")")
                n += 1
            Loop
            book.active = ws.CopyTo(ws.Name & " (" & n & ")", After.ws.Position + 1)
            book.active.SetTabActive()
        End Sub

        Public Sub Protect(ByVal Password As String)
            ws.Protect(Password)
        End Sub

        Public Sub Unprotect(ByVal Password As String)
            ws.Unprotect(Password)
        End Sub

        ' The exports set only xlNoSelection (-4142): no cell of the protected sheet can be selected.
        Public WriteOnly Property EnableSelection As Integer
            Set(ByVal value As Integer)
                ws.Protection.DisallowElement(XLSheetProtectionElements.SelectEverything)
            End Set
        End Property

        Public WriteOnly Property Visible As Boolean
            Set(ByVal value As Boolean)
                ws.Visibility = If(value, XLWorksheetVisibility.Visible, XLWorksheetVisibility.Hidden)
            End Set
        End Property

    End Class

    Public Class Range

        Friend ReadOnly r As IXLRange

        Friend Sub New(ByVal r As IXLRange)
            Me.r = r
        End Sub

        ' Text that reads as a number or date is stored as one, as Excel does; an empty cell gives
        ' Nothing.
        Public Property Value As Object
            Get
                If r.FirstCell().IsEmpty() Then Return Nothing
                Return r.FirstCell().Value
            End Get
            Set(ByVal value As Object)
                r.Value = value
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(r)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(r)
            End Get
        End Property

        ' The exports set only xlCenter (-4108).
        Public WriteOnly Property HorizontalAlignment As Integer
            Set(ByVal value As Integer)
                r.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
            End Set
        End Property

        Public WriteOnly Property MergeCells As Boolean
            Set(ByVal value As Boolean)
                If value Then r.Merge() Else r.Unmerge()
            End Set
        End Property

        ' Codes as a Japanese-language Excel reads them: "G/標準" is the General format.
        Public WriteOnly Property NumberFormatLocal As String
            Set(ByVal value As String)
                If value = "G/標準" Then
                    r.Style.NumberFormat.NumberFormatId = 0
                Else
                    r.Style.NumberFormat.Format = value
                End If
            End Set
        End Property

        Public WriteOnly Property ColumnWidth As Double
            Set(ByVal value As Double)
                r.Worksheet.Columns(r.RangeAddress.FirstAddress.ColumnNumber, r.RangeAddress.LastAddress.ColumnNumber).Width = value
            End Set
        End Property

    End Class

    Public Class Interior

        Private ReadOnly r As IXLRange

        Friend Sub New(ByVal r As IXLRange)
            Me.r = r
        End Sub

        ' Excel colours are &HBBGGRR.
        Public WriteOnly Property Color As Integer
            Set(ByVal value As Integer)
                r.Style.Fill.BackgroundColor = XLColor.FromArgb(value And &HFF, (value >> 8) And &HFF, (value >> 16) And &HFF)
            End Set
        End Property

        ' Excel's palette numbers 1 to 56 are the workbook's indexed colours 8 to 63; -4142 (xlNone)
        ' removes the fill.
        Public WriteOnly Property ColorIndex As Integer
            Set(ByVal value As Integer)
                If value = -4142 Then
                    r.Style.Fill.PatternType = XLFillPatternValues.None
                Else
                    r.Style.Fill.BackgroundColor = XLColor.FromIndex(value + 7)
                End If
            End Set
        End Property

    End Class

    Public Class Borders

        Private ReadOnly r As IXLRange

        Friend Sub New(ByVal r As IXLRange)
            Me.r = r
        End Sub

        ' The exports set only xlContinuous (1): a thin line on every edge of every cell.
        Public WriteOnly Property LineStyle As Integer
            Set(ByVal value As Integer)
                r.Style.Border.OutsideBorder = XLBorderStyleValues.Thin
                r.Style.Border.InsideBorder = XLBorderStyleValues.Thin
            End Set
        End Property

    End Class

End Namespace
