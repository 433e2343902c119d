Partial Public Class frmMain
    Inherits Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDassenCsv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnConnectionSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnSystemTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSettingOpe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnOutPutOpe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMenteOpe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnProofreadOpe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnConnection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnChangeMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnReadData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnWriteData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDeleteData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnConnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnWirelessConnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.tsExcel = New System.Windows.Forms.ToolStripButton()
        Me.tsDassenCsv = New System.Windows.Forms.ToolStripButton()
        Me.tsCalc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsOption = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsOutputOpe = New System.Windows.Forms.ToolStripButton()
        Me.tsSettingOpe = New System.Windows.Forms.ToolStripButton()
        Me.tsMenteOpe = New System.Windows.Forms.ToolStripButton()
        Me.tsProofreadOpe = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSerial = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsWireless = New System.Windows.Forms.ToolStripButton()
        Me.tsChangeMode = New System.Windows.Forms.ToolStripButton()
        Me.tsReadData = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsWriteData = New System.Windows.Forms.ToolStripButton()
        Me.tsDeleteData = New System.Windows.Forms.ToolStripButton()
        Me.tsSystemTime = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsText = New System.Windows.Forms.ToolStripTextBox()
        Me.tsEncryption = New System.Windows.Forms.ToolStripLabel()
        Me.lblComID = New System.Windows.Forms.ToolStripLabel()
        Me.cmbID = New System.Windows.Forms.ToolStripComboBox()
        Me.pbPower = New System.Windows.Forms.ToolStripProgressBar()
        Me.pSettings = New System.Windows.Forms.Panel()
        Me.btnRead4 = New System.Windows.Forms.Button()
        Me.btnWrite4 = New System.Windows.Forms.Button()
        Me.btnSleepOff = New System.Windows.Forms.Button()
        Me.btnSleepOn = New System.Windows.Forms.Button()
        Me.dgvSetSettings = New System.Windows.Forms.DataGridView()
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.snug = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anglelow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anglehi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rndlow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rndhi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.shimetukelow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.shimetukehi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.shimetukekanri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sendpt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.memomode = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtDispSetWrenchType = New System.Windows.Forms.TextBox()
        Me.lblWrenchType = New System.Windows.Forms.Label()
        Me.lblUnitCode = New System.Windows.Forms.Label()
        Me.lblTotalCount = New System.Windows.Forms.Label()
        Me.txtSetUnitCode = New System.Windows.Forms.TextBox()
        Me.txtSetTotalCount = New System.Windows.Forms.TextBox()
        Me.lblWrenchName = New System.Windows.Forms.Label()
        Me.lblShimetsukeHani = New System.Windows.Forms.Label()
        Me.txtSetWrenchName = New System.Windows.Forms.TextBox()
        Me.txtSetShimetsukeHani = New System.Windows.Forms.TextBox()
        Me.lblNichiji = New System.Windows.Forms.Label()
        Me.txtSetNichiji = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lbltxtSetShimetsukeHani = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtSetWrenchType = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblPatternStatus = New System.Windows.Forms.Label()
        Me.gBuzzerStatus = New System.Windows.Forms.GroupBox()
        Me.r_gBuzzerStatus_on = New System.Windows.Forms.RadioButton()
        Me.r_gBuzzerStatus_off = New System.Windows.Forms.RadioButton()
        Me.gMotorStatus = New System.Windows.Forms.GroupBox()
        Me.r_gMotorStatus_on = New System.Windows.Forms.RadioButton()
        Me.r_gMotorStatus_off = New System.Windows.Forms.RadioButton()
        Me.gNichiji = New System.Windows.Forms.GroupBox()
        Me.r_gNichiji_on = New System.Windows.Forms.RadioButton()
        Me.r_gNichiji_off = New System.Windows.Forms.RadioButton()
        Me.gLock = New System.Windows.Forms.GroupBox()
        Me.r_gLock_on = New System.Windows.Forms.RadioButton()
        Me.r_gLock_off = New System.Windows.Forms.RadioButton()
        Me.gAutoMode = New System.Windows.Forms.GroupBox()
        Me.r_gAutoMode_on = New System.Windows.Forms.RadioButton()
        Me.r_gAutoMode_off = New System.Windows.Forms.RadioButton()
        Me.gReset = New System.Windows.Forms.GroupBox()
        Me.r_gReset_on = New System.Windows.Forms.RadioButton()
        Me.r_gReset_off = New System.Windows.Forms.RadioButton()
        Me.gSend = New System.Windows.Forms.GroupBox()
        Me.r_gSend_off = New System.Windows.Forms.RadioButton()
        Me.r_gSend_on = New System.Windows.Forms.RadioButton()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.lblReset = New System.Windows.Forms.Label()
        Me.lblAutoMode = New System.Windows.Forms.Label()
        Me.lblLock = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblMotorStatus = New System.Windows.Forms.Label()
        Me.lblBuzzerStatus = New System.Windows.Forms.Label()
        Me.lblSleep = New System.Windows.Forms.Label()
        Me.lblAutoOff = New System.Windows.Forms.Label()
        Me.gPatternStatus = New System.Windows.Forms.GroupBox()
        Me.r_gPatternStatus_on = New System.Windows.Forms.RadioButton()
        Me.r_gPatternStatus_off = New System.Windows.Forms.RadioButton()
        Me.grpIntervalTimer = New System.Windows.Forms.GroupBox()
        Me.lblIntervalTimer = New System.Windows.Forms.Label()
        Me.tkbIntervalTimer = New System.Windows.Forms.TrackBar()
        Me.gSleep = New System.Windows.Forms.GroupBox()
        Me.r_gSleep_60 = New System.Windows.Forms.RadioButton()
        Me.r_gSleep_30 = New System.Windows.Forms.RadioButton()
        Me.r_gSleep_10 = New System.Windows.Forms.RadioButton()
        Me.r_gSleep_5 = New System.Windows.Forms.RadioButton()
        Me.r_gSleep_OFF = New System.Windows.Forms.RadioButton()
        Me.gAutoOff = New System.Windows.Forms.GroupBox()
        Me.r_gAutoOff_8 = New System.Windows.Forms.RadioButton()
        Me.r_gAutoOff_4 = New System.Windows.Forms.RadioButton()
        Me.r_gAutoOff_1 = New System.Windows.Forms.RadioButton()
        Me.r_gAutoOff_0 = New System.Windows.Forms.RadioButton()
        Me.gYokoku = New System.Windows.Forms.GroupBox()
        Me.lblYokoku5 = New System.Windows.Forms.Label()
        Me.cmbYokokuPattrn5 = New System.Windows.Forms.ComboBox()
        Me.cmbYokoku5 = New System.Windows.Forms.ComboBox()
        Me.lblYokoku4 = New System.Windows.Forms.Label()
        Me.cmbYokokuPattrn4 = New System.Windows.Forms.ComboBox()
        Me.cmbYokoku4 = New System.Windows.Forms.ComboBox()
        Me.lblYokoku3 = New System.Windows.Forms.Label()
        Me.cmbYokokuPattrn3 = New System.Windows.Forms.ComboBox()
        Me.cmbYokoku3 = New System.Windows.Forms.ComboBox()
        Me.lblYokoku2 = New System.Windows.Forms.Label()
        Me.cmbYokokuPattrn2 = New System.Windows.Forms.ComboBox()
        Me.cmbYokoku2 = New System.Windows.Forms.ComboBox()
        Me.lblYokoku1 = New System.Windows.Forms.Label()
        Me.cmbYokokuPattrn1 = New System.Windows.Forms.ComboBox()
        Me.cmbYokoku1 = New System.Windows.Forms.ComboBox()
        Me.tabWrenchMode = New System.Windows.Forms.TabControl()
        Me.tabPRensato = New System.Windows.Forms.TabPage()
        Me.tabPAngle = New System.Windows.Forms.TabPage()
        Me.tabPNidojime = New System.Windows.Forms.TabPage()
        Me.tabPNejiKensa = New System.Windows.Forms.TabPage()
        Me.pOut = New System.Windows.Forms.Panel()
        Me.pnlFreeWord = New System.Windows.Forms.Panel()
        Me.txtFreeWord = New System.Windows.Forms.TextBox()
        Me.lblFreeWord = New System.Windows.Forms.Label()
        Me.txtOutFreeWord = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.tabOut = New System.Windows.Forms.TabControl()
        Me.tbView = New System.Windows.Forms.TabPage()
        Me.P4 = New System.Windows.Forms.Panel()
        Me.lblId4 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtHani4 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtName4 = New System.Windows.Forms.TextBox()
        Me.txtType4 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtUnit4 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtTotalCnt4 = New System.Windows.Forms.TextBox()
        Me.pMea4 = New System.Windows.Forms.Panel()
        Me.txtWTani4 = New System.Windows.Forms.TextBox()
        Me.txtMea4 = New System.Windows.Forms.TextBox()
        Me.pRnd4 = New System.Windows.Forms.Panel()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.txtRnd4 = New System.Windows.Forms.TextBox()
        Me.txtWTani24 = New System.Windows.Forms.TextBox()
        Me.txtMea24 = New System.Windows.Forms.TextBox()
        Me.P3 = New System.Windows.Forms.Panel()
        Me.lblId3 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtHani3 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtName3 = New System.Windows.Forms.TextBox()
        Me.txtType3 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtUnit3 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTotalCnt3 = New System.Windows.Forms.TextBox()
        Me.pRnd3 = New System.Windows.Forms.Panel()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.txtRnd3 = New System.Windows.Forms.TextBox()
        Me.txtWTani23 = New System.Windows.Forms.TextBox()
        Me.txtMea23 = New System.Windows.Forms.TextBox()
        Me.pMea3 = New System.Windows.Forms.Panel()
        Me.txtWTani3 = New System.Windows.Forms.TextBox()
        Me.txtMea3 = New System.Windows.Forms.TextBox()
        Me.P2 = New System.Windows.Forms.Panel()
        Me.lblId2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtHani2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtName2 = New System.Windows.Forms.TextBox()
        Me.txtType2 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtUnit2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTotalCnt2 = New System.Windows.Forms.TextBox()
        Me.pMea2 = New System.Windows.Forms.Panel()
        Me.txtWTani2 = New System.Windows.Forms.TextBox()
        Me.txtMea2 = New System.Windows.Forms.TextBox()
        Me.pRnd2 = New System.Windows.Forms.Panel()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.txtRnd2 = New System.Windows.Forms.TextBox()
        Me.txtWTani22 = New System.Windows.Forms.TextBox()
        Me.txtMea22 = New System.Windows.Forms.TextBox()
        Me.P1 = New System.Windows.Forms.Panel()
        Me.lblId1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtHani1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtName1 = New System.Windows.Forms.TextBox()
        Me.txtType1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtUnit1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTotalCnt1 = New System.Windows.Forms.TextBox()
        Me.pMea1 = New System.Windows.Forms.Panel()
        Me.txtWTani1 = New System.Windows.Forms.TextBox()
        Me.txtMea1 = New System.Windows.Forms.TextBox()
        Me.pRnd1 = New System.Windows.Forms.Panel()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.txtRnd1 = New System.Windows.Forms.TextBox()
        Me.txtWTani21 = New System.Windows.Forms.TextBox()
        Me.txtMea21 = New System.Windows.Forms.TextBox()
        Me.tbMain = New System.Windows.Forms.TabPage()
        Me.t2 = New System.Windows.Forms.TabPage()
        Me.txtDispOutMeiWrenchType = New System.Windows.Forms.TextBox()
        Me.txtOutMeiUnitCode = New System.Windows.Forms.TextBox()
        Me.lblOutMeiUnitCode = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnOutMeiClear = New System.Windows.Forms.Button()
        Me.dgvOutSettings = New System.Windows.Forms.DataGridView()
        Me.txtOutMeiOpenDataFile = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvOutMeaData = New System.Windows.Forms.DataGridView()
        Me.txtOutMeiSeiban2 = New System.Windows.Forms.TextBox()
        Me.txtOutMeiSeiban1 = New System.Windows.Forms.TextBox()
        Me.lblOutMeiSeiban = New System.Windows.Forms.Label()
        Me.txtOutMeiShimetsukeHani = New System.Windows.Forms.TextBox()
        Me.txtOutMeiWrenchName = New System.Windows.Forms.TextBox()
        Me.lblOutMeiShimetsukeHani = New System.Windows.Forms.Label()
        Me.lblOutMeiWrenchName = New System.Windows.Forms.Label()
        Me.txtOutMeiTani = New System.Windows.Forms.TextBox()
        Me.txtOutMeiWrenchType = New System.Windows.Forms.TextBox()
        Me.lblOutMeiTani = New System.Windows.Forms.Label()
        Me.lblOutMeiWrenchType = New System.Windows.Forms.Label()
        Me.txtOutMeiFileName = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.lbltxtOutMeiShimetsukeHani = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.t1 = New System.Windows.Forms.TabPage()
        Me.txtOutUpperTorque = New System.Windows.Forms.TextBox()
        Me.lblOutUpperTorque = New System.Windows.Forms.Label()
        Me.txtOutWrenchID = New System.Windows.Forms.Label()
        Me.lblOutWrenchId = New System.Windows.Forms.Label()
        Me.gOnline2 = New System.Windows.Forms.GroupBox()
        Me.btnOutCsvOutput = New System.Windows.Forms.Button()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.rOnline_off = New System.Windows.Forms.RadioButton()
        Me.rOnline_on = New System.Windows.Forms.RadioButton()
        Me.lblOutWrenchType = New System.Windows.Forms.Label()
        Me.lblOutLowerTorque = New System.Windows.Forms.Label()
        Me.txtOutOperationDate = New System.Windows.Forms.TextBox()
        Me.lblOutControlNo = New System.Windows.Forms.Label()
        Me.txtOutControlNo = New System.Windows.Forms.TextBox()
        Me.lblOutOperationDate = New System.Windows.Forms.Label()
        Me.txtOutLowerTorque = New System.Windows.Forms.TextBox()
        Me.lblOutTotalCount = New System.Windows.Forms.Label()
        Me.txtOutTotalCount = New System.Windows.Forms.TextBox()
        Me.txtDispOutWrenchType = New System.Windows.Forms.TextBox()
        Me.txtOutWrenchType = New System.Windows.Forms.TextBox()
        Me.pnlAngleData = New System.Windows.Forms.Panel()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.txtAngleRndData = New System.Windows.Forms.Label()
        Me.txtAngleMeaData = New System.Windows.Forms.Label()
        Me.txtAngleTani = New System.Windows.Forms.TextBox()
        Me.pnlMeaData = New System.Windows.Forms.Panel()
        Me.txtMeaData = New System.Windows.Forms.Label()
        Me.txtTani = New System.Windows.Forms.TextBox()
        Me.pApcRndData = New System.Windows.Forms.Panel()
        Me.txtApcMeaData = New System.Windows.Forms.Label()
        Me.txtApcRndData = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lblOutTitle = New System.Windows.Forms.Label()
        Me.pMante = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblMainteVer = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblWrenchName2 = New System.Windows.Forms.Label()
        Me.txtMainteWrenchName = New System.Windows.Forms.TextBox()
        Me.lblInspection = New System.Windows.Forms.Label()
        Me.cmbMainteInspection = New System.Windows.Forms.ComboBox()
        Me.cmbMainteTani = New System.Windows.Forms.ComboBox()
        Me.lblMainteInspection = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbMainteWrenchType = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.pnlMainteModel = New System.Windows.Forms.Panel()
        Me.txtMainteModel = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtMainteModelSub = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblMainteModel = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmbMainteChReciever = New System.Windows.Forms.ComboBox()
        Me.btnSetChannel = New System.Windows.Forms.Button()
        Me.btnReadChannel = New System.Windows.Forms.Button()
        Me.pnlRM240Reciever = New System.Windows.Forms.Panel()
        Me.btnChangeMode = New System.Windows.Forms.Button()
        Me.cmbChangeMode = New System.Windows.Forms.ComboBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.btnSetDstid = New System.Windows.Forms.Button()
        Me.btnSetPanId = New System.Windows.Forms.Button()
        Me.btnReadPanId = New System.Windows.Forms.Button()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtDstidReciever = New System.Windows.Forms.TextBox()
        Me.lblDstidReciever = New System.Windows.Forms.Label()
        Me.txtPanIdReciever = New System.Windows.Forms.TextBox()
        Me.lblPanIdReciever2 = New System.Windows.Forms.Label()
        Me.lblPanIdReciever = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlRM240 = New System.Windows.Forms.Panel()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.cmbModNoChild = New System.Windows.Forms.ComboBox()
        Me.txtDstid = New System.Windows.Forms.TextBox()
        Me.lblDstid = New System.Windows.Forms.Label()
        Me.txtPanId = New System.Windows.Forms.TextBox()
        Me.lblPanIdWrench = New System.Windows.Forms.Label()
        Me.lblPanId = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbMainteCh = New System.Windows.Forms.ComboBox()
        Me.lblMainteID = New System.Windows.Forms.Label()
        Me.txtMainteID = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblAdjst = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblSpan = New System.Windows.Forms.Label()
        Me.lblZero = New System.Windows.Forms.Label()
        Me.lblTorque = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.pnlMainteInfo = New System.Windows.Forms.Panel()
        Me.lblInfomation = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.gWarninngAction = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cmbWarninngAction = New System.Windows.Forms.ComboBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.gPowerOff = New System.Windows.Forms.GroupBox()
        Me.r_gPowerOff_on = New System.Windows.Forms.RadioButton()
        Me.r_gPowerOff_off = New System.Windows.Forms.RadioButton()
        Me.gCountView = New System.Windows.Forms.GroupBox()
        Me.r_gCountView_on = New System.Windows.Forms.RadioButton()
        Me.r_gCountView_off = New System.Windows.Forms.RadioButton()
        Me.gOutRengeCount = New System.Windows.Forms.GroupBox()
        Me.r_gOutRengeCount_on = New System.Windows.Forms.RadioButton()
        Me.r_gOutRengeCount_off = New System.Windows.Forms.RadioButton()
        Me.gRengeOutWarninng = New System.Windows.Forms.GroupBox()
        Me.r_gRengeOutWarninng_2 = New System.Windows.Forms.RadioButton()
        Me.r_gRengeOutWarninng_1 = New System.Windows.Forms.RadioButton()
        Me.r_gRengeOutWarninng_0 = New System.Windows.Forms.RadioButton()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.gBuzzer = New System.Windows.Forms.GroupBox()
        Me.cmbBuzzerHigh = New System.Windows.Forms.ComboBox()
        Me.cmbBuzzerLow = New System.Windows.Forms.ComboBox()
        Me.lblBuzzerHigh = New System.Windows.Forms.Label()
        Me.lblBuzzerLow = New System.Windows.Forms.Label()
        Me.gEnc = New System.Windows.Forms.GroupBox()
        Me.btnEnc_True = New System.Windows.Forms.Button()
        Me.btnEnc_False = New System.Windows.Forms.Button()
        Me.rdoEnc_True = New System.Windows.Forms.RadioButton()
        Me.rdoEnc_False = New System.Windows.Forms.RadioButton()
        Me.gDirection = New System.Windows.Forms.GroupBox()
        Me.r_gDirection_on = New System.Windows.Forms.RadioButton()
        Me.r_gDirection_off = New System.Windows.Forms.RadioButton()
        Me.gOnline = New System.Windows.Forms.GroupBox()
        Me.r_gOnline_on = New System.Windows.Forms.RadioButton()
        Me.r_gOnline_off = New System.Windows.Forms.RadioButton()
        Me.gErase = New System.Windows.Forms.GroupBox()
        Me.r_gAfterSendDelete_on = New System.Windows.Forms.RadioButton()
        Me.r_gAfterSendDelete_off = New System.Windows.Forms.RadioButton()
        Me.gInjiBz = New System.Windows.Forms.GroupBox()
        Me.r_gInjiBz_on = New System.Windows.Forms.RadioButton()
        Me.r_gInjiBz_off = New System.Windows.Forms.RadioButton()
        Me.pProofread = New System.Windows.Forms.Panel()
        Me.lblPrfSpan = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.txtPrfAngle = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtPrfGyroData = New System.Windows.Forms.TextBox()
        Me.txtPrfAd = New System.Windows.Forms.TextBox()
        Me.txtPrfGyro = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.btnAngleViewClear = New System.Windows.Forms.Button()
        Me.btnPrfClear = New System.Windows.Forms.Button()
        Me.lblPrfCcw = New System.Windows.Forms.Label()
        Me.lblPrfGyroZero = New System.Windows.Forms.Label()
        Me.lblPrfCw = New System.Windows.Forms.Label()
        Me.txtPrfZero = New System.Windows.Forms.TextBox()
        Me.txtPrfTorque = New System.Windows.Forms.TextBox()
        Me.txtPrfSpan = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btnPrfCsvOutput = New System.Windows.Forms.Button()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.btnFolderOpen = New System.Windows.Forms.Button()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.btnPrfGet = New System.Windows.Forms.Button()
        Me.txtPrfAdjst = New System.Windows.Forms.TextBox()
        Me.txtPrfCsv = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.lblPrfTorque = New System.Windows.Forms.Label()
        Me.lblPrfZero = New System.Windows.Forms.Label()
        Me.txtPrfGyroZero = New System.Windows.Forms.TextBox()
        Me.chkPrfGyroZero = New System.Windows.Forms.CheckBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.rdoGyroZero_on = New System.Windows.Forms.RadioButton()
        Me.rdoGyroZero_off = New System.Windows.Forms.RadioButton()
        Me.lblPrfAdjst = New System.Windows.Forms.Label()
        Me.txtPrfCcw = New System.Windows.Forms.TextBox()
        Me.txtPrfCw = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtPrfSpanApc3 = New System.Windows.Forms.TextBox()
        Me.txtPrfSpanApc2 = New System.Windows.Forms.TextBox()
        Me.txtPrfSpanApc1 = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.grpNm = New System.Windows.Forms.Panel()
        Me.txtPrfTorqueData = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.grpLbfin = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtLbfin = New System.Windows.Forms.TextBox()
        Me.txtLbfinData = New System.Windows.Forms.TextBox()
        Me.txtPrfTorqueData2 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rdoNejiShime = New System.Windows.Forms.RadioButton()
        Me.rdoNidojime = New System.Windows.Forms.RadioButton()
        Me.pnlSetWrenchMode = New System.Windows.Forms.Panel()
        Me.rdoTorque = New System.Windows.Forms.RadioButton()
        Me.rdoAngle = New System.Windows.Forms.RadioButton()
        Me.pnlConnectWrench = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtConnectWrench = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBackup = New System.Windows.Forms.Timer(Me.components)
        Me.tmrActive = New System.Windows.Forms.Timer(Me.components)
        Me.bgwBackup = New System.ComponentModel.BackgroundWorker()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pSettings.SuspendLayout()
        CType(Me.dgvSetSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.gBuzzerStatus.SuspendLayout()
        Me.gMotorStatus.SuspendLayout()
        Me.gNichiji.SuspendLayout()
        Me.gLock.SuspendLayout()
        Me.gAutoMode.SuspendLayout()
        Me.gReset.SuspendLayout()
        Me.gSend.SuspendLayout()
        Me.gPatternStatus.SuspendLayout()
        Me.grpIntervalTimer.SuspendLayout()
        CType(Me.tkbIntervalTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gSleep.SuspendLayout()
        Me.gAutoOff.SuspendLayout()
        Me.gYokoku.SuspendLayout()
        Me.tabWrenchMode.SuspendLayout()
        Me.pOut.SuspendLayout()
        Me.pnlFreeWord.SuspendLayout()
        Me.tabOut.SuspendLayout()
        Me.tbView.SuspendLayout()
        Me.P4.SuspendLayout()
        Me.pMea4.SuspendLayout()
        Me.pRnd4.SuspendLayout()
        Me.P3.SuspendLayout()
        Me.pRnd3.SuspendLayout()
        Me.pMea3.SuspendLayout()
        Me.P2.SuspendLayout()
        Me.pMea2.SuspendLayout()
        Me.pRnd2.SuspendLayout()
        Me.P1.SuspendLayout()
        Me.pMea1.SuspendLayout()
        Me.pRnd1.SuspendLayout()
        Me.t2.SuspendLayout()
        CType(Me.dgvOutSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvOutMeaData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.t1.SuspendLayout()
        Me.gOnline2.SuspendLayout()
        Me.pnlAngleData.SuspendLayout()
        Me.pnlMeaData.SuspendLayout()
        Me.pApcRndData.SuspendLayout()
        Me.pMante.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlMainteModel.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.pnlRM240Reciever.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlRM240.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlMainteInfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.gWarninngAction.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.gPowerOff.SuspendLayout()
        Me.gCountView.SuspendLayout()
        Me.gOutRengeCount.SuspendLayout()
        Me.gRengeOutWarninng.SuspendLayout()
        Me.gBuzzer.SuspendLayout()
        Me.gEnc.SuspendLayout()
        Me.gDirection.SuspendLayout()
        Me.gOnline.SuspendLayout()
        Me.gErase.SuspendLayout()
        Me.gInjiBz.SuspendLayout()
        Me.pProofread.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.grpNm.SuspendLayout()
        Me.grpLbfin.SuspendLayout()
        Me.pnlSetWrenchMode.SuspendLayout()
        Me.pnlConnectWrench.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFile, Me.mnSettings, Me.mnView, Me.mnConnection, Me.mnHelp})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'mnFile
        '
        Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnOpen, Me.mnSave, Me.ToolStripSeparator9, Me.mnExcel, Me.mnDassenCsv, Me.mnCalc, Me.ToolStripSeparator1, Me.mnQuit})
        Me.mnFile.Name = "mnFile"
        resources.ApplyResources(Me.mnFile, "mnFile")
        '
        'mnOpen
        '
        Me.mnOpen.Name = "mnOpen"
        resources.ApplyResources(Me.mnOpen, "mnOpen")
        '
        'mnSave
        '
        Me.mnSave.Name = "mnSave"
        resources.ApplyResources(Me.mnSave, "mnSave")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'mnExcel
        '
        Me.mnExcel.Name = "mnExcel"
        resources.ApplyResources(Me.mnExcel, "mnExcel")
        '
        'mnDassenCsv
        '
        Me.mnDassenCsv.Name = "mnDassenCsv"
        resources.ApplyResources(Me.mnDassenCsv, "mnDassenCsv")
        '
        'mnCalc
        '
        Me.mnCalc.Name = "mnCalc"
        resources.ApplyResources(Me.mnCalc, "mnCalc")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'mnQuit
        '
        Me.mnQuit.Name = "mnQuit"
        resources.ApplyResources(Me.mnQuit, "mnQuit")
        '
        'mnSettings
        '
        Me.mnSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnConnectionSettings, Me.mnOption, Me.ToolStripSeparator4, Me.mnSystemTime})
        Me.mnSettings.Name = "mnSettings"
        resources.ApplyResources(Me.mnSettings, "mnSettings")
        '
        'mnConnectionSettings
        '
        Me.mnConnectionSettings.Name = "mnConnectionSettings"
        resources.ApplyResources(Me.mnConnectionSettings, "mnConnectionSettings")
        '
        'mnOption
        '
        Me.mnOption.Name = "mnOption"
        resources.ApplyResources(Me.mnOption, "mnOption")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'mnSystemTime
        '
        Me.mnSystemTime.Name = "mnSystemTime"
        resources.ApplyResources(Me.mnSystemTime, "mnSystemTime")
        '
        'mnView
        '
        Me.mnView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSettingOpe, Me.mnOutPutOpe, Me.mnMenteOpe, Me.mnProofreadOpe})
        Me.mnView.Name = "mnView"
        resources.ApplyResources(Me.mnView, "mnView")
        '
        'mnSettingOpe
        '
        Me.mnSettingOpe.Name = "mnSettingOpe"
        resources.ApplyResources(Me.mnSettingOpe, "mnSettingOpe")
        '
        'mnOutPutOpe
        '
        Me.mnOutPutOpe.Name = "mnOutPutOpe"
        resources.ApplyResources(Me.mnOutPutOpe, "mnOutPutOpe")
        '
        'mnMenteOpe
        '
        Me.mnMenteOpe.Name = "mnMenteOpe"
        resources.ApplyResources(Me.mnMenteOpe, "mnMenteOpe")
        '
        'mnProofreadOpe
        '
        Me.mnProofreadOpe.Name = "mnProofreadOpe"
        resources.ApplyResources(Me.mnProofreadOpe, "mnProofreadOpe")
        '
        'mnConnection
        '
        Me.mnConnection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnChangeMode, Me.mnReadData, Me.mnWriteData, Me.mnDeleteData, Me.ToolStripSeparator2, Me.mnConnect, Me.mnWirelessConnect})
        Me.mnConnection.Name = "mnConnection"
        resources.ApplyResources(Me.mnConnection, "mnConnection")
        '
        'mnChangeMode
        '
        Me.mnChangeMode.Name = "mnChangeMode"
        resources.ApplyResources(Me.mnChangeMode, "mnChangeMode")
        '
        'mnReadData
        '
        Me.mnReadData.Name = "mnReadData"
        resources.ApplyResources(Me.mnReadData, "mnReadData")
        '
        'mnWriteData
        '
        Me.mnWriteData.Name = "mnWriteData"
        resources.ApplyResources(Me.mnWriteData, "mnWriteData")
        '
        'mnDeleteData
        '
        Me.mnDeleteData.Name = "mnDeleteData"
        resources.ApplyResources(Me.mnDeleteData, "mnDeleteData")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'mnConnect
        '
        Me.mnConnect.Name = "mnConnect"
        resources.ApplyResources(Me.mnConnect, "mnConnect")
        '
        'mnWirelessConnect
        '
        Me.mnWirelessConnect.Name = "mnWirelessConnect"
        resources.ApplyResources(Me.mnWirelessConnect, "mnWirelessConnect")
        '
        'mnHelp
        '
        Me.mnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnInfo})
        Me.mnHelp.Name = "mnHelp"
        resources.ApplyResources(Me.mnHelp, "mnHelp")
        '
        'mnInfo
        '
        Me.mnInfo.Name = "mnInfo"
        resources.ApplyResources(Me.mnInfo, "mnInfo")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsOpen, Me.tsSave, Me.tsExcel, Me.tsDassenCsv, Me.tsCalc, Me.ToolStripSeparator3, Me.tsSettings, Me.tsOption, Me.ToolStripSeparator5, Me.tsOutputOpe, Me.tsSettingOpe, Me.tsMenteOpe, Me.tsProofreadOpe, Me.ToolStripSeparator6, Me.tsSerial, Me.ToolStripSeparator7, Me.tsWireless, Me.tsChangeMode, Me.tsReadData, Me.ToolStripSeparator10, Me.tsWriteData, Me.tsDeleteData, Me.tsSystemTime, Me.ToolStripSeparator8, Me.tsText, Me.tsEncryption, Me.lblComID, Me.cmbID, Me.pbPower})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsOpen
        '
        Me.tsOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsOpen, "tsOpen")
        Me.tsOpen.Name = "tsOpen"
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsSave, "tsSave")
        Me.tsSave.Name = "tsSave"
        '
        'tsExcel
        '
        Me.tsExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsExcel, "tsExcel")
        Me.tsExcel.Name = "tsExcel"
        '
        'tsDassenCsv
        '
        Me.tsDassenCsv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDassenCsv.Image = My.Resources.Resources.ActivityReports
        resources.ApplyResources(Me.tsDassenCsv, "tsDassenCsv")
        Me.tsDassenCsv.Name = "tsDassenCsv"
        '
        'tsCalc
        '
        Me.tsCalc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsCalc, "tsCalc")
        Me.tsCalc.Name = "tsCalc"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tsSettings
        '
        Me.tsSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsSettings, "tsSettings")
        Me.tsSettings.Name = "tsSettings"
        '
        'tsOption
        '
        Me.tsOption.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsOption, "tsOption")
        Me.tsOption.Name = "tsOption"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'tsOutputOpe
        '
        Me.tsOutputOpe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsOutputOpe, "tsOutputOpe")
        Me.tsOutputOpe.Name = "tsOutputOpe"
        '
        'tsSettingOpe
        '
        Me.tsSettingOpe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsSettingOpe, "tsSettingOpe")
        Me.tsSettingOpe.Name = "tsSettingOpe"
        '
        'tsMenteOpe
        '
        Me.tsMenteOpe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsMenteOpe, "tsMenteOpe")
        Me.tsMenteOpe.Name = "tsMenteOpe"
        '
        'tsProofreadOpe
        '
        Me.tsProofreadOpe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsProofreadOpe.Image = My.Resources.Resources.wrench_s
        resources.ApplyResources(Me.tsProofreadOpe, "tsProofreadOpe")
        Me.tsProofreadOpe.Name = "tsProofreadOpe"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'tsSerial
        '
        Me.tsSerial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsSerial, "tsSerial")
        Me.tsSerial.Name = "tsSerial"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'tsWireless
        '
        Me.tsWireless.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWireless.Image = My.Resources.Resources._1293_16
        resources.ApplyResources(Me.tsWireless, "tsWireless")
        Me.tsWireless.Name = "tsWireless"
        '
        'tsChangeMode
        '
        Me.tsChangeMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsChangeMode, "tsChangeMode")
        Me.tsChangeMode.Name = "tsChangeMode"
        '
        'tsReadData
        '
        Me.tsReadData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsReadData, "tsReadData")
        Me.tsReadData.Name = "tsReadData"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'tsWriteData
        '
        Me.tsWriteData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsWriteData, "tsWriteData")
        Me.tsWriteData.Name = "tsWriteData"
        '
        'tsDeleteData
        '
        Me.tsDeleteData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsDeleteData, "tsDeleteData")
        Me.tsDeleteData.Name = "tsDeleteData"
        '
        'tsSystemTime
        '
        Me.tsSystemTime.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsSystemTime, "tsSystemTime")
        Me.tsSystemTime.Name = "tsSystemTime"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'tsText
        '
        resources.ApplyResources(Me.tsText, "tsText")
        Me.tsText.BackColor = System.Drawing.Color.White
        Me.tsText.Name = "tsText"
        Me.tsText.ReadOnly = True
        '
        'tsEncryption
        '
        Me.tsEncryption.ActiveLinkColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tsEncryption, "tsEncryption")
        Me.tsEncryption.Name = "tsEncryption"
        '
        'lblComID
        '
        Me.lblComID.Name = "lblComID"
        resources.ApplyResources(Me.lblComID, "lblComID")
        '
        'cmbID
        '
        resources.ApplyResources(Me.cmbID, "cmbID")
        Me.cmbID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbID.Items.AddRange(New Object() {resources.GetString("cmbID.Items"), resources.GetString("cmbID.Items1"), resources.GetString("cmbID.Items2"), resources.GetString("cmbID.Items3"), resources.GetString("cmbID.Items4"), resources.GetString("cmbID.Items5"), resources.GetString("cmbID.Items6"), resources.GetString("cmbID.Items7"), resources.GetString("cmbID.Items8"), resources.GetString("cmbID.Items9"), resources.GetString("cmbID.Items10"), resources.GetString("cmbID.Items11"), resources.GetString("cmbID.Items12"), resources.GetString("cmbID.Items13"), resources.GetString("cmbID.Items14"), resources.GetString("cmbID.Items15"), resources.GetString("cmbID.Items16"), resources.GetString("cmbID.Items17"), resources.GetString("cmbID.Items18"), resources.GetString("cmbID.Items19"), resources.GetString("cmbID.Items20"), resources.GetString("cmbID.Items21"), resources.GetString("cmbID.Items22"), resources.GetString("cmbID.Items23"), resources.GetString("cmbID.Items24")})
        Me.cmbID.Name = "cmbID"
        '
        'pbPower
        '
        Me.pbPower.MarqueeAnimationSpeed = 0
        Me.pbPower.Maximum = 3
        Me.pbPower.Name = "pbPower"
        resources.ApplyResources(Me.pbPower, "pbPower")
        '
        'pSettings
        '
        Me.pSettings.BackColor = System.Drawing.Color.Transparent
        Me.pSettings.Controls.Add(Me.btnRead4)
        Me.pSettings.Controls.Add(Me.btnWrite4)
        Me.pSettings.Controls.Add(Me.btnSleepOff)
        Me.pSettings.Controls.Add(Me.btnSleepOn)
        Me.pSettings.Controls.Add(Me.dgvSetSettings)
        Me.pSettings.Controls.Add(Me.Panel1)
        Me.pSettings.Controls.Add(Me.Label1)
        Me.pSettings.Controls.Add(Me.Panel9)
        Me.pSettings.Controls.Add(Me.tabWrenchMode)
        resources.ApplyResources(Me.pSettings, "pSettings")
        Me.pSettings.Name = "pSettings"
        '
        'btnRead4
        '
        Me.btnRead4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(117, Byte), Integer))
        resources.ApplyResources(Me.btnRead4, "btnRead4")
        Me.btnRead4.ForeColor = System.Drawing.Color.Black
        Me.btnRead4.Name = "btnRead4"
        Me.btnRead4.UseVisualStyleBackColor = False
        '
        'btnWrite4
        '
        Me.btnWrite4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(117, Byte), Integer))
        resources.ApplyResources(Me.btnWrite4, "btnWrite4")
        Me.btnWrite4.ForeColor = System.Drawing.Color.Black
        Me.btnWrite4.Name = "btnWrite4"
        Me.btnWrite4.UseVisualStyleBackColor = False
        '
        'btnSleepOff
        '
        Me.btnSleepOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(117, Byte), Integer))
        resources.ApplyResources(Me.btnSleepOff, "btnSleepOff")
        Me.btnSleepOff.Name = "btnSleepOff"
        Me.btnSleepOff.UseVisualStyleBackColor = False
        '
        'btnSleepOn
        '
        Me.btnSleepOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(117, Byte), Integer))
        resources.ApplyResources(Me.btnSleepOn, "btnSleepOn")
        Me.btnSleepOn.Name = "btnSleepOn"
        Me.btnSleepOn.UseVisualStyleBackColor = False
        '
        'dgvSetSettings
        '
        Me.dgvSetSettings.AllowUserToAddRows = False
        Me.dgvSetSettings.AllowUserToDeleteRows = False
        Me.dgvSetSettings.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.dgvSetSettings.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(105, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSetSettings.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSetSettings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.snug, Me.anglelow, Me.anglehi, Me.rndlow, Me.rndhi, Me.shimetukelow, Me.shimetukehi, Me.shimetukekanri, Me.sendpt, Me.memomode})
        Me.dgvSetSettings.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgvSetSettings.EnableHeadersVisualStyles = False
        resources.ApplyResources(Me.dgvSetSettings, "dgvSetSettings")
        Me.dgvSetSettings.Name = "dgvSetSettings"
        Me.dgvSetSettings.ReadOnly = True
        Me.dgvSetSettings.RowHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(133, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvSetSettings.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSetSettings.RowTemplate.Height = 20
        Me.dgvSetSettings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'No
        '
        Me.No.FillWeight = 80.0!
        resources.ApplyResources(Me.No, "No")
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'snug
        '
        resources.ApplyResources(Me.snug, "snug")
        Me.snug.Name = "snug"
        Me.snug.ReadOnly = True
        Me.snug.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'anglelow
        '
        resources.ApplyResources(Me.anglelow, "anglelow")
        Me.anglelow.Name = "anglelow"
        Me.anglelow.ReadOnly = True
        Me.anglelow.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'anglehi
        '
        resources.ApplyResources(Me.anglehi, "anglehi")
        Me.anglehi.Name = "anglehi"
        Me.anglehi.ReadOnly = True
        Me.anglehi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rndlow
        '
        resources.ApplyResources(Me.rndlow, "rndlow")
        Me.rndlow.Name = "rndlow"
        Me.rndlow.ReadOnly = True
        Me.rndlow.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rndhi
        '
        resources.ApplyResources(Me.rndhi, "rndhi")
        Me.rndhi.Name = "rndhi"
        Me.rndhi.ReadOnly = True
        Me.rndhi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'shimetukelow
        '
        resources.ApplyResources(Me.shimetukelow, "shimetukelow")
        Me.shimetukelow.Name = "shimetukelow"
        Me.shimetukelow.ReadOnly = True
        Me.shimetukelow.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'shimetukehi
        '
        resources.ApplyResources(Me.shimetukehi, "shimetukehi")
        Me.shimetukehi.Name = "shimetukehi"
        Me.shimetukehi.ReadOnly = True
        Me.shimetukehi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'shimetukekanri
        '
        Me.shimetukekanri.FillWeight = 90.0!
        resources.ApplyResources(Me.shimetukekanri, "shimetukekanri")
        Me.shimetukekanri.Name = "shimetukekanri"
        Me.shimetukekanri.ReadOnly = True
        Me.shimetukekanri.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'sendpt
        '
        resources.ApplyResources(Me.sendpt, "sendpt")
        Me.sendpt.Name = "sendpt"
        Me.sendpt.ReadOnly = True
        Me.sendpt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'memomode
        '
        Me.memomode.FillWeight = 80.0!
        resources.ApplyResources(Me.memomode, "memomode")
        Me.memomode.Name = "memomode"
        Me.memomode.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtDispSetWrenchType)
        Me.Panel1.Controls.Add(Me.lblWrenchType)
        Me.Panel1.Controls.Add(Me.lblUnitCode)
        Me.Panel1.Controls.Add(Me.lblTotalCount)
        Me.Panel1.Controls.Add(Me.txtSetUnitCode)
        Me.Panel1.Controls.Add(Me.txtSetTotalCount)
        Me.Panel1.Controls.Add(Me.lblWrenchName)
        Me.Panel1.Controls.Add(Me.lblShimetsukeHani)
        Me.Panel1.Controls.Add(Me.txtSetWrenchName)
        Me.Panel1.Controls.Add(Me.txtSetShimetsukeHani)
        Me.Panel1.Controls.Add(Me.lblNichiji)
        Me.Panel1.Controls.Add(Me.txtSetNichiji)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.lbltxtSetShimetsukeHani)
        Me.Panel1.Controls.Add(Me.Label64)
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.txtSetWrenchType)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label51)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'txtDispSetWrenchType
        '
        Me.txtDispSetWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtDispSetWrenchType, "txtDispSetWrenchType")
        Me.txtDispSetWrenchType.Name = "txtDispSetWrenchType"
        Me.txtDispSetWrenchType.ReadOnly = True
        '
        'lblWrenchType
        '
        Me.lblWrenchType.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblWrenchType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWrenchType, "lblWrenchType")
        Me.lblWrenchType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblWrenchType.Name = "lblWrenchType"
        '
        'lblUnitCode
        '
        Me.lblUnitCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblUnitCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblUnitCode, "lblUnitCode")
        Me.lblUnitCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblUnitCode.Name = "lblUnitCode"
        '
        'lblTotalCount
        '
        Me.lblTotalCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblTotalCount, "lblTotalCount")
        Me.lblTotalCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblTotalCount.Name = "lblTotalCount"
        '
        'txtSetUnitCode
        '
        Me.txtSetUnitCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtSetUnitCode, "txtSetUnitCode")
        Me.txtSetUnitCode.Name = "txtSetUnitCode"
        '
        'txtSetTotalCount
        '
        Me.txtSetTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtSetTotalCount, "txtSetTotalCount")
        Me.txtSetTotalCount.Name = "txtSetTotalCount"
        Me.txtSetTotalCount.ReadOnly = True
        '
        'lblWrenchName
        '
        Me.lblWrenchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblWrenchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWrenchName, "lblWrenchName")
        Me.lblWrenchName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblWrenchName.Name = "lblWrenchName"
        '
        'lblShimetsukeHani
        '
        Me.lblShimetsukeHani.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblShimetsukeHani.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblShimetsukeHani, "lblShimetsukeHani")
        Me.lblShimetsukeHani.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.lblShimetsukeHani.Name = "lblShimetsukeHani"
        '
        'txtSetWrenchName
        '
        Me.txtSetWrenchName.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtSetWrenchName, "txtSetWrenchName")
        Me.txtSetWrenchName.Name = "txtSetWrenchName"
        Me.txtSetWrenchName.ReadOnly = True
        '
        'txtSetShimetsukeHani
        '
        Me.txtSetShimetsukeHani.BorderStyle = System.Windows.Forms.BorderStyle.None
        Call Me.InitializeComponentPart2()
        Call Me.InitializeComponentPart3()
        Call Me.InitializeComponentPart4()
    End Sub

End Class
