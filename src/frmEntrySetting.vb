''' <summary>
''' A dialog owned by frmMain that edits one of two things, picked by iTab before it is shown: a
''' saved list of point names, or the worker of the selected dgvOutSettings row. Load removes the
''' tab page for the other mode, so iTab must be set before Show, and the Owner must be a frmMain
''' with a selected row. In name mode, each add, update or delete in the list box is persisted at
''' once through SaveData. btnSet or btnSetAll then writes the typed name into the owner's grids. In
''' worker mode only btnSet applies, and it writes the worker cell.
''' </summary>
Public Class frmEntrySetting
    Enum tbIndex
        tbPtName = 0
        tbWorker = 1
    End Enum
    Public iTab As Integer = tbIndex.tbPtName

    Dim frmOwner As frmMain

    Private Sub frmArea_Load(sender As Object, e As EventArgs) Handles Me.Load
        frmOwner = Owner
        Select Case iTab
            Case tbIndex.tbPtName
                If frmOwner.xmlSetting.SavePtName <> "" Then
                    ' Names are stored as one comma-joined string, which is why btnAdd and
                    ' btnUpdate refuse names containing a comma.
                    Dim aData() As String = Split(frmOwner.xmlSetting.SavePtName, ",")
                    For Each strLine As String In aData
                        lstArea.Items.Add(strLine)
                    Next
                End If

                ' Removing index 1 leaves the name page alone at index 0.
                tSetting.TabPages.RemoveAt(tbIndex.tbWorker)
            Case tbIndex.tbWorker
                ' After index 0 goes, the worker page becomes TabPages(0).
                tSetting.TabPages.RemoveAt(tbIndex.tbPtName)
                ' Mono leaves the remaining page hidden once the selected page is removed.
                tSetting.TabPages(0).Show()
                btnSetAll.Visible = False

                Dim frmMain As frmMain = TryCast(Me.Owner, frmMain)
                ' A DBNull worker cell shows as an empty text box rather than failing the string
                ' assignment.
                txtWorker.Text = IIf(IsDBNull(frmMain.dgvOutSettings.SelectedRows(0).Cells("clmWorker").Value), "", frmMain.dgvOutSettings.SelectedRows(0).Cells("clmWorker").Value)
        End Select

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        Select Case iTab
            Case tbIndex.tbPtName
                If txtAreaName.Text <> "" Then
                    Dim frmMain As frmMain = TryCast(Me.Owner, frmMain)
                    ' Only the selected settings row is renamed. Every measurement row's ptno is
                    ' overwritten, whatever its previous value.
                    frmMain.dgvOutSettings.SelectedRows(0).Cells("clmName").Value = txtAreaName.Text
                    For Each dgr As DataGridViewRow In frmMain.dgvOutMeaData.Rows
                        dgr.Cells("ptno").Value = txtAreaName.Text
                    Next
                    Me.Close()
                Else
                    MsgBox(My.Resources.msgNameNotSelect)
                End If
            Case tbIndex.tbWorker
                If txtWorker.Text <> "" Then
                    Dim frmMain As frmMain = TryCast(Me.Owner, frmMain)
                    frmMain.dgvOutSettings.SelectedRows(0).Cells("clmWorker").Value = txtWorker.Text
                    Me.Close()
                Else
                    MsgBox(My.Resources.msgWorkerNameNotEnter)
                End If
        End Select
    End Sub

    Private Sub btnSetAll_Click(sender As Object, e As EventArgs) Handles btnSetAll.Click
        If txtAreaName.Text <> "" Then
            Dim frmMain As frmMain = TryCast(Me.Owner, frmMain)
            ' The old name is read before the loop rewrites it, so it can match both grid rows and
            ' table rows. For example, renaming "A" to "B" changes every settings row named "A"
            ' and every dtOutputData row whose ptno is 'A'.
            Dim strptno As String = frmMain.dgvOutSettings.SelectedRows(0).Cells("clmName").Value
            For Each dgr As DataGridViewRow In frmMain.dgvOutSettings.Rows
                If dgr.Cells("clmName").Value = strptno Then
                    dgr.Cells("clmName").Value = txtAreaName.Text
                End If
            Next

            Dim dt As DataTable = frmMain.oBuild.dtOutputData
            ' Single quotes are doubled for the filter syntax, so O'Neil becomes ptno = 'O''Neil'.
            Dim rows() As DataRow = dt.Select(String.Format("ptno = '{0}'", Replace(strptno, "'", "''")))
            For Each row As DataRow In rows
                row("ptno") = txtAreaName.Text
            Next

            Me.Close()
        Else
            MsgBox(My.Resources.msgNameNotSelect)
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If txtAreaName.Text = "" Then
            MsgBox(My.Resources.msgNameNotEnter)
        ElseIf txtAreaName.Text.IndexOf(",") > -1 Then
            MsgBox(My.Resources.msgNotUseComma)
            txtAreaName.Focus()
            txtAreaName.SelectAll()
        Else
            lstArea.Items.Add(txtAreaName.Text)
            SaveData()
        End If

    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If lstArea.SelectedIndex = -1 Then
            MsgBox(My.Resources.msgNameNotSelect)
            Exit Sub
        End If

        If txtAreaName.Text = "" Then
            MsgBox(My.Resources.msgNameNotEnter)
        ElseIf txtAreaName.Text.IndexOf(",") > -1 Then
            MsgBox(My.Resources.msgNotUseComma)
        Else
            ' Replacing the item in place keeps its position in the saved order.
            lstArea.Items(lstArea.SelectedIndex) = txtAreaName.Text
            SaveData()
        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If lstArea.SelectedItems.Count = 0 Then
            MsgBox(My.Resources.msgNotSelectDeleteName)
            Exit Sub
        End If

        ' Deleting the last item leaves an empty list, which SaveData stores as an empty string.
        lstArea.Items.Remove(lstArea.Items(lstArea.SelectedIndex))
        SaveData()

    End Sub

    Private Sub lstArea_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstArea.SelectedIndexChanged
        ' Filling the text box from the selection lets Update edit the current value.
        txtAreaName.Text = lstArea.SelectedItem
    End Sub

    Private Sub SaveData()
        ' The list is joined without a leading comma, so items A, B and C become "A,B,C". It is
        ' then written to the owner's setting and saved to the XML file.
        Dim strtmp As String = ""
        For Each strLine As String In lstArea.Items
            If strtmp <> "" Then
                strtmp = strtmp & "," & strLine
            Else
                strtmp = strLine
            End If
        Next
        frmOwner.xmlSetting.SavePtName = strtmp

        frmOwner.oBuild.SaveXmlFile()
    End Sub

End Class
