Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'dgvOutSettings
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(105, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOutSettings.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dgvOutSettings, "dgvOutSettings")
        Me.dgvOutSettings.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvOutSettings.EnableHeadersVisualStyles = False
        Me.dgvOutSettings.MultiSelect = False
        Me.dgvOutSettings.Name = "dgvOutSettings"
        Me.dgvOutSettings.ReadOnly = True
        Me.dgvOutSettings.RowHeadersVisible = False
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(133, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvOutSettings.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvOutSettings.RowTemplate.Height = 20
        Me.dgvOutSettings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'txtOutMeiOpenDataFile
        '
        Me.txtOutMeiOpenDataFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtOutMeiOpenDataFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutMeiOpenDataFile, "txtOutMeiOpenDataFile")
        Me.txtOutMeiOpenDataFile.Name = "txtOutMeiOpenDataFile"
        Me.txtOutMeiOpenDataFile.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dgvOutMeaData
        '
        Me.dgvOutMeaData.AllowUserToAddRows = False
        Me.dgvOutMeaData.AllowUserToDeleteRows = False
        Me.dgvOutMeaData.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.dgvOutMeaData.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(105, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOutMeaData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgvOutMeaData, "dgvOutMeaData")
        Me.dgvOutMeaData.EnableHeadersVisualStyles = False
        Me.dgvOutMeaData.MultiSelect = False
        Me.dgvOutMeaData.Name = "dgvOutMeaData"
        Me.dgvOutMeaData.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(133, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOutMeaData.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvOutMeaData.RowHeadersVisible = False
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(133, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvOutMeaData.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvOutMeaData.RowTemplate.Height = 20
        Me.dgvOutMeaData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'txtOutMeiSeiban2
        '
        Me.txtOutMeiSeiban2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutMeiSeiban2, "txtOutMeiSeiban2")
        Me.txtOutMeiSeiban2.Name = "txtOutMeiSeiban2"
        Me.txtOutMeiSeiban2.ReadOnly = True
        '
        'txtOutMeiSeiban1
        '
        Me.txtOutMeiSeiban1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutMeiSeiban1, "txtOutMeiSeiban1")
        Me.txtOutMeiSeiban1.Name = "txtOutMeiSeiban1"
        Me.txtOutMeiSeiban1.ReadOnly = True
        '
        'lblOutMeiSeiban
        '
        Me.lblOutMeiSeiban.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutMeiSeiban.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutMeiSeiban.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblOutMeiSeiban, "lblOutMeiSeiban")
        Me.lblOutMeiSeiban.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutMeiSeiban.Name = "lblOutMeiSeiban"
        '
        'txtOutMeiShimetsukeHani
        '
        Me.txtOutMeiShimetsukeHani.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutMeiShimetsukeHani, "txtOutMeiShimetsukeHani")
        Me.txtOutMeiShimetsukeHani.Name = "txtOutMeiShimetsukeHani"
        Me.txtOutMeiShimetsukeHani.ReadOnly = True
        '
        'txtOutMeiWrenchName
        '
        Me.txtOutMeiWrenchName.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutMeiWrenchName, "txtOutMeiWrenchName")
        Me.txtOutMeiWrenchName.Name = "txtOutMeiWrenchName"
        Me.txtOutMeiWrenchName.ReadOnly = True
        '
        'lblOutMeiShimetsukeHani
        '
        Me.lblOutMeiShimetsukeHani.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutMeiShimetsukeHani.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutMeiShimetsukeHani.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblOutMeiShimetsukeHani, "lblOutMeiShimetsukeHani")
        Me.lblOutMeiShimetsukeHani.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutMeiShimetsukeHani.Name = "lblOutMeiShimetsukeHani"
        '
        'lblOutMeiWrenchName
        '
        Me.lblOutMeiWrenchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutMeiWrenchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutMeiWrenchName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblOutMeiWrenchName, "lblOutMeiWrenchName")
        Me.lblOutMeiWrenchName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutMeiWrenchName.Name = "lblOutMeiWrenchName"
        '
        'txtOutMeiTani
        '
        Me.txtOutMeiTani.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutMeiTani, "txtOutMeiTani")
        Me.txtOutMeiTani.Name = "txtOutMeiTani"
        Me.txtOutMeiTani.ReadOnly = True
        '
        'txtOutMeiWrenchType
        '
        Me.txtOutMeiWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutMeiWrenchType, "txtOutMeiWrenchType")
        Me.txtOutMeiWrenchType.Name = "txtOutMeiWrenchType"
        Me.txtOutMeiWrenchType.ReadOnly = True
        '
        'lblOutMeiTani
        '
        Me.lblOutMeiTani.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutMeiTani.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutMeiTani.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblOutMeiTani, "lblOutMeiTani")
        Me.lblOutMeiTani.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutMeiTani.Name = "lblOutMeiTani"
        '
        'lblOutMeiWrenchType
        '
        Me.lblOutMeiWrenchType.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutMeiWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutMeiWrenchType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblOutMeiWrenchType, "lblOutMeiWrenchType")
        Me.lblOutMeiWrenchType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutMeiWrenchType.Name = "lblOutMeiWrenchType"
        '
        'txtOutMeiFileName
        '
        Me.txtOutMeiFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtOutMeiFileName.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutMeiFileName, "txtOutMeiFileName")
        Me.txtOutMeiFileName.Name = "txtOutMeiFileName"
        Me.txtOutMeiFileName.ReadOnly = True
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label28.Name = "Label28"
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.SystemColors.Window
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.Name = "Label77"
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.SystemColors.Window
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.Name = "Label78"
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.SystemColors.Control
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.SystemColors.Control
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.SystemColors.Control
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.SystemColors.Control
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        '
        'lbltxtOutMeiShimetsukeHani
        '
        Me.lbltxtOutMeiShimetsukeHani.BackColor = System.Drawing.SystemColors.Control
        Me.lbltxtOutMeiShimetsukeHani.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbltxtOutMeiShimetsukeHani, "lbltxtOutMeiShimetsukeHani")
        Me.lbltxtOutMeiShimetsukeHani.Name = "lbltxtOutMeiShimetsukeHani"
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.SystemColors.Control
        Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.SystemColors.Control
        Me.Label85.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.Name = "Label85"
        '
        't1
        '
        Me.t1.Controls.Add(Me.txtOutUpperTorque)
        Me.t1.Controls.Add(Me.lblOutUpperTorque)
        Me.t1.Controls.Add(Me.txtOutWrenchID)
        Me.t1.Controls.Add(Me.lblOutWrenchId)
        Me.t1.Controls.Add(Me.gOnline2)
        Me.t1.Controls.Add(Me.lblOutWrenchType)
        Me.t1.Controls.Add(Me.lblOutLowerTorque)
        Me.t1.Controls.Add(Me.txtOutOperationDate)
        Me.t1.Controls.Add(Me.lblOutControlNo)
        Me.t1.Controls.Add(Me.txtOutControlNo)
        Me.t1.Controls.Add(Me.lblOutOperationDate)
        Me.t1.Controls.Add(Me.txtOutLowerTorque)
        Me.t1.Controls.Add(Me.lblOutTotalCount)
        Me.t1.Controls.Add(Me.txtOutTotalCount)
        Me.t1.Controls.Add(Me.txtDispOutWrenchType)
        Me.t1.Controls.Add(Me.txtOutWrenchType)
        Me.t1.Controls.Add(Me.pnlAngleData)
        Me.t1.Controls.Add(Me.pnlMeaData)
        Me.t1.Controls.Add(Me.pApcRndData)
        resources.ApplyResources(Me.t1, "t1")
        Me.t1.Name = "t1"
        Me.t1.UseVisualStyleBackColor = True
        '
        'txtOutUpperTorque
        '
        Me.txtOutUpperTorque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtOutUpperTorque, "txtOutUpperTorque")
        Me.txtOutUpperTorque.Name = "txtOutUpperTorque"
        Me.txtOutUpperTorque.ReadOnly = True
        '
        'lblOutUpperTorque
        '
        Me.lblOutUpperTorque.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutUpperTorque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblOutUpperTorque, "lblOutUpperTorque")
        Me.lblOutUpperTorque.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutUpperTorque.Name = "lblOutUpperTorque"
        '
        'txtOutWrenchID
        '
        Me.txtOutWrenchID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtOutWrenchID, "txtOutWrenchID")
        Me.txtOutWrenchID.Name = "txtOutWrenchID"
        '
        'lblOutWrenchId
        '
        Me.lblOutWrenchId.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutWrenchId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblOutWrenchId, "lblOutWrenchId")
        Me.lblOutWrenchId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutWrenchId.Name = "lblOutWrenchId"
        '
        'gOnline2
        '
        Me.gOnline2.Controls.Add(Me.btnOutCsvOutput)
        Me.gOnline2.Controls.Add(Me.btnChange)
        Me.gOnline2.Controls.Add(Me.rOnline_off)
        Me.gOnline2.Controls.Add(Me.rOnline_on)
        resources.ApplyResources(Me.gOnline2, "gOnline2")
        Me.gOnline2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gOnline2.Name = "gOnline2"
        Me.gOnline2.TabStop = False
        '
        'btnOutCsvOutput
        '
        Me.btnOutCsvOutput.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnOutCsvOutput, "btnOutCsvOutput")
        Me.btnOutCsvOutput.ForeColor = System.Drawing.Color.Black
        Me.btnOutCsvOutput.Name = "btnOutCsvOutput"
        Me.btnOutCsvOutput.UseVisualStyleBackColor = False
        '
        'btnChange
        '
        Me.btnChange.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnChange, "btnChange")
        Me.btnChange.ForeColor = System.Drawing.Color.Black
        Me.btnChange.Name = "btnChange"
        Me.btnChange.UseVisualStyleBackColor = False
        '
        'rOnline_off
        '
        resources.ApplyResources(Me.rOnline_off, "rOnline_off")
        Me.rOnline_off.Checked = True
        Me.rOnline_off.ForeColor = System.Drawing.Color.Black
        Me.rOnline_off.Name = "rOnline_off"
        Me.rOnline_off.TabStop = True
        Me.rOnline_off.UseVisualStyleBackColor = True
        '
        'rOnline_on
        '
        resources.ApplyResources(Me.rOnline_on, "rOnline_on")
        Me.rOnline_on.ForeColor = System.Drawing.Color.Black
        Me.rOnline_on.Name = "rOnline_on"
        Me.rOnline_on.UseVisualStyleBackColor = True
        '
        'lblOutWrenchType
        '
        Me.lblOutWrenchType.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblOutWrenchType, "lblOutWrenchType")
        Me.lblOutWrenchType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutWrenchType.Name = "lblOutWrenchType"
        '
        'lblOutLowerTorque
        '
        Me.lblOutLowerTorque.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutLowerTorque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblOutLowerTorque, "lblOutLowerTorque")
        Me.lblOutLowerTorque.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutLowerTorque.Name = "lblOutLowerTorque"
        '
        'txtOutOperationDate
        '
        Me.txtOutOperationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtOutOperationDate, "txtOutOperationDate")
        Me.txtOutOperationDate.Name = "txtOutOperationDate"
        Me.txtOutOperationDate.ReadOnly = True
        '
        'lblOutControlNo
        '
        Me.lblOutControlNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutControlNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblOutControlNo, "lblOutControlNo")
        Me.lblOutControlNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutControlNo.Name = "lblOutControlNo"
        '
        'txtOutControlNo
        '
        Me.txtOutControlNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtOutControlNo, "txtOutControlNo")
        Me.txtOutControlNo.Name = "txtOutControlNo"
        Me.txtOutControlNo.ReadOnly = True
        '
        'lblOutOperationDate
        '
        Me.lblOutOperationDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutOperationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblOutOperationDate, "lblOutOperationDate")
        Me.lblOutOperationDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutOperationDate.Name = "lblOutOperationDate"
        '
        'txtOutLowerTorque
        '
        Me.txtOutLowerTorque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtOutLowerTorque, "txtOutLowerTorque")
        Me.txtOutLowerTorque.Name = "txtOutLowerTorque"
        Me.txtOutLowerTorque.ReadOnly = True
        '
        'lblOutTotalCount
        '
        Me.lblOutTotalCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblOutTotalCount, "lblOutTotalCount")
        Me.lblOutTotalCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutTotalCount.Name = "lblOutTotalCount"
        '
        'txtOutTotalCount
        '
        Me.txtOutTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtOutTotalCount, "txtOutTotalCount")
        Me.txtOutTotalCount.Name = "txtOutTotalCount"
        Me.txtOutTotalCount.ReadOnly = True
        '
        'txtDispOutWrenchType
        '
        Me.txtDispOutWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtDispOutWrenchType, "txtDispOutWrenchType")
        Me.txtDispOutWrenchType.Name = "txtDispOutWrenchType"
        Me.txtDispOutWrenchType.ReadOnly = True
        '
        'txtOutWrenchType
        '
        Me.txtOutWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtOutWrenchType, "txtOutWrenchType")
        Me.txtOutWrenchType.Name = "txtOutWrenchType"
        Me.txtOutWrenchType.ReadOnly = True
        '
        'pnlAngleData
        '
        Me.pnlAngleData.BackColor = System.Drawing.Color.Gray
        Me.pnlAngleData.Controls.Add(Me.TextBox3)
        Me.pnlAngleData.Controls.Add(Me.txtAngleRndData)
        Me.pnlAngleData.Controls.Add(Me.txtAngleMeaData)
        Me.pnlAngleData.Controls.Add(Me.txtAngleTani)
        resources.ApplyResources(Me.pnlAngleData, "pnlAngleData")
        Me.pnlAngleData.Name = "pnlAngleData"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.Gray
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.Name = "TextBox3"
        '
        'txtAngleRndData
        '
        Me.txtAngleRndData.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtAngleRndData, "txtAngleRndData")
        Me.txtAngleRndData.Name = "txtAngleRndData"
        '
        'txtAngleMeaData
        '
        Me.txtAngleMeaData.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtAngleMeaData, "txtAngleMeaData")
        Me.txtAngleMeaData.Name = "txtAngleMeaData"
        '
        'txtAngleTani
        '
        Me.txtAngleTani.BackColor = System.Drawing.Color.Gray
        Me.txtAngleTani.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtAngleTani, "txtAngleTani")
        Me.txtAngleTani.Name = "txtAngleTani"
        '
        'pnlMeaData
        '
        Me.pnlMeaData.BackColor = System.Drawing.Color.Gray
        Me.pnlMeaData.Controls.Add(Me.txtMeaData)
        Me.pnlMeaData.Controls.Add(Me.txtTani)
        resources.ApplyResources(Me.pnlMeaData, "pnlMeaData")
        Me.pnlMeaData.Name = "pnlMeaData"
        '
        'txtMeaData
        '
        Me.txtMeaData.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtMeaData, "txtMeaData")
        Me.txtMeaData.Name = "txtMeaData"
        '
        'txtTani
        '
        Me.txtTani.BackColor = System.Drawing.Color.Gray
        Me.txtTani.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtTani, "txtTani")
        Me.txtTani.Name = "txtTani"
        Me.txtTani.TabStop = False
        '
        'pApcRndData
        '
        Me.pApcRndData.BackColor = System.Drawing.Color.Gray
        Me.pApcRndData.Controls.Add(Me.txtApcMeaData)
        Me.pApcRndData.Controls.Add(Me.txtApcRndData)
        Me.pApcRndData.Controls.Add(Me.TextBox1)
        Me.pApcRndData.Controls.Add(Me.TextBox2)
        resources.ApplyResources(Me.pApcRndData, "pApcRndData")
        Me.pApcRndData.Name = "pApcRndData"
        '
        'txtApcMeaData
        '
        Me.txtApcMeaData.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtApcMeaData, "txtApcMeaData")
        Me.txtApcMeaData.Name = "txtApcMeaData"
        '
        'txtApcRndData
        '
        Me.txtApcRndData.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtApcRndData, "txtApcRndData")
        Me.txtApcRndData.Name = "txtApcRndData"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Gray
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Gray
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'lblOutTitle
        '
        resources.ApplyResources(Me.lblOutTitle, "lblOutTitle")
        Me.lblOutTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblOutTitle.Name = "lblOutTitle"
        '
        'pMante
        '
        Me.pMante.BackColor = System.Drawing.Color.Transparent
        Me.pMante.Controls.Add(Me.Panel8)
        Me.pMante.Controls.Add(Me.Panel6)
        Me.pMante.Controls.Add(Me.Panel5)
        Me.pMante.Controls.Add(Me.pnlMainteInfo)
        Me.pMante.Controls.Add(Me.Label25)
        Me.pMante.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.pMante, "pMante")
        Me.pMante.Name = "pMante"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.lblMainteVer)
        Me.Panel8.Controls.Add(Me.Label20)
        Me.Panel8.Controls.Add(Me.Label45)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Controls.Add(Me.lblWrenchName2)
        Me.Panel8.Controls.Add(Me.txtMainteWrenchName)
        Me.Panel8.Controls.Add(Me.lblInspection)
        Me.Panel8.Controls.Add(Me.cmbMainteInspection)
        Me.Panel8.Controls.Add(Me.cmbMainteTani)
        Me.Panel8.Controls.Add(Me.lblMainteInspection)
        Me.Panel8.Controls.Add(Me.Label30)
        Me.Panel8.Controls.Add(Me.cmbMainteWrenchType)
        Me.Panel8.Controls.Add(Me.Label73)
        Me.Panel8.Controls.Add(Me.pnlMainteModel)
        Me.Panel8.Controls.Add(Me.lblMainteModel)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'lblMainteVer
        '
        Me.lblMainteVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblMainteVer, "lblMainteVer")
        Me.lblMainteVer.Name = "lblMainteVer"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label20.Name = "Label20"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(105, Byte), Integer))
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.Label45.Name = "Label45"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label12.Name = "Label12"
        '
        'lblWrenchName2
        '
        Me.lblWrenchName2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblWrenchName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWrenchName2, "lblWrenchName2")
        Me.lblWrenchName2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblWrenchName2.Name = "lblWrenchName2"
        '
        'txtMainteWrenchName
        '
        Me.txtMainteWrenchName.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMainteWrenchName, "txtMainteWrenchName")
        Me.txtMainteWrenchName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMainteWrenchName.Name = "txtMainteWrenchName"
        '
        'lblInspection
        '
        Me.lblInspection.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblInspection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblInspection, "lblInspection")
        Me.lblInspection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblInspection.Name = "lblInspection"
        '
        'cmbMainteInspection
        '
        Me.cmbMainteInspection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbMainteInspection, "cmbMainteInspection")
        Me.cmbMainteInspection.FormattingEnabled = True
        Me.cmbMainteInspection.Items.AddRange(New Object() {resources.GetString("cmbMainteInspection.Items"), resources.GetString("cmbMainteInspection.Items1"), resources.GetString("cmbMainteInspection.Items2"), resources.GetString("cmbMainteInspection.Items3"), resources.GetString("cmbMainteInspection.Items4"), resources.GetString("cmbMainteInspection.Items5"), resources.GetString("cmbMainteInspection.Items6"), resources.GetString("cmbMainteInspection.Items7"), resources.GetString("cmbMainteInspection.Items8"), resources.GetString("cmbMainteInspection.Items9"), resources.GetString("cmbMainteInspection.Items10"), resources.GetString("cmbMainteInspection.Items11")})
        Me.cmbMainteInspection.Name = "cmbMainteInspection"
        '
        'cmbMainteTani
        '
        Me.cmbMainteTani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbMainteTani, "cmbMainteTani")
        Me.cmbMainteTani.FormattingEnabled = True
        Me.cmbMainteTani.Items.AddRange(New Object() {resources.GetString("cmbMainteTani.Items"), resources.GetString("cmbMainteTani.Items1"), resources.GetString("cmbMainteTani.Items2"), resources.GetString("cmbMainteTani.Items3"), resources.GetString("cmbMainteTani.Items4")})
        Me.cmbMainteTani.Name = "cmbMainteTani"
        '
        'lblMainteInspection
        '
        Me.lblMainteInspection.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblMainteInspection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblMainteInspection, "lblMainteInspection")
        Me.lblMainteInspection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblMainteInspection.Name = "lblMainteInspection"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label30.Name = "Label30"
        '
        'cmbMainteWrenchType
        '
        Me.cmbMainteWrenchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbMainteWrenchType, "cmbMainteWrenchType")
        Me.cmbMainteWrenchType.FormattingEnabled = True
        Me.cmbMainteWrenchType.Name = "cmbMainteWrenchType"
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.SystemColors.Window
        Me.Label73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'pnlMainteModel
        '
        Me.pnlMainteModel.Controls.Add(Me.txtMainteModel)
        Me.pnlMainteModel.Controls.Add(Me.Label74)
        Me.pnlMainteModel.Controls.Add(Me.txtMainteModelSub)
        Me.pnlMainteModel.Controls.Add(Me.Label75)
        Me.pnlMainteModel.Controls.Add(Me.Label43)
        resources.ApplyResources(Me.pnlMainteModel, "pnlMainteModel")
        Me.pnlMainteModel.Name = "pnlMainteModel"
        '
        'txtMainteModel
        '
        Me.txtMainteModel.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMainteModel, "txtMainteModel")
        Me.txtMainteModel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMainteModel.Name = "txtMainteModel"
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.SystemColors.Window
        Me.Label74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'txtMainteModelSub
        '
        Me.txtMainteModelSub.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMainteModelSub, "txtMainteModelSub")
        Me.txtMainteModelSub.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMainteModelSub.Name = "txtMainteModelSub"
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.SystemColors.Window
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'lblMainteModel
        '
        Me.lblMainteModel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblMainteModel, "lblMainteModel")
        Me.lblMainteModel.Name = "lblMainteModel"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Panel12)
        Me.Panel6.Controls.Add(Me.Panel2)
        Me.Panel6.Controls.Add(Me.Label47)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label46)
        Me.Panel12.Controls.Add(Me.cmbMainteChReciever)
        Me.Panel12.Controls.Add(Me.btnSetChannel)
        Me.Panel12.Controls.Add(Me.btnReadChannel)
        Me.Panel12.Controls.Add(Me.pnlRM240Reciever)
        Me.Panel12.Controls.Add(Me.Label101)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label46.Name = "Label46"
        '
        'cmbMainteChReciever
        '
        Me.cmbMainteChReciever.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbMainteChReciever, "cmbMainteChReciever")
        Me.cmbMainteChReciever.FormattingEnabled = True
        Me.cmbMainteChReciever.Items.AddRange(New Object() {resources.GetString("cmbMainteChReciever.Items"), resources.GetString("cmbMainteChReciever.Items1"), resources.GetString("cmbMainteChReciever.Items2"), resources.GetString("cmbMainteChReciever.Items3"), resources.GetString("cmbMainteChReciever.Items4"), resources.GetString("cmbMainteChReciever.Items5"), resources.GetString("cmbMainteChReciever.Items6"), resources.GetString("cmbMainteChReciever.Items7"), resources.GetString("cmbMainteChReciever.Items8"), resources.GetString("cmbMainteChReciever.Items9"), resources.GetString("cmbMainteChReciever.Items10"), resources.GetString("cmbMainteChReciever.Items11"), resources.GetString("cmbMainteChReciever.Items12"), resources.GetString("cmbMainteChReciever.Items13"), resources.GetString("cmbMainteChReciever.Items14"), resources.GetString("cmbMainteChReciever.Items15"), resources.GetString("cmbMainteChReciever.Items16")})
        Me.cmbMainteChReciever.Name = "cmbMainteChReciever"
        '
        'btnSetChannel
        '
        Me.btnSetChannel.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnSetChannel, "btnSetChannel")
        Me.btnSetChannel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSetChannel.Name = "btnSetChannel"
        Me.btnSetChannel.UseVisualStyleBackColor = False
        '
        'btnReadChannel
        '
        Me.btnReadChannel.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnReadChannel, "btnReadChannel")
        Me.btnReadChannel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReadChannel.Name = "btnReadChannel"
        Me.btnReadChannel.UseVisualStyleBackColor = False
        '
        'pnlRM240Reciever
        '
        Me.pnlRM240Reciever.Controls.Add(Me.btnChangeMode)
        Me.pnlRM240Reciever.Controls.Add(Me.cmbChangeMode)
        Me.pnlRM240Reciever.Controls.Add(Me.Label92)
        Me.pnlRM240Reciever.Controls.Add(Me.btnSetDstid)
        Me.pnlRM240Reciever.Controls.Add(Me.btnSetPanId)
        Me.pnlRM240Reciever.Controls.Add(Me.btnReadPanId)
        Me.pnlRM240Reciever.Controls.Add(Me.Label96)
        Me.pnlRM240Reciever.Controls.Add(Me.txtDstidReciever)
        Me.pnlRM240Reciever.Controls.Add(Me.lblDstidReciever)
        Me.pnlRM240Reciever.Controls.Add(Me.txtPanIdReciever)
        Me.pnlRM240Reciever.Controls.Add(Me.lblPanIdReciever2)
        Me.pnlRM240Reciever.Controls.Add(Me.lblPanIdReciever)
        resources.ApplyResources(Me.pnlRM240Reciever, "pnlRM240Reciever")
        Me.pnlRM240Reciever.Name = "pnlRM240Reciever"
        '
        'btnChangeMode
        '
        Me.btnChangeMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnChangeMode, "btnChangeMode")
        Me.btnChangeMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnChangeMode.Name = "btnChangeMode"
        Me.btnChangeMode.UseVisualStyleBackColor = False
        '
        'cmbChangeMode
        '
        Me.cmbChangeMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChangeMode, "cmbChangeMode")
        Me.cmbChangeMode.FormattingEnabled = True
        Me.cmbChangeMode.Items.AddRange(New Object() {resources.GetString("cmbChangeMode.Items"), resources.GetString("cmbChangeMode.Items1")})
        Me.cmbChangeMode.Name = "cmbChangeMode"
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label92.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label92.Name = "Label92"
        '
        'btnSetDstid
        '
        Me.btnSetDstid.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnSetDstid, "btnSetDstid")
        Me.btnSetDstid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSetDstid.Name = "btnSetDstid"
        Me.btnSetDstid.UseVisualStyleBackColor = False
        '
        'btnSetPanId
        '
        Me.btnSetPanId.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnSetPanId, "btnSetPanId")
        Me.btnSetPanId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSetPanId.Name = "btnSetPanId"
        Me.btnSetPanId.UseVisualStyleBackColor = False
        '
        'btnReadPanId
        '
        Me.btnReadPanId.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnReadPanId, "btnReadPanId")
        Me.btnReadPanId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReadPanId.Name = "btnReadPanId"
        Me.btnReadPanId.UseVisualStyleBackColor = False
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label96.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label96.Name = "Label96"
        '
        'txtDstidReciever
        '
        Me.txtDstidReciever.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtDstidReciever, "txtDstidReciever")
        Me.txtDstidReciever.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDstidReciever.Name = "txtDstidReciever"
        '
        'lblDstidReciever
        '
        Me.lblDstidReciever.BackColor = System.Drawing.Color.White
        Me.lblDstidReciever.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblDstidReciever, "lblDstidReciever")
        Me.lblDstidReciever.Name = "lblDstidReciever"
        '
        'txtPanIdReciever
        '
        Me.txtPanIdReciever.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtPanIdReciever, "txtPanIdReciever")
        Me.txtPanIdReciever.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPanIdReciever.Name = "txtPanIdReciever"
        '
        'lblPanIdReciever2
        '
        Me.lblPanIdReciever2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblPanIdReciever2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblPanIdReciever2, "lblPanIdReciever2")
        Me.lblPanIdReciever2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblPanIdReciever2.Name = "lblPanIdReciever2"
        '
        'lblPanIdReciever
        '
        Me.lblPanIdReciever.BackColor = System.Drawing.Color.White
        Me.lblPanIdReciever.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblPanIdReciever, "lblPanIdReciever")
        Me.lblPanIdReciever.Name = "lblPanIdReciever"
        '
        'Label101
        '
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.ForeColor = System.Drawing.Color.Green
        Me.Label101.Name = "Label101"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.pnlRM240)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cmbMainteCh)
        Me.Panel2.Controls.Add(Me.lblMainteID)
        Me.Panel2.Controls.Add(Me.txtMainteID)
        Me.Panel2.Controls.Add(Me.Label76)
        Me.Panel2.Controls.Add(Me.Label100)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'pnlRM240
        '
        Me.pnlRM240.Controls.Add(Me.Label63)
        Me.pnlRM240.Controls.Add(Me.Label93)
        Me.pnlRM240.Controls.Add(Me.cmbModNoChild)
        Me.pnlRM240.Controls.Add(Me.txtDstid)
        Me.pnlRM240.Controls.Add(Me.lblDstid)
        Me.pnlRM240.Controls.Add(Me.txtPanId)
        Me.pnlRM240.Controls.Add(Me.lblPanIdWrench)
        Me.pnlRM240.Controls.Add(Me.lblPanId)
        resources.ApplyResources(Me.pnlRM240, "pnlRM240")
        Me.pnlRM240.Name = "pnlRM240"
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label63.Name = "Label63"
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label93.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label93.Name = "Label93"
        '
        'cmbModNoChild
        '
        Me.cmbModNoChild.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbModNoChild, "cmbModNoChild")
        Me.cmbModNoChild.FormattingEnabled = True
        Me.cmbModNoChild.Items.AddRange(New Object() {resources.GetString("cmbModNoChild.Items"), resources.GetString("cmbModNoChild.Items1"), resources.GetString("cmbModNoChild.Items2")})
        Me.cmbModNoChild.Name = "cmbModNoChild"
        '
        'txtDstid
        '
        Me.txtDstid.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtDstid, "txtDstid")
        Me.txtDstid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDstid.Name = "txtDstid"
        '
        'lblDstid
        '
        Me.lblDstid.BackColor = System.Drawing.SystemColors.Control
        Me.lblDstid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblDstid, "lblDstid")
        Me.lblDstid.Name = "lblDstid"
        '
        'txtPanId
        '
        Me.txtPanId.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtPanId, "txtPanId")
        Me.txtPanId.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPanId.Name = "txtPanId"
        '
        'lblPanIdWrench
        '
        Me.lblPanIdWrench.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblPanIdWrench.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblPanIdWrench, "lblPanIdWrench")
        Me.lblPanIdWrench.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblPanIdWrench.Name = "lblPanIdWrench"
        '
        'lblPanId
        '
        Me.lblPanId.BackColor = System.Drawing.SystemColors.Control
        Me.lblPanId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblPanId, "lblPanId")
        Me.lblPanId.Name = "lblPanId"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'cmbMainteCh
        '
        Me.cmbMainteCh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbMainteCh, "cmbMainteCh")
        Me.cmbMainteCh.FormattingEnabled = True
        Me.cmbMainteCh.Items.AddRange(New Object() {resources.GetString("cmbMainteCh.Items"), resources.GetString("cmbMainteCh.Items1"), resources.GetString("cmbMainteCh.Items2"), resources.GetString("cmbMainteCh.Items3"), resources.GetString("cmbMainteCh.Items4"), resources.GetString("cmbMainteCh.Items5"), resources.GetString("cmbMainteCh.Items6"), resources.GetString("cmbMainteCh.Items7"), resources.GetString("cmbMainteCh.Items8"), resources.GetString("cmbMainteCh.Items9"), resources.GetString("cmbMainteCh.Items10"), resources.GetString("cmbMainteCh.Items11"), resources.GetString("cmbMainteCh.Items12"), resources.GetString("cmbMainteCh.Items13"), resources.GetString("cmbMainteCh.Items14"), resources.GetString("cmbMainteCh.Items15")})
        Me.cmbMainteCh.Name = "cmbMainteCh"
        '
        'lblMainteID
        '
        Me.lblMainteID.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblMainteID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblMainteID, "lblMainteID")
        Me.lblMainteID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblMainteID.Name = "lblMainteID"
        '
        'txtMainteID
        '
        Me.txtMainteID.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMainteID, "txtMainteID")
        Me.txtMainteID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMainteID.Name = "txtMainteID"
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.SystemColors.Window
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'Label100
        '
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label100.Name = "Label100"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(105, Byte), Integer))
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.Label47.Name = "Label47"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Controls.Add(Me.Label41)
        Me.Panel5.Controls.Add(Me.lblAdjst)
        Me.Panel5.Controls.Add(Me.Label38)
        Me.Panel5.Controls.Add(Me.Label44)
        Me.Panel5.Controls.Add(Me.lblSpan)
        Me.Panel5.Controls.Add(Me.lblZero)
        Me.Panel5.Controls.Add(Me.lblTorque)
        Me.Panel5.Controls.Add(Me.Label42)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label37.Name = "Label37"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(105, Byte), Integer))
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.Label41.Name = "Label41"
        '
        'lblAdjst
        '
        Me.lblAdjst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblAdjst, "lblAdjst")
        Me.lblAdjst.Name = "lblAdjst"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label38.Name = "Label38"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label44.Name = "Label44"
        '
        'lblSpan
        '
        Me.lblSpan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSpan, "lblSpan")
        Me.lblSpan.Name = "lblSpan"
        '
        'lblZero
        '
        Me.lblZero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblZero, "lblZero")
        Me.lblZero.Name = "lblZero"
        '
        'lblTorque
        '
        Me.lblTorque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblTorque, "lblTorque")
        Me.lblTorque.Name = "lblTorque"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label42.Name = "Label42"
        '
        'pnlMainteInfo
        '
        Me.pnlMainteInfo.Controls.Add(Me.lblInfomation)
        Me.pnlMainteInfo.Controls.Add(Me.PictureBox2)
        Me.pnlMainteInfo.Controls.Add(Me.lblWarning)
        Me.pnlMainteInfo.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.pnlMainteInfo, "pnlMainteInfo")
        Me.pnlMainteInfo.Name = "pnlMainteInfo"
        '
        'lblInfomation
        '
        resources.ApplyResources(Me.lblInfomation, "lblInfomation")
        Me.lblInfomation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblInfomation.Name = "lblInfomation"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources._023_Tip_48x48_72
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'lblWarning
        '
        resources.ApplyResources(Me.lblWarning, "lblWarning")
        Me.lblWarning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblWarning.Name = "lblWarning"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Warning
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Name = "Label25"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.gWarninngAction)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.gBuzzer)
        Me.Panel4.Controls.Add(Me.gEnc)
        Me.Panel4.Controls.Add(Me.gDirection)
        Me.Panel4.Controls.Add(Me.gOnline)
        Me.Panel4.Controls.Add(Me.gErase)
        Me.Panel4.Controls.Add(Me.gInjiBz)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'gWarninngAction
        '
        Me.gWarninngAction.Controls.Add(Me.Label40)
        Me.gWarninngAction.Controls.Add(Me.cmbWarninngAction)
        resources.ApplyResources(Me.gWarninngAction, "gWarninngAction")
        Me.gWarninngAction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gWarninngAction.Name = "gWarninngAction"
        Me.gWarninngAction.TabStop = False
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Name = "Label40"
        '
        'cmbWarninngAction
        '
        Me.cmbWarninngAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbWarninngAction, "cmbWarninngAction")
        Me.cmbWarninngAction.FormattingEnabled = True
        Me.cmbWarninngAction.Items.AddRange(New Object() {resources.GetString("cmbWarninngAction.Items"), resources.GetString("cmbWarninngAction.Items1"), resources.GetString("cmbWarninngAction.Items2"), resources.GetString("cmbWarninngAction.Items3"), resources.GetString("cmbWarninngAction.Items4"), resources.GetString("cmbWarninngAction.Items5"), resources.GetString("cmbWarninngAction.Items6"), resources.GetString("cmbWarninngAction.Items7"), resources.GetString("cmbWarninngAction.Items8"), resources.GetString("cmbWarninngAction.Items9")})
        Me.cmbWarninngAction.Name = "cmbWarninngAction"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.gPowerOff)
        Me.Panel7.Controls.Add(Me.gCountView)
        Me.Panel7.Controls.Add(Me.gOutRengeCount)
        Me.Panel7.Controls.Add(Me.gRengeOutWarninng)
        Me.Panel7.Controls.Add(Me.Label48)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'gPowerOff
        '
        Me.gPowerOff.Controls.Add(Me.r_gPowerOff_on)
        Me.gPowerOff.Controls.Add(Me.r_gPowerOff_off)
        resources.ApplyResources(Me.gPowerOff, "gPowerOff")
        Me.gPowerOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gPowerOff.Name = "gPowerOff"
        Me.gPowerOff.TabStop = False
        '
        'r_gPowerOff_on
        '
        resources.ApplyResources(Me.r_gPowerOff_on, "r_gPowerOff_on")
        Me.r_gPowerOff_on.ForeColor = System.Drawing.Color.Black
        Me.r_gPowerOff_on.Name = "r_gPowerOff_on"
        Me.r_gPowerOff_on.TabStop = True
        Me.r_gPowerOff_on.UseVisualStyleBackColor = True
        '
        'r_gPowerOff_off
        '
        resources.ApplyResources(Me.r_gPowerOff_off, "r_gPowerOff_off")
        Me.r_gPowerOff_off.ForeColor = System.Drawing.Color.Black
        Me.r_gPowerOff_off.Name = "r_gPowerOff_off"
        Me.r_gPowerOff_off.TabStop = True
        Me.r_gPowerOff_off.UseVisualStyleBackColor = True
        '
        'gCountView
        '
        Me.gCountView.Controls.Add(Me.r_gCountView_on)
        Me.gCountView.Controls.Add(Me.r_gCountView_off)
        resources.ApplyResources(Me.gCountView, "gCountView")
        Me.gCountView.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gCountView.Name = "gCountView"
        Me.gCountView.TabStop = False
        '
        'r_gCountView_on
        '
        resources.ApplyResources(Me.r_gCountView_on, "r_gCountView_on")
        Me.r_gCountView_on.ForeColor = System.Drawing.Color.Black
        Me.r_gCountView_on.Name = "r_gCountView_on"
        Me.r_gCountView_on.TabStop = True
        Me.r_gCountView_on.UseVisualStyleBackColor = True
        '
        'r_gCountView_off
        '
        resources.ApplyResources(Me.r_gCountView_off, "r_gCountView_off")
        Me.r_gCountView_off.ForeColor = System.Drawing.Color.Black
        Me.r_gCountView_off.Name = "r_gCountView_off"
        Me.r_gCountView_off.TabStop = True
        Me.r_gCountView_off.UseVisualStyleBackColor = True
        '
        'gOutRengeCount
        '
        Me.gOutRengeCount.Controls.Add(Me.r_gOutRengeCount_on)
        Me.gOutRengeCount.Controls.Add(Me.r_gOutRengeCount_off)
        resources.ApplyResources(Me.gOutRengeCount, "gOutRengeCount")
        Me.gOutRengeCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gOutRengeCount.Name = "gOutRengeCount"
        Me.gOutRengeCount.TabStop = False
        '
        'r_gOutRengeCount_on
        '
        resources.ApplyResources(Me.r_gOutRengeCount_on, "r_gOutRengeCount_on")
        Me.r_gOutRengeCount_on.ForeColor = System.Drawing.Color.Black
        Me.r_gOutRengeCount_on.Name = "r_gOutRengeCount_on"
        Me.r_gOutRengeCount_on.TabStop = True
        Me.r_gOutRengeCount_on.UseVisualStyleBackColor = True
        '
        'r_gOutRengeCount_off
        '
        resources.ApplyResources(Me.r_gOutRengeCount_off, "r_gOutRengeCount_off")
        Me.r_gOutRengeCount_off.ForeColor = System.Drawing.Color.Black
        Me.r_gOutRengeCount_off.Name = "r_gOutRengeCount_off"
        Me.r_gOutRengeCount_off.TabStop = True
        Me.r_gOutRengeCount_off.UseVisualStyleBackColor = True
        '
        'gRengeOutWarninng
        '
        Me.gRengeOutWarninng.Controls.Add(Me.r_gRengeOutWarninng_2)
        Me.gRengeOutWarninng.Controls.Add(Me.r_gRengeOutWarninng_1)
        Me.gRengeOutWarninng.Controls.Add(Me.r_gRengeOutWarninng_0)
        resources.ApplyResources(Me.gRengeOutWarninng, "gRengeOutWarninng")
        Me.gRengeOutWarninng.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gRengeOutWarninng.Name = "gRengeOutWarninng"
        Me.gRengeOutWarninng.TabStop = False
        '
        'r_gRengeOutWarninng_2
        '
        resources.ApplyResources(Me.r_gRengeOutWarninng_2, "r_gRengeOutWarninng_2")
        Me.r_gRengeOutWarninng_2.ForeColor = System.Drawing.Color.Black
        Me.r_gRengeOutWarninng_2.Name = "r_gRengeOutWarninng_2"
        Me.r_gRengeOutWarninng_2.TabStop = True
        Me.r_gRengeOutWarninng_2.UseVisualStyleBackColor = True
        '
        'r_gRengeOutWarninng_1
        '
        resources.ApplyResources(Me.r_gRengeOutWarninng_1, "r_gRengeOutWarninng_1")
        Me.r_gRengeOutWarninng_1.ForeColor = System.Drawing.Color.Black
        Me.r_gRengeOutWarninng_1.Name = "r_gRengeOutWarninng_1"
        Me.r_gRengeOutWarninng_1.TabStop = True
        Me.r_gRengeOutWarninng_1.UseVisualStyleBackColor = True
        '
        'r_gRengeOutWarninng_0
        '
        resources.ApplyResources(Me.r_gRengeOutWarninng_0, "r_gRengeOutWarninng_0")
        Me.r_gRengeOutWarninng_0.ForeColor = System.Drawing.Color.Black
        Me.r_gRengeOutWarninng_0.Name = "r_gRengeOutWarninng_0"
        Me.r_gRengeOutWarninng_0.TabStop = True
        Me.r_gRengeOutWarninng_0.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(105, Byte), Integer))
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.Label48.Name = "Label48"
        '
        'gBuzzer
        '
        Me.gBuzzer.Controls.Add(Me.cmbBuzzerHigh)
        Me.gBuzzer.Controls.Add(Me.cmbBuzzerLow)
        Me.gBuzzer.Controls.Add(Me.lblBuzzerHigh)
        Me.gBuzzer.Controls.Add(Me.lblBuzzerLow)
        resources.ApplyResources(Me.gBuzzer, "gBuzzer")
    End Sub

End Class
