' J1 to J3: frmMenu's start with a setting.ini in the working directory, its buttons through its own handlers.
Public Class MenuTests

    ''' <summary>
    ''' Each call makes a new folder, writes the given lines under a [setting] header, and moves
    ''' both the working directory and XDG_DATA_HOME there. The ini and the saved settings therefore
    ''' share the throwaway folder, and callers restore only the working directory.
    ''' </summary>
    Private Shared Function Start(ini As String) As frmMenu
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "setting.ini"), "[setting]" & vbCrLf & ini)
        Directory.SetCurrentDirectory(dir)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", dir)
        Dim f As New frmMenu()
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub J1_Start()
        Dim cwd As String = Directory.GetCurrentDirectory()
        Dim f = Start("BuildClass=CRensato" & vbCrLf & "ViewPattern=PT3" & vbCrLf & "MainteMode=Master")
        Assert.True(f.pnlPt3.Visible)
        Assert.False(f.pnlPt2.Visible Or f.pnlPt1.Visible Or f.lblErr.Visible)
        Assert.True(f.btnPt3Torque.Visible And f.btnPt3Angle.Visible And f.btnPt3Nidojime.Visible And f.btnPt3Nejikensa.Visible)
        Assert.Equal("CRensato", f.lblBuildClass.Text)
        f.Close()
        ' An unknown class shows the error label and falls back to the first layout with its
        ' torque button disabled, although the ini asks for PT3.
        f = Start("BuildClass=CUnknown" & vbCrLf & "ViewPattern=PT3")
        Assert.True(f.lblErr.Visible)
        Assert.True(f.pnlPt1.Visible)
        Assert.False(f.btnPt1Torque.Enabled)
        Assert.False(f.pnlPt3.Visible)
        f.Close()
        Directory.SetCurrentDirectory(cwd)
    End Sub

    ' Runs press while a timer answers what it opens: each frmMain gives its title and wrench tab and
    ' is closed, each message box gives its text, and a file dialog takes file.
    Private Shared Function Answers(press As Action, Optional file As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' The tick runs on the UI thread while press is blocked in a modal loop, which is how it
        ' can answer what press opened.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf f Is frmMain AndAlso f.Visible Then
                        ' One string per main screen checks both its window title and the wrench
                        ' tab it opened on.
                        seen.Add(f.Text & " " & CType(f, frmMain).tabWrenchMode.SelectedTab.Name)
                        f.Close()
                    ElseIf f.GetType().Name = "MessageBoxForm" Then
                        seen.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                        ' Giving a modal form a DialogResult closes it and lets the blocked call
                        ' return.
                        f.DialogResult = DialogResult.OK
                    ElseIf f.GetType().Name = "DialogForm" Then
                        f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                        f.AcceptButton.PerformClick()
                    End If
                Next
            End Sub
        t.Start()
        press()
        ' Disposing stops the timer so it does not act on the forms of later calls.
        t.Dispose()
        Return seen
    End Function

    <Fact>
    Public Sub J2_ModeButtonsOpenTheMainScreen()
        Dim cwd As String = Directory.GetCurrentDirectory()
        Dim f As frmMenu = Nothing
        ' With PT99, Start itself opens the main screen, so Start runs inside Answers and f is
        ' assigned in the lambda.
        Assert.Equal({RENSATO.NET.My.Resources.WindowTitle & " [Adrec.NET] MASTER tabPRensato"}, Answers(Sub() f = Start("BuildClass=CRensato" & vbCrLf & "ViewPattern=PT99")))
        f = Start("BuildClass=CRtw" & vbCrLf & "ViewPattern=PT3")
        ' Each button opens its own mode, whatever mode the last close stored.
        Dim seen = {f.btnPt3Angle, f.btnPt3Nejikensa, f.btnPt3Nidojime, f.btnPt3Torque}.Select(Function(b) Answers(AddressOf b.PerformClick).Single()).ToList()
        ' With no MainteMode in the ini the title shows USER, and the title begins with CRtw's
        ' txtForm.
        Assert.Equal({"tabPAngle", "tabPNejiKensa", "tabPNidojime", "tabPRensato"}.Select(Function(t) CRtw.txtForm & " [Adrec.NET] USER " & t), seen)
        f.Close()
        Directory.SetCurrentDirectory(cwd)
    End Sub

    <Fact>
    Public Sub J3_RealTimeMonitor()
        Dim cwd As String = Directory.GetCurrentDirectory()
        Dim f = Start("BuildClass=CRensato" & vbCrLf & "ViewPattern=PT2" & vbCrLf & "RealTimeMonitor=ON")
        Dim dir As String = Directory.GetCurrentDirectory()
        Assert.True(f.pnlRmt.Visible)
        Assert.Contains("設定されていません", Answers(AddressOf f.btnRtm.PerformClick).Single())
        Dim exe As String = Path.Combine(dir, "リアルタイムモニタ.exe")
        ' This is an executable script that leaves a file named started when run, which proves
        ' that the button launched the stored path.
        File.WriteAllText(exe, "#!/bin/sh" & vbLf & "touch started" & vbLf)
        Process.Start("chmod", "+x " & exe).WaitForExit()
        ' The settings button's file dialog takes exe and raises no message box; the path is then
        ' kept in setting.ini.
        Assert.Empty(Answers(AddressOf f.btnRtmSetting.PerformClick, exe))
        Assert.Contains("RealTimeMonitorPath=" & exe, File.ReadAllText(Path.Combine(dir, "setting.ini")))
        Assert.Empty(Answers(AddressOf f.btnRtm.PerformClick))
        Assert.True(File.Exists(Path.Combine(dir, "started")))
        File.Delete(exe)
        Assert.Contains("存在しません", Answers(AddressOf f.btnRtm.PerformClick).Single())
        f.Close()
        Directory.SetCurrentDirectory(cwd)
    End Sub

End Class
