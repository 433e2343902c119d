Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'txtSetShimetsukeHani
        '
        resources.ApplyResources(Me.txtSetShimetsukeHani, "txtSetShimetsukeHani")
        Me.txtSetShimetsukeHani.Name = "txtSetShimetsukeHani"
        Me.txtSetShimetsukeHani.ReadOnly = True
        '
        'lblNichiji
        '
        Me.lblNichiji.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblNichiji.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNichiji, "lblNichiji")
        Me.lblNichiji.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblNichiji.Name = "lblNichiji"
        '
        'txtSetNichiji
        '
        Me.txtSetNichiji.BackColor = System.Drawing.SystemColors.Control
        Me.txtSetNichiji.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtSetNichiji, "txtSetNichiji")
        Me.txtSetNichiji.Name = "txtSetNichiji"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.Window
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'lbltxtSetShimetsukeHani
        '
        Me.lbltxtSetShimetsukeHani.BackColor = System.Drawing.SystemColors.Control
        Me.lbltxtSetShimetsukeHani.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbltxtSetShimetsukeHani, "lbltxtSetShimetsukeHani")
        Me.lbltxtSetShimetsukeHani.Name = "lbltxtSetShimetsukeHani"
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'txtSetWrenchType
        '
        Me.txtSetWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtSetWrenchType, "txtSetWrenchType")
        Me.txtSetWrenchType.Name = "txtSetWrenchType"
        Me.txtSetWrenchType.ReadOnly = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.lblPatternStatus)
        Me.Panel9.Controls.Add(Me.gBuzzerStatus)
        Me.Panel9.Controls.Add(Me.gMotorStatus)
        Me.Panel9.Controls.Add(Me.gNichiji)
        Me.Panel9.Controls.Add(Me.gLock)
        Me.Panel9.Controls.Add(Me.gAutoMode)
        Me.Panel9.Controls.Add(Me.gReset)
        Me.Panel9.Controls.Add(Me.gSend)
        Me.Panel9.Controls.Add(Me.lblSend)
        Me.Panel9.Controls.Add(Me.lblReset)
        Me.Panel9.Controls.Add(Me.lblAutoMode)
        Me.Panel9.Controls.Add(Me.lblLock)
        Me.Panel9.Controls.Add(Me.Label55)
        Me.Panel9.Controls.Add(Me.lblMotorStatus)
        Me.Panel9.Controls.Add(Me.lblBuzzerStatus)
        Me.Panel9.Controls.Add(Me.lblSleep)
        Me.Panel9.Controls.Add(Me.lblAutoOff)
        Me.Panel9.Controls.Add(Me.gPatternStatus)
        Me.Panel9.Controls.Add(Me.grpIntervalTimer)
        Me.Panel9.Controls.Add(Me.gSleep)
        Me.Panel9.Controls.Add(Me.gAutoOff)
        Me.Panel9.Controls.Add(Me.gYokoku)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'lblPatternStatus
        '
        Me.lblPatternStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblPatternStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblPatternStatus, "lblPatternStatus")
        Me.lblPatternStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblPatternStatus.Name = "lblPatternStatus"
        '
        'gBuzzerStatus
        '
        Me.gBuzzerStatus.Controls.Add(Me.r_gBuzzerStatus_on)
        Me.gBuzzerStatus.Controls.Add(Me.r_gBuzzerStatus_off)
        resources.ApplyResources(Me.gBuzzerStatus, "gBuzzerStatus")
        Me.gBuzzerStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gBuzzerStatus.Name = "gBuzzerStatus"
        Me.gBuzzerStatus.TabStop = False
        '
        'r_gBuzzerStatus_on
        '
        resources.ApplyResources(Me.r_gBuzzerStatus_on, "r_gBuzzerStatus_on")
        Me.r_gBuzzerStatus_on.ForeColor = System.Drawing.Color.Black
        Me.r_gBuzzerStatus_on.Name = "r_gBuzzerStatus_on"
        Me.r_gBuzzerStatus_on.UseVisualStyleBackColor = True
        '
        'r_gBuzzerStatus_off
        '
        resources.ApplyResources(Me.r_gBuzzerStatus_off, "r_gBuzzerStatus_off")
        Me.r_gBuzzerStatus_off.ForeColor = System.Drawing.Color.Black
        Me.r_gBuzzerStatus_off.Name = "r_gBuzzerStatus_off"
        Me.r_gBuzzerStatus_off.UseVisualStyleBackColor = True
        '
        'gMotorStatus
        '
        Me.gMotorStatus.Controls.Add(Me.r_gMotorStatus_on)
        Me.gMotorStatus.Controls.Add(Me.r_gMotorStatus_off)
        resources.ApplyResources(Me.gMotorStatus, "gMotorStatus")
        Me.gMotorStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gMotorStatus.Name = "gMotorStatus"
        Me.gMotorStatus.TabStop = False
        '
        'r_gMotorStatus_on
        '
        resources.ApplyResources(Me.r_gMotorStatus_on, "r_gMotorStatus_on")
        Me.r_gMotorStatus_on.ForeColor = System.Drawing.Color.Black
        Me.r_gMotorStatus_on.Name = "r_gMotorStatus_on"
        Me.r_gMotorStatus_on.TabStop = True
        Me.r_gMotorStatus_on.UseVisualStyleBackColor = True
        '
        'r_gMotorStatus_off
        '
        resources.ApplyResources(Me.r_gMotorStatus_off, "r_gMotorStatus_off")
        Me.r_gMotorStatus_off.ForeColor = System.Drawing.Color.Black
        Me.r_gMotorStatus_off.Name = "r_gMotorStatus_off"
        Me.r_gMotorStatus_off.TabStop = True
        Me.r_gMotorStatus_off.UseVisualStyleBackColor = True
        '
        'gNichiji
        '
        Me.gNichiji.Controls.Add(Me.r_gNichiji_on)
        Me.gNichiji.Controls.Add(Me.r_gNichiji_off)
        resources.ApplyResources(Me.gNichiji, "gNichiji")
        Me.gNichiji.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gNichiji.Name = "gNichiji"
        Me.gNichiji.TabStop = False
        '
        'r_gNichiji_on
        '
        resources.ApplyResources(Me.r_gNichiji_on, "r_gNichiji_on")
        Me.r_gNichiji_on.ForeColor = System.Drawing.Color.Black
        Me.r_gNichiji_on.Name = "r_gNichiji_on"
        Me.r_gNichiji_on.TabStop = True
        Me.r_gNichiji_on.UseVisualStyleBackColor = True
        '
        'r_gNichiji_off
        '
        resources.ApplyResources(Me.r_gNichiji_off, "r_gNichiji_off")
        Me.r_gNichiji_off.ForeColor = System.Drawing.Color.Black
        Me.r_gNichiji_off.Name = "r_gNichiji_off"
        Me.r_gNichiji_off.TabStop = True
        Me.r_gNichiji_off.UseVisualStyleBackColor = True
        '
        'gLock
        '
        Me.gLock.Controls.Add(Me.r_gLock_on)
        Me.gLock.Controls.Add(Me.r_gLock_off)
        resources.ApplyResources(Me.gLock, "gLock")
        Me.gLock.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gLock.Name = "gLock"
        Me.gLock.TabStop = False
        '
        'r_gLock_on
        '
        resources.ApplyResources(Me.r_gLock_on, "r_gLock_on")
        Me.r_gLock_on.ForeColor = System.Drawing.Color.Black
        Me.r_gLock_on.Name = "r_gLock_on"
        Me.r_gLock_on.TabStop = True
        Me.r_gLock_on.UseVisualStyleBackColor = True
        '
        'r_gLock_off
        '
        resources.ApplyResources(Me.r_gLock_off, "r_gLock_off")
        Me.r_gLock_off.ForeColor = System.Drawing.Color.Black
        Me.r_gLock_off.Name = "r_gLock_off"
        Me.r_gLock_off.TabStop = True
        Me.r_gLock_off.UseVisualStyleBackColor = True
        '
        'gAutoMode
        '
        Me.gAutoMode.Controls.Add(Me.r_gAutoMode_on)
        Me.gAutoMode.Controls.Add(Me.r_gAutoMode_off)
        resources.ApplyResources(Me.gAutoMode, "gAutoMode")
        Me.gAutoMode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gAutoMode.Name = "gAutoMode"
        Me.gAutoMode.TabStop = False
        '
        'r_gAutoMode_on
        '
        resources.ApplyResources(Me.r_gAutoMode_on, "r_gAutoMode_on")
        Me.r_gAutoMode_on.ForeColor = System.Drawing.Color.Black
        Me.r_gAutoMode_on.Name = "r_gAutoMode_on"
        Me.r_gAutoMode_on.TabStop = True
        Me.r_gAutoMode_on.UseVisualStyleBackColor = True
        '
        'r_gAutoMode_off
        '
        resources.ApplyResources(Me.r_gAutoMode_off, "r_gAutoMode_off")
        Me.r_gAutoMode_off.ForeColor = System.Drawing.Color.Black
        Me.r_gAutoMode_off.Name = "r_gAutoMode_off"
        Me.r_gAutoMode_off.TabStop = True
        Me.r_gAutoMode_off.UseVisualStyleBackColor = True
        '
        'gReset
        '
        Me.gReset.Controls.Add(Me.r_gReset_on)
        Me.gReset.Controls.Add(Me.r_gReset_off)
        resources.ApplyResources(Me.gReset, "gReset")
        Me.gReset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gReset.Name = "gReset"
        Me.gReset.TabStop = False
        '
        'r_gReset_on
        '
        resources.ApplyResources(Me.r_gReset_on, "r_gReset_on")
        Me.r_gReset_on.ForeColor = System.Drawing.Color.Black
        Me.r_gReset_on.Name = "r_gReset_on"
        Me.r_gReset_on.TabStop = True
        Me.r_gReset_on.UseVisualStyleBackColor = True
        '
        'r_gReset_off
        '
        resources.ApplyResources(Me.r_gReset_off, "r_gReset_off")
        Me.r_gReset_off.ForeColor = System.Drawing.Color.Black
        Me.r_gReset_off.Name = "r_gReset_off"
        Me.r_gReset_off.TabStop = True
        Me.r_gReset_off.UseVisualStyleBackColor = True
        '
        'gSend
        '
        Me.gSend.Controls.Add(Me.r_gSend_off)
        Me.gSend.Controls.Add(Me.r_gSend_on)
        resources.ApplyResources(Me.gSend, "gSend")
        Me.gSend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gSend.Name = "gSend"
        Me.gSend.TabStop = False
        '
        'r_gSend_off
        '
        resources.ApplyResources(Me.r_gSend_off, "r_gSend_off")
        Me.r_gSend_off.ForeColor = System.Drawing.Color.Black
        Me.r_gSend_off.Name = "r_gSend_off"
        Me.r_gSend_off.TabStop = True
        Me.r_gSend_off.UseVisualStyleBackColor = True
        '
        'r_gSend_on
        '
        resources.ApplyResources(Me.r_gSend_on, "r_gSend_on")
        Me.r_gSend_on.ForeColor = System.Drawing.Color.Black
        Me.r_gSend_on.Name = "r_gSend_on"
        Me.r_gSend_on.TabStop = True
        Me.r_gSend_on.UseVisualStyleBackColor = True
        '
        'lblSend
        '
        Me.lblSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblSend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSend, "lblSend")
        Me.lblSend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblSend.Name = "lblSend"
        '
        'lblReset
        '
        Me.lblReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblReset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblReset, "lblReset")
        Me.lblReset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblReset.Name = "lblReset"
        '
        'lblAutoMode
        '
        Me.lblAutoMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblAutoMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblAutoMode, "lblAutoMode")
        Me.lblAutoMode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblAutoMode.Name = "lblAutoMode"
        '
        'lblLock
        '
        Me.lblLock.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblLock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblLock, "lblLock")
        Me.lblLock.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblLock.Name = "lblLock"
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label55.Name = "Label55"
        '
        'lblMotorStatus
        '
        Me.lblMotorStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblMotorStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblMotorStatus, "lblMotorStatus")
        Me.lblMotorStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblMotorStatus.Name = "lblMotorStatus"
        '
        'lblBuzzerStatus
        '
        Me.lblBuzzerStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblBuzzerStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblBuzzerStatus, "lblBuzzerStatus")
        Me.lblBuzzerStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblBuzzerStatus.Name = "lblBuzzerStatus"
        '
        'lblSleep
        '
        Me.lblSleep.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblSleep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSleep, "lblSleep")
        Me.lblSleep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblSleep.Name = "lblSleep"
        '
        'lblAutoOff
        '
        Me.lblAutoOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblAutoOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblAutoOff, "lblAutoOff")
        Me.lblAutoOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblAutoOff.Name = "lblAutoOff"
        '
        'gPatternStatus
        '
        Me.gPatternStatus.Controls.Add(Me.r_gPatternStatus_on)
        Me.gPatternStatus.Controls.Add(Me.r_gPatternStatus_off)
        resources.ApplyResources(Me.gPatternStatus, "gPatternStatus")
        Me.gPatternStatus.Name = "gPatternStatus"
        Me.gPatternStatus.TabStop = False
        '
        'r_gPatternStatus_on
        '
        resources.ApplyResources(Me.r_gPatternStatus_on, "r_gPatternStatus_on")
        Me.r_gPatternStatus_on.ForeColor = System.Drawing.Color.Black
        Me.r_gPatternStatus_on.Name = "r_gPatternStatus_on"
        Me.r_gPatternStatus_on.TabStop = True
        Me.r_gPatternStatus_on.UseVisualStyleBackColor = True
        '
        'r_gPatternStatus_off
        '
        resources.ApplyResources(Me.r_gPatternStatus_off, "r_gPatternStatus_off")
        Me.r_gPatternStatus_off.ForeColor = System.Drawing.Color.Black
        Me.r_gPatternStatus_off.Name = "r_gPatternStatus_off"
        Me.r_gPatternStatus_off.TabStop = True
        Me.r_gPatternStatus_off.UseVisualStyleBackColor = True
        '
        'grpIntervalTimer
        '
        Me.grpIntervalTimer.Controls.Add(Me.lblIntervalTimer)
        Me.grpIntervalTimer.Controls.Add(Me.tkbIntervalTimer)
        resources.ApplyResources(Me.grpIntervalTimer, "grpIntervalTimer")
        Me.grpIntervalTimer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.grpIntervalTimer.Name = "grpIntervalTimer"
        Me.grpIntervalTimer.TabStop = False
        '
        'lblIntervalTimer
        '
        resources.ApplyResources(Me.lblIntervalTimer, "lblIntervalTimer")
        Me.lblIntervalTimer.ForeColor = System.Drawing.Color.Black
        Me.lblIntervalTimer.Name = "lblIntervalTimer"
        '
        'tkbIntervalTimer
        '
        resources.ApplyResources(Me.tkbIntervalTimer, "tkbIntervalTimer")
        Me.tkbIntervalTimer.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.tkbIntervalTimer.Maximum = 8
        Me.tkbIntervalTimer.Minimum = 2
        Me.tkbIntervalTimer.Name = "tkbIntervalTimer"
        Me.tkbIntervalTimer.Value = 2
        '
        'gSleep
        '
        Me.gSleep.Controls.Add(Me.r_gSleep_60)
        Me.gSleep.Controls.Add(Me.r_gSleep_30)
        Me.gSleep.Controls.Add(Me.r_gSleep_10)
        Me.gSleep.Controls.Add(Me.r_gSleep_5)
        Me.gSleep.Controls.Add(Me.r_gSleep_OFF)
        resources.ApplyResources(Me.gSleep, "gSleep")
        Me.gSleep.Name = "gSleep"
        Me.gSleep.TabStop = False
        '
        'r_gSleep_60
        '
        resources.ApplyResources(Me.r_gSleep_60, "r_gSleep_60")
        Me.r_gSleep_60.Name = "r_gSleep_60"
        Me.r_gSleep_60.TabStop = True
        Me.r_gSleep_60.UseVisualStyleBackColor = True
        '
        'r_gSleep_30
        '
        resources.ApplyResources(Me.r_gSleep_30, "r_gSleep_30")
        Me.r_gSleep_30.Name = "r_gSleep_30"
        Me.r_gSleep_30.TabStop = True
        Me.r_gSleep_30.UseVisualStyleBackColor = True
        '
        'r_gSleep_10
        '
        resources.ApplyResources(Me.r_gSleep_10, "r_gSleep_10")
        Me.r_gSleep_10.Name = "r_gSleep_10"
        Me.r_gSleep_10.TabStop = True
        Me.r_gSleep_10.UseVisualStyleBackColor = True
        '
        'r_gSleep_5
        '
        resources.ApplyResources(Me.r_gSleep_5, "r_gSleep_5")
        Me.r_gSleep_5.Name = "r_gSleep_5"
        Me.r_gSleep_5.TabStop = True
        Me.r_gSleep_5.UseVisualStyleBackColor = True
        '
        'r_gSleep_OFF
        '
        resources.ApplyResources(Me.r_gSleep_OFF, "r_gSleep_OFF")
        Me.r_gSleep_OFF.Name = "r_gSleep_OFF"
        Me.r_gSleep_OFF.TabStop = True
        Me.r_gSleep_OFF.UseVisualStyleBackColor = True
        '
        'gAutoOff
        '
        Me.gAutoOff.Controls.Add(Me.r_gAutoOff_8)
        Me.gAutoOff.Controls.Add(Me.r_gAutoOff_4)
        Me.gAutoOff.Controls.Add(Me.r_gAutoOff_1)
        Me.gAutoOff.Controls.Add(Me.r_gAutoOff_0)
        resources.ApplyResources(Me.gAutoOff, "gAutoOff")
        Me.gAutoOff.Name = "gAutoOff"
        Me.gAutoOff.TabStop = False
        '
        'r_gAutoOff_8
        '
        resources.ApplyResources(Me.r_gAutoOff_8, "r_gAutoOff_8")
        Me.r_gAutoOff_8.Name = "r_gAutoOff_8"
        Me.r_gAutoOff_8.TabStop = True
        Me.r_gAutoOff_8.UseVisualStyleBackColor = True
        '
        'r_gAutoOff_4
        '
        resources.ApplyResources(Me.r_gAutoOff_4, "r_gAutoOff_4")
        Me.r_gAutoOff_4.Name = "r_gAutoOff_4"
        Me.r_gAutoOff_4.TabStop = True
        Me.r_gAutoOff_4.UseVisualStyleBackColor = True
        '
        'r_gAutoOff_1
        '
        resources.ApplyResources(Me.r_gAutoOff_1, "r_gAutoOff_1")
        Me.r_gAutoOff_1.Name = "r_gAutoOff_1"
        Me.r_gAutoOff_1.TabStop = True
        Me.r_gAutoOff_1.UseVisualStyleBackColor = True
        '
        'r_gAutoOff_0
        '
        resources.ApplyResources(Me.r_gAutoOff_0, "r_gAutoOff_0")
        Me.r_gAutoOff_0.Name = "r_gAutoOff_0"
        Me.r_gAutoOff_0.TabStop = True
        Me.r_gAutoOff_0.UseVisualStyleBackColor = True
        '
        'gYokoku
        '
        Me.gYokoku.Controls.Add(Me.lblYokoku5)
        Me.gYokoku.Controls.Add(Me.cmbYokokuPattrn5)
        Me.gYokoku.Controls.Add(Me.cmbYokoku5)
        Me.gYokoku.Controls.Add(Me.lblYokoku4)
        Me.gYokoku.Controls.Add(Me.cmbYokokuPattrn4)
        Me.gYokoku.Controls.Add(Me.cmbYokoku4)
        Me.gYokoku.Controls.Add(Me.lblYokoku3)
        Me.gYokoku.Controls.Add(Me.cmbYokokuPattrn3)
        Me.gYokoku.Controls.Add(Me.cmbYokoku3)
        Me.gYokoku.Controls.Add(Me.lblYokoku2)
        Me.gYokoku.Controls.Add(Me.cmbYokokuPattrn2)
        Me.gYokoku.Controls.Add(Me.cmbYokoku2)
        Me.gYokoku.Controls.Add(Me.lblYokoku1)
        Me.gYokoku.Controls.Add(Me.cmbYokokuPattrn1)
        Me.gYokoku.Controls.Add(Me.cmbYokoku1)
        resources.ApplyResources(Me.gYokoku, "gYokoku")
        Me.gYokoku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gYokoku.Name = "gYokoku"
        Me.gYokoku.TabStop = False
        '
        'lblYokoku5
        '
        Me.lblYokoku5.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblYokoku5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblYokoku5, "lblYokoku5")
        Me.lblYokoku5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblYokoku5.Name = "lblYokoku5"
        '
        'cmbYokokuPattrn5
        '
        Me.cmbYokokuPattrn5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokokuPattrn5, "cmbYokokuPattrn5")
        Me.cmbYokokuPattrn5.FormattingEnabled = True
        Me.cmbYokokuPattrn5.Items.AddRange(New Object() {resources.GetString("cmbYokokuPattrn5.Items"), resources.GetString("cmbYokokuPattrn5.Items1"), resources.GetString("cmbYokokuPattrn5.Items2"), resources.GetString("cmbYokokuPattrn5.Items3"), resources.GetString("cmbYokokuPattrn5.Items4"), resources.GetString("cmbYokokuPattrn5.Items5"), resources.GetString("cmbYokokuPattrn5.Items6"), resources.GetString("cmbYokokuPattrn5.Items7"), resources.GetString("cmbYokokuPattrn5.Items8"), resources.GetString("cmbYokokuPattrn5.Items9"), resources.GetString("cmbYokokuPattrn5.Items10"), resources.GetString("cmbYokokuPattrn5.Items11")})
        Me.cmbYokokuPattrn5.Name = "cmbYokokuPattrn5"
        '
        'cmbYokoku5
        '
        Me.cmbYokoku5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokoku5, "cmbYokoku5")
        Me.cmbYokoku5.FormattingEnabled = True
        Me.cmbYokoku5.Items.AddRange(New Object() {resources.GetString("cmbYokoku5.Items"), resources.GetString("cmbYokoku5.Items1"), resources.GetString("cmbYokoku5.Items2"), resources.GetString("cmbYokoku5.Items3"), resources.GetString("cmbYokoku5.Items4"), resources.GetString("cmbYokoku5.Items5"), resources.GetString("cmbYokoku5.Items6"), resources.GetString("cmbYokoku5.Items7"), resources.GetString("cmbYokoku5.Items8"), resources.GetString("cmbYokoku5.Items9")})
        Me.cmbYokoku5.Name = "cmbYokoku5"
        Me.cmbYokoku5.Tag = "cmbYokoku4"
        '
        'lblYokoku4
        '
        Me.lblYokoku4.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblYokoku4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblYokoku4, "lblYokoku4")
        Me.lblYokoku4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblYokoku4.Name = "lblYokoku4"
        '
        'cmbYokokuPattrn4
        '
        Me.cmbYokokuPattrn4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokokuPattrn4, "cmbYokokuPattrn4")
        Me.cmbYokokuPattrn4.FormattingEnabled = True
        Me.cmbYokokuPattrn4.Items.AddRange(New Object() {resources.GetString("cmbYokokuPattrn4.Items"), resources.GetString("cmbYokokuPattrn4.Items1"), resources.GetString("cmbYokokuPattrn4.Items2"), resources.GetString("cmbYokokuPattrn4.Items3"), resources.GetString("cmbYokokuPattrn4.Items4"), resources.GetString("cmbYokokuPattrn4.Items5"), resources.GetString("cmbYokokuPattrn4.Items6"), resources.GetString("cmbYokokuPattrn4.Items7"), resources.GetString("cmbYokokuPattrn4.Items8"), resources.GetString("cmbYokokuPattrn4.Items9"), resources.GetString("cmbYokokuPattrn4.Items10"), resources.GetString("cmbYokokuPattrn4.Items11")})
        Me.cmbYokokuPattrn4.Name = "cmbYokokuPattrn4"
        '
        'cmbYokoku4
        '
        Me.cmbYokoku4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokoku4, "cmbYokoku4")
        Me.cmbYokoku4.FormattingEnabled = True
        Me.cmbYokoku4.Items.AddRange(New Object() {resources.GetString("cmbYokoku4.Items"), resources.GetString("cmbYokoku4.Items1"), resources.GetString("cmbYokoku4.Items2"), resources.GetString("cmbYokoku4.Items3"), resources.GetString("cmbYokoku4.Items4"), resources.GetString("cmbYokoku4.Items5"), resources.GetString("cmbYokoku4.Items6"), resources.GetString("cmbYokoku4.Items7"), resources.GetString("cmbYokoku4.Items8"), resources.GetString("cmbYokoku4.Items9")})
        Me.cmbYokoku4.Name = "cmbYokoku4"
        Me.cmbYokoku4.Tag = "cmbYokoku3"
        '
        'lblYokoku3
        '
        Me.lblYokoku3.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblYokoku3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblYokoku3, "lblYokoku3")
        Me.lblYokoku3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblYokoku3.Name = "lblYokoku3"
        '
        'cmbYokokuPattrn3
        '
        Me.cmbYokokuPattrn3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokokuPattrn3, "cmbYokokuPattrn3")
        Me.cmbYokokuPattrn3.FormattingEnabled = True
        Me.cmbYokokuPattrn3.Items.AddRange(New Object() {resources.GetString("cmbYokokuPattrn3.Items"), resources.GetString("cmbYokokuPattrn3.Items1"), resources.GetString("cmbYokokuPattrn3.Items2"), resources.GetString("cmbYokokuPattrn3.Items3"), resources.GetString("cmbYokokuPattrn3.Items4"), resources.GetString("cmbYokokuPattrn3.Items5"), resources.GetString("cmbYokokuPattrn3.Items6"), resources.GetString("cmbYokokuPattrn3.Items7"), resources.GetString("cmbYokokuPattrn3.Items8"), resources.GetString("cmbYokokuPattrn3.Items9"), resources.GetString("cmbYokokuPattrn3.Items10"), resources.GetString("cmbYokokuPattrn3.Items11")})
        Me.cmbYokokuPattrn3.Name = "cmbYokokuPattrn3"
        '
        'cmbYokoku3
        '
        Me.cmbYokoku3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokoku3, "cmbYokoku3")
        Me.cmbYokoku3.FormattingEnabled = True
        Me.cmbYokoku3.Items.AddRange(New Object() {resources.GetString("cmbYokoku3.Items"), resources.GetString("cmbYokoku3.Items1"), resources.GetString("cmbYokoku3.Items2"), resources.GetString("cmbYokoku3.Items3"), resources.GetString("cmbYokoku3.Items4"), resources.GetString("cmbYokoku3.Items5"), resources.GetString("cmbYokoku3.Items6"), resources.GetString("cmbYokoku3.Items7"), resources.GetString("cmbYokoku3.Items8"), resources.GetString("cmbYokoku3.Items9")})
        Me.cmbYokoku3.Name = "cmbYokoku3"
        Me.cmbYokoku3.Tag = "cmbYokoku2"
        '
        'lblYokoku2
        '
        Me.lblYokoku2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblYokoku2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblYokoku2, "lblYokoku2")
        Me.lblYokoku2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblYokoku2.Name = "lblYokoku2"
        '
        'cmbYokokuPattrn2
        '
        Me.cmbYokokuPattrn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokokuPattrn2, "cmbYokokuPattrn2")
        Me.cmbYokokuPattrn2.FormattingEnabled = True
        Me.cmbYokokuPattrn2.Items.AddRange(New Object() {resources.GetString("cmbYokokuPattrn2.Items"), resources.GetString("cmbYokokuPattrn2.Items1"), resources.GetString("cmbYokokuPattrn2.Items2"), resources.GetString("cmbYokokuPattrn2.Items3"), resources.GetString("cmbYokokuPattrn2.Items4"), resources.GetString("cmbYokokuPattrn2.Items5"), resources.GetString("cmbYokokuPattrn2.Items6"), resources.GetString("cmbYokokuPattrn2.Items7"), resources.GetString("cmbYokokuPattrn2.Items8"), resources.GetString("cmbYokokuPattrn2.Items9"), resources.GetString("cmbYokokuPattrn2.Items10"), resources.GetString("cmbYokokuPattrn2.Items11")})
        Me.cmbYokokuPattrn2.Name = "cmbYokokuPattrn2"
        '
        'cmbYokoku2
        '
        Me.cmbYokoku2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokoku2, "cmbYokoku2")
        Me.cmbYokoku2.FormattingEnabled = True
        Me.cmbYokoku2.Items.AddRange(New Object() {resources.GetString("cmbYokoku2.Items"), resources.GetString("cmbYokoku2.Items1"), resources.GetString("cmbYokoku2.Items2"), resources.GetString("cmbYokoku2.Items3"), resources.GetString("cmbYokoku2.Items4"), resources.GetString("cmbYokoku2.Items5"), resources.GetString("cmbYokoku2.Items6"), resources.GetString("cmbYokoku2.Items7"), resources.GetString("cmbYokoku2.Items8"), resources.GetString("cmbYokoku2.Items9")})
        Me.cmbYokoku2.Name = "cmbYokoku2"
        Me.cmbYokoku2.Tag = "cmbYokoku1"
        '
        'lblYokoku1
        '
        Me.lblYokoku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblYokoku1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblYokoku1, "lblYokoku1")
        Me.lblYokoku1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblYokoku1.Name = "lblYokoku1"
        '
        'cmbYokokuPattrn1
        '
        Me.cmbYokokuPattrn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokokuPattrn1, "cmbYokokuPattrn1")
        Me.cmbYokokuPattrn1.FormattingEnabled = True
        Me.cmbYokokuPattrn1.Items.AddRange(New Object() {resources.GetString("cmbYokokuPattrn1.Items"), resources.GetString("cmbYokokuPattrn1.Items1"), resources.GetString("cmbYokokuPattrn1.Items2"), resources.GetString("cmbYokokuPattrn1.Items3"), resources.GetString("cmbYokokuPattrn1.Items4"), resources.GetString("cmbYokokuPattrn1.Items5"), resources.GetString("cmbYokokuPattrn1.Items6"), resources.GetString("cmbYokokuPattrn1.Items7"), resources.GetString("cmbYokokuPattrn1.Items8"), resources.GetString("cmbYokokuPattrn1.Items9"), resources.GetString("cmbYokokuPattrn1.Items10"), resources.GetString("cmbYokokuPattrn1.Items11")})
        Me.cmbYokokuPattrn1.Name = "cmbYokokuPattrn1"
        '
        'cmbYokoku1
        '
        Me.cmbYokoku1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbYokoku1, "cmbYokoku1")
        Me.cmbYokoku1.FormattingEnabled = True
        Me.cmbYokoku1.Items.AddRange(New Object() {resources.GetString("cmbYokoku1.Items"), resources.GetString("cmbYokoku1.Items1"), resources.GetString("cmbYokoku1.Items2"), resources.GetString("cmbYokoku1.Items3"), resources.GetString("cmbYokoku1.Items4"), resources.GetString("cmbYokoku1.Items5"), resources.GetString("cmbYokoku1.Items6"), resources.GetString("cmbYokoku1.Items7"), resources.GetString("cmbYokoku1.Items8"), resources.GetString("cmbYokoku1.Items9")})
        Me.cmbYokoku1.Name = "cmbYokoku1"
        Me.cmbYokoku1.Tag = ""
        '
        'tabWrenchMode
        '
        Me.tabWrenchMode.Controls.Add(Me.tabPRensato)
        Me.tabWrenchMode.Controls.Add(Me.tabPAngle)
        Me.tabWrenchMode.Controls.Add(Me.tabPNidojime)
        Me.tabWrenchMode.Controls.Add(Me.tabPNejiKensa)
        resources.ApplyResources(Me.tabWrenchMode, "tabWrenchMode")
        Me.tabWrenchMode.Name = "tabWrenchMode"
        Me.tabWrenchMode.SelectedIndex = 0
        '
        'tabPRensato
        '
        resources.ApplyResources(Me.tabPRensato, "tabPRensato")
        Me.tabPRensato.Name = "tabPRensato"
        Me.tabPRensato.UseVisualStyleBackColor = True
        '
        'tabPAngle
        '
        resources.ApplyResources(Me.tabPAngle, "tabPAngle")
        Me.tabPAngle.Name = "tabPAngle"
        Me.tabPAngle.UseVisualStyleBackColor = True
        '
        'tabPNidojime
        '
        resources.ApplyResources(Me.tabPNidojime, "tabPNidojime")
        Me.tabPNidojime.Name = "tabPNidojime"
        Me.tabPNidojime.UseVisualStyleBackColor = True
        '
        'tabPNejiKensa
        '
        resources.ApplyResources(Me.tabPNejiKensa, "tabPNejiKensa")
        Me.tabPNejiKensa.Name = "tabPNejiKensa"
        Me.tabPNejiKensa.UseVisualStyleBackColor = True
        '
        'pOut
        '
        Me.pOut.Controls.Add(Me.pnlFreeWord)
        Me.pOut.Controls.Add(Me.tabOut)
        Me.pOut.Controls.Add(Me.lblOutTitle)
        resources.ApplyResources(Me.pOut, "pOut")
        Me.pOut.Name = "pOut"
        '
        'pnlFreeWord
        '
        Me.pnlFreeWord.BackColor = System.Drawing.Color.Transparent
        Me.pnlFreeWord.Controls.Add(Me.txtFreeWord)
        Me.pnlFreeWord.Controls.Add(Me.lblFreeWord)
        Me.pnlFreeWord.Controls.Add(Me.txtOutFreeWord)
        Me.pnlFreeWord.Controls.Add(Me.Label52)
        resources.ApplyResources(Me.pnlFreeWord, "pnlFreeWord")
        Me.pnlFreeWord.Name = "pnlFreeWord"
        '
        'txtFreeWord
        '
        Me.txtFreeWord.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.txtFreeWord.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtFreeWord, "txtFreeWord")
        Me.txtFreeWord.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFreeWord.Name = "txtFreeWord"
        Me.txtFreeWord.ReadOnly = True
        '
        'lblFreeWord
        '
        Me.lblFreeWord.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblFreeWord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblFreeWord, "lblFreeWord")
        Me.lblFreeWord.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblFreeWord.Name = "lblFreeWord"
        '
        'txtOutFreeWord
        '
        Me.txtOutFreeWord.BackColor = System.Drawing.Color.White
        Me.txtOutFreeWord.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutFreeWord, "txtOutFreeWord")
        Me.txtOutFreeWord.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOutFreeWord.Name = "txtOutFreeWord"
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.White
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'tabOut
        '
        Me.tabOut.Controls.Add(Me.tbView)
        Me.tabOut.Controls.Add(Me.tbMain)
        Me.tabOut.Controls.Add(Me.t2)
        Me.tabOut.Controls.Add(Me.t1)
        resources.ApplyResources(Me.tabOut, "tabOut")
        Me.tabOut.Name = "tabOut"
        Me.tabOut.SelectedIndex = 0
        '
        'tbView
        '
        Me.tbView.Controls.Add(Me.P4)
        Me.tbView.Controls.Add(Me.P3)
        Me.tbView.Controls.Add(Me.P2)
        Me.tbView.Controls.Add(Me.P1)
        resources.ApplyResources(Me.tbView, "tbView")
        Me.tbView.Name = "tbView"
        Me.tbView.UseVisualStyleBackColor = True
        '
        'P4
        '
        Me.P4.Controls.Add(Me.lblId4)
        Me.P4.Controls.Add(Me.Label31)
        Me.P4.Controls.Add(Me.Label32)
        Me.P4.Controls.Add(Me.Label33)
        Me.P4.Controls.Add(Me.txtHani4)
        Me.P4.Controls.Add(Me.Label34)
        Me.P4.Controls.Add(Me.txtName4)
        Me.P4.Controls.Add(Me.txtType4)
        Me.P4.Controls.Add(Me.Label35)
        Me.P4.Controls.Add(Me.txtUnit4)
        Me.P4.Controls.Add(Me.Label36)
        Me.P4.Controls.Add(Me.txtTotalCnt4)
        Me.P4.Controls.Add(Me.pMea4)
        Me.P4.Controls.Add(Me.pRnd4)
        resources.ApplyResources(Me.P4, "P4")
        Me.P4.Name = "P4"
        '
        'lblId4
        '
        Me.lblId4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblId4, "lblId4")
        Me.lblId4.Name = "lblId4"
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'txtHani4
        '
        resources.ApplyResources(Me.txtHani4, "txtHani4")
        Me.txtHani4.Name = "txtHani4"
        Me.txtHani4.ReadOnly = True
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'txtName4
        '
        resources.ApplyResources(Me.txtName4, "txtName4")
        Me.txtName4.Name = "txtName4"
        Me.txtName4.ReadOnly = True
        '
        'txtType4
        '
        resources.ApplyResources(Me.txtType4, "txtType4")
        Me.txtType4.Name = "txtType4"
        Me.txtType4.ReadOnly = True
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'txtUnit4
        '
        resources.ApplyResources(Me.txtUnit4, "txtUnit4")
        Me.txtUnit4.Name = "txtUnit4"
        Me.txtUnit4.ReadOnly = True
        '
        'Label36
        '
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'txtTotalCnt4
        '
        resources.ApplyResources(Me.txtTotalCnt4, "txtTotalCnt4")
        Me.txtTotalCnt4.Name = "txtTotalCnt4"
        Me.txtTotalCnt4.ReadOnly = True
        '
        'pMea4
        '
        Me.pMea4.BackColor = System.Drawing.Color.Gray
        Me.pMea4.Controls.Add(Me.txtWTani4)
        Me.pMea4.Controls.Add(Me.txtMea4)
        resources.ApplyResources(Me.pMea4, "pMea4")
        Me.pMea4.Name = "pMea4"
        '
        'txtWTani4
        '
        Me.txtWTani4.BackColor = System.Drawing.Color.Gray
        Me.txtWTani4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWTani4, "txtWTani4")
        Me.txtWTani4.Name = "txtWTani4"
        '
        'txtMea4
        '
        Me.txtMea4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMea4, "txtMea4")
        Me.txtMea4.Name = "txtMea4"
        '
        'pRnd4
        '
        Me.pRnd4.BackColor = System.Drawing.Color.Gray
        Me.pRnd4.Controls.Add(Me.TextBox10)
        Me.pRnd4.Controls.Add(Me.txtRnd4)
        Me.pRnd4.Controls.Add(Me.txtWTani24)
        Me.pRnd4.Controls.Add(Me.txtMea24)
        resources.ApplyResources(Me.pRnd4, "pRnd4")
        Me.pRnd4.Name = "pRnd4"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.Gray
        Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox10, "TextBox10")
        Me.TextBox10.Name = "TextBox10"
        '
        'txtRnd4
        '
        Me.txtRnd4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtRnd4, "txtRnd4")
        Me.txtRnd4.Name = "txtRnd4"
        '
        'txtWTani24
        '
        Me.txtWTani24.BackColor = System.Drawing.Color.Gray
        Me.txtWTani24.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWTani24, "txtWTani24")
        Me.txtWTani24.Name = "txtWTani24"
        '
        'txtMea24
        '
        Me.txtMea24.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMea24, "txtMea24")
        Me.txtMea24.Name = "txtMea24"
        '
        'P3
        '
        Me.P3.Controls.Add(Me.lblId3)
        Me.P3.Controls.Add(Me.Label21)
        Me.P3.Controls.Add(Me.Label22)
        Me.P3.Controls.Add(Me.Label23)
        Me.P3.Controls.Add(Me.txtHani3)
        Me.P3.Controls.Add(Me.Label24)
        Me.P3.Controls.Add(Me.txtName3)
        Me.P3.Controls.Add(Me.txtType3)
        Me.P3.Controls.Add(Me.Label26)
        Me.P3.Controls.Add(Me.txtUnit3)
        Me.P3.Controls.Add(Me.Label27)
        Me.P3.Controls.Add(Me.txtTotalCnt3)
        Me.P3.Controls.Add(Me.pRnd3)
        Me.P3.Controls.Add(Me.pMea3)
        resources.ApplyResources(Me.P3, "P3")
        Me.P3.Name = "P3"
        '
        'lblId3
        '
        Me.lblId3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblId3, "lblId3")
        Me.lblId3.Name = "lblId3"
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'txtHani3
        '
        resources.ApplyResources(Me.txtHani3, "txtHani3")
        Me.txtHani3.Name = "txtHani3"
        Me.txtHani3.ReadOnly = True
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'txtName3
        '
        resources.ApplyResources(Me.txtName3, "txtName3")
        Me.txtName3.Name = "txtName3"
        Me.txtName3.ReadOnly = True
        '
        'txtType3
        '
        resources.ApplyResources(Me.txtType3, "txtType3")
        Me.txtType3.Name = "txtType3"
        Me.txtType3.ReadOnly = True
        '
        'Label26
        '
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'txtUnit3
        '
        resources.ApplyResources(Me.txtUnit3, "txtUnit3")
        Me.txtUnit3.Name = "txtUnit3"
        Me.txtUnit3.ReadOnly = True
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'txtTotalCnt3
        '
        resources.ApplyResources(Me.txtTotalCnt3, "txtTotalCnt3")
        Me.txtTotalCnt3.Name = "txtTotalCnt3"
        Me.txtTotalCnt3.ReadOnly = True
        '
        'pRnd3
        '
        Me.pRnd3.BackColor = System.Drawing.Color.Gray
        Me.pRnd3.Controls.Add(Me.TextBox6)
        Me.pRnd3.Controls.Add(Me.txtRnd3)
        Me.pRnd3.Controls.Add(Me.txtWTani23)
        Me.pRnd3.Controls.Add(Me.txtMea23)
        resources.ApplyResources(Me.pRnd3, "pRnd3")
        Me.pRnd3.Name = "pRnd3"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.Gray
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox6, "TextBox6")
        Me.TextBox6.Name = "TextBox6"
        '
        'txtRnd3
        '
        Me.txtRnd3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtRnd3, "txtRnd3")
        Me.txtRnd3.Name = "txtRnd3"
        '
        'txtWTani23
        '
        Me.txtWTani23.BackColor = System.Drawing.Color.Gray
        Me.txtWTani23.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWTani23, "txtWTani23")
        Me.txtWTani23.Name = "txtWTani23"
        '
        'txtMea23
        '
        Me.txtMea23.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMea23, "txtMea23")
        Me.txtMea23.Name = "txtMea23"
        '
        'pMea3
        '
        Me.pMea3.BackColor = System.Drawing.Color.Gray
        Me.pMea3.Controls.Add(Me.txtWTani3)
        Me.pMea3.Controls.Add(Me.txtMea3)
        resources.ApplyResources(Me.pMea3, "pMea3")
        Me.pMea3.Name = "pMea3"
        '
        'txtWTani3
        '
        Me.txtWTani3.BackColor = System.Drawing.Color.Gray
        Me.txtWTani3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWTani3, "txtWTani3")
        Me.txtWTani3.Name = "txtWTani3"
        '
        'txtMea3
        '
        Me.txtMea3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMea3, "txtMea3")
        Me.txtMea3.Name = "txtMea3"
        '
        'P2
        '
        Me.P2.Controls.Add(Me.lblId2)
        Me.P2.Controls.Add(Me.Label14)
        Me.P2.Controls.Add(Me.Label15)
        Me.P2.Controls.Add(Me.Label16)
        Me.P2.Controls.Add(Me.txtHani2)
        Me.P2.Controls.Add(Me.Label17)
        Me.P2.Controls.Add(Me.txtName2)
        Me.P2.Controls.Add(Me.txtType2)
        Me.P2.Controls.Add(Me.Label18)
        Me.P2.Controls.Add(Me.txtUnit2)
        Me.P2.Controls.Add(Me.Label19)
        Me.P2.Controls.Add(Me.txtTotalCnt2)
        Me.P2.Controls.Add(Me.pMea2)
        Me.P2.Controls.Add(Me.pRnd2)
        resources.ApplyResources(Me.P2, "P2")
        Me.P2.Name = "P2"
        '
        'lblId2
        '
        Me.lblId2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblId2, "lblId2")
        Me.lblId2.Name = "lblId2"
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'txtHani2
        '
        resources.ApplyResources(Me.txtHani2, "txtHani2")
        Me.txtHani2.Name = "txtHani2"
        Me.txtHani2.ReadOnly = True
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtName2
        '
        resources.ApplyResources(Me.txtName2, "txtName2")
        Me.txtName2.Name = "txtName2"
        Me.txtName2.ReadOnly = True
        '
        'txtType2
        '
        resources.ApplyResources(Me.txtType2, "txtType2")
        Me.txtType2.Name = "txtType2"
        Me.txtType2.ReadOnly = True
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'txtUnit2
        '
        resources.ApplyResources(Me.txtUnit2, "txtUnit2")
        Me.txtUnit2.Name = "txtUnit2"
        Me.txtUnit2.ReadOnly = True
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'txtTotalCnt2
        '
        resources.ApplyResources(Me.txtTotalCnt2, "txtTotalCnt2")
        Me.txtTotalCnt2.Name = "txtTotalCnt2"
        Me.txtTotalCnt2.ReadOnly = True
        '
        'pMea2
        '
        Me.pMea2.BackColor = System.Drawing.Color.Gray
        Me.pMea2.Controls.Add(Me.txtWTani2)
        Me.pMea2.Controls.Add(Me.txtMea2)
        resources.ApplyResources(Me.pMea2, "pMea2")
        Me.pMea2.Name = "pMea2"
        '
        'txtWTani2
        '
        Me.txtWTani2.BackColor = System.Drawing.Color.Gray
        Me.txtWTani2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWTani2, "txtWTani2")
        Me.txtWTani2.Name = "txtWTani2"
        '
        'txtMea2
        '
        Me.txtMea2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMea2, "txtMea2")
        Me.txtMea2.Name = "txtMea2"
        '
        'pRnd2
        '
        Me.pRnd2.BackColor = System.Drawing.Color.Gray
        Me.pRnd2.Controls.Add(Me.TextBox7)
        Me.pRnd2.Controls.Add(Me.txtRnd2)
        Me.pRnd2.Controls.Add(Me.txtWTani22)
        Me.pRnd2.Controls.Add(Me.txtMea22)
        resources.ApplyResources(Me.pRnd2, "pRnd2")
        Me.pRnd2.Name = "pRnd2"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.Gray
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox7, "TextBox7")
        Me.TextBox7.Name = "TextBox7"
        '
        'txtRnd2
        '
        Me.txtRnd2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtRnd2, "txtRnd2")
        Me.txtRnd2.Name = "txtRnd2"
        '
        'txtWTani22
        '
        Me.txtWTani22.BackColor = System.Drawing.Color.Gray
        Me.txtWTani22.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWTani22, "txtWTani22")
        Me.txtWTani22.Name = "txtWTani22"
        '
        'txtMea22
        '
        Me.txtMea22.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMea22, "txtMea22")
        Me.txtMea22.Name = "txtMea22"
        '
        'P1
        '
        Me.P1.Controls.Add(Me.lblId1)
        Me.P1.Controls.Add(Me.Label13)
        Me.P1.Controls.Add(Me.Label7)
        Me.P1.Controls.Add(Me.Label8)
        Me.P1.Controls.Add(Me.txtHani1)
        Me.P1.Controls.Add(Me.Label9)
        Me.P1.Controls.Add(Me.txtName1)
        Me.P1.Controls.Add(Me.txtType1)
        Me.P1.Controls.Add(Me.Label10)
        Me.P1.Controls.Add(Me.txtUnit1)
        Me.P1.Controls.Add(Me.Label11)
        Me.P1.Controls.Add(Me.txtTotalCnt1)
        Me.P1.Controls.Add(Me.pMea1)
        Me.P1.Controls.Add(Me.pRnd1)
        resources.ApplyResources(Me.P1, "P1")
        Me.P1.Name = "P1"
        '
        'lblId1
        '
        Me.lblId1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblId1, "lblId1")
        Me.lblId1.Name = "lblId1"
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtHani1
        '
        resources.ApplyResources(Me.txtHani1, "txtHani1")
        Me.txtHani1.Name = "txtHani1"
        Me.txtHani1.ReadOnly = True
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtName1
        '
        resources.ApplyResources(Me.txtName1, "txtName1")
        Me.txtName1.Name = "txtName1"
        Me.txtName1.ReadOnly = True
        '
        'txtType1
        '
        resources.ApplyResources(Me.txtType1, "txtType1")
        Me.txtType1.Name = "txtType1"
        Me.txtType1.ReadOnly = True
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtUnit1
        '
        resources.ApplyResources(Me.txtUnit1, "txtUnit1")
        Me.txtUnit1.Name = "txtUnit1"
        Me.txtUnit1.ReadOnly = True
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtTotalCnt1
        '
        resources.ApplyResources(Me.txtTotalCnt1, "txtTotalCnt1")
        Me.txtTotalCnt1.Name = "txtTotalCnt1"
        Me.txtTotalCnt1.ReadOnly = True
        '
        'pMea1
        '
        Me.pMea1.BackColor = System.Drawing.Color.Gray
        Me.pMea1.Controls.Add(Me.txtWTani1)
        Me.pMea1.Controls.Add(Me.txtMea1)
        resources.ApplyResources(Me.pMea1, "pMea1")
        Me.pMea1.Name = "pMea1"
        '
        'txtWTani1
        '
        Me.txtWTani1.BackColor = System.Drawing.Color.Gray
        Me.txtWTani1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWTani1, "txtWTani1")
        Me.txtWTani1.Name = "txtWTani1"
        '
        'txtMea1
        '
        Me.txtMea1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMea1, "txtMea1")
        Me.txtMea1.Name = "txtMea1"
        '
        'pRnd1
        '
        Me.pRnd1.BackColor = System.Drawing.Color.Gray
        Me.pRnd1.Controls.Add(Me.TextBox8)
        Me.pRnd1.Controls.Add(Me.txtRnd1)
        Me.pRnd1.Controls.Add(Me.txtWTani21)
        Me.pRnd1.Controls.Add(Me.txtMea21)
        resources.ApplyResources(Me.pRnd1, "pRnd1")
        Me.pRnd1.Name = "pRnd1"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.Gray
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox8, "TextBox8")
        Me.TextBox8.Name = "TextBox8"
        '
        'txtRnd1
        '
        Me.txtRnd1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtRnd1, "txtRnd1")
        Me.txtRnd1.Name = "txtRnd1"
        '
        'txtWTani21
        '
        Me.txtWTani21.BackColor = System.Drawing.Color.Gray
        Me.txtWTani21.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWTani21, "txtWTani21")
        Me.txtWTani21.Name = "txtWTani21"
        '
        'txtMea21
        '
        Me.txtMea21.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMea21, "txtMea21")
        Me.txtMea21.Name = "txtMea21"
        '
        'tbMain
        '
        resources.ApplyResources(Me.tbMain, "tbMain")
        Me.tbMain.Name = "tbMain"
        Me.tbMain.UseVisualStyleBackColor = True
        '
        't2
        '
        Me.t2.Controls.Add(Me.txtDispOutMeiWrenchType)
        Me.t2.Controls.Add(Me.txtOutMeiUnitCode)
        Me.t2.Controls.Add(Me.lblOutMeiUnitCode)
        Me.t2.Controls.Add(Me.ProgressBar1)
        Me.t2.Controls.Add(Me.btnOutMeiClear)
        Me.t2.Controls.Add(Me.dgvOutSettings)
        Me.t2.Controls.Add(Me.txtOutMeiOpenDataFile)
        Me.t2.Controls.Add(Me.Label3)
        Me.t2.Controls.Add(Me.Label2)
        Me.t2.Controls.Add(Me.dgvOutMeaData)
        Me.t2.Controls.Add(Me.txtOutMeiSeiban2)
        Me.t2.Controls.Add(Me.txtOutMeiSeiban1)
        Me.t2.Controls.Add(Me.lblOutMeiSeiban)
        Me.t2.Controls.Add(Me.txtOutMeiShimetsukeHani)
        Me.t2.Controls.Add(Me.txtOutMeiWrenchName)
        Me.t2.Controls.Add(Me.lblOutMeiShimetsukeHani)
        Me.t2.Controls.Add(Me.lblOutMeiWrenchName)
        Me.t2.Controls.Add(Me.txtOutMeiTani)
        Me.t2.Controls.Add(Me.txtOutMeiWrenchType)
        Me.t2.Controls.Add(Me.lblOutMeiTani)
        Me.t2.Controls.Add(Me.lblOutMeiWrenchType)
        Me.t2.Controls.Add(Me.txtOutMeiFileName)
        Me.t2.Controls.Add(Me.Label28)
        Me.t2.Controls.Add(Me.Label77)
        Me.t2.Controls.Add(Me.Label78)
        Me.t2.Controls.Add(Me.Label79)
        Me.t2.Controls.Add(Me.Label80)
        Me.t2.Controls.Add(Me.Label81)
        Me.t2.Controls.Add(Me.Label82)
        Me.t2.Controls.Add(Me.lbltxtOutMeiShimetsukeHani)
        Me.t2.Controls.Add(Me.Label84)
        Me.t2.Controls.Add(Me.Label85)
        resources.ApplyResources(Me.t2, "t2")
        Me.t2.Name = "t2"
        Me.t2.UseVisualStyleBackColor = True
        '
        'txtDispOutMeiWrenchType
        '
        Me.txtDispOutMeiWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtDispOutMeiWrenchType, "txtDispOutMeiWrenchType")
        Me.txtDispOutMeiWrenchType.Name = "txtDispOutMeiWrenchType"
        Me.txtDispOutMeiWrenchType.ReadOnly = True
        '
        'txtOutMeiUnitCode
        '
        Me.txtOutMeiUnitCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtOutMeiUnitCode, "txtOutMeiUnitCode")
        Me.txtOutMeiUnitCode.Name = "txtOutMeiUnitCode"
        Me.txtOutMeiUnitCode.ReadOnly = True
        '
        'lblOutMeiUnitCode
        '
        Me.lblOutMeiUnitCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOutMeiUnitCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutMeiUnitCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblOutMeiUnitCode, "lblOutMeiUnitCode")
        Me.lblOutMeiUnitCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblOutMeiUnitCode.Name = "lblOutMeiUnitCode"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.UseWaitCursor = True
        '
        'btnOutMeiClear
        '
        Me.btnOutMeiClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(223, Byte), Integer))
        resources.ApplyResources(Me.btnOutMeiClear, "btnOutMeiClear")
        Me.btnOutMeiClear.Name = "btnOutMeiClear"
        Me.btnOutMeiClear.UseVisualStyleBackColor = False
        '
        'dgvOutSettings
        '
        Me.dgvOutSettings.AllowUserToAddRows = False
        Me.dgvOutSettings.AllowUserToDeleteRows = False
        Me.dgvOutSettings.AllowUserToResizeRows = False
        Me.dgvOutSettings.AlternatingRowsDefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(241, Byte), Integer))}
    End Sub

End Class
