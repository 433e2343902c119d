Imports RENSATO.NET.My.Resources

' The project's own resources (My Project\Resources.resx) against the code that uses them.
Public Class ResourcesTests

    ' Each format string with the number of arguments its String.Format callers pass.
    <Theory>
    <InlineData("msgComConnect", 1)>
    <InlineData("msgComDisconnect", 1)>
    <InlineData("ValNoInput", 1)>
    <InlineData("ValNumeric", 1)>
    <InlineData("ValNumericRange0_255", 1)>
    <InlineData("ValNumericRange0_6000", 1)>
    <InlineData("ValNumericRange0_999", 1)>
    <InlineData("ValNumericRange10", 1)>
    <InlineData("ValNumericRange1_100", 1)>
    <InlineData("ValNumericRange1_255", 1)>
    <InlineData("ValNumericRange1_6000", 1)>
    <InlineData("ValNumericRange1_6553", 1)>
    <InlineData("ValOverRange", 1)>
    <InlineData("ValControlNumber0", 0)>
    <InlineData("ValPatternNo3", 0)>
    Public Sub FormatStringTakesItsCallersArguments(name As String, argCount As Integer)
        Dim s As String = Resources.ResourceManager.GetString(name)
        Assert.False(String.IsNullOrEmpty(s))
        Dim args(argCount - 1) As Object
        For i As Integer = 0 To argCount - 1
            args(i) = "<arg" & i & ">"
        Next
        Dim text As String = String.Format(s, args)
        For i As Integer = 0 To argCount - 1
            Assert.Contains("<arg" & i & ">", text)
        Next
        ' The setting and calibration checks return their messages with ",control" after them and
        ' the caller splits on ",", so a message must not hold a comma.
        Assert.DoesNotContain(",", text)
    End Sub

    <Fact>
    Public Sub DialogFiltersAreValid()
        For Each f As String In {Resources.ofd_Filter1, Resources.ofd_Filter2, Resources.ofd_Filter3,
                                 Resources.ofd_Filter4, Resources.ofd_Filter5, Resources.ofd_Filter6}
            Using dlg As New OpenFileDialog
                dlg.Filter = f
                Assert.Equal(f, dlg.Filter)
            End Using
            Dim parts() As String = f.Split("|"c)
            Assert.Equal(2, parts.Length)
            Assert.StartsWith("*.", parts(1))
        Next
    End Sub

End Class
