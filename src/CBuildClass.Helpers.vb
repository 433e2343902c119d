' Works out a wrench mode (torque, angle, nidojime or nejiShime) from stored arrays, online
' arrays, grid column visibility or settings rows. The array and row versions check in the same
' order: a nonzero rnd value means angle, both low and high at zero means torque, and otherwise
' low picks nidojime before high picks nejiShime. Helpers convert DBNull or Nothing to blank, zero
' or False, and two pan id converters undo each other for ids 0 to 9999. TabPageManager hides and
' shows tabs by rebuilding the page list from a snapshot taken at construction.
Partial Public MustInherit Class CBuildClass

  Public Function ConfWrenchMode() As Integer

    Dim mode As Integer = WrenchMode.torque

    With fMain
      ' Reads the entry at intPt - 1, so intPt must be at least 1.
      If rensato.dataRnd(rensato.intPt - 1) <> 0 Then
        mode = WrenchMode.angle
      Else
        If rensato.dataRndLow(rensato.intPt - 1) = 0 And _
         rensato.dataRndHi(rensato.intPt - 1) = 0 Then
          mode = WrenchMode.torque
        Else
          If rensato.dataRndLow(rensato.intPt - 1) <> 0 Then
            mode = WrenchMode.nidojime
          ElseIf rensato.dataRndHi(rensato.intPt - 1) <> 0 Then
            mode = WrenchMode.nejiShime
          End If
        End If
      End If
    End With

    Return mode

  End Function

  Public Function ConfWrenchMode(ByVal id As Integer) As Integer

    Dim mode As Integer = WrenchMode.torque

    With fMain
      ' Same checks as the parameterless overload, applied to the online arrays at index id.
      If rensato.dataOnlineRnd(id) <> 0 Then
        mode = WrenchMode.angle
      Else
        If rensato.dataOnlineRndLow(id) = 0 And _
         rensato.dataOnlineRndHi(id) = 0 Then
          mode = WrenchMode.torque
        Else
          If rensato.dataOnlineRndLow(id) <> 0 Then
            mode = WrenchMode.nidojime
          ElseIf rensato.dataOnlineRndHi(id) <> 0 Then
            mode = WrenchMode.nejiShime
          End If
        End If
      End If
    End With

    Return mode

  End Function

  Public Function ConfWrenchModeFromGrid() As Integer

    ' An empty grid exits with the Integer default 0, which equals wrenchMode.torque.
    If fMain.dgvOutSettings.RowCount = 0 Then Exit Function

    Dim mode As Integer = WrenchMode.torque

    With fMain
      ' Only the first row is checked, and the first visible column decides the mode. If none of
      ' the three columns is visible, the mode stays torque.
      If fMain.dgvOutSettings.Rows(0).Cells("clmRnd").Visible Then
        mode = WrenchMode.angle
      ElseIf fMain.dgvOutSettings.Rows(0).Cells("clmRndLow").Visible Then
        mode = WrenchMode.nidojime
      ElseIf fMain.dgvOutSettings.Rows(0).Cells("clmRndHi").Visible Then
        mode = WrenchMode.nejiShime
      End If

    End With

    Return mode

  End Function

  Public Function ConfWrenchModeFromDtSettingData(ByVal inComId) As Integer

    ' The filter embeds inComId as text, so 3 gives "comid = 3". Only the first matching row is
    ' used.
    Dim dr() As DataRow = dtSettingData.Select(String.Format("comid = {0}", inComId))

    ' No match returns 0, the torque value.
    If dr.Length = 0 Then Exit Function

    Dim mode As Integer = WrenchMode.torque

    If dr(0)("clmRnd") <> 0 Then
      mode = WrenchMode.angle
    ElseIf dr(0)("clmRndLow") = 0 And dr(0)("clmRndHi") = 0 Then
      mode = WrenchMode.torque
    ElseIf dr(0)("clmRndLow") <> 0 Then
      mode = WrenchMode.nidojime
    ElseIf dr(0)("clmRndHi") <> 0 Then
      mode = WrenchMode.nejiShime
    End If

    Return mode

  End Function


  Public Function NulltoBlank(ByVal obj As Object) As String

    If IsDBNull(obj) Then
      Return String.Empty
    End If

    If IsNothing(obj) Then
      Return String.Empty
    End If

    ' Any other value is converted to String implicitly.
    Return obj

  End Function


  Public Function NulltoZero(ByVal o As Object) As Double

    If IsDBNull(o) Then
      Return 0
    End If

    If IsNothing(o) Then
      Return 0
    End If

    ' Empty text also counts as zero. Other values convert implicitly to Double, so "2.5" gives
    ' 2.5.
    If o.ToString = "" Then
      Return 0
    End If

    Return o

  End Function

  Public Function NulltoFalse(ByVal o As Object) As Boolean

    If IsDBNull(o) Then
      Return False
    End If

    If IsNothing(o) Then
      Return False
    End If

    Dim ret As Boolean

    ' ret is overwritten by the success flag, so text that Boolean.TryParse rejects, such as "1",
    ' returns False. Otherwise CBool gives the parsed value.
    ret = Boolean.TryParse(o, ret)

    If ret = True Then

      If CBool(o) = True Then
        Return True
      End If

      Return False
    End If

    Return False

  End Function

  Public Delegate Sub DelegateOnlineReciever(ByVal id As Integer)

  ''' <summary>
  ''' Values 0 to 3 follow declaration order. master and outputAll have their own explicit values.
  ''' </summary>
  Enum wrenchMode As Integer
    torque = 0
    angle
    nidojime
    nejiShime

    master = 999
    outputAll = 1000
  End Enum

  Enum outputMode As Integer
    tighten = 0
    read
  End Enum

  Enum modNo As Integer
    off = 0
    AM201
    RM240
  End Enum

  Public Function DeletePrefix(ByVal inWrenchType As String) As String

    Dim wrenchType As String = inWrenchType

    ' Each prefix is removed wherever it occurs, not only at the start.
    wrenchType = wrenchType.Replace("RENSATO-", "")
    wrenchType = wrenchType.Replace("DPW-", "")
    Return wrenchType
  End Function

  Private Function ChangePanID(ByVal inPanId As Integer) As Integer

    Dim panId As Integer = 0
    ' Each decimal digit of the zero-padded id becomes one hex digit, so 1234 becomes 0x1234,
    ' which is 4660.
    Dim strId As String = inPanId.ToString("0000")
    Dim digit As Integer = 0

    digit = CInt(strId.Substring(0, 1))
    panId += (digit * 4096)

    digit = CInt(strId.Substring(1, 1))
    panId += (digit * 256)

    digit = CInt(strId.Substring(2, 1))
    panId += (digit * 16)

    digit = CInt(strId.Substring(3, 1))
    panId += (digit * 1)

    Return panId

  End Function

  Private Function ReverseChangePanID(ByVal inPanId As Integer) As Integer

    Dim srcPanId As Integer = inPanId
    Dim dstPanId As Integer = 0
    Dim digit As Integer = 0

    ' ^ binds tighter than /, so this divides by 4096. Tracing 4660 gives digits 1, 2 and 3 with
    ' remainder 4, which restores 1234.
    digit = CInt(Fix(srcPanId / &H10 ^ 3))
    dstPanId += digit * 1000

    srcPanId -= digit * 4096

    digit = CInt(Fix(srcPanId / &H10 ^ 2))
    dstPanId += digit * 100
    srcPanId -= digit * 256

    digit = CInt(Fix(srcPanId / &H10 ^ 1))
    dstPanId += digit * 10
    srcPanId -= digit * 16

    dstPanId += srcPanId

    Return dstPanId

  End Function

  Private Function GetDispIndexOfMultiWrench() As Integer

    Dim cmbIndex As Integer = 0

    ' The result is the 1-based position of comID in the comma-separated list, so "5,7,9" with
    ' comID 7 gives 2.
    Dim lists() As String = Split(fMain.xmlSetting.OrderWrenchId, ",")
    Dim ID As String

    cmbIndex = 1

    Dim isFind As Boolean = False

    For Each ID In lists

      If ID = rensato.comID.ToString Then

        isFind = True

        Exit For
      End If

      cmbIndex += 1

    Next

    ' 0 means comID is not in the list.
    If isFind = False Then

      Return 0

    End If

    Return cmbIndex


  End Function

End Class

Public Class TabPageManager

  Private _tabPageInfos() As TabPageInfo = Nothing
  Private _tabControl As TabControl = Nothing
  Public Sub New(ByVal crl As TabControl)
    _tabControl = crl
    ' All pages start out visible. Pages added to the control later are not tracked.
    ReDim _tabPageInfos(_tabControl.TabPages.Count - 1)
    For i As Integer = 0 To _tabControl.TabPages.Count - 1
      _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
    Next
  End Sub

  ''' <summary>
  ''' index is the page's position at construction, not its place among the visible tabs.
  ''' </summary>
  Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)

    If _tabPageInfos(index).Visible = v Then
      Return
    End If

    _tabPageInfos(index).Visible = v

    _tabControl.SuspendLayout()
    ' Re-adding from the snapshot keeps the original order, so a page that is shown again returns
    ' to its first position.
    _tabControl.TabPages.Clear()

    For i As Integer = 0 To _tabPageInfos.Length - 1
      If _tabPageInfos(i).Visible = True Then
        _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
      End If
    Next

    _tabControl.ResumeLayout()

  End Sub

  Private Class TabPageInfo

    Public TabPage As TabPage
    Public Visible As Boolean
    Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
      TabPage = page
      Visible = v
    End Sub
  End Class

End Class
