' The stand-in for the Windows profile functions, through CBuildClass's own declarations.
Public Class ProfileTests

    <Fact>
    Public Sub DefaultCutAndWriteBack()
        Dim ini As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini")
        ' The file writes the section as [Setting] and spaces the first key's equals sign, yet the
        ' lower-case lookups below still find the value, trimmed.
        File.WriteAllText(ini, "[Setting]" & vbCrLf & "ViewPattern = PT3" & vbCrLf & "LogoPath=C:\logo\a-long-file-name.png" & vbCrLf)
        Dim sb As New StringBuilder()
        ' The return is the count of characters copied: 3 for PT3 and 7 for the default.
        Assert.Equal(3, CBuildClass.GetPrivateProfileString("setting", "viewpattern", "default", sb, 16, ini))
        Assert.Equal("PT3", sb.ToString())
        Assert.Equal(7, CBuildClass.GetPrivateProfileString("setting", "MainteMode", "default", sb, 16, ini))
        Assert.Equal("default", sb.ToString())
        ' A buffer of 16 holds 15 characters and the terminator, so the path is cut to its first
        ' 15.
        Assert.Equal(15, CBuildClass.GetPrivateProfileString("setting", "LogoPath", "", sb, 16, ini))
        Assert.Equal("C:\logo\a-long-", sb.ToString())
        ' One write adds a key to an existing section and the other makes a new section.
        ' ViewPattern still reads afterwards, so the rewrite kept it.
        CBuildClass.WritePrivateProfileString("setting", "RealTimeMonitorPath", "/opt/rtm.exe", ini)
        CBuildClass.WritePrivateProfileString("other", "Key", "v", ini)
        CBuildClass.GetPrivateProfileString("setting", "RealTimeMonitorPath", "default", sb, 200, ini)
        Assert.Equal("/opt/rtm.exe", sb.ToString())
        CBuildClass.GetPrivateProfileString("other", "key", "default", sb, 200, ini)
        Assert.Equal("v", sb.ToString())
        CBuildClass.GetPrivateProfileString("setting", "ViewPattern", "default", sb, 200, ini)
        Assert.Equal("PT3", sb.ToString())
    End Sub

End Class
