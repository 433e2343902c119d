<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOption
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOption))
        Me.cmbViewTime = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.r_CSV = New System.Windows.Forms.RadioButton()
        Me.r_Excel = New System.Windows.Forms.RadioButton()
        Me.btnSetting = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.grpSnugTorque = New System.Windows.Forms.GroupBox()
        Me.txtSnugTorque = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpAutoSave = New System.Windows.Forms.GroupBox()
        Me.chkAutoSave = New System.Windows.Forms.CheckBox()
        Me.pnlAutoSave = New System.Windows.Forms.Panel()
        Me.lblAutoSavePath = New System.Windows.Forms.Label()
        Me.txtAutoSavePath = New System.Windows.Forms.TextBox()
        Me.btnRef = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtBackupMinute = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtBackupHour = New System.Windows.Forms.TextBox()
        Me.lblBackupTime = New System.Windows.Forms.Label()
        Me.cmbAutoSaveHour1 = New System.Windows.Forms.ComboBox()
        Me.chkAutoSaveClear = New System.Windows.Forms.CheckBox()
        Me.cmbAutoSaveMinute1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbAutoSaveMinute3 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbAutoSaveHour3 = New System.Windows.Forms.ComboBox()
        Me.cmbAutoSaveHour2 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbAutoSaveMinute2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grpFreeWord = New System.Windows.Forms.GroupBox()
        Me.chkFreeWord = New System.Windows.Forms.CheckBox()
        Me.pnlFreeWord = New System.Windows.Forms.Panel()
        Me.lblFreeWord = New System.Windows.Forms.Label()
        Me.txtFreeWord = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.grpSnugTorque.SuspendLayout()
        Me.grpAutoSave.SuspendLayout()
        Me.pnlAutoSave.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpFreeWord.SuspendLayout()
        Me.pnlFreeWord.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbViewTime
        '
        Me.cmbViewTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbViewTime.FormattingEnabled = True
        Me.cmbViewTime.Items.AddRange(New Object() {resources.GetString("cmbViewTime.Items"), resources.GetString("cmbViewTime.Items1"), resources.GetString("cmbViewTime.Items2"), resources.GetString("cmbViewTime.Items3"), resources.GetString("cmbViewTime.Items4"), resources.GetString("cmbViewTime.Items5"), resources.GetString("cmbViewTime.Items6"), resources.GetString("cmbViewTime.Items7"), resources.GetString("cmbViewTime.Items8"), resources.GetString("cmbViewTime.Items9")})
        resources.ApplyResources(Me.cmbViewTime, "cmbViewTime")
        Me.cmbViewTime.Name = "cmbViewTime"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.r_CSV)
        Me.GroupBox1.Controls.Add(Me.r_Excel)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'r_CSV
        '
        resources.ApplyResources(Me.r_CSV, "r_CSV")
        Me.r_CSV.ForeColor = System.Drawing.Color.Black
        Me.r_CSV.Name = "r_CSV"
        Me.r_CSV.TabStop = True
        Me.r_CSV.UseVisualStyleBackColor = True
        '
        'r_Excel
        '
        resources.ApplyResources(Me.r_Excel, "r_Excel")
        Me.r_Excel.ForeColor = System.Drawing.Color.Black
        Me.r_Excel.Name = "r_Excel"
        Me.r_Excel.TabStop = True
        Me.r_Excel.UseVisualStyleBackColor = True
        '
        'btnSetting
        '
        Me.btnSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        resources.ApplyResources(Me.btnSetting, "btnSetting")
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lbl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl6, "lbl6")
        Me.lbl6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lbl6.Name = "lbl6"
        '
        'grpSnugTorque
        '
        Me.grpSnugTorque.Controls.Add(Me.txtSnugTorque)
        Me.grpSnugTorque.Controls.Add(Me.Label2)
        Me.grpSnugTorque.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.grpSnugTorque, "grpSnugTorque")
        Me.grpSnugTorque.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.grpSnugTorque.Name = "grpSnugTorque"
        Me.grpSnugTorque.TabStop = False
        '
        'txtSnugTorque
        '
        resources.ApplyResources(Me.txtSnugTorque, "txtSnugTorque")
        Me.txtSnugTorque.Name = "txtSnugTorque"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'grpAutoSave
        '
        Me.grpAutoSave.Controls.Add(Me.chkAutoSave)
        Me.grpAutoSave.Controls.Add(Me.pnlAutoSave)
        resources.ApplyResources(Me.grpAutoSave, "grpAutoSave")
        Me.grpAutoSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.grpAutoSave.Name = "grpAutoSave"
        Me.grpAutoSave.TabStop = False
        '
        'chkAutoSave
        '
        resources.ApplyResources(Me.chkAutoSave, "chkAutoSave")
        Me.chkAutoSave.Name = "chkAutoSave"
        Me.chkAutoSave.UseVisualStyleBackColor = True
        '
        'pnlAutoSave
        '
        Me.pnlAutoSave.Controls.Add(Me.lblAutoSavePath)
        Me.pnlAutoSave.Controls.Add(Me.txtAutoSavePath)
        Me.pnlAutoSave.Controls.Add(Me.btnRef)
        Me.pnlAutoSave.Controls.Add(Me.Label17)
        Me.pnlAutoSave.Controls.Add(Me.Label4)
        Me.pnlAutoSave.Controls.Add(Me.GroupBox3)
        Me.pnlAutoSave.Controls.Add(Me.cmbAutoSaveHour1)
        Me.pnlAutoSave.Controls.Add(Me.chkAutoSaveClear)
        Me.pnlAutoSave.Controls.Add(Me.cmbAutoSaveMinute1)
        Me.pnlAutoSave.Controls.Add(Me.Label5)
        Me.pnlAutoSave.Controls.Add(Me.Label6)
        Me.pnlAutoSave.Controls.Add(Me.cmbAutoSaveMinute3)
        Me.pnlAutoSave.Controls.Add(Me.Label9)
        Me.pnlAutoSave.Controls.Add(Me.cmbAutoSaveHour3)
        Me.pnlAutoSave.Controls.Add(Me.cmbAutoSaveHour2)
        Me.pnlAutoSave.Controls.Add(Me.Label12)
        Me.pnlAutoSave.Controls.Add(Me.cmbAutoSaveMinute2)
        Me.pnlAutoSave.Controls.Add(Me.Label7)
        Me.pnlAutoSave.Controls.Add(Me.Label8)
        Me.pnlAutoSave.Controls.Add(Me.Label10)
        Me.pnlAutoSave.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.pnlAutoSave, "pnlAutoSave")
        Me.pnlAutoSave.Name = "pnlAutoSave"
        '
        'lblAutoSavePath
        '
        Me.lblAutoSavePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblAutoSavePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblAutoSavePath, "lblAutoSavePath")
        Me.lblAutoSavePath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblAutoSavePath.Name = "lblAutoSavePath"
        '
        'txtAutoSavePath
        '
        Me.txtAutoSavePath.BackColor = System.Drawing.Color.White
        Me.txtAutoSavePath.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtAutoSavePath, "txtAutoSavePath")
        Me.txtAutoSavePath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAutoSavePath.Name = "txtAutoSavePath"
        '
        'btnRef
        '
        Me.btnRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        resources.ApplyResources(Me.btnRef, "btnRef")
        Me.btnRef.Name = "btnRef"
        Me.btnRef.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtBackupMinute)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtBackupHour)
        Me.GroupBox3.Controls.Add(Me.lblBackupTime)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtBackupMinute
        '
        resources.ApplyResources(Me.txtBackupMinute, "txtBackupMinute")
        Me.txtBackupMinute.Name = "txtBackupMinute"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtBackupHour
        '
        resources.ApplyResources(Me.txtBackupHour, "txtBackupHour")
        Me.txtBackupHour.Name = "txtBackupHour"
        '
        'lblBackupTime
        '
        resources.ApplyResources(Me.lblBackupTime, "lblBackupTime")
        Me.lblBackupTime.Name = "lblBackupTime"
        '
        'cmbAutoSaveHour1
        '
        Me.cmbAutoSaveHour1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbAutoSaveHour1, "cmbAutoSaveHour1")
        Me.cmbAutoSaveHour1.FormattingEnabled = True
        Me.cmbAutoSaveHour1.Name = "cmbAutoSaveHour1"
        '
        'chkAutoSaveClear
        '
        resources.ApplyResources(Me.chkAutoSaveClear, "chkAutoSaveClear")
        Me.chkAutoSaveClear.Name = "chkAutoSaveClear"
        Me.chkAutoSaveClear.UseVisualStyleBackColor = True
        '
        'cmbAutoSaveMinute1
        '
        Me.cmbAutoSaveMinute1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbAutoSaveMinute1, "cmbAutoSaveMinute1")
        Me.cmbAutoSaveMinute1.FormattingEnabled = True
        Me.cmbAutoSaveMinute1.Name = "cmbAutoSaveMinute1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbAutoSaveMinute3
        '
        Me.cmbAutoSaveMinute3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbAutoSaveMinute3, "cmbAutoSaveMinute3")
        Me.cmbAutoSaveMinute3.FormattingEnabled = True
        Me.cmbAutoSaveMinute3.Name = "cmbAutoSaveMinute3"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label9.Name = "Label9"
        '
        'cmbAutoSaveHour3
        '
        Me.cmbAutoSaveHour3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbAutoSaveHour3, "cmbAutoSaveHour3")
        Me.cmbAutoSaveHour3.FormattingEnabled = True
        Me.cmbAutoSaveHour3.Name = "cmbAutoSaveHour3"
        '
        'cmbAutoSaveHour2
        '
        Me.cmbAutoSaveHour2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbAutoSaveHour2, "cmbAutoSaveHour2")
        Me.cmbAutoSaveHour2.FormattingEnabled = True
        Me.cmbAutoSaveHour2.Name = "cmbAutoSaveHour2"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label12.Name = "Label12"
        '
        'cmbAutoSaveMinute2
        '
        Me.cmbAutoSaveMinute2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbAutoSaveMinute2, "cmbAutoSaveMinute2")
        Me.cmbAutoSaveMinute2.FormattingEnabled = True
        Me.cmbAutoSaveMinute2.Name = "cmbAutoSaveMinute2"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'grpFreeWord
        '
        Me.grpFreeWord.Controls.Add(Me.chkFreeWord)
        Me.grpFreeWord.Controls.Add(Me.pnlFreeWord)
        resources.ApplyResources(Me.grpFreeWord, "grpFreeWord")
        Me.grpFreeWord.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.grpFreeWord.Name = "grpFreeWord"
        Me.grpFreeWord.TabStop = False
        '
        'chkFreeWord
        '
        resources.ApplyResources(Me.chkFreeWord, "chkFreeWord")
        Me.chkFreeWord.Name = "chkFreeWord"
        Me.chkFreeWord.UseVisualStyleBackColor = True
        '
        'pnlFreeWord
        '
        Me.pnlFreeWord.Controls.Add(Me.lblFreeWord)
        Me.pnlFreeWord.Controls.Add(Me.txtFreeWord)
        Me.pnlFreeWord.Controls.Add(Me.Label73)
        resources.ApplyResources(Me.pnlFreeWord, "pnlFreeWord")
        Me.pnlFreeWord.Name = "pnlFreeWord"
        '
        'lblFreeWord
        '
        Me.lblFreeWord.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblFreeWord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblFreeWord, "lblFreeWord")
        Me.lblFreeWord.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblFreeWord.Name = "lblFreeWord"
        '
        'txtFreeWord
        '
        Me.txtFreeWord.BackColor = System.Drawing.Color.White
        Me.txtFreeWord.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtFreeWord, "txtFreeWord")
        Me.txtFreeWord.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFreeWord.Name = "txtFreeWord"
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.White
        Me.Label73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'frmOption
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FloralWhite
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.grpFreeWord)
        Me.Controls.Add(Me.grpAutoSave)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSetting)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbViewTime)
        Me.Controls.Add(Me.grpSnugTorque)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpSnugTorque.ResumeLayout(False)
        Me.grpSnugTorque.PerformLayout()
        Me.grpAutoSave.ResumeLayout(False)
        Me.grpAutoSave.PerformLayout()
        Me.pnlAutoSave.ResumeLayout(False)
        Me.pnlAutoSave.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpFreeWord.ResumeLayout(False)
        Me.grpFreeWord.PerformLayout()
        Me.pnlFreeWord.ResumeLayout(False)
        Me.pnlFreeWord.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbViewTime As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents r_CSV As System.Windows.Forms.RadioButton
    Friend WithEvents r_Excel As System.Windows.Forms.RadioButton
    Friend WithEvents btnSetting As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents grpSnugTorque As System.Windows.Forms.GroupBox
    Friend WithEvents txtSnugTorque As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpAutoSave As System.Windows.Forms.GroupBox
    Friend WithEvents btnRef As System.Windows.Forms.Button
    Friend WithEvents lblAutoSavePath As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbAutoSaveMinute1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAutoSaveHour1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkAutoSaveClear As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbAutoSaveMinute3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAutoSaveHour3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbAutoSaveMinute2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAutoSaveHour2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBackupMinute As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtBackupHour As System.Windows.Forms.TextBox
    Friend WithEvents lblBackupTime As System.Windows.Forms.Label
    Friend WithEvents grpFreeWord As System.Windows.Forms.GroupBox
    Friend WithEvents lblFreeWord As System.Windows.Forms.Label
    Friend WithEvents txtAutoSavePath As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtFreeWord As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents chkAutoSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkFreeWord As System.Windows.Forms.CheckBox
    Friend WithEvents pnlAutoSave As System.Windows.Forms.Panel
    Friend WithEvents pnlFreeWord As System.Windows.Forms.Panel
End Class
