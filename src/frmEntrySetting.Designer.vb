<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntrySetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntrySetting))
        Me.tSetting = New System.Windows.Forms.TabControl()
        Me.tbPtName = New System.Windows.Forms.TabPage()
        Me.txtAreaName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lstArea = New System.Windows.Forms.ListBox()
        Me.tbWorker = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtWorker = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.btnSetAll = New System.Windows.Forms.Button()
        Me.tSetting.SuspendLayout()
        Me.tbPtName.SuspendLayout()
        Me.tbWorker.SuspendLayout()
        Me.SuspendLayout()
        '
        'tSetting
        '
        Me.tSetting.Controls.Add(Me.tbPtName)
        Me.tSetting.Controls.Add(Me.tbWorker)
        resources.ApplyResources(Me.tSetting, "tSetting")
        Me.tSetting.Name = "tSetting"
        Me.tSetting.SelectedIndex = 0
        '
        'tbPtName
        '
        Me.tbPtName.Controls.Add(Me.txtAreaName)
        Me.tbPtName.Controls.Add(Me.Label3)
        Me.tbPtName.Controls.Add(Me.Label1)
        Me.tbPtName.Controls.Add(Me.btnDelete)
        Me.tbPtName.Controls.Add(Me.btnUpdate)
        Me.tbPtName.Controls.Add(Me.btnAdd)
        Me.tbPtName.Controls.Add(Me.lstArea)
        resources.ApplyResources(Me.tbPtName, "tbPtName")
        Me.tbPtName.Name = "tbPtName"
        Me.tbPtName.UseVisualStyleBackColor = True
        '
        'txtAreaName
        '
        Me.txtAreaName.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtAreaName, "txtAreaName")
        Me.txtAreaName.Name = "txtAreaName"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnUpdate, "btnUpdate")
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'lstArea
        '
        resources.ApplyResources(Me.lstArea, "lstArea")
        Me.lstArea.FormattingEnabled = True
        Me.lstArea.Name = "lstArea"
        '
        'tbWorker
        '
        Me.tbWorker.Controls.Add(Me.Label4)
        Me.tbWorker.Controls.Add(Me.txtWorker)
        Me.tbWorker.Controls.Add(Me.Label76)
        resources.ApplyResources(Me.tbWorker, "tbWorker")
        Me.tbWorker.Name = "tbWorker"
        Me.tbWorker.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'txtWorker
        '
        Me.txtWorker.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWorker, "txtWorker")
        Me.txtWorker.Name = "txtWorker"
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.SystemColors.Window
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnSet
        '
        Me.btnSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        resources.ApplyResources(Me.btnSet, "btnSet")
        Me.btnSet.Name = "btnSet"
        Me.btnSet.UseVisualStyleBackColor = False
        '
        'btnSetAll
        '
        Me.btnSetAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        resources.ApplyResources(Me.btnSetAll, "btnSetAll")
        Me.btnSetAll.Name = "btnSetAll"
        Me.btnSetAll.UseVisualStyleBackColor = False
        '
        'frmEntrySetting
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FloralWhite
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSetAll)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.tSetting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEntrySetting"
        Me.tSetting.ResumeLayout(False)
        Me.tbPtName.ResumeLayout(False)
        Me.tbPtName.PerformLayout()
        Me.tbWorker.ResumeLayout(False)
        Me.tbWorker.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tSetting As System.Windows.Forms.TabControl
    Friend WithEvents tbPtName As System.Windows.Forms.TabPage
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtAreaName As System.Windows.Forms.TextBox
    Friend WithEvents lstArea As System.Windows.Forms.ListBox
    Friend WithEvents tbWorker As System.Windows.Forms.TabPage
    Friend WithEvents txtWorker As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents btnSetAll As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
End Class
