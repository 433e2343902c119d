<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOutput8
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucOutput8))
        Me.lblLowerTorque = New System.Windows.Forms.Label()
        Me.lblOperationDate = New System.Windows.Forms.Label()
        Me.lblControlNo = New System.Windows.Forms.Label()
        Me.lblAngleRndData = New System.Windows.Forms.Label()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.lblWrenchNo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTotalCount = New System.Windows.Forms.Label()
        Me.txtUpperTorque = New System.Windows.Forms.TextBox()
        Me.lblUpperTorque = New System.Windows.Forms.Label()
        Me.lblWrenchId = New System.Windows.Forms.Label()
        Me.lblWrenchType = New System.Windows.Forms.Label()
        Me.txtWrenchType = New System.Windows.Forms.TextBox()
        Me.txtDispWrenchType = New System.Windows.Forms.TextBox()
        Me.txtOperationDate = New System.Windows.Forms.TextBox()
        Me.txtControlNo = New System.Windows.Forms.TextBox()
        Me.txtTotalCount = New System.Windows.Forms.TextBox()
        Me.txtLowerTorque = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlMeaData = New System.Windows.Forms.Panel()
        Me.lblMeaData = New System.Windows.Forms.Label()
        Me.lblTani = New System.Windows.Forms.Label()
        Me.pnlAngleData = New System.Windows.Forms.Panel()
        Me.lblAngleMeaData = New System.Windows.Forms.Label()
        Me.lblAngleTani = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.pnlMeaData.SuspendLayout()
        Me.pnlAngleData.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLowerTorque
        '
        resources.ApplyResources(Me.lblLowerTorque, "lblLowerTorque")
        Me.lblLowerTorque.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblLowerTorque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLowerTorque.Name = "lblLowerTorque"
        '
        'lblOperationDate
        '
        resources.ApplyResources(Me.lblOperationDate, "lblOperationDate")
        Me.lblOperationDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblOperationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOperationDate.Name = "lblOperationDate"
        '
        'lblControlNo
        '
        resources.ApplyResources(Me.lblControlNo, "lblControlNo")
        Me.lblControlNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblControlNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblControlNo.Name = "lblControlNo"
        '
        'lblAngleRndData
        '
        resources.ApplyResources(Me.lblAngleRndData, "lblAngleRndData")
        Me.lblAngleRndData.BackColor = System.Drawing.Color.White
        Me.lblAngleRndData.Name = "lblAngleRndData"
        '
        'pnlBase
        '
        resources.ApplyResources(Me.pnlBase, "pnlBase")
        Me.pnlBase.BackColor = System.Drawing.Color.Transparent
        Me.pnlBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBase.Controls.Add(Me.lblWrenchNo)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.lblTotalCount)
        Me.pnlBase.Controls.Add(Me.txtUpperTorque)
        Me.pnlBase.Controls.Add(Me.lblUpperTorque)
        Me.pnlBase.Controls.Add(Me.lblWrenchId)
        Me.pnlBase.Controls.Add(Me.lblWrenchType)
        Me.pnlBase.Controls.Add(Me.txtWrenchType)
        Me.pnlBase.Controls.Add(Me.txtDispWrenchType)
        Me.pnlBase.Controls.Add(Me.txtOperationDate)
        Me.pnlBase.Controls.Add(Me.txtControlNo)
        Me.pnlBase.Controls.Add(Me.txtTotalCount)
        Me.pnlBase.Controls.Add(Me.txtLowerTorque)
        Me.pnlBase.Controls.Add(Me.lblControlNo)
        Me.pnlBase.Controls.Add(Me.lblOperationDate)
        Me.pnlBase.Controls.Add(Me.lblLowerTorque)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.Label4)
        Me.pnlBase.Controls.Add(Me.Label5)
        Me.pnlBase.Controls.Add(Me.Label6)
        Me.pnlBase.Controls.Add(Me.pnlMeaData)
        Me.pnlBase.Controls.Add(Me.pnlAngleData)
        Me.pnlBase.Name = "pnlBase"
        '
        'lblWrenchNo
        '
        resources.ApplyResources(Me.lblWrenchNo, "lblWrenchNo")
        Me.lblWrenchNo.BackColor = System.Drawing.Color.Transparent
        Me.lblWrenchNo.Name = "lblWrenchNo"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Name = "Label3"
        '
        'lblTotalCount
        '
        resources.ApplyResources(Me.lblTotalCount, "lblTotalCount")
        Me.lblTotalCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalCount.Name = "lblTotalCount"
        '
        'txtUpperTorque
        '
        resources.ApplyResources(Me.txtUpperTorque, "txtUpperTorque")
        Me.txtUpperTorque.BackColor = System.Drawing.SystemColors.Control
        Me.txtUpperTorque.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUpperTorque.Name = "txtUpperTorque"
        '
        'lblUpperTorque
        '
        resources.ApplyResources(Me.lblUpperTorque, "lblUpperTorque")
        Me.lblUpperTorque.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblUpperTorque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUpperTorque.Name = "lblUpperTorque"
        '
        'lblWrenchId
        '
        resources.ApplyResources(Me.lblWrenchId, "lblWrenchId")
        Me.lblWrenchId.BackColor = System.Drawing.Color.Transparent
        Me.lblWrenchId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWrenchId.Name = "lblWrenchId"
        '
        'lblWrenchType
        '
        resources.ApplyResources(Me.lblWrenchType, "lblWrenchType")
        Me.lblWrenchType.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWrenchType.Name = "lblWrenchType"
        '
        'txtWrenchType
        '
        resources.ApplyResources(Me.txtWrenchType, "txtWrenchType")
        Me.txtWrenchType.BackColor = System.Drawing.SystemColors.Control
        Me.txtWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWrenchType.Name = "txtWrenchType"
        '
        'txtDispWrenchType
        '
        resources.ApplyResources(Me.txtDispWrenchType, "txtDispWrenchType")
        Me.txtDispWrenchType.BackColor = System.Drawing.SystemColors.Control
        Me.txtDispWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDispWrenchType.Name = "txtDispWrenchType"
        '
        'txtOperationDate
        '
        resources.ApplyResources(Me.txtOperationDate, "txtOperationDate")
        Me.txtOperationDate.BackColor = System.Drawing.SystemColors.Control
        Me.txtOperationDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOperationDate.Name = "txtOperationDate"
        '
        'txtControlNo
        '
        resources.ApplyResources(Me.txtControlNo, "txtControlNo")
        Me.txtControlNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtControlNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtControlNo.Name = "txtControlNo"
        '
        'txtTotalCount
        '
        resources.ApplyResources(Me.txtTotalCount, "txtTotalCount")
        Me.txtTotalCount.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalCount.Name = "txtTotalCount"
        '
        'txtLowerTorque
        '
        resources.ApplyResources(Me.txtLowerTorque, "txtLowerTorque")
        Me.txtLowerTorque.BackColor = System.Drawing.SystemColors.Control
        Me.txtLowerTorque.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLowerTorque.Name = "txtLowerTorque"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Name = "Label6"
        '
        'pnlMeaData
        '
        resources.ApplyResources(Me.pnlMeaData, "pnlMeaData")
        Me.pnlMeaData.BackColor = System.Drawing.Color.Gray
        Me.pnlMeaData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMeaData.Controls.Add(Me.lblMeaData)
        Me.pnlMeaData.Controls.Add(Me.lblTani)
        Me.pnlMeaData.Name = "pnlMeaData"
        '
        'lblMeaData
        '
        resources.ApplyResources(Me.lblMeaData, "lblMeaData")
        Me.lblMeaData.BackColor = System.Drawing.Color.White
        Me.lblMeaData.Name = "lblMeaData"
        '
        'lblTani
        '
        resources.ApplyResources(Me.lblTani, "lblTani")
        Me.lblTani.BackColor = System.Drawing.Color.Gray
        Me.lblTani.Name = "lblTani"
        '
        'pnlAngleData
        '
        resources.ApplyResources(Me.pnlAngleData, "pnlAngleData")
        Me.pnlAngleData.BackColor = System.Drawing.Color.Gray
        Me.pnlAngleData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAngleData.Controls.Add(Me.lblAngleMeaData)
        Me.pnlAngleData.Controls.Add(Me.lblAngleRndData)
        Me.pnlAngleData.Controls.Add(Me.lblAngleTani)
        Me.pnlAngleData.Controls.Add(Me.Label11)
        Me.pnlAngleData.Name = "pnlAngleData"
        '
        'lblAngleMeaData
        '
        resources.ApplyResources(Me.lblAngleMeaData, "lblAngleMeaData")
        Me.lblAngleMeaData.BackColor = System.Drawing.Color.White
        Me.lblAngleMeaData.Name = "lblAngleMeaData"
        '
        'lblAngleTani
        '
        resources.ApplyResources(Me.lblAngleTani, "lblAngleTani")
        Me.lblAngleTani.BackColor = System.Drawing.Color.Gray
        Me.lblAngleTani.Name = "lblAngleTani"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Gray
        Me.Label11.Name = "Label11"
        '
        'ucOutput8
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucOutput8"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlMeaData.ResumeLayout(False)
        Me.pnlAngleData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblLowerTorque As System.Windows.Forms.Label
    Friend WithEvents lblOperationDate As System.Windows.Forms.Label
    Friend WithEvents lblControlNo As System.Windows.Forms.Label
    Friend WithEvents lblAngleRndData As System.Windows.Forms.Label
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents txtOperationDate As System.Windows.Forms.TextBox
    Friend WithEvents txtControlNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalCount As System.Windows.Forms.TextBox
    Friend WithEvents txtLowerTorque As System.Windows.Forms.TextBox
    Friend WithEvents pnlAngleData As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblAngleTani As System.Windows.Forms.Label
    Friend WithEvents lblAngleMeaData As System.Windows.Forms.Label
    Friend WithEvents lblWrenchId As System.Windows.Forms.Label
    Friend WithEvents lblWrenchType As System.Windows.Forms.Label
    Friend WithEvents txtWrenchType As System.Windows.Forms.TextBox
    Friend WithEvents txtDispWrenchType As System.Windows.Forms.TextBox
    Friend WithEvents pnlMeaData As System.Windows.Forms.Panel
    Friend WithEvents lblMeaData As System.Windows.Forms.Label
    Friend WithEvents lblTani As System.Windows.Forms.Label
    Friend WithEvents txtUpperTorque As System.Windows.Forms.TextBox
    Friend WithEvents lblUpperTorque As System.Windows.Forms.Label
    Friend WithEvents lblTotalCount As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblWrenchNo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
