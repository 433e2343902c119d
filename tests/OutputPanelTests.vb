Imports System.Drawing

' J23: the output screen for 1, 4, 8 or 16 wrenches, and the live results shown in it.
Public Class OutputPanelTests

    Private Shared Function OpenMain() As frmMain
        ' Unlike the other tests the folder name is fixed, so the folder and anything saved in it
        ' stay between runs; only setting.ini is rewritten.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "rensato-out")
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "setting.ini"), "[setting]" & vbCrLf & "BuildClass=CRensato" & vbCrLf & "ViewPattern=PT1" & vbCrLf)
        Environment.CurrentDirectory = dir
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", dir)
        Dim f As New frmMain()
        f.Show()
        Return f
    End Function

    ' Sets the number of wrenches in the connection dialog and confirms it, as the user does.
    Private Shared Sub SetWrenchCount(f As frmMain, n As Integer)
        ' pressed makes sure the dialog is answered once, because the timer keeps ticking while
        ' the dialog stays open.
        Dim pressed As Boolean = False
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    Dim d = TryCast(o, frmConnectionSettings)
                                    If d IsNot Nothing AndAlso Not pressed Then
                                        pressed = True
                                        ' CSng gives a Single, and SelectedValue matches items by
                                        ' Equals, under which an Integer never equals a Single of
                                        ' the same number.
                                        d.cmbWrench.SelectedValue = CSng(n)
                                        ' Pressed from the message loop, so this timer still answers the question it asks.
                                        d.BeginInvoke(New Action(AddressOf d.btnSetting.PerformClick))
                                    ElseIf o.GetType().Name = "MessageBoxForm" Then
                                        o.DialogResult = DialogResult.Yes
                                    End If
                                Next
                            End Sub
        ' The timer starts before the menu press because the dialog is modal: the press returns
        ' only once the dialog closes.
        tm.Start()
        f.mnConnectionSettings.PerformClick()
        tm.Dispose()
    End Sub

    <Fact>
    Public Sub ConnectionDialogArrangesTheOutputPanel()
        Using f As frmMain = OpenMain()
            f.mnOutPutOpe.PerformClick()
            ' Each change is made with the online or the memory page selected and a control on it focused.
            For Each n As Integer In {4, 8, 16, 1, 4, 8}
                ' Counts of 8 and 16 use btnOutMeiClear's page, while 4 and 1 use btnChange's. For
                ' example, 4 Mod 8 = 4 picks btnChange, and 16 Mod 8 = 0 picks btnOutMeiClear.
                Dim used As Control = If(n Mod 8 = 0, f.btnOutMeiClear, f.btnChange)
                SelectPageOf(f.tabOut, used)
                used.Focus()
                SetWrenchCount(f, n)
                Assert.True(f.Visible)
                Assert.True(f.tabOut.SelectedTab.Visible)
                If n = 1 Then
                    Assert.Same(f.t1, f.tabOut.SelectedTab)
                    Assert.False(f.tabOut.TabPages.Contains(f.tbMain))
                    Continue For
                End If
                Assert.Same(f.tbMain, f.tabOut.SelectedTab)
                ' The online group stays reachable beside the panels.
                Assert.True(f.tabOut.TabPages.Contains(f.t1))
                Assert.Equal(n, f.tbMain.Controls.Count)
                ' The last slot is named after the count twice, as in ucOutput16_16 for 16, and
                ' its type must be the matching ucOutput16.
                Dim last As Control = f.tbMain.Controls.Find("ucOutput" & n & "_" & n, True)(0)
                Assert.Equal("ucOutput" & n, last.GetType().Name)
                ' The whole last slot must fit inside tbMain's client area; on failure the message
                ' gives both rectangles.
                Assert.True(f.tbMain.ClientRectangle.Contains(last.Bounds), last.Bounds.ToString() & " in " & f.tbMain.ClientRectangle.ToString())
                Assert.Equal(RENSATO.NET.My.Resources.Lowertorque, last.Controls.Find("lblLowerTorque", True)(0).Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub LiveResultsLandInTheirSlotsColouredAndResetAfterViewTime()
        Using f As frmMain = OpenMain()
            SetWrenchCount(f, 4)
            ' OrderWrenchId gives the slot by position: id 7 goes to slot 1, 3 to slot 2, 12 to
            ' slot 3 and 5 to slot 4.
            f.xmlSetting.OrderWrenchId = "7,3,12,5"
            f.xmlSetting.ViewTime = "0.3"
            ' Wrench id, its result, and the slot that its place in OrderWrenchId gives
            For Each r As Single() In {New Single() {12, 5, 3}, New Single() {3, 15, 2}, New Single() {7, 25, 1}}
                Dim id As Integer = r(0)
                With f.rensato
                    .comID = id
                    ' The slot shows only N50 of this type text.
                    .txtOnlineType(id) = "RENSATO-N50"
                    .txtOnLineTani(id) = "N・m"
                    .dataOnlineLow(id) = 10
                    .dataOnlineHi(id) = 20
                    .meaOnlineData(id) = r(1)
                    .txtMeaData(id) = r(1).ToString("0.0")
                    .txtMeaRnd(id) = "0"
                End With
                ' OnlineReciever is called directly with the id, as if that wrench's result had
                ' just been received.
                f.oBuild.OnlineReciever(id)
                Dim uc As ucOutput4 = f.tbMain.Controls.Find("ucOutput4_" & r(2), True)(0)
                Assert.Equal(id.ToString(), uc.lblWrenchId.Text)
                Assert.Equal("N50", uc.txtDispWrenchType.Text)
                Assert.Equal(r(1).ToString("0.0"), uc.lblMeaData.Text)
            Next
            Dim ucs = Enumerable.Range(1, 3).Select(Function(i) CType(f.tbMain.Controls.Find("ucOutput4_" & i, True)(0), ucOutput4)).ToArray()
            ' ucs(0) is slot 1, wrench 7, whose 25 is over 20. ucs(1) is wrench 3, whose 15 is
            ' inside the limits. ucs(2) is wrench 12, whose 5 is under 10.
            Assert.Equal(f.oBuild.dispOutputColorUpper, ucs(0).lblMeaData.BackColor)
            Assert.Equal(f.oBuild.dispOutputColorNormal, ucs(1).lblMeaData.BackColor)
            Assert.Equal(f.oBuild.dispOutputColorUnder, ucs(2).lblMeaData.BackColor)
            ' The view-time timers need the message loop, so it is pumped for up to 3 seconds, ten
            ' times the 0.3-second view time.
            Dim until As Date = Now.AddSeconds(3)
            Do While Now < until AndAlso ucs.Any(Function(u) u.lblMeaData.BackColor <> Color.White)
                Application.DoEvents()
            Loop
            Assert.All(ucs, Sub(u) Assert.Equal("0.0", u.lblMeaData.Text))
            Assert.All(ucs, Sub(u) Assert.Equal(Color.White, u.lblMeaData.BackColor))
        End Using
    End Sub

End Class
