''' <summary>
''' Both unit labels show "KN" as "kN"; the TextChanged this raises again then finds nothing to
''' change.
''' </summary>
Public Class ucOutput4
    Private Sub lblTani_TextChanged(sender As System.Object, e As System.EventArgs) Handles lblTani.TextChanged, lblAngleTani.TextChanged
        If sender.Text = "KN" Then
            sender.Text = "kN"
        End If
    End Sub
End Class
