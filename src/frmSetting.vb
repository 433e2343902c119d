''' <summary>
''' A settings dialog that hands its setup, validation and saving to the late-bound object in
''' oBuild, which must be assigned before the form loads. On load, oBuild renames the dialog's
''' items, each "X" in the caption becomes strNo, and the icon is copied. OK saves and closes only
''' when validation passes. The numeric text boxes filter keystrokes.
''' </summary>
Public Class frmSetting

    Public oBuild
    Public strNo As String
    Public strTabPageSelectedName As String

    Private Sub frmSetting_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load

        oBuild.ChangeSettingKoumokuName(Me)
        Me.Text = Replace(Me.Text, "X", strNo)
        Me.Icon = oBuild.meicon
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As EventArgs) Handles btnOK.Click

        ' The validation result is split on commas. A non-empty first part is the message, and the
        ' second part names the control to focus. For example, "Enter a value,txt2" shows the
        ' message and selects txt2's text.
        Dim strValidation() As String = Split(oBuild.strSettingValidation(Me), ",")
        If Not (strValidation(0) = "") Then
            MsgBox(strValidation(0))
            Me.Controls.Item(strValidation(1)).Focus()
            TryCast(Me.Controls.Item(strValidation(1)), TextBox).SelectAll()
        Else
            ' On success, checkDataRnd runs before setSetting, and the dialog closes only after
            ' both return.
            oBuild.checkDataRnd(Me)
            oBuild.setSetting(Me)

            Me.Close()
        End If
    End Sub

    Private Sub txtValue_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt1.KeyPress, _
                                                                            txt2.KeyPress, _
                                                                            txt3.KeyPress, _
                                                                            txt4.KeyPress, _
                                                                            txt6.KeyPress

        ' Digits always pass. Other keys are swallowed by setting Handled unless they are minus,
        ' period or backspace, so typing "a" inserts nothing.
        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            If Not e.KeyChar = "-" _
               AndAlso Not e.KeyChar = "." _
               AndAlso Not e.KeyChar = ControlChars.Back Then
                e.Handled = True
            End If
        End If

    End Sub

End Class
