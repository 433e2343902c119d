<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOutput4
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucOutput4))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblWrenchId = New System.Windows.Forms.Label()
        Me.lblWrenchType = New System.Windows.Forms.Label()
        Me.txtWrenchType = New System.Windows.Forms.TextBox()
        Me.txtDispWrenchType = New System.Windows.Forms.TextBox()
        Me.lblLowerTorque = New System.Windows.Forms.Label()
        Me.txtLowerTorque = New System.Windows.Forms.TextBox()
        Me.lblUpperTorque = New System.Windows.Forms.Label()
        Me.txtUpperTorque = New System.Windows.Forms.TextBox()
        Me.lblControlNo = New System.Windows.Forms.Label()
        Me.txtControlNo = New System.Windows.Forms.TextBox()
        Me.lblTotalCount = New System.Windows.Forms.Label()
        Me.txtTotalCount = New System.Windows.Forms.TextBox()
        Me.lblOperationDate = New System.Windows.Forms.Label()
        Me.txtOperationDate = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlMeaData = New System.Windows.Forms.Panel()
        Me.pnlAngleData = New System.Windows.Forms.Panel()
        Me.lblMeaData = New System.Windows.Forms.Label()
        Me.lblTani = New System.Windows.Forms.Label()
        Me.lblAngleMeaData = New System.Windows.Forms.Label()
        Me.lblAngleRndData = New System.Windows.Forms.Label()
        Me.lblAngleTani = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.pnlMeaData.SuspendLayout()
        Me.pnlAngleData.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        resources.ApplyResources(Me.pnlBase, "pnlBase")
        Me.pnlBase.BackColor = System.Drawing.Color.Transparent
        Me.pnlBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.lblWrenchId)
        Me.pnlBase.Controls.Add(Me.lblWrenchType)
        Me.pnlBase.Controls.Add(Me.txtWrenchType)
        Me.pnlBase.Controls.Add(Me.txtDispWrenchType)
        Me.pnlBase.Controls.Add(Me.lblLowerTorque)
        Me.pnlBase.Controls.Add(Me.txtLowerTorque)
        Me.pnlBase.Controls.Add(Me.lblUpperTorque)
        Me.pnlBase.Controls.Add(Me.txtUpperTorque)
        Me.pnlBase.Controls.Add(Me.lblControlNo)
        Me.pnlBase.Controls.Add(Me.txtControlNo)
        Me.pnlBase.Controls.Add(Me.lblTotalCount)
        Me.pnlBase.Controls.Add(Me.txtTotalCount)
        Me.pnlBase.Controls.Add(Me.lblOperationDate)
        Me.pnlBase.Controls.Add(Me.txtOperationDate)
        Me.pnlBase.Controls.Add(Me.Label7)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.Label4)
        Me.pnlBase.Controls.Add(Me.Label5)
        Me.pnlBase.Controls.Add(Me.Label6)
        Me.pnlBase.Controls.Add(Me.pnlMeaData)
        Me.pnlBase.Controls.Add(Me.pnlAngleData)
        Me.pnlBase.Name = "pnlBase"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Size = New System.Drawing.Size(60, 24)
        Me.Label3.Name = "Label3"
        '
        'lblWrenchId
        '
        resources.ApplyResources(Me.lblWrenchId, "lblWrenchId")
        Me.lblWrenchId.BackColor = System.Drawing.Color.White
        Me.lblWrenchId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWrenchId.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWrenchId.Font = New System.Drawing.Font("MS UI Gothic", 20F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWrenchId.Location = New System.Drawing.Point(4, 27)
        Me.lblWrenchId.Size = New System.Drawing.Size(60, 109)
        Me.lblWrenchId.Name = "lblWrenchId"
        '
        'lblWrenchType
        '
        resources.ApplyResources(Me.lblWrenchType, "lblWrenchType")
        Me.lblWrenchType.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWrenchType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWrenchType.Location = New System.Drawing.Point(68, 4)
        Me.lblWrenchType.Size = New System.Drawing.Size(150, 23)
        Me.lblWrenchType.Name = "lblWrenchType"
        '
        'txtWrenchType
        '
        resources.ApplyResources(Me.txtWrenchType, "txtWrenchType")
        Me.txtWrenchType.BackColor = System.Drawing.SystemColors.Control
        Me.txtWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWrenchType.Visible = False
        Me.txtWrenchType.Location = New System.Drawing.Point(220, 9)
        Me.txtWrenchType.Size = New System.Drawing.Size(371, 14)
        Me.txtWrenchType.Name = "txtWrenchType"
        '
        'txtDispWrenchType
        '
        resources.ApplyResources(Me.txtDispWrenchType, "txtDispWrenchType")
        Me.txtDispWrenchType.BackColor = System.Drawing.SystemColors.Control
        Me.txtDispWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDispWrenchType.Location = New System.Drawing.Point(220, 9)
        Me.txtDispWrenchType.Size = New System.Drawing.Size(371, 14)
        Me.txtDispWrenchType.Name = "txtDispWrenchType"
        '
        'lblLowerTorque
        '
        resources.ApplyResources(Me.lblLowerTorque, "lblLowerTorque")
        Me.lblLowerTorque.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblLowerTorque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLowerTorque.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLowerTorque.Location = New System.Drawing.Point(68, 26)
        Me.lblLowerTorque.Size = New System.Drawing.Size(150, 23)
        Me.lblLowerTorque.Name = "lblLowerTorque"
        '
        'txtLowerTorque
        '
        resources.ApplyResources(Me.txtLowerTorque, "txtLowerTorque")
        Me.txtLowerTorque.BackColor = System.Drawing.SystemColors.Control
        Me.txtLowerTorque.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLowerTorque.Location = New System.Drawing.Point(220, 31)
        Me.txtLowerTorque.Size = New System.Drawing.Size(371, 14)
        Me.txtLowerTorque.Name = "txtLowerTorque"
        '
        'lblUpperTorque
        '
        resources.ApplyResources(Me.lblUpperTorque, "lblUpperTorque")
        Me.lblUpperTorque.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblUpperTorque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUpperTorque.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblUpperTorque.Location = New System.Drawing.Point(68, 48)
        Me.lblUpperTorque.Size = New System.Drawing.Size(150, 23)
        Me.lblUpperTorque.Name = "lblUpperTorque"
        '
        'txtUpperTorque
        '
        resources.ApplyResources(Me.txtUpperTorque, "txtUpperTorque")
        Me.txtUpperTorque.BackColor = System.Drawing.SystemColors.Control
        Me.txtUpperTorque.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUpperTorque.Location = New System.Drawing.Point(220, 53)
        Me.txtUpperTorque.Size = New System.Drawing.Size(371, 14)
        Me.txtUpperTorque.Name = "txtUpperTorque"
        '
        'lblControlNo
        '
        resources.ApplyResources(Me.lblControlNo, "lblControlNo")
        Me.lblControlNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblControlNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblControlNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblControlNo.Location = New System.Drawing.Point(68, 70)
        Me.lblControlNo.Size = New System.Drawing.Size(150, 23)
        Me.lblControlNo.Name = "lblControlNo"
        '
        'txtControlNo
        '
        resources.ApplyResources(Me.txtControlNo, "txtControlNo")
        Me.txtControlNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtControlNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtControlNo.Location = New System.Drawing.Point(220, 75)
        Me.txtControlNo.Size = New System.Drawing.Size(371, 14)
        Me.txtControlNo.Name = "txtControlNo"
        '
        'lblTotalCount
        '
        resources.ApplyResources(Me.lblTotalCount, "lblTotalCount")
        Me.lblTotalCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTotalCount.Location = New System.Drawing.Point(68, 92)
        Me.lblTotalCount.Size = New System.Drawing.Size(150, 23)
        Me.lblTotalCount.Name = "lblTotalCount"
        '
        'txtTotalCount
        '
        resources.ApplyResources(Me.txtTotalCount, "txtTotalCount")
        Me.txtTotalCount.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalCount.Location = New System.Drawing.Point(220, 97)
        Me.txtTotalCount.Size = New System.Drawing.Size(371, 14)
        Me.txtTotalCount.Name = "txtTotalCount"
        '
        'lblOperationDate
        '
        resources.ApplyResources(Me.lblOperationDate, "lblOperationDate")
        Me.lblOperationDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOperationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOperationDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOperationDate.Location = New System.Drawing.Point(68, 114)
        Me.lblOperationDate.Size = New System.Drawing.Size(150, 23)
        Me.lblOperationDate.Name = "lblOperationDate"
        '
        'txtOperationDate
        '
        resources.ApplyResources(Me.txtOperationDate, "txtOperationDate")
        Me.txtOperationDate.BackColor = System.Drawing.SystemColors.Control
        Me.txtOperationDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOperationDate.Location = New System.Drawing.Point(220, 119)
        Me.txtOperationDate.Size = New System.Drawing.Size(371, 14)
        Me.txtOperationDate.Name = "txtOperationDate"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(217, 4)
        Me.Label7.Size = New System.Drawing.Size(377, 23)
        Me.Label7.Name = "Label7"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(217, 26)
        Me.Label1.Size = New System.Drawing.Size(377, 23)
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(217, 48)
        Me.Label2.Size = New System.Drawing.Size(377, 23)
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(217, 70)
        Me.Label4.Size = New System.Drawing.Size(377, 23)
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(217, 92)
        Me.Label5.Size = New System.Drawing.Size(377, 23)
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(217, 114)
        Me.Label6.Size = New System.Drawing.Size(377, 23)
        Me.Label6.Name = "Label6"
        '
        'pnlMeaData
        '
        resources.ApplyResources(Me.pnlMeaData, "pnlMeaData")
        Me.pnlMeaData.BackColor = System.Drawing.Color.Gray
        Me.pnlMeaData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMeaData.Controls.Add(Me.lblMeaData)
        Me.pnlMeaData.Controls.Add(Me.lblTani)
        Me.pnlMeaData.Location = New System.Drawing.Point(4, 142)
        Me.pnlMeaData.Size = New System.Drawing.Size(590, 107)
        Me.pnlMeaData.Name = "pnlMeaData"
        '
        'pnlAngleData
        '
        resources.ApplyResources(Me.pnlAngleData, "pnlAngleData")
        Me.pnlAngleData.BackColor = System.Drawing.Color.Gray
        Me.pnlAngleData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAngleData.Visible = False
        Me.pnlAngleData.Controls.Add(Me.lblAngleMeaData)
        Me.pnlAngleData.Controls.Add(Me.lblAngleRndData)
        Me.pnlAngleData.Controls.Add(Me.lblAngleTani)
        Me.pnlAngleData.Controls.Add(Me.Label11)
        Me.pnlAngleData.Location = New System.Drawing.Point(4, 142)
        Me.pnlAngleData.Size = New System.Drawing.Size(590, 107)
        Me.pnlAngleData.Name = "pnlAngleData"
        '
        'lblMeaData
        '
        resources.ApplyResources(Me.lblMeaData, "lblMeaData")
        Me.lblMeaData.BackColor = System.Drawing.Color.White
        Me.lblMeaData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMeaData.Font = New System.Drawing.Font("MS UI Gothic", 48F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMeaData.Location = New System.Drawing.Point(3, 3)
        Me.lblMeaData.Size = New System.Drawing.Size(470, 99)
        Me.lblMeaData.Name = "lblMeaData"
        '
        'lblTani
        '
        resources.ApplyResources(Me.lblTani, "lblTani")
        Me.lblTani.BackColor = System.Drawing.Color.Gray
        Me.lblTani.ForeColor = System.Drawing.Color.White
        Me.lblTani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTani.Font = New System.Drawing.Font("MS UI Gothic", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTani.Location = New System.Drawing.Point(476, 3)
        Me.lblTani.Size = New System.Drawing.Size(106, 99)
        Me.lblTani.Name = "lblTani"
        '
        'lblAngleMeaData
        '
        resources.ApplyResources(Me.lblAngleMeaData, "lblAngleMeaData")
        Me.lblAngleMeaData.BackColor = System.Drawing.Color.White
        Me.lblAngleMeaData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAngleMeaData.Font = New System.Drawing.Font("MS UI Gothic", 36F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAngleMeaData.Location = New System.Drawing.Point(3, 3)
        Me.lblAngleMeaData.Size = New System.Drawing.Size(250, 99)
        Me.lblAngleMeaData.Name = "lblAngleMeaData"
        '
        'lblAngleRndData
        '
        resources.ApplyResources(Me.lblAngleRndData, "lblAngleRndData")
        Me.lblAngleRndData.BackColor = System.Drawing.Color.White
        Me.lblAngleRndData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAngleRndData.Font = New System.Drawing.Font("MS UI Gothic", 36F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAngleRndData.Location = New System.Drawing.Point(339, 3)
        Me.lblAngleRndData.Size = New System.Drawing.Size(190, 99)
        Me.lblAngleRndData.Name = "lblAngleRndData"
        '
        'lblAngleTani
        '
        resources.ApplyResources(Me.lblAngleTani, "lblAngleTani")
        Me.lblAngleTani.BackColor = System.Drawing.Color.Gray
        Me.lblAngleTani.ForeColor = System.Drawing.Color.White
        Me.lblAngleTani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAngleTani.Font = New System.Drawing.Font("MS UI Gothic", 14F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAngleTani.Location = New System.Drawing.Point(256, 3)
        Me.lblAngleTani.Size = New System.Drawing.Size(80, 99)
        Me.lblAngleTani.Name = "lblAngleTani"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Gray
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(532, 3)
        Me.Label11.Size = New System.Drawing.Size(50, 99)
        Me.Label11.Name = "Label11"
        '
        'ucOutput4
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucOutput4"
        Me.Size = New System.Drawing.Size(600, 255)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlMeaData.ResumeLayout(False)
        Me.pnlAngleData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblWrenchId As System.Windows.Forms.Label
    Friend WithEvents lblWrenchType As System.Windows.Forms.Label
    Friend WithEvents txtWrenchType As System.Windows.Forms.TextBox
    Friend WithEvents txtDispWrenchType As System.Windows.Forms.TextBox
    Friend WithEvents lblLowerTorque As System.Windows.Forms.Label
    Friend WithEvents txtLowerTorque As System.Windows.Forms.TextBox
    Friend WithEvents lblUpperTorque As System.Windows.Forms.Label
    Friend WithEvents txtUpperTorque As System.Windows.Forms.TextBox
    Friend WithEvents lblControlNo As System.Windows.Forms.Label
    Friend WithEvents txtControlNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalCount As System.Windows.Forms.Label
    Friend WithEvents txtTotalCount As System.Windows.Forms.TextBox
    Friend WithEvents lblOperationDate As System.Windows.Forms.Label
    Friend WithEvents txtOperationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlMeaData As System.Windows.Forms.Panel
    Friend WithEvents pnlAngleData As System.Windows.Forms.Panel
    Friend WithEvents lblMeaData As System.Windows.Forms.Label
    Friend WithEvents lblTani As System.Windows.Forms.Label
    Friend WithEvents lblAngleMeaData As System.Windows.Forms.Label
    Friend WithEvents lblAngleRndData As System.Windows.Forms.Label
    Friend WithEvents lblAngleTani As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label

End Class
