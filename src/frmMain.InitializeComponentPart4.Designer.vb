Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'gBuzzer
        '
        Me.gBuzzer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gBuzzer.Name = "gBuzzer"
        Me.gBuzzer.TabStop = False
        '
        'cmbBuzzerHigh
        '
        Me.cmbBuzzerHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBuzzerHigh.FormattingEnabled = True
        Me.cmbBuzzerHigh.Items.AddRange(New Object() {resources.GetString("cmbBuzzerHigh.Items"), resources.GetString("cmbBuzzerHigh.Items1"), resources.GetString("cmbBuzzerHigh.Items2"), resources.GetString("cmbBuzzerHigh.Items3"), resources.GetString("cmbBuzzerHigh.Items4"), resources.GetString("cmbBuzzerHigh.Items5"), resources.GetString("cmbBuzzerHigh.Items6"), resources.GetString("cmbBuzzerHigh.Items7"), resources.GetString("cmbBuzzerHigh.Items8"), resources.GetString("cmbBuzzerHigh.Items9"), resources.GetString("cmbBuzzerHigh.Items10"), resources.GetString("cmbBuzzerHigh.Items11")})
        resources.ApplyResources(Me.cmbBuzzerHigh, "cmbBuzzerHigh")
        Me.cmbBuzzerHigh.Name = "cmbBuzzerHigh"
        '
        'cmbBuzzerLow
        '
        Me.cmbBuzzerLow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBuzzerLow.FormattingEnabled = True
        Me.cmbBuzzerLow.Items.AddRange(New Object() {resources.GetString("cmbBuzzerLow.Items"), resources.GetString("cmbBuzzerLow.Items1"), resources.GetString("cmbBuzzerLow.Items2"), resources.GetString("cmbBuzzerLow.Items3"), resources.GetString("cmbBuzzerLow.Items4"), resources.GetString("cmbBuzzerLow.Items5"), resources.GetString("cmbBuzzerLow.Items6"), resources.GetString("cmbBuzzerLow.Items7"), resources.GetString("cmbBuzzerLow.Items8"), resources.GetString("cmbBuzzerLow.Items9"), resources.GetString("cmbBuzzerLow.Items10"), resources.GetString("cmbBuzzerLow.Items11")})
        resources.ApplyResources(Me.cmbBuzzerLow, "cmbBuzzerLow")
        Me.cmbBuzzerLow.Name = "cmbBuzzerLow"
        '
        'lblBuzzerHigh
        '
        resources.ApplyResources(Me.lblBuzzerHigh, "lblBuzzerHigh")
        Me.lblBuzzerHigh.Name = "lblBuzzerHigh"
        '
        'lblBuzzerLow
        '
        resources.ApplyResources(Me.lblBuzzerLow, "lblBuzzerLow")
        Me.lblBuzzerLow.Name = "lblBuzzerLow"
        '
        'gEnc
        '
        Me.gEnc.Controls.Add(Me.btnEnc_True)
        Me.gEnc.Controls.Add(Me.btnEnc_False)
        Me.gEnc.Controls.Add(Me.rdoEnc_True)
        Me.gEnc.Controls.Add(Me.rdoEnc_False)
        resources.ApplyResources(Me.gEnc, "gEnc")
        Me.gEnc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gEnc.Name = "gEnc"
        Me.gEnc.TabStop = False
        '
        'btnEnc_True
        '
        resources.ApplyResources(Me.btnEnc_True, "btnEnc_True")
        Me.btnEnc_True.Name = "btnEnc_True"
        Me.btnEnc_True.UseVisualStyleBackColor = True
        '
        'btnEnc_False
        '
        resources.ApplyResources(Me.btnEnc_False, "btnEnc_False")
        Me.btnEnc_False.Name = "btnEnc_False"
        Me.btnEnc_False.UseVisualStyleBackColor = True
        '
        'rdoEnc_True
        '
        resources.ApplyResources(Me.rdoEnc_True, "rdoEnc_True")
        Me.rdoEnc_True.Name = "rdoEnc_True"
        Me.rdoEnc_True.TabStop = True
        Me.rdoEnc_True.UseVisualStyleBackColor = True
        '
        'rdoEnc_False
        '
        resources.ApplyResources(Me.rdoEnc_False, "rdoEnc_False")
        Me.rdoEnc_False.Name = "rdoEnc_False"
        Me.rdoEnc_False.TabStop = True
        Me.rdoEnc_False.UseVisualStyleBackColor = True
        '
        'gDirection
        '
        Me.gDirection.Controls.Add(Me.r_gDirection_on)
        Me.gDirection.Controls.Add(Me.r_gDirection_off)
        resources.ApplyResources(Me.gDirection, "gDirection")
        Me.gDirection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gDirection.Name = "gDirection"
        Me.gDirection.TabStop = False
        '
        'r_gDirection_on
        '
        resources.ApplyResources(Me.r_gDirection_on, "r_gDirection_on")
        Me.r_gDirection_on.Name = "r_gDirection_on"
        Me.r_gDirection_on.TabStop = True
        Me.r_gDirection_on.UseVisualStyleBackColor = True
        '
        'r_gDirection_off
        '
        resources.ApplyResources(Me.r_gDirection_off, "r_gDirection_off")
        Me.r_gDirection_off.Name = "r_gDirection_off"
        Me.r_gDirection_off.TabStop = True
        Me.r_gDirection_off.UseVisualStyleBackColor = True
        '
        'gOnline
        '
        Me.gOnline.Controls.Add(Me.r_gOnline_on)
        Me.gOnline.Controls.Add(Me.r_gOnline_off)
        resources.ApplyResources(Me.gOnline, "gOnline")
        Me.gOnline.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gOnline.Name = "gOnline"
        Me.gOnline.TabStop = False
        '
        'r_gOnline_on
        '
        resources.ApplyResources(Me.r_gOnline_on, "r_gOnline_on")
        Me.r_gOnline_on.Name = "r_gOnline_on"
        Me.r_gOnline_on.TabStop = True
        Me.r_gOnline_on.UseVisualStyleBackColor = True
        '
        'r_gOnline_off
        '
        resources.ApplyResources(Me.r_gOnline_off, "r_gOnline_off")
        Me.r_gOnline_off.Name = "r_gOnline_off"
        Me.r_gOnline_off.TabStop = True
        Me.r_gOnline_off.UseVisualStyleBackColor = True
        '
        'gErase
        '
        Me.gErase.Controls.Add(Me.r_gAfterSendDelete_on)
        Me.gErase.Controls.Add(Me.r_gAfterSendDelete_off)
        resources.ApplyResources(Me.gErase, "gErase")
        Me.gErase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gErase.Name = "gErase"
        Me.gErase.TabStop = False
        '
        'r_gAfterSendDelete_on
        '
        resources.ApplyResources(Me.r_gAfterSendDelete_on, "r_gAfterSendDelete_on")
        Me.r_gAfterSendDelete_on.Name = "r_gAfterSendDelete_on"
        Me.r_gAfterSendDelete_on.TabStop = True
        Me.r_gAfterSendDelete_on.UseVisualStyleBackColor = True
        '
        'r_gAfterSendDelete_off
        '
        resources.ApplyResources(Me.r_gAfterSendDelete_off, "r_gAfterSendDelete_off")
        Me.r_gAfterSendDelete_off.Name = "r_gAfterSendDelete_off"
        Me.r_gAfterSendDelete_off.TabStop = True
        Me.r_gAfterSendDelete_off.UseVisualStyleBackColor = True
        '
        'gInjiBz
        '
        Me.gInjiBz.Controls.Add(Me.r_gInjiBz_on)
        Me.gInjiBz.Controls.Add(Me.r_gInjiBz_off)
        resources.ApplyResources(Me.gInjiBz, "gInjiBz")
        Me.gInjiBz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gInjiBz.Name = "gInjiBz"
        Me.gInjiBz.TabStop = False
        '
        'r_gInjiBz_on
        '
        resources.ApplyResources(Me.r_gInjiBz_on, "r_gInjiBz_on")
        Me.r_gInjiBz_on.Name = "r_gInjiBz_on"
        Me.r_gInjiBz_on.TabStop = True
        Me.r_gInjiBz_on.UseVisualStyleBackColor = True
        '
        'r_gInjiBz_off
        '
        resources.ApplyResources(Me.r_gInjiBz_off, "r_gInjiBz_off")
        Me.r_gInjiBz_off.Name = "r_gInjiBz_off"
        Me.r_gInjiBz_off.TabStop = True
        Me.r_gInjiBz_off.UseVisualStyleBackColor = True
        '
        'pProofread
        '
        Me.pProofread.Controls.Add(Me.Label62)
        Me.pProofread.Controls.Add(Me.lblPrfSpan)
        Me.pProofread.Controls.Add(Me.txtPrfSpan)
        Me.pProofread.Controls.Add(Me.lblPrfTorque)
        Me.pProofread.Controls.Add(Me.txtPrfTorque)
        Me.pProofread.Controls.Add(Me.lblPrfZero)
        Me.pProofread.Controls.Add(Me.txtPrfZero)
        Me.pProofread.Controls.Add(Me.btnPrfGet)
        Me.pProofread.Controls.Add(Me.lblPrfAdjst)
        Me.pProofread.Controls.Add(Me.txtPrfAdjst)
        Me.pProofread.Controls.Add(Me.lblPrfCw)
        Me.pProofread.Controls.Add(Me.txtPrfCw)
        Me.pProofread.Controls.Add(Me.lblPrfCcw)
        Me.pProofread.Controls.Add(Me.txtPrfCcw)
        Me.pProofread.Controls.Add(Me.lblPrfGyroZero)
        Me.pProofread.Controls.Add(Me.txtPrfGyroZero)
        Me.pProofread.Controls.Add(Me.GroupBox17)
        Me.pProofread.Controls.Add(Me.chkPrfGyroZero)
        Me.pProofread.Controls.Add(Me.Label70)
        Me.pProofread.Controls.Add(Me.txtPrfSpanApc1)
        Me.pProofread.Controls.Add(Me.Label71)
        Me.pProofread.Controls.Add(Me.txtPrfSpanApc2)
        Me.pProofread.Controls.Add(Me.Label72)
        Me.pProofread.Controls.Add(Me.txtPrfSpanApc3)
        Me.pProofread.Controls.Add(Me.Panel11)
        Me.pProofread.Controls.Add(Me.Label90)
        Me.pProofread.Controls.Add(Me.Label56)
        Me.pProofread.Controls.Add(Me.txtPrfAd)
        Me.pProofread.Controls.Add(Me.grpNm)
        Me.pProofread.Controls.Add(Me.grpLbfin)
        Me.pProofread.Controls.Add(Me.Label57)
        Me.pProofread.Controls.Add(Me.txtPrfGyro)
        Me.pProofread.Controls.Add(Me.Label58)
        Me.pProofread.Controls.Add(Me.txtPrfGyroData)
        Me.pProofread.Controls.Add(Me.Label59)
        Me.pProofread.Controls.Add(Me.txtPrfAngle)
        Me.pProofread.Controls.Add(Me.TextBox5)
        Me.pProofread.Controls.Add(Me.btnAngleViewClear)
        Me.pProofread.Controls.Add(Me.btnPrfClear)
        Me.pProofread.Controls.Add(Me.Label60)
        Me.pProofread.Controls.Add(Me.Label50)
        Me.pProofread.Controls.Add(Me.Label88)
        Me.pProofread.Controls.Add(Me.Label91)
        Me.pProofread.Controls.Add(Me.Panel10)
        resources.ApplyResources(Me.pProofread, "pProofread")
        Me.pProofread.Name = "pProofread"
        '
        'lblPrfSpan
        '
        resources.ApplyResources(Me.lblPrfSpan, "lblPrfSpan")
        Me.lblPrfSpan.Name = "lblPrfSpan"
        '
        'TextBox5
        '
        resources.ApplyResources(Me.TextBox5, "TextBox5")
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        '
        'txtPrfAngle
        '
        resources.ApplyResources(Me.txtPrfAngle, "txtPrfAngle")
        Me.txtPrfAngle.Name = "txtPrfAngle"
        Me.txtPrfAngle.ReadOnly = True
        '
        'Label90
        '
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        '
        'Panel11
        '
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'txtPrfGyroData
        '
        resources.ApplyResources(Me.txtPrfGyroData, "txtPrfGyroData")
        Me.txtPrfGyroData.Name = "txtPrfGyroData"
        Me.txtPrfGyroData.ReadOnly = True
        '
        'txtPrfAd
        '
        resources.ApplyResources(Me.txtPrfAd, "txtPrfAd")
        Me.txtPrfAd.Name = "txtPrfAd"
        Me.txtPrfAd.ReadOnly = True
        '
        'txtPrfGyro
        '
        resources.ApplyResources(Me.txtPrfGyro, "txtPrfGyro")
        Me.txtPrfGyro.Name = "txtPrfGyro"
        Me.txtPrfGyro.ReadOnly = True
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'btnAngleViewClear
        '
        resources.ApplyResources(Me.btnAngleViewClear, "btnAngleViewClear")
        Me.btnAngleViewClear.Name = "btnAngleViewClear"
        Me.btnAngleViewClear.UseVisualStyleBackColor = True
        '
        'btnPrfClear
        '
        resources.ApplyResources(Me.btnPrfClear, "btnPrfClear")
        Me.btnPrfClear.Name = "btnPrfClear"
        Me.btnPrfClear.UseVisualStyleBackColor = True
        '
        'lblPrfCcw
        '
        resources.ApplyResources(Me.lblPrfCcw, "lblPrfCcw")
        Me.lblPrfCcw.Name = "lblPrfCcw"
        '
        'lblPrfGyroZero
        '
        resources.ApplyResources(Me.lblPrfGyroZero, "lblPrfGyroZero")
        Me.lblPrfGyroZero.Name = "lblPrfGyroZero"
        '
        'lblPrfCw
        '
        resources.ApplyResources(Me.lblPrfCw, "lblPrfCw")
        Me.lblPrfCw.Name = "lblPrfCw"
        '
        'txtPrfZero
        '
        resources.ApplyResources(Me.txtPrfZero, "txtPrfZero")
        Me.txtPrfZero.Name = "txtPrfZero"
        '
        'txtPrfTorque
        '
        resources.ApplyResources(Me.txtPrfTorque, "txtPrfTorque")
        Me.txtPrfTorque.Name = "txtPrfTorque"
        '
        'txtPrfSpan
        '
        resources.ApplyResources(Me.txtPrfSpan, "txtPrfSpan")
        Me.txtPrfSpan.Name = "txtPrfSpan"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label39)
        Me.Panel10.Controls.Add(Me.txtPrfCsv)
        Me.Panel10.Controls.Add(Me.btnFolderOpen)
        Me.Panel10.Controls.Add(Me.btnPrfCsvOutput)
        Me.Panel10.Controls.Add(Me.Label68)
        Me.Panel10.Controls.Add(Me.Label6)
        Me.Panel10.Controls.Add(Me.Label67)
        Me.Panel10.Controls.Add(Me.Label66)
        Me.Panel10.Controls.Add(Me.Label69)
        Me.Panel10.Controls.Add(Me.Label86)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'btnPrfCsvOutput
        '
        resources.ApplyResources(Me.btnPrfCsvOutput, "btnPrfCsvOutput")
        Me.btnPrfCsvOutput.Name = "btnPrfCsvOutput"
        Me.btnPrfCsvOutput.UseVisualStyleBackColor = True
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'btnFolderOpen
        '
        resources.ApplyResources(Me.btnFolderOpen, "btnFolderOpen")
        Me.btnFolderOpen.Name = "btnFolderOpen"
        Me.btnFolderOpen.UseVisualStyleBackColor = True
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'btnPrfGet
        '
        resources.ApplyResources(Me.btnPrfGet, "btnPrfGet")
        Me.btnPrfGet.Name = "btnPrfGet"
        Me.btnPrfGet.UseVisualStyleBackColor = True
        '
        'txtPrfAdjst
        '
        resources.ApplyResources(Me.txtPrfAdjst, "txtPrfAdjst")
        Me.txtPrfAdjst.Name = "txtPrfAdjst"
        '
        'txtPrfCsv
        '
        resources.ApplyResources(Me.txtPrfCsv, "txtPrfCsv")
        Me.txtPrfCsv.Name = "txtPrfCsv"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'Label86
        '
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        '
        'lblPrfTorque
        '
        resources.ApplyResources(Me.lblPrfTorque, "lblPrfTorque")
        Me.lblPrfTorque.Name = "lblPrfTorque"
        '
        'lblPrfZero
        '
        resources.ApplyResources(Me.lblPrfZero, "lblPrfZero")
        Me.lblPrfZero.Name = "lblPrfZero"
        '
        'txtPrfGyroZero
        '
        resources.ApplyResources(Me.txtPrfGyroZero, "txtPrfGyroZero")
        Me.txtPrfGyroZero.Name = "txtPrfGyroZero"
        '
        'chkPrfGyroZero
        '
        resources.ApplyResources(Me.chkPrfGyroZero, "chkPrfGyroZero")
        Me.chkPrfGyroZero.Name = "chkPrfGyroZero"
        Me.chkPrfGyroZero.Checked = True
        Me.chkPrfGyroZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrfGyroZero.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.rdoGyroZero_on)
        Me.GroupBox17.Controls.Add(Me.rdoGyroZero_off)
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'rdoGyroZero_on
        '
        resources.ApplyResources(Me.rdoGyroZero_on, "rdoGyroZero_on")
        Me.rdoGyroZero_on.Name = "rdoGyroZero_on"
        Me.rdoGyroZero_on.TabStop = True
        Me.rdoGyroZero_on.UseVisualStyleBackColor = True
        '
        'rdoGyroZero_off
        '
        resources.ApplyResources(Me.rdoGyroZero_off, "rdoGyroZero_off")
        Me.rdoGyroZero_off.Name = "rdoGyroZero_off"
        Me.rdoGyroZero_off.TabStop = True
        Me.rdoGyroZero_off.UseVisualStyleBackColor = True
        '
        'lblPrfAdjst
        '
        resources.ApplyResources(Me.lblPrfAdjst, "lblPrfAdjst")
        Me.lblPrfAdjst.Name = "lblPrfAdjst"
        '
        'txtPrfCcw
        '
        resources.ApplyResources(Me.txtPrfCcw, "txtPrfCcw")
        Me.txtPrfCcw.Name = "txtPrfCcw"
        '
        'txtPrfCw
        '
        resources.ApplyResources(Me.txtPrfCw, "txtPrfCw")
        Me.txtPrfCw.Name = "txtPrfCw"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'txtPrfSpanApc3
        '
        resources.ApplyResources(Me.txtPrfSpanApc3, "txtPrfSpanApc3")
        Me.txtPrfSpanApc3.Name = "txtPrfSpanApc3"
        '
        'txtPrfSpanApc2
        '
        resources.ApplyResources(Me.txtPrfSpanApc2, "txtPrfSpanApc2")
        Me.txtPrfSpanApc2.Name = "txtPrfSpanApc2"
        '
        'txtPrfSpanApc1
        '
        resources.ApplyResources(Me.txtPrfSpanApc1, "txtPrfSpanApc1")
        Me.txtPrfSpanApc1.Name = "txtPrfSpanApc1"
        '
        'Label88
        '
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'Label91
        '
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        '
        'grpNm
        '
        Me.grpNm.Controls.Add(Me.Label87)
        Me.grpNm.Controls.Add(Me.txtPrfTorqueData)
        Me.grpNm.Controls.Add(Me.TextBox4)
        resources.ApplyResources(Me.grpNm, "grpNm")
        Me.grpNm.Name = "grpNm"
        '
        'txtPrfTorqueData
        '
        resources.ApplyResources(Me.txtPrfTorqueData, "txtPrfTorqueData")
        Me.txtPrfTorqueData.Name = "txtPrfTorqueData"
        Me.txtPrfTorqueData.ReadOnly = True
        '
        'TextBox4
        '
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        '
        'Label87
        '
        resources.ApplyResources(Me.Label87, "Label87")
        Me.Label87.Name = "Label87"
        '
        'grpLbfin
        '
        Me.grpLbfin.Controls.Add(Me.Label89)
        Me.grpLbfin.Controls.Add(Me.txtLbfinData)
        Me.grpLbfin.Controls.Add(Me.txtLbfin)
        Me.grpLbfin.Controls.Add(Me.Panel3)
        Me.grpLbfin.Controls.Add(Me.txtPrfTorqueData2)
        Me.grpLbfin.Controls.Add(Me.TextBox11)
        resources.ApplyResources(Me.grpLbfin, "grpLbfin")
        Me.grpLbfin.Name = "grpLbfin"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'txtLbfin
        '
        resources.ApplyResources(Me.txtLbfin, "txtLbfin")
        Me.txtLbfin.Name = "txtLbfin"
        Me.txtLbfin.ReadOnly = True
        '
        'txtLbfinData
        '
        resources.ApplyResources(Me.txtLbfinData, "txtLbfinData")
        Me.txtLbfinData.Name = "txtLbfinData"
        Me.txtLbfinData.ReadOnly = True
        '
        'txtPrfTorqueData2
        '
        resources.ApplyResources(Me.txtPrfTorqueData2, "txtPrfTorqueData2")
        Me.txtPrfTorqueData2.Name = "txtPrfTorqueData2"
        Me.txtPrfTorqueData2.ReadOnly = True
        '
        'TextBox11
        '
        resources.ApplyResources(Me.TextBox11, "TextBox11")
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        '
        'Label89
        '
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.Name = "lblStatus"
        '
        'rdoNejiShime
        '
        Me.rdoNejiShime.Appearance = System.Windows.Forms.Appearance.Button
        resources.ApplyResources(Me.rdoNejiShime, "rdoNejiShime")
        Me.rdoNejiShime.Name = "rdoNejiShime"
        Me.rdoNejiShime.Tag = "3"
        Me.rdoNejiShime.TabStop = True
        Me.rdoNejiShime.UseVisualStyleBackColor = True
        '
        'rdoNidojime
        '
        Me.rdoNidojime.Appearance = System.Windows.Forms.Appearance.Button
        resources.ApplyResources(Me.rdoNidojime, "rdoNidojime")
        Me.rdoNidojime.Name = "rdoNidojime"
        Me.rdoNidojime.Tag = "2"
        Me.rdoNidojime.TabStop = True
        Me.rdoNidojime.UseVisualStyleBackColor = True
        '
        'pnlSetWrenchMode
        '
        Me.pnlSetWrenchMode.Controls.Add(Me.rdoTorque)
        Me.pnlSetWrenchMode.Controls.Add(Me.rdoAngle)
        Me.pnlSetWrenchMode.Controls.Add(Me.rdoNidojime)
        Me.pnlSetWrenchMode.Controls.Add(Me.rdoNejiShime)
        resources.ApplyResources(Me.pnlSetWrenchMode, "pnlSetWrenchMode")
        Me.pnlSetWrenchMode.Name = "pnlSetWrenchMode"
        '
        'rdoTorque
        '
        Me.rdoTorque.Appearance = System.Windows.Forms.Appearance.Button
        resources.ApplyResources(Me.rdoTorque, "rdoTorque")
        Me.rdoTorque.Name = "rdoTorque"
        Me.rdoTorque.Tag = "0"
        Me.rdoTorque.TabStop = True
        Me.rdoTorque.UseVisualStyleBackColor = True
        '
        'rdoAngle
        '
        Me.rdoAngle.Appearance = System.Windows.Forms.Appearance.Button
        resources.ApplyResources(Me.rdoAngle, "rdoAngle")
        Me.rdoAngle.Name = "rdoAngle"
        Me.rdoAngle.Tag = "1"
        Me.rdoAngle.TabStop = True
        Me.rdoAngle.UseVisualStyleBackColor = True
        '
        'pnlConnectWrench
        '
        Me.pnlConnectWrench.Controls.Add(Me.Label54)
        Me.pnlConnectWrench.Controls.Add(Me.txtConnectWrench)
        Me.pnlConnectWrench.Controls.Add(Me.Label61)
        resources.ApplyResources(Me.pnlConnectWrench, "pnlConnectWrench")
        Me.pnlConnectWrench.Name = "pnlConnectWrench"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'txtConnectWrench
        '
        resources.ApplyResources(Me.txtConnectWrench, "txtConnectWrench")
        Me.txtConnectWrench.Name = "txtConnectWrench"
        Me.txtConnectWrench.ReadOnly = True
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'tmrAutoSave
        '
        Me.tmrAutoSave.Interval = 1000
        '
        'tmrBackup
        '
        Me.tmrBackup.Interval = 300000
        '
        'tmrActive
        '
        Me.tmrActive.Interval = 1000
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pProofread)
        Me.Controls.Add(Me.pMante)
        Me.Controls.Add(Me.pOut)
        Me.Controls.Add(Me.pSettings)
        Me.Controls.Add(Me.pnlSetWrenchMode)
        Me.Controls.Add(Me.pnlConnectWrench)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pSettings.ResumeLayout(False)
        Me.pSettings.PerformLayout()
        CType(Me.dgvSetSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.gBuzzerStatus.ResumeLayout(False)
        Me.gBuzzerStatus.PerformLayout()
        Me.gMotorStatus.ResumeLayout(False)
        Me.gMotorStatus.PerformLayout()
        Me.gNichiji.ResumeLayout(False)
        Me.gNichiji.PerformLayout()
        Me.gLock.ResumeLayout(False)
        Me.gLock.PerformLayout()
        Me.gAutoMode.ResumeLayout(False)
        Me.gAutoMode.PerformLayout()
        Me.gReset.ResumeLayout(False)
        Me.gReset.PerformLayout()
        Me.gSend.ResumeLayout(False)
        Me.gSend.PerformLayout()
        Me.gPatternStatus.ResumeLayout(False)
        Me.gPatternStatus.PerformLayout()
        Me.grpIntervalTimer.ResumeLayout(False)
        Me.grpIntervalTimer.PerformLayout()
        CType(Me.tkbIntervalTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gSleep.ResumeLayout(False)
        Me.gSleep.PerformLayout()
        Me.gAutoOff.ResumeLayout(False)
        Me.gAutoOff.PerformLayout()
        Me.gYokoku.ResumeLayout(False)
        Me.gYokoku.PerformLayout()
        Me.tabWrenchMode.ResumeLayout(False)
        Me.tabWrenchMode.PerformLayout()
        Me.pOut.ResumeLayout(False)
        Me.pOut.PerformLayout()
        Me.pnlFreeWord.ResumeLayout(False)
        Me.pnlFreeWord.PerformLayout()
        Me.tabOut.ResumeLayout(False)
        Me.tabOut.PerformLayout()
        Me.tbView.ResumeLayout(False)
        Me.tbView.PerformLayout()
        Me.P4.ResumeLayout(False)
        Me.P4.PerformLayout()
        Me.pMea4.ResumeLayout(False)
        Me.pMea4.PerformLayout()
        Me.pRnd4.ResumeLayout(False)
        Me.pRnd4.PerformLayout()
        Me.P3.ResumeLayout(False)
        Me.P3.PerformLayout()
        Me.pRnd3.ResumeLayout(False)
        Me.pRnd3.PerformLayout()
        Me.pMea3.ResumeLayout(False)
        Me.pMea3.PerformLayout()
        Me.P2.ResumeLayout(False)
        Me.P2.PerformLayout()
        Me.pMea2.ResumeLayout(False)
        Me.pMea2.PerformLayout()
        Me.pRnd2.ResumeLayout(False)
        Me.pRnd2.PerformLayout()
        Me.P1.ResumeLayout(False)
        Me.P1.PerformLayout()
        Me.pMea1.ResumeLayout(False)
        Me.pMea1.PerformLayout()
        Me.pRnd1.ResumeLayout(False)
        Me.pRnd1.PerformLayout()
        Me.t2.ResumeLayout(False)
        Me.t2.PerformLayout()
        CType(Me.dgvOutSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvOutMeaData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.t1.ResumeLayout(False)
        Me.t1.PerformLayout()
        Me.gOnline2.ResumeLayout(False)
        Me.gOnline2.PerformLayout()
        Me.pnlAngleData.ResumeLayout(False)
        Me.pnlAngleData.PerformLayout()
        Me.pnlMeaData.ResumeLayout(False)
        Me.pnlMeaData.PerformLayout()
        Me.pApcRndData.ResumeLayout(False)
        Me.pApcRndData.PerformLayout()
        Me.pMante.ResumeLayout(False)
        Me.pMante.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.pnlMainteModel.ResumeLayout(False)
        Me.pnlMainteModel.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.pnlRM240Reciever.ResumeLayout(False)
        Me.pnlRM240Reciever.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlRM240.ResumeLayout(False)
        Me.pnlRM240.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlMainteInfo.ResumeLayout(False)
        Me.pnlMainteInfo.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.gWarninngAction.ResumeLayout(False)
        Me.gWarninngAction.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.gPowerOff.ResumeLayout(False)
        Me.gPowerOff.PerformLayout()
        Me.gCountView.ResumeLayout(False)
        Me.gCountView.PerformLayout()
        Me.gOutRengeCount.ResumeLayout(False)
        Me.gOutRengeCount.PerformLayout()
        Me.gRengeOutWarninng.ResumeLayout(False)
        Me.gRengeOutWarninng.PerformLayout()
        Me.gBuzzer.ResumeLayout(False)
        Me.gBuzzer.PerformLayout()
        Me.gEnc.ResumeLayout(False)
        Me.gEnc.PerformLayout()
        Me.gDirection.ResumeLayout(False)
        Me.gDirection.PerformLayout()
        Me.gOnline.ResumeLayout(False)
        Me.gOnline.PerformLayout()
        Me.gErase.ResumeLayout(False)
        Me.gErase.PerformLayout()
        Me.gInjiBz.ResumeLayout(False)
        Me.gInjiBz.PerformLayout()
        Me.pProofread.ResumeLayout(False)
        Me.pProofread.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.grpNm.ResumeLayout(False)
        Me.grpNm.PerformLayout()
        Me.grpLbfin.ResumeLayout(False)
        Me.grpLbfin.PerformLayout()
        Me.pnlSetWrenchMode.ResumeLayout(False)
        Me.pnlSetWrenchMode.PerformLayout()
        Me.pnlConnectWrench.ResumeLayout(False)
        Me.pnlConnectWrench.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
