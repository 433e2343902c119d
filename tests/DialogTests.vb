' The dialogs of frmMain (J7, J8, J9, J16, J26), each through its own handlers, with a frmMain
' as owner whose build class has read its Setting.xml (kept in a folder of the test's own).
Public Class DialogTests

    Private Shared Function NewMain() As frmMain
        ' Each call builds a fresh form and build class, so no test sees another's settings or
        ' grid rows.
        Dim m As New frmMain()
        m.strBuildClass = "CRensato"
        ' The build class takes its Setting.xml folder when created; the other tests keep theirs.
        Dim data As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), "rensato-tests"))
        ' XDG_DATA_HOME is restored right after construction, so only this CRensato picks up the
        ' temporary folder.
        m.oBuild = New CRensato()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", data)
        ' The owner is attached before the data sources are set up and Setting.xml is read into
        ' it.
        m.oBuild.fMain = m
        m.oBuild.SetDataSurce()
        m.oBuild.ReadXmlFile()
        Return m
    End Function

    ' Runs a handler and answers each message box it shows (Mono's MessageBoxForm keeps its text in
    ' msgbox_text); returns their texts.
    Private Shared Function Boxes(press As Action, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim seen As New List(Of String)
        ' This is a WinForms timer, so its Tick runs on the UI thread inside the modal loop of any
        ' message box that press opens; that is how a box gets answered while the handler is still
        ' blocked in it.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                ' OpenForms is copied first because setting DialogResult closes the box and
                ' changes the collection during the loop.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        seen.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                        ' Setting DialogResult on the modal box ends its ShowDialog, which lets
                        ' the handler carry on to its next step or box.
                        f.DialogResult = answer
                    End If
                Next
            End Sub
        t.Start()
        press()
        ' Stopped once press returns, so later boxes in the same test are not answered and
        ' recorded by this timer.
        t.Stop()
        Return seen
    End Function

    Private Shared Function SavedXml(m As frmMain) As String
        ' SettingNmPath may hold backslashes; they become forward slashes so the path opens under
        ' Mono on Linux.
        Return File.ReadAllText(CStr(m.oBuild.SettingNmPath).Replace("\", "/"))
    End Function

    <Fact>
    Public Sub J7_ConnectionSettings()
        Dim m = NewMain()
        ' One wrench and no encryption form the starting state that the asserts below expect the
        ' dialog to show.
        m.xmlSetting.NumberOfWrench = "1"
        m.xmlSetting.Encryption = "False"
        m.xmlSetting.OrderWrenchId = "1,2,3,4,5,6,7,8,9,10,11,12,13,14,15,16"
        Dim f As New frmConnectionSettings
        m.oBuild.ChangeKoumokuConnectionSettings(f)
        f.Show(m)
        Assert.False(f.btnOrderWrenchId.Enabled)
        ' The wrench count combo is bound to rows with a "name" column; with the list 1, 4, 8, 16,
        ' index 2 selects 8.
        Assert.Equal({"1", "4", "8", "16"}, f.cmbWrench.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("name"))))
        Assert.True(f.rdoEnc_False.Checked)
        ' No serial port exists under test, so COM3 is added by hand; its number 3 is what ends up
        ' in CableWrenchPortNo.
        f.cmbWrenchPort.Items.Add("COM3")
        f.cmbWrenchPort.SelectedItem = "COM3"
        f.cmbWrench.SelectedIndex = 2
        f.rdoEnc_True.Checked = True
        ' Exactly one box, a confirmation answered Yes, must appear before the settings are
        ' applied and blnReturn is set.
        Assert.Single(Boxes(Sub() f.btnSetting.PerformClick(), DialogResult.Yes))
        Assert.True(f.blnReturn)
        Assert.Equal("3", m.xmlSetting.CableWrenchPortNo)
        Assert.Equal("8", m.xmlSetting.NumberOfWrench)
        Assert.True(CBool(m.xmlSetting.Encryption))
        ' Checking the file as well as xmlSetting shows the change was saved, not only held in
        ' memory.
        Assert.Contains("<NumberOfWrench>8</NumberOfWrench>", SavedXml(m))
    End Sub

    ' A duplicate among the IDs of the new count reopens the ID dialog; once it is saved, the settings can be.
    <Fact>
    Public Sub J7_J8_DuplicateIdsReopenTheIdDialog()
        Dim m = NewMain()
        m.xmlSetting.NumberOfWrench = "4"
        ' With 4 wrenches the IDs 5,1,3,4 are distinct, but raising the count to 8 includes the
        ' second 5, a duplicate.
        m.xmlSetting.OrderWrenchId = "5,1,3,4,5,6,7,8,9,10,11,12,13,14,15,16"
        Dim f As New frmConnectionSettings
        m.oBuild.ChangeKoumokuConnectionSettings(f)
        f.Show(m)
        ' The value is passed as a Single to match the combo's bound value column, so the equality
        ' lookup finds the row.
        f.cmbWrench.SelectedValue = CSng(8)
        ' This second timer answers the ID dialog that the duplicate reopens, resetting the IDs
        ' and confirming them.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each d In Application.OpenForms.OfType(Of frmWirelessId)().ToList()
                                   d.btnReset.PerformClick()
                                   d.btnOk.PerformClick()
                               Next
                           End Sub
        t.Start()
        Assert.Equal({RENSATO.NET.My.Resources.Resources.ErrOverlappedWirelessId}, Boxes(Sub() f.btnSetting.PerformClick()))
        ' Disposed here so it cannot press buttons on an ID dialog opened later in the test.
        t.Dispose()
        ' After the reset the first eight IDs run 1 to 8, so only the prefix is checked.
        Assert.StartsWith("1,2,3,4,5,6,7,8,", m.xmlSetting.OrderWrenchId)
        ' With no duplicate left, the same press now only asks for confirmation and saves the
        ' count of 8.
        Assert.Single(Boxes(Sub() f.btnSetting.PerformClick(), DialogResult.Yes))
        Assert.Equal("8", m.xmlSetting.NumberOfWrench)
    End Sub

    <Fact>
    Public Sub J8_WirelessIdOrder()
        Dim m = NewMain()
        ' The first four IDs hold 3 twice, so OK must refuse them with a box and keep the dialog
        ' open.
        m.xmlSetting.OrderWrenchId = "3,3,1,2,5,6,7,8,9,10,11,12,13,14,15,16"
        Dim f As New frmWirelessId With {.intNumberOfWrench = 4, .frmOwner = m}
        f.Show(m)
        Assert.Equal(4, f.dgvWirelessId.Rows.Count)
        Assert.Single(Boxes(Sub() f.btnOk.PerformClick()))
        Assert.True(f.Visible)
        ' Reset gives the IDs 1, 2, 3, 4; setting the second row to 20 yields the distinct order
        ' 1,20,3,4 asserted below.
        f.btnReset.PerformClick()
        f.dgvWirelessId.Rows(1).Cells("wirelessId").Value = "20"
        Assert.Empty(Boxes(Sub() f.btnOk.PerformClick()))
        Assert.Equal("1,20,3,4,5,6,7,8,9,10,11,12,13,14,15,16", m.xmlSetting.OrderWrenchId)
        Assert.Contains("<OrderWrenchId>1,20,3,4,", SavedXml(m))
    End Sub

    <Fact>
    Public Sub J9_Options()
        Dim m = NewMain()
        With m.xmlSetting
            .ViewTime = "3" : .AutoSaveUmu = "True" : .AutoSavePath = "" : .AutoSaveHour1 = "8" : .AutoSaveMinute1 = "30"
            .AutoSaveHour2 = "" : .AutoSaveMinute2 = "" : .AutoSaveHour3 = "" : .AutoSaveMinute3 = "" : .BackupTime = "90"
        End With
        Dim f As New frmOption With {.strViewPattern = "PT3"}
        f.Show(m)
        ' ViewTime "3" shows at index 2, and index 4 later saves as "5", so the index is the value
        ' minus one.
        Assert.Equal(2, f.cmbViewTime.SelectedIndex)
        ' Hour "8" shows at index 9, one above the hour itself.
        Assert.Equal(9, f.cmbAutoSaveHour1.SelectedIndex)
        ' BackupTime "90" is shown as 1 in the hour box and is still saved back as "90" below.
        Assert.Equal("1", f.txtBackupHour.Text)
        f.txtSnugTorque.Text = "0"
        Assert.Single(Boxes(Sub() f.btnSetting.PerformClick()))
        f.txtSnugTorque.Text = "30"
        ' A snug torque of 30 still draws one box and leaves the form open; the press passes only
        ' once the auto-save path below is filled.
        Assert.Single(Boxes(Sub() f.btnSetting.PerformClick()))
        Assert.True(f.Visible)
        f.txtAutoSavePath.Text = Path.GetTempPath()
        f.cmbViewTime.SelectedIndex = 4
        f.r_CSV.Checked = True
        Assert.Empty(Boxes(Sub() f.btnSetting.PerformClick()))
        Assert.Equal("5", m.xmlSetting.ViewTime)
        Assert.Equal("CSV", m.xmlSetting.TransferType)
        ' The auto-save time and backup values were not touched, so they must come back exactly as
        ' set.
        Assert.Equal("8", m.xmlSetting.AutoSaveHour1)
        Assert.Equal("30", m.xmlSetting.AutoSaveMinute1)
        Assert.Equal("90", m.xmlSetting.BackupTime)
        Assert.Contains("<ViewTime>5</ViewTime>", SavedXml(m))
    End Sub

    <Fact>
    Public Sub J16_PatternRow()
        Dim m = NewMain()
        m.txtSetWrenchType.Text = "X-50k"
        ' frmSetting edits the selected row of dgvSetSettings, so the row is filled and selected
        ' before the form opens.
        Dim r = m.dgvSetSettings.Rows(m.dgvSetSettings.Rows.Add())
        For Each c In {"snug", "anglelow", "anglehi", "rndlow", "rndhi", "sendpt"}
            r.Cells(c).Value = 0
        Next
        r.Cells("shimetukelow").Value = 10
        r.Cells("shimetukehi").Value = 20
        r.Cells("shimetukekanri").Value = 1
        r.Cells("memomode").Value = RENSATO.NET.My.Resources.Resources.Valid
        r.Selected = True
        Dim f As New frmSetting With {.oBuild = m.oBuild, .strNo = "1", .strTabPageSelectedName = "tabPRensato"}
        f.Show()
        Assert.Equal("10", f.txt1.Text)
        ' Memo mode Valid shows as index 0; choosing index 1 below stores Invalid.
        Assert.Equal(0, f.cmb1.SelectedIndex)
        f.txt2.Text = "60"
        Dim msg = Assert.Single(Boxes(Sub() f.btnOK.PerformClick()))
        ' The box names the field it refused, and the row keeps its old upper limit of 20.
        Assert.Contains(f.lbl2.Text, msg)
        Assert.Equal(20, r.Cells("shimetukehi").Value)
        f.txt2.Text = "40"
        f.cmb1.SelectedIndex = 1
        Assert.Empty(Boxes(Sub() f.btnOK.PerformClick()))
        ' The accepted value is written back as the text "40", not the integer it replaced.
        Assert.Equal("40", r.Cells("shimetukehi").Value)
        Assert.Equal(RENSATO.NET.My.Resources.Resources.Invalid, r.Cells("memomode").Value)
        ' The screw-inspection tab checks its torques too.
        Dim k As New frmSetting With {.oBuild = m.oBuild, .strNo = "1", .strTabPageSelectedName = "tabPNejiKensa"}
        k.Show()
        k.txt2.Text = "60"
        Assert.Contains(k.lbl2.Text, Assert.Single(Boxes(Sub() k.btnOK.PerformClick())))
    End Sub

    <Fact>
    Public Sub J26_PointNames()
        Dim m = NewMain()
        m.xmlSetting.SavePtName = "A,B"
        Dim settings As DataTable = m.oBuild.dtSettingData, data As DataTable = m.oBuild.dtOutputData
        ' Two settings rows share the name P1 but have addresses 1 and 2; only address 1 has an
        ' output row.
        For Each a In {1, 2}
            Dim r = settings.NewRow()
            r("clmAddress") = a : r("comid") = 1 : r("clmName") = "P1"
            settings.Rows.Add(r)
        Next
        Dim d = data.NewRow()
        d("address") = 1 : d("comid") = 1 : d("ptno") = "P1"
        data.Rows.Add(d)
        m.dgvOutSettings.Rows(0).Selected = True
        Dim f As New frmEntrySetting With {.iTab = 0}
        f.Show(m)
        Assert.Equal({"A", "B"}, f.lstArea.Items.Cast(Of String))
        f.txtAreaName.Text = "C,D"
        ' A comma is the separator inside SavePtName, so a name holding one is refused with a box
        ' and not added.
        Assert.Single(Boxes(Sub() f.btnAdd.PerformClick()))
        f.txtAreaName.Text = "C"
        f.btnAdd.PerformClick()
        f.lstArea.SelectedIndex = 0
        f.txtAreaName.Text = "Z"
        f.btnUpdate.PerformClick()
        f.lstArea.SelectedIndex = 1
        f.btnDelete.PerformClick()
        ' A,B plus C gives A,B,C; renaming index 0 to Z gives Z,B,C; deleting index 1 drops B,
        ' leaving Z,C.
        Assert.Equal("Z,C", m.xmlSetting.SavePtName)
        Assert.Contains("<SavePtName>Z,C</SavePtName>", SavedXml(m))
        f.lstArea.SelectedIndex = 1
        ' Index 1 is C after the edits above, and Set All writes it to every settings row and to
        ' the output row.
        f.btnSetAll.PerformClick()
        Assert.Equal({"C", "C"}, settings.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("clmName"))))
        Assert.Equal("C", data.Rows(0)("ptno"))
        f = New frmEntrySetting With {.iTab = 0}
        f.Show(m)
        f.txtAreaName.Text = "Y"
        ' Set changes only the selected settings row (row 0) and the output row at its address 1,
        ' so row 2 keeps C.
        f.btnSet.PerformClick()
        Assert.Equal({"Y", "C"}, settings.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("clmName"))))
        Assert.Equal("Y", data.Rows(0)("ptno"))
    End Sub

    ' An edited name with a comma is refused as an added one is; a name with braces is saved as typed.
    <Fact>
    Public Sub J26_PointNamesCommaAndBraces()
        Dim m = NewMain()
        m.xmlSetting.SavePtName = "{A}"
        Dim f As New frmEntrySetting With {.iTab = 0}
        f.Show(m)
        f.lstArea.SelectedIndex = 0
        f.txtAreaName.Text = "C,D"
        Assert.Single(Boxes(Sub() f.btnUpdate.PerformClick()))
        f.txtAreaName.Text = "B"
        f.btnAdd.PerformClick()
        Assert.Contains("<SavePtName>{A},B</SavePtName>", SavedXml(m))
        f.Close()
        f = New frmEntrySetting With {.iTab = 0}
        f.Show(m)
        ' Reopening reads SavePtName again, and the braces come back unchanged as part of the
        ' name.
        Assert.Equal({"{A}", "B"}, f.lstArea.Items.Cast(Of String))
        f.Close()
    End Sub

    <Fact>
    Public Sub J26_WorkerOfTheClickedRow()
        Dim m = NewMain()
        Dim settings As DataTable = m.oBuild.dtSettingData
        ' Values are in column order; the tenth value is the worker, W1 for address 1 and W2 for
        ' address 2.
        settings.Rows.Add(1, 0, "P1", 0, 0, 0, 10, 20, 1, "W1", "1", 1, "")
        settings.Rows.Add(2, 0, "P2", 0, 0, 0, 10, 20, 1, "W2", "2", 1, "")
        ' Row 0 is selected, but the cell clicked is in row 1, so the dialog must follow the
        ' clicked row.
        m.dgvOutSettings.Rows(0).Selected = True
        Dim shown As String = Nothing
        ClickCell(Of frmEntrySetting)(m.dgvOutSettings, "clmWorker", 1,
                                      Sub(f)
                                          shown = f.txtWorker.Text & " " & f.txtWorker.Visible & " " & f.btnSetAll.Visible
                                          f.txtWorker.Text = "SATO"
                                          f.btnSet.PerformClick()
                                      End Sub)
        ' The dialog shows the clicked row's worker W2, with the worker box visible and Set All
        ' hidden.
        Assert.Equal("W2 True False", shown)
        ' Only the clicked row takes the new worker; the selected row 0 keeps W1.
        Assert.Equal({"W1", "SATO"}, settings.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("clmWorker"))))
    End Sub

End Class
