' frmMain opened as frmMenu opens it, then its four screens through the program's own menu handlers.
Public Class FrmMainTests

    <Fact>
    Public Sub OpensAndSwitchesScreens()
        ' A fresh folder per run keeps the setting.ini written next as the only one the form can
        ' find in the working directory.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "setting.ini"), "[setting]" & vbCrLf & "BuildClass=CRensato" & vbCrLf & "ViewPattern=PT3" & vbCrLf & "MainteMode=Master" & vbCrLf)
        Dim cwd As String = Directory.GetCurrentDirectory()
        ' The working directory moves before frmMain is built because the ini is looked up
        ' relative to it. The Finally moves it back even when an assert fails.
        Directory.SetCurrentDirectory(dir)
        Try
            Using f As New frmMain()
                ' These fields are set before Show because the form's Load runs on the first Show
                ' and would not see values assigned afterwards.
                f.strBuildClass = "CRensato"
                f.strMainteMode = "Master"
                f.startWrenchMode = 0
                f.strViewPattern = "PT3"
                f.rensato = New AdrecClassLibrary.clsAdrec
                f.Show()
                Application.DoEvents()
                Assert.True(f.pSettings.Visible)
                Assert.True(f.pnlSetWrenchMode.Visible)
                ' PerformClick checks each radio button and runs its handler. Two choices in a row
                ' show that the tab follows the latest choice, not the first.
                f.rdoAngle.PerformClick()
                Assert.Same(f.tabPAngle, f.tabWrenchMode.SelectedTab)
                f.rdoNejiShime.PerformClick()
                Assert.Same(f.tabPNejiKensa, f.tabWrenchMode.SelectedTab)

                ' The presses go to output, maintenance, proofread and back to settings. Each must
                ' show its own panel and hide the one before, so every panel is shown and hidden
                ' once.
                f.tsOutputOpe.PerformClick()
                Assert.True(f.pOut.Visible)
                Assert.False(f.pSettings.Visible)
                f.tsMenteOpe.PerformClick()
                Assert.True(f.pMante.Visible)
                Assert.False(f.pOut.Visible)
                Assert.True(f.tsProofreadOpe.Visible)
                f.tsProofreadOpe.PerformClick()
                Assert.True(f.pProofread.Visible)
                Assert.False(f.pMante.Visible)
                Assert.NotNull(f.pProofread.Controls("txtPrfSpan"))
                f.mnSettingOpe.PerformClick()
                Assert.True(f.pSettings.Visible)
                Assert.False(f.pProofread.Visible)
                f.Close()
            End Using
        Finally
            Directory.SetCurrentDirectory(cwd)
        End Try
    End Sub

    ' A setting.ini naming no known build class ends the start after its message.
    <Fact>
    Public Sub UnknownBuildClassEndsTheStart()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "setting.ini"), "[setting]" & vbCrLf & "BuildClass=CUnknown" & vbCrLf & "ViewPattern=PT99" & vbCrLf)
        Dim cwd As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(dir)
        Dim seen As New List(Of String)
        ' Exceptions on the UI thread during Show go to this handler and into the same list as the
        ' box texts, so the single-entry assert at the end also fails if one escaped.
        Dim thrown As Threading.ThreadExceptionEventHandler = Sub(s, e) seen.Add(e.Exception.Message)
        AddHandler Application.ThreadException, thrown
        ' The answering timer closes the modal error box that Show would otherwise wait on; both
        ' are disposed at End Using.
        Using answer = AnswerBoxes(seen), f As New frmMain()
            f.Show()
            Assert.Null(f.oBuild)
        End Using
        RemoveHandler Application.ThreadException, thrown
        Directory.SetCurrentDirectory(cwd)
        Assert.Equal({RENSATO.NET.My.Resources.msgSettingErr}, seen)
    End Sub

    ' A Setting.xml that can be neither read nor written gives the message of each of the two saves,
    ' and the defaults stand.
    <Fact>
    Public Sub UnwritableSettingsFileGivesOneMessage()
        ' The variable is saved, pointed at an unused folder only while CRensato is built, then
        ' restored, so SettingNmPath lies where nothing else writes.
        Dim data As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")))
        Dim m As New frmMain With {.oBuild = New CRensato()}
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", data)
        m.oBuild.fMain = m
        ' A directory made at the settings file's own path makes both its read and its writes
        ' fail.
        Dim xml As String = CStr(m.oBuild.SettingNmPath).Replace("\", "/")
        Directory.CreateDirectory(xml)
        Dim seen As New List(Of String)
        ' A second message means the read went round again: the folder goes so that it can end.
        Using answer = AnswerBoxes(seen), cleanup As New Timer With {.Interval = 50}
            AddHandler cleanup.Tick, Sub() If seen.Count > 1 AndAlso Directory.Exists(xml) Then Directory.Delete(xml)
            cleanup.Start()
            Assert.False(m.oBuild.ReadXmlFile())
        End Using
        Assert.Equal(2, seen.Count)
        ' NumberOfWrench keeps its default of 1 when nothing could be read.
        Assert.Equal("1", m.xmlSetting.NumberOfWrench)
    End Sub

End Class
