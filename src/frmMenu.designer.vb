<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.pnlPt3 = New System.Windows.Forms.Panel()
        Me.btnPt3Nejikensa = New System.Windows.Forms.Button()
        Me.btnPt3Nidojime = New System.Windows.Forms.Button()
        Me.btnPt3Angle = New System.Windows.Forms.Button()
        Me.btnPt3Torque = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlPt2 = New System.Windows.Forms.Panel()
        Me.btnPt2Nejikensa = New System.Windows.Forms.Button()
        Me.btnPt2Nidojime = New System.Windows.Forms.Button()
        Me.btnPt2Torque = New System.Windows.Forms.Button()
        Me.pnlPt1 = New System.Windows.Forms.Panel()
        Me.btnPt1Torque = New System.Windows.Forms.Button()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblBuildClass = New System.Windows.Forms.Label()
        Me.pnlRmt = New System.Windows.Forms.Panel()
        Me.btnRtmSetting = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRtm = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnlPt3.SuspendLayout()
        Me.pnlPt2.SuspendLayout()
        Me.pnlPt1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRmt.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPt3
        '
        resources.ApplyResources(Me.pnlPt3, "pnlPt3")
        Me.pnlPt3.Controls.Add(Me.btnPt3Nejikensa)
        Me.pnlPt3.Controls.Add(Me.btnPt3Nidojime)
        Me.pnlPt3.Controls.Add(Me.btnPt3Angle)
        Me.pnlPt3.Controls.Add(Me.btnPt3Torque)
        Me.pnlPt3.Name = "pnlPt3"
        '
        'btnPt3Nejikensa
        '
        resources.ApplyResources(Me.btnPt3Nejikensa, "btnPt3Nejikensa")
        Me.btnPt3Nejikensa.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnPt3Nejikensa.Name = "btnPt3Nejikensa"
        Me.btnPt3Nejikensa.UseVisualStyleBackColor = False
        '
        'btnPt3Nidojime
        '
        resources.ApplyResources(Me.btnPt3Nidojime, "btnPt3Nidojime")
        Me.btnPt3Nidojime.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnPt3Nidojime.Name = "btnPt3Nidojime"
        Me.btnPt3Nidojime.UseVisualStyleBackColor = False
        '
        'btnPt3Angle
        '
        resources.ApplyResources(Me.btnPt3Angle, "btnPt3Angle")
        Me.btnPt3Angle.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnPt3Angle.Name = "btnPt3Angle"
        Me.btnPt3Angle.UseVisualStyleBackColor = False
        '
        'btnPt3Torque
        '
        resources.ApplyResources(Me.btnPt3Torque, "btnPt3Torque")
        Me.btnPt3Torque.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnPt3Torque.Name = "btnPt3Torque"
        Me.btnPt3Torque.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'pnlPt2
        '
        resources.ApplyResources(Me.pnlPt2, "pnlPt2")
        Me.pnlPt2.Controls.Add(Me.btnPt2Nejikensa)
        Me.pnlPt2.Controls.Add(Me.btnPt2Nidojime)
        Me.pnlPt2.Controls.Add(Me.btnPt2Torque)
        Me.pnlPt2.Name = "pnlPt2"
        '
        'btnPt2Nejikensa
        '
        resources.ApplyResources(Me.btnPt2Nejikensa, "btnPt2Nejikensa")
        Me.btnPt2Nejikensa.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.btnPt2Nejikensa.Name = "btnPt2Nejikensa"
        Me.btnPt2Nejikensa.UseVisualStyleBackColor = False
        '
        'btnPt2Nidojime
        '
        resources.ApplyResources(Me.btnPt2Nidojime, "btnPt2Nidojime")
        Me.btnPt2Nidojime.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.btnPt2Nidojime.Name = "btnPt2Nidojime"
        Me.btnPt2Nidojime.UseVisualStyleBackColor = False
        '
        'btnPt2Torque
        '
        resources.ApplyResources(Me.btnPt2Torque, "btnPt2Torque")
        Me.btnPt2Torque.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.btnPt2Torque.Name = "btnPt2Torque"
        Me.btnPt2Torque.UseVisualStyleBackColor = False
        '
        'pnlPt1
        '
        resources.ApplyResources(Me.pnlPt1, "pnlPt1")
        Me.pnlPt1.Controls.Add(Me.btnPt1Torque)
        Me.pnlPt1.Name = "pnlPt1"
        '
        'btnPt1Torque
        '
        resources.ApplyResources(Me.btnPt1Torque, "btnPt1Torque")
        Me.btnPt1Torque.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.btnPt1Torque.Name = "btnPt1Torque"
        Me.btnPt1Torque.UseVisualStyleBackColor = False
        '
        'lblErr
        '
        resources.ApplyResources(Me.lblErr, "lblErr")
        Me.lblErr.ForeColor = System.Drawing.Color.Red
        Me.lblErr.Name = "lblErr"
        '
        'picLogo
        '
        resources.ApplyResources(Me.picLogo, "picLogo")
        Me.picLogo.Name = "picLogo"
        Me.picLogo.TabStop = False
        '
        'lblBuildClass
        '
        resources.ApplyResources(Me.lblBuildClass, "lblBuildClass")
        Me.lblBuildClass.Name = "lblBuildClass"
        '
        'pnlRmt
        '
        resources.ApplyResources(Me.pnlRmt, "pnlRmt")
        Me.pnlRmt.Controls.Add(Me.btnRtmSetting)
        Me.pnlRmt.Controls.Add(Me.Label3)
        Me.pnlRmt.Controls.Add(Me.btnRtm)
        Me.pnlRmt.Name = "pnlRmt"
        '
        'btnRtmSetting
        '
        resources.ApplyResources(Me.btnRtmSetting, "btnRtmSetting")
        Me.btnRtmSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.btnRtmSetting.Name = "btnRtmSetting"
        Me.btnRtmSetting.UseVisualStyleBackColor = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnRtm
        '
        resources.ApplyResources(Me.btnRtm, "btnRtm")
        Me.btnRtm.BackgroundImage = Global.RENSATO.NET.My.Resources.Resources.rtm
        Me.btnRtm.Name = "btnRtm"
        Me.btnRtm.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'frmMenu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pnlRmt)
        Me.Controls.Add(Me.lblBuildClass)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblErr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlPt3)
        Me.Controls.Add(Me.pnlPt2)
        Me.Controls.Add(Me.pnlPt1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu"
        Me.pnlPt3.ResumeLayout(False)
        Me.pnlPt2.ResumeLayout(False)
        Me.pnlPt1.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRmt.ResumeLayout(False)
        Me.pnlRmt.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlPt3 As System.Windows.Forms.Panel
    Friend WithEvents btnPt3Nejikensa As System.Windows.Forms.Button
    Friend WithEvents btnPt3Nidojime As System.Windows.Forms.Button
    Friend WithEvents btnPt3Angle As System.Windows.Forms.Button
    Friend WithEvents btnPt3Torque As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlPt2 As System.Windows.Forms.Panel
    Friend WithEvents btnPt2Nejikensa As System.Windows.Forms.Button
    Friend WithEvents btnPt2Nidojime As System.Windows.Forms.Button
    Friend WithEvents btnPt2Torque As System.Windows.Forms.Button
    Friend WithEvents pnlPt1 As System.Windows.Forms.Panel
    Friend WithEvents btnPt1Torque As System.Windows.Forms.Button
    Friend WithEvents lblErr As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblBuildClass As System.Windows.Forms.Label
    Friend WithEvents pnlRmt As System.Windows.Forms.Panel
    Friend WithEvents btnRtmSetting As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRtm As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
