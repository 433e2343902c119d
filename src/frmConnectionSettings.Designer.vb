<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnectionSettings
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConnectionSettings))
        Me.btnSetting = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblWirelessWrenchPort = New System.Windows.Forms.Label()
        Me.lblWrenchPort = New System.Windows.Forms.Label()
        Me.cmbWirelessWrenchPort = New System.Windows.Forms.ComboBox()
        Me.cmbWrenchPort = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOrderWrenchId = New System.Windows.Forms.Button()
        Me.cmbWrench = New System.Windows.Forms.ComboBox()
        Me.gEnc = New System.Windows.Forms.GroupBox()
        Me.rdoEnc_False = New System.Windows.Forms.RadioButton()
        Me.rdoEnc_True = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gEnc.SuspendLayout()
        Me.SuspendLayout()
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblWirelessWrenchPort)
        Me.GroupBox1.Controls.Add(Me.lblWrenchPort)
        Me.GroupBox1.Controls.Add(Me.cmbWirelessWrenchPort)
        Me.GroupBox1.Controls.Add(Me.cmbWrenchPort)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblWirelessWrenchPort
        '
        Me.lblWirelessWrenchPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblWirelessWrenchPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWirelessWrenchPort, "lblWirelessWrenchPort")
        Me.lblWirelessWrenchPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblWirelessWrenchPort.Name = "lblWirelessWrenchPort"
        '
        'lblWrenchPort
        '
        Me.lblWrenchPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblWrenchPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWrenchPort, "lblWrenchPort")
        Me.lblWrenchPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblWrenchPort.Name = "lblWrenchPort"
        '
        'cmbWirelessWrenchPort
        '
        Me.cmbWirelessWrenchPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbWirelessWrenchPort, "cmbWirelessWrenchPort")
        Me.cmbWirelessWrenchPort.FormattingEnabled = True
        Me.cmbWirelessWrenchPort.Name = "cmbWirelessWrenchPort"
        '
        'cmbWrenchPort
        '
        Me.cmbWrenchPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbWrenchPort, "cmbWrenchPort")
        Me.cmbWrenchPort.FormattingEnabled = True
        Me.cmbWrenchPort.Name = "cmbWrenchPort"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnOrderWrenchId)
        Me.GroupBox2.Controls.Add(Me.cmbWrench)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'btnOrderWrenchId
        '
        Me.btnOrderWrenchId.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.btnOrderWrenchId, "btnOrderWrenchId")
        Me.btnOrderWrenchId.ForeColor = System.Drawing.Color.Black
        Me.btnOrderWrenchId.Name = "btnOrderWrenchId"
        Me.btnOrderWrenchId.UseVisualStyleBackColor = False
        '
        'cmbWrench
        '
        Me.cmbWrench.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbWrench, "cmbWrench")
        Me.cmbWrench.FormattingEnabled = True
        Me.cmbWrench.Name = "cmbWrench"
        '
        'gEnc
        '
        Me.gEnc.Controls.Add(Me.rdoEnc_False)
        Me.gEnc.Controls.Add(Me.rdoEnc_True)
        resources.ApplyResources(Me.gEnc, "gEnc")
        Me.gEnc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.gEnc.Name = "gEnc"
        Me.gEnc.TabStop = False
        '
        'rdoEnc_False
        '
        resources.ApplyResources(Me.rdoEnc_False, "rdoEnc_False")
        Me.rdoEnc_False.ForeColor = System.Drawing.Color.Black
        Me.rdoEnc_False.Name = "rdoEnc_False"
        Me.rdoEnc_False.TabStop = True
        Me.rdoEnc_False.UseVisualStyleBackColor = True
        '
        'rdoEnc_True
        '
        resources.ApplyResources(Me.rdoEnc_True, "rdoEnc_True")
        Me.rdoEnc_True.ForeColor = System.Drawing.Color.Black
        Me.rdoEnc_True.Name = "rdoEnc_True"
        Me.rdoEnc_True.TabStop = True
        Me.rdoEnc_True.UseVisualStyleBackColor = True
        '
        'frmConnectionSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FloralWhite
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.gEnc)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSetting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnectionSettings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.gEnc.ResumeLayout(False)
        Me.gEnc.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSetting As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbWirelessWrenchPort As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWrenchPort As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbWrench As System.Windows.Forms.ComboBox
    Friend WithEvents btnOrderWrenchId As System.Windows.Forms.Button
    Friend WithEvents gEnc As System.Windows.Forms.GroupBox
    Friend WithEvents rdoEnc_False As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEnc_True As System.Windows.Forms.RadioButton
    Friend WithEvents lblWirelessWrenchPort As System.Windows.Forms.Label
    Friend WithEvents lblWrenchPort As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
