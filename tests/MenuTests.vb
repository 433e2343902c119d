Imports RENSATO.NET

' J1: frmMenu's start with a setting.ini in the working directory.
Public Class MenuTests

    Private Shared Function Start(ini As String) As frmMenu
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "setting.ini"), "[setting]" & vbCrLf & ini)
        Directory.SetCurrentDirectory(dir)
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
        f = Start("BuildClass=CUnknown" & vbCrLf & "ViewPattern=PT3")
        Assert.True(f.lblErr.Visible)
        Assert.True(f.pnlPt1.Visible)
        Assert.False(f.btnPt1Torque.Enabled)
        Assert.False(f.pnlPt3.Visible)
        f.Close()
        Directory.SetCurrentDirectory(cwd)
    End Sub

End Class
