Public Class frmWirelessId

    ''' <summary>
    ''' Must be set before the form loads. Load creates this many rows, and OK reads this many rows
    ''' by index.
    ''' </summary>
    Public intNumberOfWrench As Integer     ''<--  Number of wrenches you can use 
    ''' <summary>
    ''' Must be set before the form loads, because Load and OK both read the owner's settings
    ''' through it.
    ''' </summary>
    Public frmOwner As frmMain

    ''' -----------------------------------------------------------------------------
    ''' Private Sub frmWirelessId_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ''' 
    ''' <summary>
    '''     This method is executed when Form Loading. 
    ''' </summary>
    '''
    ''' <param name="sender"> - [in ] Obj - this form object</param>
    ''' <param name="e">      - [in ] EventArgs - Member for Event</param>
    '''
    ''' <remarks> - </remarks>
    ''' <history>
    '''     2012/02/08     created<br></br>
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub frmWirelessId_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim table As New DataTable     ''<-- Declaration of Datatable
        Dim r As DataRow               ''<-- Declaration of DataRow

        Dim i As Integer        ''<-- command counter
        Dim arrWirelessId() As String

        Dim dgvcb As DataGridViewComboBoxColumn   ''<-- Declaration of ComboBoxColumn

        Dim strWirelessId As String

        ''+--------------------------------+
        ''|  Create Table in Datagridview  |
        ''|          just only once        |
        ''+--------------------------------+
        table.Columns.Add("wrenchId", GetType(System.String))
        table.Columns.Add("wirelessId", GetType(System.String))

        ''<-- Generate a number of rows
        For i = 1 To intNumberOfWrench
            r = table.NewRow

            ''<-- Set WrenchID
            r("wrenchId") = My.Resources.Resources.Wrench & i

            ''<-- Set Wireless ID
            r("wirelessId") = ""

            table.Rows.Add(r)
        Next
        dgvWirelessId.DataSource = table       ''<-- Create table in Datagridview

        ''+--------------------------------+
        ''|      Insert ComboBoxColumn     |
        ''|          just only once        |
        ''+--------------------------------+
        dgvcb = New DataGridViewComboBoxColumn  ''<-- Create a column of type ComboBox
        ' The items are the strings "1" to "255". Cell values must be these exact strings to
        ' match, and CellValidating checks typed text against this list.
        For i = 1 To 255
            dgvcb.Items.Add(i.ToString)
        Next
        dgvcb.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox   ''<-- Set a ComboBox type for cell
        dgvcb.DataPropertyName = dgvWirelessId.Columns("wirelessId").DataPropertyName   ''<-- Match the OrgColumn.DataPropertyName to the Column.DataPropertyName
        dgvWirelessId.Columns.Insert(dgvWirelessId.Columns("wirelessId").Index, dgvcb)  ''<-- Insert the column.    Before:TextBoxColumn
        dgvWirelessId.Columns.Remove("wirelessId")  ''<-- Remove the column from "DataPropertyName"
        ' The name is set only after the text column is removed, so every later lookup of
        ' "wirelessId" finds this combo column.
        dgvcb.Name = "wirelessId"

        ''<-- Set of Column Wrench ID
        dgvWirelessId.Columns("wrenchId").HeaderText = My.Resources.Resources.WrenchName
        dgvWirelessId.Columns("wrenchId").Width = 80
        dgvWirelessId.Columns("wrenchId").ReadOnly = True

        ''<-- Set of Column Wireless ID
        dgvWirelessId.Columns("wirelessId").HeaderText = "ID"
        dgvWirelessId.Columns("wirelessId").Width = 80
        ' The saved order is a comma list, one ID per wrench in row order. Rows with no saved
        ' entry stay empty.
        arrWirelessId = Split(frmOwner.xmlSetting.OrderWrenchId, ",")
        i = 0

        For Each strWirelessId In arrWirelessId
            ' Saved entries beyond the number of rows are ignored. The settings file always holds
            ' 16 entries.
            If dgvWirelessId.Rows.Count <= i Then
                Exit For
            End If
            dgvWirelessId.Rows(i).Cells("wirelessId").Value = strWirelessId
            i = i + 1
        Next

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
    ''' 
    ''' <summary>
    '''     This method is executed when btnReset clicked. 
    ''' </summary>
    '''
    ''' <param name="sender"> - [in ] Obj - this form object</param>
    ''' <param name="e">      - [in ] EventArgs - Member for Event</param>
    '''
    ''' <remarks> - </remarks>
    ''' <history>
    '''     2012/02/08     created<br></br>
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' Row k gets ID k+1, the same default that OK writes for positions without a row.
        Dim table As DataTable = TryCast(dgvWirelessId.DataSource, DataTable)
        Dim inti As Integer = 1
        Dim r As DataRow
        For Each r In table.Rows
            ''<-- Result
            r("wirelessId") = inti
            inti = inti + 1
        Next

        dgvWirelessId.Refresh()

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOk.Click
    ''' 
    ''' <summary>
    '''     This method is executed when btnOK clicked. 
    ''' </summary>
    '''
    ''' <param name="sender"> - [in ] Obj - this form object</param>
    ''' <param name="e">      - [in ] EventArgs - Member for Event</param>
    '''
    ''' <remarks> - </remarks>
    ''' <history>
    '''     2012/02/08     created<br></br>
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim strOrderId As String
        Dim i As Integer
        Dim orgVal As String
        Dim j As Integer
        Dim k As Integer

        ' Check the duplication.
        For i = 0 To intNumberOfWrench - 1
            orgVal = dgvWirelessId.Rows(i).Cells("wirelessId").Value
            For j = 0 To intNumberOfWrench - 1
                If i <> j AndAlso orgVal = dgvWirelessId.Rows(j).Cells("wirelessId").Value Then
                    MsgBox(My.Resources.Resources.ErrOverlappedWirelessId)
                    Return
                End If
            Next
        Next

        ''<-- The ID are set in SignalParameter.xml
        strOrderId = String.Empty
        ' Exactly 16 IDs are always written. Positions past the last row get k+1. For example,
        ' three rows set to 1, 3, 2 give "1,3,2,4,5,...,16". Rows past the 16th are not saved.
        For k = 0 To 15
            If k < dgvWirelessId.Rows.Count Then
                strOrderId = strOrderId & "," & dgvWirelessId.Rows(k).Cells("wirelessId").Value
            Else
                strOrderId = strOrderId & "," & k + 1
            End If

        Next
        ' Each entry was written with a leading comma, so removing the first character leaves a
        ' plain list.
        frmOwner.xmlSetting.OrderWrenchId = strOrderId.Remove(0, 1)

        ' The owner's setting is updated first so the saved file contains the new order.
        frmOwner.oBuild.SaveXmlFile()

        Me.Close()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnChancel.Click
    ''' 
    ''' <summary>
    '''     This method is executed when btnCancel clicked. 
    ''' </summary>
    '''
    ''' <param name="sender"> - [in ] Obj - this form object</param>
    ''' <param name="e">      - [in ] EventArgs - Member for Event</param>
    '''
    ''' <remarks> - </remarks>
    ''' <history>
    '''     2012/02/08     created<br></br>
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub btnChancel_Click(sender As Object, e As EventArgs) Handles btnChancel.Click
        Me.Close()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' Private Sub dgvWirelessId_EditingControlShowing(sender As Object, _
    '''                                                 e As DataGridViewEditingControlShowingEventArgs) _
    '''        Handles dgvWirelessId.EditingControlShowing
    ''' <summary>
    '''     This method is executed when EditingControlShowing fired.
    ''' </summary>
    '''
    ''' <param name="sender"> - [in ] Obj - this form object</param>
    ''' <param name="e">  - [in/out ] DataGridViewEditingControlShowingEventArgs - Member for Event</param>
    '''
    ''' <remarks> - </remarks>
    ''' <history>
    '''     2017/07/31     created<br></br>
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub dgvWirelessId_EditingControlShowing(sender As Object, _
                                                    e As DataGridViewEditingControlShowingEventArgs) _
           Handles dgvWirelessId.EditingControlShowing
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            Dim dgv As DataGridView = CType(sender, DataGridView)
            If dgv.CurrentCell.OwningColumn.Name = "wirelessId" Then
                Dim cb As DataGridViewComboBoxEditingControl _
                 = CType(e.Control, DataGridViewComboBoxEditingControl)
                ' DropDown lets the user type an ID as well as pick one from the list.
                cb.DropDownStyle = ComboBoxStyle.DropDown
            End If

        End If
    End Sub


    ''' -----------------------------------------------------------------------------
    ''' Private Sub dgvWirelessId_CellValidating(sender As Object, _
    '''                                          e As DataGridViewCellValidatingEventArgs) _
    '''         Handles dgvWirelessId.CellValidating
    ''' <summary>
    '''     This method is executed when CellValidating fired.
    ''' </summary>
    '''
    ''' <param name="sender"> - [in ] Obj - this form object</param>
    ''' <param name="e">  - [in ] DataGridViewCellValidatingEventArgs - Member for Event</param>
    '''
    ''' <remarks> - </remarks>
    ''' <history>
    '''     2017/07/31     created<br></br>
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub dgvWirelessId_CellValidating(sender As Object, _
                                             e As DataGridViewCellValidatingEventArgs) _
             Handles dgvWirelessId.CellValidating

        Dim dgv As DataGridView = CType(sender, DataGridView)
        If dgv.Columns(e.ColumnIndex).Name = "wirelessId" AndAlso _
          TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            Dim column As DataGridViewComboBoxColumn _
                = CType(dgv.Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
            ' Typed text is committed only when it equals one of the "1" to "255" items. Any other
            ' text is left to the grid's own handling.
            If Not column.Items.Contains(e.FormattedValue) Then
                Return
            End If

            ' Writing the formatted value back keeps the typed ID in the cell.
            dgv(e.ColumnIndex, e.RowIndex).Value = e.FormattedValue
        End If
    End Sub

End Class
