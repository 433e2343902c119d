' frmMain opened as frmMenu opens it, then its four screens through the program's own menu handlers.
Public Class FrmMainTests

    <Fact>
    Public Sub OpensAndSwitchesScreens()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "setting.ini"), "[setting]" & vbCrLf & "BuildClass=CRensato" & vbCrLf & "ViewPattern=PT3" & vbCrLf & "MainteMode=Master" & vbCrLf)
        Dim cwd As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(dir)
        Try
            Using f As New frmMain()
                f.strBuildClass = "CRensato"
                f.strMainteMode = "Master"
                f.startWrenchMode = 0
                f.strViewPattern = "PT3"
                f.rensato = New AdrecClassLibrary.clsAdrec
                f.Show()
                Application.DoEvents()
                Assert.True(f.pSettings.Visible)
                Assert.True(f.pnlSetWrenchMode.Visible)
                f.rdoAngle.PerformClick()
                Assert.Same(f.tabPAngle, f.tabWrenchMode.SelectedTab)
                f.rdoNejiShime.PerformClick()
                Assert.Same(f.tabPNejiKensa, f.tabWrenchMode.SelectedTab)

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

End Class
