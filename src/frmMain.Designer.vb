Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ssStandard As System.Windows.Forms.StatusStrip
    Friend WithEvents msStandard As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewNotifyIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents niStandard As System.Windows.Forms.NotifyIcon
    Friend WithEvents tsmiViewHideMinimized As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlTab As System.Windows.Forms.Panel
    Friend WithEvents tsmiFileStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFileStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tss00 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiToolSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timStandard As System.Windows.Forms.Timer
    Friend WithEvents tsmiFileSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFileSettingsImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFileSettingsExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tss01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnTestReceiveMail As System.Windows.Forms.Button
    Friend WithEvents cmsNotifyIcon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsiStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsslMain As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslStartDateTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslRemainTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents timRemain As System.Windows.Forms.Timer
    Friend WithEvents tabpReceiveBox As System.Windows.Forms.TabPage
    Friend WithEvents scReceiveBox As System.Windows.Forms.SplitContainer
    Friend WithEvents txtReceiveBoxPreview As System.Windows.Forms.TextBox
    Friend WithEvents lstvReceiveBox As System.Windows.Forms.ListView
    Friend WithEvents colhReceiveBoxFrom As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhReceiveBoxSubject As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhReceiveBoxDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhReceiveBoxSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhReceiveBoxStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabpDeleteBox As System.Windows.Forms.TabPage
    Friend WithEvents scDeleteBox As System.Windows.Forms.SplitContainer
    Friend WithEvents lstvDeleteBox As System.Windows.Forms.ListView
    Friend WithEvents colhDeleteBoxStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhDeleteBoxFrom As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhDeleteBoxSubject As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhDeleteBoxDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhDeleteBoxSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtDeleteBoxPreview As System.Windows.Forms.TextBox
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabpSettings As System.Windows.Forms.TabPage
    Friend WithEvents tabSettings As System.Windows.Forms.TabControl
    Friend WithEvents tabpReceive As System.Windows.Forms.TabPage
    Friend WithEvents lblReceiveIntervalUnit As System.Windows.Forms.Label
    Friend WithEvents lblReceiveSizeMaxUnit As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlTab = New System.Windows.Forms.Panel()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ssStandard = New System.Windows.Forms.StatusStrip()
        Me.tsslMain = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslStartDateTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslRemainTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsStandard = New System.Windows.Forms.ToolStrip()
        Me.tsbtnReceive = New System.Windows.Forms.ToolStripButton()
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnStart = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnStop = New System.Windows.Forms.ToolStripButton()
        Me.tss2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnMove = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.tss3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.msStandard = New System.Windows.Forms.MenuStrip()
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFileStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFileStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tss00 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiFileSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFileSettingsImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFileSettingsExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tss01 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewNotifyIcon = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewHideMinimized = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolReceiveBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolDeleteBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolSendBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolReceive = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolAttachedFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolAllowList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.tss20 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiToolOpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelpHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssHelp01 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiHelpRegist = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelpActivation = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelpFeedBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssHelp02 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsNotifyIcon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsiStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.niStandard = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmsMailItem = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsiMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.timStandard = New System.Windows.Forms.Timer(Me.components)
        Me.timRemain = New System.Windows.Forms.Timer(Me.components)
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabpReceiveBox = New System.Windows.Forms.TabPage()
        Me.tabpDeleteBox = New System.Windows.Forms.TabPage()
        Me.tabpSendBox = New System.Windows.Forms.TabPage()
        Me.tabpLog = New System.Windows.Forms.TabPage()
        Me.tabpSettings = New System.Windows.Forms.TabPage()
        Me.scReceiveBox = New System.Windows.Forms.SplitContainer()
        Me.lstvReceiveBox = New System.Windows.Forms.ListView()
        Me.colhReceiveBoxStatus = New System.Windows.Forms.ColumnHeader()
        Me.colhReceiveBoxFrom = New System.Windows.Forms.ColumnHeader()
        Me.colhReceiveBoxSubject = New System.Windows.Forms.ColumnHeader()
        Me.colhReceiveBoxDate = New System.Windows.Forms.ColumnHeader()
        Me.colhReceiveBoxSize = New System.Windows.Forms.ColumnHeader()
        Me.txtReceiveBoxPreview = New System.Windows.Forms.TextBox()
        Me.scDeleteBox = New System.Windows.Forms.SplitContainer()
        Me.lstvDeleteBox = New System.Windows.Forms.ListView()
        Me.colhDeleteBoxStatus = New System.Windows.Forms.ColumnHeader()
        Me.colhDeleteBoxFrom = New System.Windows.Forms.ColumnHeader()
        Me.colhDeleteBoxSubject = New System.Windows.Forms.ColumnHeader()
        Me.colhDeleteBoxDate = New System.Windows.Forms.ColumnHeader()
        Me.colhDeleteBoxSize = New System.Windows.Forms.ColumnHeader()
        Me.txtDeleteBoxPreview = New System.Windows.Forms.TextBox()
        Me.scSendBox = New System.Windows.Forms.SplitContainer()
        Me.lstvSendBox = New System.Windows.Forms.ListView()
        Me.colhSendBoxStatus = New System.Windows.Forms.ColumnHeader()
        Me.colhSendBoxTo = New System.Windows.Forms.ColumnHeader()
        Me.colhSendBoxSubject = New System.Windows.Forms.ColumnHeader()
        Me.colhSendBoxDate = New System.Windows.Forms.ColumnHeader()
        Me.colhSendBoxSize = New System.Windows.Forms.ColumnHeader()
        Me.txtSendBoxPreview = New System.Windows.Forms.TextBox()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.tabSettings = New System.Windows.Forms.TabControl()
        Me.tabpReceive = New System.Windows.Forms.TabPage()
        Me.pnlReceive = New System.Windows.Forms.Panel()
        Me.tabpSend = New System.Windows.Forms.TabPage()
        Me.pnlSend = New System.Windows.Forms.Panel()
        Me.tabpAttachedFile = New System.Windows.Forms.TabPage()
        Me.pnlAttachedFile = New System.Windows.Forms.Panel()
        Me.tabpSearch = New System.Windows.Forms.TabPage()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.tabpAllowList = New System.Windows.Forms.TabPage()
        Me.pnlAllowList = New System.Windows.Forms.Panel()
        Me.tabpOption = New System.Windows.Forms.TabPage()
        Me.pnlOption = New System.Windows.Forms.Panel()
        Me.lblPopServer = New System.Windows.Forms.Label()
        Me.txtPopServer = New System.Windows.Forms.TextBox()
        Me.lblPopPort = New System.Windows.Forms.Label()
        Me.txtPopPort = New System.Windows.Forms.TextBox()
        Me.lblPopAccount = New System.Windows.Forms.Label()
        Me.txtPopAccount = New System.Windows.Forms.TextBox()
        Me.lblPopPassword = New System.Windows.Forms.Label()
        Me.txtPopPassword = New System.Windows.Forms.TextBox()
        Me.lblReceiveInterval = New System.Windows.Forms.Label()
        Me.nudReceiveInterval = New System.Windows.Forms.NumericUpDown()
        Me.lblReceiveIntervalUnit = New System.Windows.Forms.Label()
        Me.chkReceiveSizeMax = New System.Windows.Forms.CheckBox()
        Me.nudReceiveSizeMax = New System.Windows.Forms.NumericUpDown()
        Me.lblReceiveSizeMaxUnit = New System.Windows.Forms.Label()
        Me.chkReceiveRemain = New System.Windows.Forms.CheckBox()
        Me.pnlReceiveRemain = New System.Windows.Forms.Panel()
        Me.chkReceiveRemainDays = New System.Windows.Forms.CheckBox()
        Me.nudReceiveRemainDays = New System.Windows.Forms.NumericUpDown()
        Me.lblReceiveDeleteUnit = New System.Windows.Forms.Label()
        Me.chkReceiveDeleteCompleteItem = New System.Windows.Forms.CheckBox()
        Me.btnTestReceiveMail = New System.Windows.Forms.Button()
        Me.lblSmtpServer = New System.Windows.Forms.Label()
        Me.txtSmtpServer = New System.Windows.Forms.TextBox()
        Me.lblSmtpPort = New System.Windows.Forms.Label()
        Me.txtSmtpPort = New System.Windows.Forms.TextBox()
        Me.lblSendFrom = New System.Windows.Forms.Label()
        Me.txtSendFrom = New System.Windows.Forms.TextBox()
        Me.lblSendTitle = New System.Windows.Forms.Label()
        Me.txtSendTitle = New System.Windows.Forms.TextBox()
        Me.lblSendSign = New System.Windows.Forms.Label()
        Me.txtSendSign = New System.Windows.Forms.TextBox()
        Me.chkAttachedLimitSizeAll = New System.Windows.Forms.CheckBox()
        Me.nudAttachedLimitSizeAll = New System.Windows.Forms.NumericUpDown()
        Me.chkAttachedLimitSize = New System.Windows.Forms.CheckBox()
        Me.nudAttachedLimitSize = New System.Windows.Forms.NumericUpDown()
        Me.gpbAttachedLimitOverEvent = New System.Windows.Forms.GroupBox()
        Me.radAttachedLimitOverList = New System.Windows.Forms.RadioButton()
        Me.chkAttachedLimitOverListCount = New System.Windows.Forms.CheckBox()
        Me.nudAttachedLimitOverListCount = New System.Windows.Forms.NumericUpDown()
        Me.radAttachedLimitOverSeparate = New System.Windows.Forms.RadioButton()
        Me.lblAttachedLimitOverSeparateCount = New System.Windows.Forms.Label()
        Me.nudAttachedLimitOverSeparateCount = New System.Windows.Forms.NumericUpDown()
        Me.chkAttachedCompact = New System.Windows.Forms.CheckBox()
        Me.gpbAttachedCompactCondition = New System.Windows.Forms.GroupBox()
        Me.radAttachedCompactAlways = New System.Windows.Forms.RadioButton()
        Me.radAttachedCompactByFileSize = New System.Windows.Forms.RadioButton()
        Me.radAttachedCompactByFileCount = New System.Windows.Forms.RadioButton()
        Me.nudAttachedLimitCount = New System.Windows.Forms.NumericUpDown()
        Me.lblSearchFolder = New System.Windows.Forms.Label()
        Me.lstSearchFolder = New System.Windows.Forms.ListBox()
        Me.btnSearchFolderAdd = New System.Windows.Forms.Button()
        Me.btnSearchFolderEdit = New System.Windows.Forms.Button()
        Me.btnSearchFolderDelete = New System.Windows.Forms.Button()
        Me.chkSearchFolderDeleteOverlap = New System.Windows.Forms.CheckBox()
        Me.chkAllowListEnabled = New System.Windows.Forms.CheckBox()
        Me.pnlAllowListContainer = New System.Windows.Forms.Panel()
        Me.lblAllowList = New System.Windows.Forms.Label()
        Me.lstAllowList = New System.Windows.Forms.ListBox()
        Me.btnAllowListAdd = New System.Windows.Forms.Button()
        Me.btnAllowListEdit = New System.Windows.Forms.Button()
        Me.btnAllowListDelete = New System.Windows.Forms.Button()
        Me.chkAllowListDeleteOverlap = New System.Windows.Forms.CheckBox()
        Me.chkRegistStartup = New System.Windows.Forms.CheckBox()
        Me.chkStartByLaunch = New System.Windows.Forms.CheckBox()
        Me.chkLaunchMinimized = New System.Windows.Forms.CheckBox()
        Me.chkSendSettingsByMail = New System.Windows.Forms.CheckBox()
        Me.chkChangeSettingsByMail = New System.Windows.Forms.CheckBox()
        Me.chkAbortPassword = New System.Windows.Forms.CheckBox()
        Me.pnlAbortPassword = New System.Windows.Forms.Panel()
        Me.lblAbortPassword = New System.Windows.Forms.Label()
        Me.txtAbortPassword = New System.Windows.Forms.TextBox()
        Me.lblAbortPasswordVerify = New System.Windows.Forms.Label()
        Me.txtAbortPasswordVerify = New System.Windows.Forms.TextBox()
        Me.chkSaveLog = New System.Windows.Forms.CheckBox()
        Me.pnlSaveLog = New System.Windows.Forms.Panel()
        Me.lblLogDir = New System.Windows.Forms.Label()
        Me.txtLogDir = New System.Windows.Forms.TextBox()
        Me.btnRefLogDir = New System.Windows.Forms.Button()
        Me.btnOpenLogDir = New System.Windows.Forms.Button()
        Me.pnlTab.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        Me.ssStandard.SuspendLayout()
        Me.tsStandard.SuspendLayout()
        Me.msStandard.SuspendLayout()
        Me.cmsNotifyIcon.SuspendLayout()
        Me.cmsMailItem.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabpReceiveBox.SuspendLayout()
        Me.tabpDeleteBox.SuspendLayout()
        Me.tabpSendBox.SuspendLayout()
        Me.tabpLog.SuspendLayout()
        Me.tabpSettings.SuspendLayout()
        Me.scReceiveBox.Panel1.SuspendLayout()
        Me.scReceiveBox.Panel2.SuspendLayout()
        Me.scReceiveBox.SuspendLayout()
        Me.scDeleteBox.Panel1.SuspendLayout()
        Me.scDeleteBox.Panel2.SuspendLayout()
        Me.scDeleteBox.SuspendLayout()
        Me.scSendBox.Panel1.SuspendLayout()
        Me.scSendBox.Panel2.SuspendLayout()
        Me.scSendBox.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.tabpReceive.SuspendLayout()
        Me.pnlReceive.SuspendLayout()
        Me.tabpSend.SuspendLayout()
        Me.pnlSend.SuspendLayout()
        Me.tabpAttachedFile.SuspendLayout()
        Me.pnlAttachedFile.SuspendLayout()
        Me.tabpSearch.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.tabpAllowList.SuspendLayout()
        Me.pnlAllowList.SuspendLayout()
        Me.tabpOption.SuspendLayout()
        Me.pnlOption.SuspendLayout()
        Me.pnlReceiveRemain.SuspendLayout()
        Me.gpbAttachedLimitOverEvent.SuspendLayout()
        Me.gpbAttachedCompactCondition.SuspendLayout()
        Me.pnlAllowListContainer.SuspendLayout()
        Me.pnlAbortPassword.SuspendLayout()
        Me.pnlSaveLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTab
        '
        Me.pnlTab.Controls.Add(Me.tabMain)
        Me.pnlTab.Name = "pnlTab"
        Me.pnlTab.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'pnlControls
        '
        Me.pnlControls.Controls.Add(Me.btnClose)
        Me.pnlControls.Controls.Add(Me.btnApply)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(680, 40)
        Me.pnlControls.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(500, 8)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(80, 23)
        Me.btnApply.Text = "適用"
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(588, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 23)
        Me.btnClose.Text = "閉じる"
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'ssStandard
        '
        Me.ssStandard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMain, Me.tsslStartDateTime, Me.tsslRemainTime})
        Me.ssStandard.Name = "ssStandard"
        '
        'tsslMain
        '
        Me.tsslMain.Name = "tsslMain"
        Me.tsslMain.Text = ""
        Me.tsslMain.Spring = True
        Me.tsslMain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsslStartDateTime
        '
        Me.tsslStartDateTime.Name = "tsslStartDateTime"
        Me.tsslStartDateTime.Text = ""
        '
        'tsslRemainTime
        '
        Me.tsslRemainTime.Name = "tsslRemainTime"
        Me.tsslRemainTime.Text = ""
        '
        'tsStandard
        '
        Me.tsStandard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnReceive, Me.tss1, Me.tsbtnStart, Me.tsbtnStop, Me.tss2, Me.tsbtnMove, Me.tsbtnDelete, Me.tss3, Me.tsbtnHelp})
        Me.tsStandard.Name = "tsStandard"
        '
        'tsbtnReceive
        '
        Me.tsbtnReceive.Name = "tsbtnReceive"
        Me.tsbtnReceive.Text = "受信"
        Me.tsbtnReceive.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        '
        'tsbtnStart
        '
        Me.tsbtnStart.Name = "tsbtnStart"
        Me.tsbtnStart.Text = "開始"
        Me.tsbtnStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'tsbtnStop
        '
        Me.tsbtnStop.Name = "tsbtnStop"
        Me.tsbtnStop.Text = "停止"
        Me.tsbtnStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnStop.Enabled = False
        '
        'tss2
        '
        Me.tss2.Name = "tss2"
        '
        'tsbtnMove
        '
        Me.tsbtnMove.Name = "tsbtnMove"
        Me.tsbtnMove.Text = "移動"
        Me.tsbtnMove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'tsbtnDelete
        '
        Me.tsbtnDelete.Name = "tsbtnDelete"
        Me.tsbtnDelete.Text = "削除"
        Me.tsbtnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'tss3
        '
        Me.tss3.Name = "tss3"
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Text = "ヘルプ"
        Me.tsbtnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'msStandard
        '
        Me.msStandard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiView, Me.tsmiTool, Me.tsmiHelp})
        Me.msStandard.Name = "msStandard"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFileStart, Me.tsmiFileStop, Me.tss00, Me.tsmiFileSettings, Me.tss01, Me.tsmiFileClose})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Text = "ファイル(&F)"
        '
        'tsmiFileStart
        '
        Me.tsmiFileStart.Name = "tsmiFileStart"
        Me.tsmiFileStart.Text = "開始(&S)"
        '
        'tsmiFileStop
        '
        Me.tsmiFileStop.Name = "tsmiFileStop"
        Me.tsmiFileStop.Text = "停止(&T)"
        Me.tsmiFileStop.Enabled = False
        '
        'tss00
        '
        Me.tss00.Name = "tss00"
        '
        'tsmiFileSettings
        '
        Me.tsmiFileSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFileSettingsImport, Me.tsmiFileSettingsExport})
        Me.tsmiFileSettings.Name = "tsmiFileSettings"
        Me.tsmiFileSettings.Text = "設定(&O)"
        '
        'tsmiFileSettingsImport
        '
        Me.tsmiFileSettingsImport.Name = "tsmiFileSettingsImport"
        Me.tsmiFileSettingsImport.Text = "インポート(&I)..."
        '
        'tsmiFileSettingsExport
        '
        Me.tsmiFileSettingsExport.Name = "tsmiFileSettingsExport"
        Me.tsmiFileSettingsExport.Text = "エクスポート(&E)..."
        '
        'tss01
        '
        Me.tss01.Name = "tss01"
        '
        'tsmiFileClose
        '
        Me.tsmiFileClose.Name = "tsmiFileClose"
        Me.tsmiFileClose.Text = "閉じる(&X)"
        '
        'tsmiView
        '
        Me.tsmiView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiViewNotifyIcon, Me.tsmiViewHideMinimized, Me.tsmiViewTopMost})
        Me.tsmiView.Name = "tsmiView"
        Me.tsmiView.Text = "表示(&V)"
        '
        'tsmiViewNotifyIcon
        '
        Me.tsmiViewNotifyIcon.Name = "tsmiViewNotifyIcon"
        Me.tsmiViewNotifyIcon.Text = "通知アイコン(&N)"
        Me.tsmiViewNotifyIcon.CheckOnClick = True
        '
        'tsmiViewHideMinimized
        '
        Me.tsmiViewHideMinimized.Name = "tsmiViewHideMinimized"
        Me.tsmiViewHideMinimized.Text = "最小化時に隠す(&H)"
        Me.tsmiViewHideMinimized.CheckOnClick = True
        '
        'tsmiViewTopMost
        '
        Me.tsmiViewTopMost.Name = "tsmiViewTopMost"
        Me.tsmiViewTopMost.Text = "常に手前に表示(&T)"
        Me.tsmiViewTopMost.CheckOnClick = True
        '
        'tsmiTool
        '
        Me.tsmiTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiToolReceiveBox, Me.tsmiToolDeleteBox, Me.tsmiToolSendBox, Me.tsmiToolLog, Me.tsmiToolSettings, Me.tss20, Me.tsmiToolOpenFolder})
        Me.tsmiTool.Name = "tsmiTool"
        Me.tsmiTool.Text = "ツール(&T)"
        '
        'tsmiToolReceiveBox
        '
        Me.tsmiToolReceiveBox.Name = "tsmiToolReceiveBox"
        Me.tsmiToolReceiveBox.Text = "受信箱(&R)"
        '
        'tsmiToolDeleteBox
        '
        Me.tsmiToolDeleteBox.Name = "tsmiToolDeleteBox"
        Me.tsmiToolDeleteBox.Text = "削除箱(&D)"
        '
        'tsmiToolSendBox
        '
        Me.tsmiToolSendBox.Name = "tsmiToolSendBox"
        Me.tsmiToolSendBox.Text = "送信箱(&S)"
        '
        'tsmiToolLog
        '
        Me.tsmiToolLog.Name = "tsmiToolLog"
        Me.tsmiToolLog.Text = "ログ(&L)"
        '
        'tsmiToolSettings
        '
        Me.tsmiToolSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiToolReceive, Me.tsmiToolSend, Me.tsmiToolAttachedFile, Me.tsmiToolSearch, Me.tsmiToolAllowList, Me.tsmiToolOption})
        Me.tsmiToolSettings.Name = "tsmiToolSettings"
        Me.tsmiToolSettings.Text = "設定(&O)"
        '
        'tsmiToolReceive
        '
        Me.tsmiToolReceive.Name = "tsmiToolReceive"
        Me.tsmiToolReceive.Text = "受信"
        '
        'tsmiToolSend
        '
        Me.tsmiToolSend.Name = "tsmiToolSend"
        Me.tsmiToolSend.Text = "送信"
        '
        'tsmiToolAttachedFile
        '
        Me.tsmiToolAttachedFile.Name = "tsmiToolAttachedFile"
        Me.tsmiToolAttachedFile.Text = "添付ファイル"
        '
        'tsmiToolSearch
        '
        Me.tsmiToolSearch.Name = "tsmiToolSearch"
        Me.tsmiToolSearch.Text = "検索"
        '
        'tsmiToolAllowList
        '
        Me.tsmiToolAllowList.Name = "tsmiToolAllowList"
        Me.tsmiToolAllowList.Text = "許可リスト"
        '
        'tsmiToolOption
        '
        Me.tsmiToolOption.Name = "tsmiToolOption"
        Me.tsmiToolOption.Text = "オプション"
        '
        'tss20
        '
        Me.tss20.Name = "tss20"
        '
        'tsmiToolOpenFolder
        '
        Me.tsmiToolOpenFolder.Name = "tsmiToolOpenFolder"
        Me.tsmiToolOpenFolder.Text = "メールフォルダを開く(&F)"
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHelpHelp, Me.tssHelp01, Me.tsmiHelpRegist, Me.tsmiHelpActivation, Me.tsmiHelpFeedBack, Me.tssHelp02, Me.tsmiHelpAbout})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Text = "ヘルプ(&H)"
        '
        'tsmiHelpHelp
        '
        Me.tsmiHelpHelp.Name = "tsmiHelpHelp"
        Me.tsmiHelpHelp.Text = "ヘルプ(&H)"
        '
        'tssHelp01
        '
        Me.tssHelp01.Name = "tssHelp01"
        '
        'tsmiHelpRegist
        '
        Me.tsmiHelpRegist.Name = "tsmiHelpRegist"
        Me.tsmiHelpRegist.Text = "ライセンス登録(&R)"
        '
        'tsmiHelpActivation
        '
        Me.tsmiHelpActivation.Name = "tsmiHelpActivation"
        Me.tsmiHelpActivation.Text = "アクティベーション(&A)"
        '
        'tsmiHelpFeedBack
        '
        Me.tsmiHelpFeedBack.Name = "tsmiHelpFeedBack"
        Me.tsmiHelpFeedBack.Text = "フィードバック(&F)"
        '
        'tssHelp02
        '
        Me.tssHelp02.Name = "tssHelp02"
        '
        'tsmiHelpAbout
        '
        Me.tsmiHelpAbout.Name = "tsmiHelpAbout"
        Me.tsmiHelpAbout.Text = "バージョン情報(&A)"
        '
        'cmsNotifyIcon
        '
        Me.cmsNotifyIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiStart, Me.cmsiStop, Me.cmsiClose})
        Me.cmsNotifyIcon.Name = "cmsNotifyIcon"
        '
        'cmsiStart
        '
        Me.cmsiStart.Name = "cmsiStart"
        Me.cmsiStart.Text = "開始"
        '
        'cmsiStop
        '
        Me.cmsiStop.Name = "cmsiStop"
        Me.cmsiStop.Text = "停止"
        Me.cmsiStop.Enabled = False
        '
        'cmsiClose
        '
        Me.cmsiClose.Name = "cmsiClose"
        Me.cmsiClose.Text = "閉じる"
        '
        'niStandard
        '
        Me.niStandard.Text = "メールでファイル転送"
        Me.niStandard.ContextMenuStrip = Me.cmsNotifyIcon
        '
        'cmsMailItem
        '
        Me.cmsMailItem.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiMove, Me.cmsiDelete})
        Me.cmsMailItem.Name = "cmsMailItem"
        '
        'cmsiMove
        '
        Me.cmsiMove.Name = "cmsiMove"
        Me.cmsiMove.Text = "移動"
        '
        'cmsiDelete
        '
        Me.cmsiDelete.Name = "cmsiDelete"
        Me.cmsiDelete.Text = "削除"
        '
        'timStandard
        '
        '
        'timRemain
        '
        Me.timRemain.Interval = 1000
        '
        'tabMain
        '
        Me.tabMain.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabpReceiveBox, Me.tabpDeleteBox, Me.tabpSendBox, Me.tabpLog, Me.tabpSettings})
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabpReceiveBox
        '
        Me.tabpReceiveBox.Controls.Add(Me.scReceiveBox)
        Me.tabpReceiveBox.Name = "tabpReceiveBox"
        Me.tabpReceiveBox.Text = "受信箱"
        '
        'tabpDeleteBox
        '
        Me.tabpDeleteBox.Controls.Add(Me.scDeleteBox)
        Me.tabpDeleteBox.Name = "tabpDeleteBox"
        Me.tabpDeleteBox.Text = "削除箱"
        '
        'tabpSendBox
        '
        Me.tabpSendBox.Controls.Add(Me.scSendBox)
        Me.tabpSendBox.Name = "tabpSendBox"
        Me.tabpSendBox.Text = "送信箱"
        '
        'tabpLog
        '
        Me.tabpLog.Controls.Add(Me.txtLog)
        Me.tabpLog.Name = "tabpLog"
        Me.tabpLog.Text = "ログ"
        '
        'tabpSettings
        '
        Me.tabpSettings.Controls.Add(Me.tabSettings)
        Me.tabpSettings.Name = "tabpSettings"
        Me.tabpSettings.Text = "設定"
        '
        'scReceiveBox
        '
        Me.scReceiveBox.Panel1.Controls.Add(Me.lstvReceiveBox)
        Me.scReceiveBox.Panel2.Controls.Add(Me.txtReceiveBoxPreview)
        Me.scReceiveBox.Name = "scReceiveBox"
        Me.scReceiveBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scReceiveBox.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.scReceiveBox.SplitterDistance = 200
        '
        'lstvReceiveBox
        '
        Me.lstvReceiveBox.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colhReceiveBoxStatus, Me.colhReceiveBoxFrom, Me.colhReceiveBoxSubject, Me.colhReceiveBoxDate, Me.colhReceiveBoxSize})
        Me.lstvReceiveBox.Name = "lstvReceiveBox"
        Me.lstvReceiveBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstvReceiveBox.View = System.Windows.Forms.View.Details
        Me.lstvReceiveBox.FullRowSelect = True
        Me.lstvReceiveBox.HideSelection = False
        Me.lstvReceiveBox.ContextMenuStrip = Me.cmsMailItem
        '
        'colhReceiveBoxStatus
        '
        Me.colhReceiveBoxStatus.Name = "colhReceiveBoxStatus"
        Me.colhReceiveBoxStatus.Text = "Status"
        Me.colhReceiveBoxStatus.Width = 60
        '
        'colhReceiveBoxFrom
        '
        Me.colhReceiveBoxFrom.Name = "colhReceiveBoxFrom"
        Me.colhReceiveBoxFrom.Text = "From"
        Me.colhReceiveBoxFrom.Width = 180
        '
        'colhReceiveBoxSubject
        '
        Me.colhReceiveBoxSubject.Name = "colhReceiveBoxSubject"
        Me.colhReceiveBoxSubject.Text = "Subject"
        Me.colhReceiveBoxSubject.Width = 200
        '
        'colhReceiveBoxDate
        '
        Me.colhReceiveBoxDate.Name = "colhReceiveBoxDate"
        Me.colhReceiveBoxDate.Text = "Date"
        Me.colhReceiveBoxDate.Width = 130
        '
        'colhReceiveBoxSize
        '
        Me.colhReceiveBoxSize.Name = "colhReceiveBoxSize"
        Me.colhReceiveBoxSize.Text = "Size"
        Me.colhReceiveBoxSize.Width = 70
        '
        'txtReceiveBoxPreview
        '
        Me.txtReceiveBoxPreview.Name = "txtReceiveBoxPreview"
        Me.txtReceiveBoxPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReceiveBoxPreview.Multiline = True
        Me.txtReceiveBoxPreview.ReadOnly = True
        Me.txtReceiveBoxPreview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        '
        'scDeleteBox
        '
        Me.scDeleteBox.Panel1.Controls.Add(Me.lstvDeleteBox)
        Me.scDeleteBox.Panel2.Controls.Add(Me.txtDeleteBoxPreview)
        Me.scDeleteBox.Name = "scDeleteBox"
        Me.scDeleteBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scDeleteBox.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.scDeleteBox.SplitterDistance = 200
        '
        'lstvDeleteBox
        '
        Me.lstvDeleteBox.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colhDeleteBoxStatus, Me.colhDeleteBoxFrom, Me.colhDeleteBoxSubject, Me.colhDeleteBoxDate, Me.colhDeleteBoxSize})
        Me.lstvDeleteBox.Name = "lstvDeleteBox"
        Me.lstvDeleteBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstvDeleteBox.View = System.Windows.Forms.View.Details
        Me.lstvDeleteBox.FullRowSelect = True
        Me.lstvDeleteBox.HideSelection = False
        Me.lstvDeleteBox.ContextMenuStrip = Me.cmsMailItem
        '
        'colhDeleteBoxStatus
        '
        Me.colhDeleteBoxStatus.Name = "colhDeleteBoxStatus"
        Me.colhDeleteBoxStatus.Text = "Status"
        Me.colhDeleteBoxStatus.Width = 60
        '
        'colhDeleteBoxFrom
        '
        Me.colhDeleteBoxFrom.Name = "colhDeleteBoxFrom"
        Me.colhDeleteBoxFrom.Text = "From"
        Me.colhDeleteBoxFrom.Width = 180
        '
        'colhDeleteBoxSubject
        '
        Me.colhDeleteBoxSubject.Name = "colhDeleteBoxSubject"
        Me.colhDeleteBoxSubject.Text = "Subject"
        Me.colhDeleteBoxSubject.Width = 200
        '
        'colhDeleteBoxDate
        '
        Me.colhDeleteBoxDate.Name = "colhDeleteBoxDate"
        Me.colhDeleteBoxDate.Text = "Date"
        Me.colhDeleteBoxDate.Width = 130
        '
        'colhDeleteBoxSize
        '
        Me.colhDeleteBoxSize.Name = "colhDeleteBoxSize"
        Me.colhDeleteBoxSize.Text = "Size"
        Me.colhDeleteBoxSize.Width = 70
        '
        'txtDeleteBoxPreview
        '
        Me.txtDeleteBoxPreview.Name = "txtDeleteBoxPreview"
        Me.txtDeleteBoxPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDeleteBoxPreview.Multiline = True
        Me.txtDeleteBoxPreview.ReadOnly = True
        Me.txtDeleteBoxPreview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        '
        'scSendBox
        '
        Me.scSendBox.Panel1.Controls.Add(Me.lstvSendBox)
        Me.scSendBox.Panel2.Controls.Add(Me.txtSendBoxPreview)
        Me.scSendBox.Name = "scSendBox"
        Me.scSendBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scSendBox.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.scSendBox.SplitterDistance = 200
        '
        'lstvSendBox
        '
        Me.lstvSendBox.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colhSendBoxStatus, Me.colhSendBoxTo, Me.colhSendBoxSubject, Me.colhSendBoxDate, Me.colhSendBoxSize})
        Me.lstvSendBox.Name = "lstvSendBox"
        Me.lstvSendBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstvSendBox.View = System.Windows.Forms.View.Details
        Me.lstvSendBox.FullRowSelect = True
        Me.lstvSendBox.HideSelection = False
        Me.lstvSendBox.ContextMenuStrip = Me.cmsMailItem
        '
        'colhSendBoxStatus
        '
        Me.colhSendBoxStatus.Name = "colhSendBoxStatus"
        Me.colhSendBoxStatus.Text = "Status"
        Me.colhSendBoxStatus.Width = 60
        '
        'colhSendBoxTo
        '
        Me.colhSendBoxTo.Name = "colhSendBoxTo"
        Me.colhSendBoxTo.Text = "To"
        Me.colhSendBoxTo.Width = 180
        '
        'colhSendBoxSubject
        '
        Me.colhSendBoxSubject.Name = "colhSendBoxSubject"
        Me.colhSendBoxSubject.Text = "Subject"
        Me.colhSendBoxSubject.Width = 200
        '
        'colhSendBoxDate
        '
        Me.colhSendBoxDate.Name = "colhSendBoxDate"
        Me.colhSendBoxDate.Text = "Date"
        Me.colhSendBoxDate.Width = 130
        '
        'colhSendBoxSize
        '
        Me.colhSendBoxSize.Name = "colhSendBoxSize"
        Me.colhSendBoxSize.Text = "Size"
        Me.colhSendBoxSize.Width = 70
        '
        'txtSendBoxPreview
        '
        Me.txtSendBoxPreview.Name = "txtSendBoxPreview"
        Me.txtSendBoxPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSendBoxPreview.Multiline = True
        Me.txtSendBoxPreview.ReadOnly = True
        Me.txtSendBoxPreview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        '
        'txtLog
        '
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLog.Multiline = True
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        '
        'tabSettings
        '
        Me.tabSettings.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabpReceive, Me.tabpSend, Me.tabpAttachedFile, Me.tabpSearch, Me.tabpAllowList, Me.tabpOption})
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabpReceive
        '
        Me.tabpReceive.Controls.Add(Me.pnlReceive)
        Me.tabpReceive.Name = "tabpReceive"
        Me.tabpReceive.Text = "受信"
        '
        'pnlReceive
        '
        Me.pnlReceive.Controls.Add(Me.btnTestReceiveMail)
        Me.pnlReceive.Controls.Add(Me.pnlReceiveRemain)
        Me.pnlReceive.Controls.Add(Me.chkReceiveRemain)
        Me.pnlReceive.Controls.Add(Me.lblReceiveSizeMaxUnit)
        Me.pnlReceive.Controls.Add(Me.nudReceiveSizeMax)
        Me.pnlReceive.Controls.Add(Me.chkReceiveSizeMax)
        Me.pnlReceive.Controls.Add(Me.lblReceiveIntervalUnit)
        Me.pnlReceive.Controls.Add(Me.nudReceiveInterval)
        Me.pnlReceive.Controls.Add(Me.lblReceiveInterval)
        Me.pnlReceive.Controls.Add(Me.txtPopPassword)
        Me.pnlReceive.Controls.Add(Me.lblPopPassword)
        Me.pnlReceive.Controls.Add(Me.txtPopAccount)
        Me.pnlReceive.Controls.Add(Me.lblPopAccount)
        Me.pnlReceive.Controls.Add(Me.txtPopPort)
        Me.pnlReceive.Controls.Add(Me.lblPopPort)
        Me.pnlReceive.Controls.Add(Me.txtPopServer)
        Me.pnlReceive.Controls.Add(Me.lblPopServer)
        Me.pnlReceive.Name = "pnlReceive"
        Me.pnlReceive.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabpSend
        '
        Me.tabpSend.Controls.Add(Me.pnlSend)
        Me.tabpSend.Name = "tabpSend"
        Me.tabpSend.Text = "送信"
        '
        'pnlSend
        '
        Me.pnlSend.Controls.Add(Me.txtSendSign)
        Me.pnlSend.Controls.Add(Me.lblSendSign)
        Me.pnlSend.Controls.Add(Me.txtSendTitle)
        Me.pnlSend.Controls.Add(Me.lblSendTitle)
        Me.pnlSend.Controls.Add(Me.txtSendFrom)
        Me.pnlSend.Controls.Add(Me.lblSendFrom)
        Me.pnlSend.Controls.Add(Me.txtSmtpPort)
        Me.pnlSend.Controls.Add(Me.lblSmtpPort)
        Me.pnlSend.Controls.Add(Me.txtSmtpServer)
        Me.pnlSend.Controls.Add(Me.lblSmtpServer)
        Me.pnlSend.Name = "pnlSend"
        Me.pnlSend.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabpAttachedFile
        '
        Me.tabpAttachedFile.Controls.Add(Me.pnlAttachedFile)
        Me.tabpAttachedFile.Name = "tabpAttachedFile"
        Me.tabpAttachedFile.Text = "添付ファイル"
        '
        'pnlAttachedFile
        '
        Me.pnlAttachedFile.Controls.Add(Me.gpbAttachedCompactCondition)
        Me.pnlAttachedFile.Controls.Add(Me.chkAttachedCompact)
        Me.pnlAttachedFile.Controls.Add(Me.gpbAttachedLimitOverEvent)
        Me.pnlAttachedFile.Controls.Add(Me.nudAttachedLimitSize)
        Me.pnlAttachedFile.Controls.Add(Me.chkAttachedLimitSize)
        Me.pnlAttachedFile.Controls.Add(Me.nudAttachedLimitSizeAll)
        Me.pnlAttachedFile.Controls.Add(Me.chkAttachedLimitSizeAll)
        Me.pnlAttachedFile.Name = "pnlAttachedFile"
        Me.pnlAttachedFile.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabpSearch
        '
        Me.tabpSearch.Controls.Add(Me.pnlSearch)
        Me.tabpSearch.Name = "tabpSearch"
        Me.tabpSearch.Text = "検索"
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.chkSearchFolderDeleteOverlap)
        Me.pnlSearch.Controls.Add(Me.btnSearchFolderDelete)
        Me.pnlSearch.Controls.Add(Me.btnSearchFolderEdit)
        Me.pnlSearch.Controls.Add(Me.btnSearchFolderAdd)
        Me.pnlSearch.Controls.Add(Me.lstSearchFolder)
        Me.pnlSearch.Controls.Add(Me.lblSearchFolder)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabpAllowList
        '
        Me.tabpAllowList.Controls.Add(Me.pnlAllowList)
        Me.tabpAllowList.Name = "tabpAllowList"
        Me.tabpAllowList.Text = "許可リスト"
        '
        'pnlAllowList
        '
        Me.pnlAllowList.Controls.Add(Me.pnlAllowListContainer)
        Me.pnlAllowList.Controls.Add(Me.chkAllowListEnabled)
        Me.pnlAllowList.Name = "pnlAllowList"
        Me.pnlAllowList.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabpOption
        '
        Me.tabpOption.Controls.Add(Me.pnlOption)
        Me.tabpOption.Name = "tabpOption"
        Me.tabpOption.Text = "オプション"
        '
        'pnlOption
        '
        Me.pnlOption.Controls.Add(Me.pnlSaveLog)
        Me.pnlOption.Controls.Add(Me.chkSaveLog)
        Me.pnlOption.Controls.Add(Me.pnlAbortPassword)
        Me.pnlOption.Controls.Add(Me.chkAbortPassword)
        Me.pnlOption.Controls.Add(Me.chkChangeSettingsByMail)
        Me.pnlOption.Controls.Add(Me.chkSendSettingsByMail)
        Me.pnlOption.Controls.Add(Me.chkLaunchMinimized)
        Me.pnlOption.Controls.Add(Me.chkStartByLaunch)
        Me.pnlOption.Controls.Add(Me.chkRegistStartup)
        Me.pnlOption.Name = "pnlOption"
        Me.pnlOption.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'lblPopServer
        '
        Me.lblPopServer.Location = New System.Drawing.Point(12, 15)
        Me.lblPopServer.Name = "lblPopServer"
        Me.lblPopServer.Text = "POPサーバー"
        Me.lblPopServer.AutoSize = True
        '
        'txtPopServer
        '
        Me.txtPopServer.Location = New System.Drawing.Point(150, 12)
        Me.txtPopServer.Name = "txtPopServer"
        Me.txtPopServer.Size = New System.Drawing.Size(250, 19)
        '
        'lblPopPort
        '
        Me.lblPopPort.Location = New System.Drawing.Point(12, 43)
        Me.lblPopPort.Name = "lblPopPort"
        Me.lblPopPort.Text = "POPポート番号"
        Me.lblPopPort.AutoSize = True
        '
        'txtPopPort
        '
        Me.txtPopPort.Location = New System.Drawing.Point(150, 40)
        Me.txtPopPort.Name = "txtPopPort"
        Me.txtPopPort.Size = New System.Drawing.Size(60, 19)
        '
        'lblPopAccount
        '
        Me.lblPopAccount.Location = New System.Drawing.Point(12, 71)
        Me.lblPopAccount.Name = "lblPopAccount"
        Me.lblPopAccount.Text = "アカウント"
        Me.lblPopAccount.AutoSize = True
        '
        'txtPopAccount
        '
        Me.txtPopAccount.Location = New System.Drawing.Point(150, 68)
        Me.txtPopAccount.Name = "txtPopAccount"
        Me.txtPopAccount.Size = New System.Drawing.Size(250, 19)
        '
        'lblPopPassword
        '
        Me.lblPopPassword.Location = New System.Drawing.Point(12, 99)
        Me.lblPopPassword.Name = "lblPopPassword"
        Me.lblPopPassword.Text = "パスワード"
        Me.lblPopPassword.AutoSize = True
        '
        'txtPopPassword
        '
        Me.txtPopPassword.Location = New System.Drawing.Point(150, 96)
        Me.txtPopPassword.Name = "txtPopPassword"
        Me.txtPopPassword.Size = New System.Drawing.Size(250, 19)
        Me.txtPopPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'lblReceiveInterval
        '
        Me.lblReceiveInterval.Location = New System.Drawing.Point(12, 127)
        Me.lblReceiveInterval.Name = "lblReceiveInterval"
        Me.lblReceiveInterval.Text = "受信間隔"
        Me.lblReceiveInterval.AutoSize = True
        '
        'nudReceiveInterval
        '
        Me.nudReceiveInterval.Location = New System.Drawing.Point(150, 124)
        Me.nudReceiveInterval.Name = "nudReceiveInterval"
        Me.nudReceiveInterval.Size = New System.Drawing.Size(70, 19)
        Me.nudReceiveInterval.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.nudReceiveInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblReceiveIntervalUnit
        '
        Me.lblReceiveIntervalUnit.Location = New System.Drawing.Point(226, 127)
        Me.lblReceiveIntervalUnit.Name = "lblReceiveIntervalUnit"
        Me.lblReceiveIntervalUnit.Text = "秒"
        Me.lblReceiveIntervalUnit.AutoSize = True
        '
        'chkReceiveSizeMax
        '
        Me.chkReceiveSizeMax.Location = New System.Drawing.Point(12, 153)
        Me.chkReceiveSizeMax.Name = "chkReceiveSizeMax"
        Me.chkReceiveSizeMax.Text = "受信サイズの上限"
        Me.chkReceiveSizeMax.AutoSize = True
        '
        'nudReceiveSizeMax
        '
        Me.nudReceiveSizeMax.Location = New System.Drawing.Point(150, 152)
        Me.nudReceiveSizeMax.Name = "nudReceiveSizeMax"
        Me.nudReceiveSizeMax.Size = New System.Drawing.Size(70, 19)
        Me.nudReceiveSizeMax.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.nudReceiveSizeMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudReceiveSizeMax.Enabled = False
        '
        'lblReceiveSizeMaxUnit
        '
        Me.lblReceiveSizeMaxUnit.Location = New System.Drawing.Point(226, 155)
        Me.lblReceiveSizeMaxUnit.Name = "lblReceiveSizeMaxUnit"
        Me.lblReceiveSizeMaxUnit.Text = "KB"
        Me.lblReceiveSizeMaxUnit.AutoSize = True
        Me.lblReceiveSizeMaxUnit.Enabled = False
        '
        'chkReceiveRemain
        '
        Me.chkReceiveRemain.Location = New System.Drawing.Point(12, 181)
        Me.chkReceiveRemain.Name = "chkReceiveRemain"
        Me.chkReceiveRemain.Text = "サーバーにメールを残す"
        Me.chkReceiveRemain.AutoSize = True
        '
        'pnlReceiveRemain
        '
        Me.pnlReceiveRemain.Controls.Add(Me.chkReceiveDeleteCompleteItem)
        Me.pnlReceiveRemain.Controls.Add(Me.lblReceiveDeleteUnit)
        Me.pnlReceiveRemain.Controls.Add(Me.nudReceiveRemainDays)
        Me.pnlReceiveRemain.Controls.Add(Me.chkReceiveRemainDays)
        Me.pnlReceiveRemain.Location = New System.Drawing.Point(30, 204)
        Me.pnlReceiveRemain.Name = "pnlReceiveRemain"
        Me.pnlReceiveRemain.Size = New System.Drawing.Size(400, 56)
        Me.pnlReceiveRemain.Enabled = False
        '
        'chkReceiveRemainDays
        '
        Me.chkReceiveRemainDays.Location = New System.Drawing.Point(0, 3)
        Me.chkReceiveRemainDays.Name = "chkReceiveRemainDays"
        Me.chkReceiveRemainDays.Text = ""
        Me.chkReceiveRemainDays.AutoSize = True
        '
        'nudReceiveRemainDays
        '
        Me.nudReceiveRemainDays.Location = New System.Drawing.Point(20, 0)
        Me.nudReceiveRemainDays.Name = "nudReceiveRemainDays"
        Me.nudReceiveRemainDays.Size = New System.Drawing.Size(70, 19)
        Me.nudReceiveRemainDays.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudReceiveRemainDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudReceiveRemainDays.Enabled = False
        '
        'lblReceiveDeleteUnit
        '
        Me.lblReceiveDeleteUnit.Location = New System.Drawing.Point(96, 3)
        Me.lblReceiveDeleteUnit.Name = "lblReceiveDeleteUnit"
        Me.lblReceiveDeleteUnit.Text = "日後に削除"
        Me.lblReceiveDeleteUnit.AutoSize = True
        Me.lblReceiveDeleteUnit.Enabled = False
        '
        'chkReceiveDeleteCompleteItem
        '
        Me.chkReceiveDeleteCompleteItem.Location = New System.Drawing.Point(0, 30)
        Me.chkReceiveDeleteCompleteItem.Name = "chkReceiveDeleteCompleteItem"
        Me.chkReceiveDeleteCompleteItem.Text = "処理済アイテムを削除"
        Me.chkReceiveDeleteCompleteItem.AutoSize = True
        '
        'btnTestReceiveMail
        '
        Me.btnTestReceiveMail.Location = New System.Drawing.Point(12, 270)
        Me.btnTestReceiveMail.Name = "btnTestReceiveMail"
        Me.btnTestReceiveMail.Size = New System.Drawing.Size(100, 23)
        Me.btnTestReceiveMail.Text = "受信テスト"
        '
        'lblSmtpServer
        '
        Me.lblSmtpServer.Location = New System.Drawing.Point(12, 15)
        Me.lblSmtpServer.Name = "lblSmtpServer"
        Me.lblSmtpServer.Text = "SMTPサーバー"
        Me.lblSmtpServer.AutoSize = True
        '
        'txtSmtpServer
        '
        Me.txtSmtpServer.Location = New System.Drawing.Point(150, 12)
        Me.txtSmtpServer.Name = "txtSmtpServer"
        Me.txtSmtpServer.Size = New System.Drawing.Size(250, 19)
        '
        'lblSmtpPort
        '
        Me.lblSmtpPort.Location = New System.Drawing.Point(12, 43)
        Me.lblSmtpPort.Name = "lblSmtpPort"
        Me.lblSmtpPort.Text = "SMTPポート番号"
        Me.lblSmtpPort.AutoSize = True
        '
        'txtSmtpPort
        '
        Me.txtSmtpPort.Location = New System.Drawing.Point(150, 40)
        Me.txtSmtpPort.Name = "txtSmtpPort"
        Me.txtSmtpPort.Size = New System.Drawing.Size(60, 19)
        '
        'lblSendFrom
        '
        Me.lblSendFrom.Location = New System.Drawing.Point(12, 71)
        Me.lblSendFrom.Name = "lblSendFrom"
        Me.lblSendFrom.Text = "送信者アドレス"
        Me.lblSendFrom.AutoSize = True
        '
        'txtSendFrom
        '
        Me.txtSendFrom.Location = New System.Drawing.Point(150, 68)
        Me.txtSendFrom.Name = "txtSendFrom"
        Me.txtSendFrom.Size = New System.Drawing.Size(250, 19)
        '
        'lblSendTitle
        '
        Me.lblSendTitle.Location = New System.Drawing.Point(12, 99)
        Me.lblSendTitle.Name = "lblSendTitle"
        Me.lblSendTitle.Text = "件名"
        Me.lblSendTitle.AutoSize = True
        '
        'txtSendTitle
        '
        Me.txtSendTitle.Location = New System.Drawing.Point(150, 96)
        Me.txtSendTitle.Name = "txtSendTitle"
        Me.txtSendTitle.Size = New System.Drawing.Size(250, 19)
        '
        'lblSendSign
        '
        Me.lblSendSign.Location = New System.Drawing.Point(12, 127)
        Me.lblSendSign.Name = "lblSendSign"
        Me.lblSendSign.Text = "署名"
        Me.lblSendSign.AutoSize = True
        '
        'txtSendSign
        '
        Me.txtSendSign.Location = New System.Drawing.Point(150, 124)
        Me.txtSendSign.Name = "txtSendSign"
        Me.txtSendSign.Size = New System.Drawing.Size(400, 120)
        Me.txtSendSign.Multiline = True
        Me.txtSendSign.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'chkAttachedLimitSizeAll
        '
        Me.chkAttachedLimitSizeAll.Location = New System.Drawing.Point(12, 13)
        Me.chkAttachedLimitSizeAll.Name = "chkAttachedLimitSizeAll"
        Me.chkAttachedLimitSizeAll.Text = "添付ファイルの合計サイズの上限 (MB)"
        Me.chkAttachedLimitSizeAll.AutoSize = True
        '
        'nudAttachedLimitSizeAll
        '
        Me.nudAttachedLimitSizeAll.Location = New System.Drawing.Point(300, 12)
        Me.nudAttachedLimitSizeAll.Name = "nudAttachedLimitSizeAll"
        Me.nudAttachedLimitSizeAll.Size = New System.Drawing.Size(70, 19)
        Me.nudAttachedLimitSizeAll.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.nudAttachedLimitSizeAll.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAttachedLimitSizeAll.Enabled = False
        '
        'chkAttachedLimitSize
        '
        Me.chkAttachedLimitSize.Location = New System.Drawing.Point(12, 41)
        Me.chkAttachedLimitSize.Name = "chkAttachedLimitSize"
        Me.chkAttachedLimitSize.Text = "1ファイルのサイズの上限 (MB)"
        Me.chkAttachedLimitSize.AutoSize = True
        '
        'nudAttachedLimitSize
        '
        Me.nudAttachedLimitSize.Location = New System.Drawing.Point(300, 40)
        Me.nudAttachedLimitSize.Name = "nudAttachedLimitSize"
        Me.nudAttachedLimitSize.Size = New System.Drawing.Size(70, 19)
        Me.nudAttachedLimitSize.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.nudAttachedLimitSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAttachedLimitSize.Enabled = False
        '
        'gpbAttachedLimitOverEvent
        '
        Me.gpbAttachedLimitOverEvent.Controls.Add(Me.nudAttachedLimitOverSeparateCount)
        Me.gpbAttachedLimitOverEvent.Controls.Add(Me.lblAttachedLimitOverSeparateCount)
        Me.gpbAttachedLimitOverEvent.Controls.Add(Me.radAttachedLimitOverSeparate)
        Me.gpbAttachedLimitOverEvent.Controls.Add(Me.nudAttachedLimitOverListCount)
        Me.gpbAttachedLimitOverEvent.Controls.Add(Me.chkAttachedLimitOverListCount)
        Me.gpbAttachedLimitOverEvent.Controls.Add(Me.radAttachedLimitOverList)
        Me.gpbAttachedLimitOverEvent.Location = New System.Drawing.Point(12, 68)
        Me.gpbAttachedLimitOverEvent.Name = "gpbAttachedLimitOverEvent"
        Me.gpbAttachedLimitOverEvent.Size = New System.Drawing.Size(520, 80)
        Me.gpbAttachedLimitOverEvent.Text = "合計サイズが上限を超えたとき"
        Me.gpbAttachedLimitOverEvent.Enabled = False
        '
        'radAttachedLimitOverList
        '
        Me.radAttachedLimitOverList.Location = New System.Drawing.Point(12, 22)
        Me.radAttachedLimitOverList.Name = "radAttachedLimitOverList"
        Me.radAttachedLimitOverList.Text = "ファイル一覧のみ送信"
        Me.radAttachedLimitOverList.AutoSize = True
        Me.radAttachedLimitOverList.Checked = True
        Me.radAttachedLimitOverList.TabStop = True
        '
        'chkAttachedLimitOverListCount
        '
        Me.chkAttachedLimitOverListCount.Location = New System.Drawing.Point(200, 22)
        Me.chkAttachedLimitOverListCount.Name = "chkAttachedLimitOverListCount"
        Me.chkAttachedLimitOverListCount.Text = "一覧の件数の上限"
        Me.chkAttachedLimitOverListCount.AutoSize = True
        '
        'nudAttachedLimitOverListCount
        '
        Me.nudAttachedLimitOverListCount.Location = New System.Drawing.Point(380, 20)
        Me.nudAttachedLimitOverListCount.Name = "nudAttachedLimitOverListCount"
        Me.nudAttachedLimitOverListCount.Size = New System.Drawing.Size(70, 19)
        Me.nudAttachedLimitOverListCount.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudAttachedLimitOverListCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAttachedLimitOverListCount.Enabled = False
        '
        'radAttachedLimitOverSeparate
        '
        Me.radAttachedLimitOverSeparate.Location = New System.Drawing.Point(12, 50)
        Me.radAttachedLimitOverSeparate.Name = "radAttachedLimitOverSeparate"
        Me.radAttachedLimitOverSeparate.Text = "分割して送信"
        Me.radAttachedLimitOverSeparate.AutoSize = True
        '
        'lblAttachedLimitOverSeparateCount
        '
        Me.lblAttachedLimitOverSeparateCount.Location = New System.Drawing.Point(200, 52)
        Me.lblAttachedLimitOverSeparateCount.Name = "lblAttachedLimitOverSeparateCount"
        Me.lblAttachedLimitOverSeparateCount.Text = "最大分割数"
        Me.lblAttachedLimitOverSeparateCount.AutoSize = True
        Me.lblAttachedLimitOverSeparateCount.Enabled = False
        '
        'nudAttachedLimitOverSeparateCount
        '
        Me.nudAttachedLimitOverSeparateCount.Location = New System.Drawing.Point(380, 48)
        Me.nudAttachedLimitOverSeparateCount.Name = "nudAttachedLimitOverSeparateCount"
        Me.nudAttachedLimitOverSeparateCount.Size = New System.Drawing.Size(70, 19)
        Me.nudAttachedLimitOverSeparateCount.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudAttachedLimitOverSeparateCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAttachedLimitOverSeparateCount.Enabled = False
        '
        'chkAttachedCompact
        '
        Me.chkAttachedCompact.Location = New System.Drawing.Point(12, 161)
        Me.chkAttachedCompact.Name = "chkAttachedCompact"
        Me.chkAttachedCompact.Text = "添付ファイルを圧縮して送信"
        Me.chkAttachedCompact.AutoSize = True
        '
        'gpbAttachedCompactCondition
        '
        Me.gpbAttachedCompactCondition.Controls.Add(Me.nudAttachedLimitCount)
        Me.gpbAttachedCompactCondition.Controls.Add(Me.radAttachedCompactByFileCount)
        Me.gpbAttachedCompactCondition.Controls.Add(Me.radAttachedCompactByFileSize)
        Me.gpbAttachedCompactCondition.Controls.Add(Me.radAttachedCompactAlways)
        Me.gpbAttachedCompactCondition.Location = New System.Drawing.Point(12, 186)
        Me.gpbAttachedCompactCondition.Name = "gpbAttachedCompactCondition"
        Me.gpbAttachedCompactCondition.Size = New System.Drawing.Size(520, 100)
        Me.gpbAttachedCompactCondition.Text = "圧縮する条件"
        Me.gpbAttachedCompactCondition.Enabled = False
        '
        'radAttachedCompactAlways
        '
        Me.radAttachedCompactAlways.Location = New System.Drawing.Point(12, 22)
        Me.radAttachedCompactAlways.Name = "radAttachedCompactAlways"
        Me.radAttachedCompactAlways.Text = "常に圧縮"
        Me.radAttachedCompactAlways.AutoSize = True
        Me.radAttachedCompactAlways.Checked = True
        Me.radAttachedCompactAlways.TabStop = True
        '
        'radAttachedCompactByFileSize
        '
        Me.radAttachedCompactByFileSize.Location = New System.Drawing.Point(12, 46)
        Me.radAttachedCompactByFileSize.Name = "radAttachedCompactByFileSize"
        Me.radAttachedCompactByFileSize.Text = "合計サイズが上限を超えたとき"
        Me.radAttachedCompactByFileSize.AutoSize = True
        '
        'radAttachedCompactByFileCount
        '
        Me.radAttachedCompactByFileCount.Location = New System.Drawing.Point(12, 70)
        Me.radAttachedCompactByFileCount.Name = "radAttachedCompactByFileCount"
        Me.radAttachedCompactByFileCount.Text = "ファイル数が次の数を超えたとき"
        Me.radAttachedCompactByFileCount.AutoSize = True
        '
        'nudAttachedLimitCount
        '
        Me.nudAttachedLimitCount.Location = New System.Drawing.Point(300, 68)
        Me.nudAttachedLimitCount.Name = "nudAttachedLimitCount"
        Me.nudAttachedLimitCount.Size = New System.Drawing.Size(70, 19)
        Me.nudAttachedLimitCount.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudAttachedLimitCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAttachedLimitCount.Enabled = False
        '
        'lblSearchFolder
        '
        Me.lblSearchFolder.Location = New System.Drawing.Point(12, 12)
        Me.lblSearchFolder.Name = "lblSearchFolder"
        Me.lblSearchFolder.Text = "検索対象のフォルダ"
        Me.lblSearchFolder.AutoSize = True
        '
        'lstSearchFolder
        '
        Me.lstSearchFolder.Location = New System.Drawing.Point(12, 32)
        Me.lstSearchFolder.Name = "lstSearchFolder"
        Me.lstSearchFolder.Size = New System.Drawing.Size(440, 200)
        Me.lstSearchFolder.IntegralHeight = False
        '
        'btnSearchFolderAdd
        '
        Me.btnSearchFolderAdd.Location = New System.Drawing.Point(464, 32)
        Me.btnSearchFolderAdd.Name = "btnSearchFolderAdd"
        Me.btnSearchFolderAdd.Size = New System.Drawing.Size(80, 23)
        Me.btnSearchFolderAdd.Text = "追加..."
        '
        'btnSearchFolderEdit
        '
        Me.btnSearchFolderEdit.Location = New System.Drawing.Point(464, 62)
        Me.btnSearchFolderEdit.Name = "btnSearchFolderEdit"
        Me.btnSearchFolderEdit.Size = New System.Drawing.Size(80, 23)
        Me.btnSearchFolderEdit.Text = "編集..."
        Me.btnSearchFolderEdit.Enabled = False
        '
        'btnSearchFolderDelete
        '
        Me.btnSearchFolderDelete.Location = New System.Drawing.Point(464, 92)
        Me.btnSearchFolderDelete.Name = "btnSearchFolderDelete"
        Me.btnSearchFolderDelete.Size = New System.Drawing.Size(80, 23)
        Me.btnSearchFolderDelete.Text = "削除"
        Me.btnSearchFolderDelete.Enabled = False
        '
        'chkSearchFolderDeleteOverlap
        '
        Me.chkSearchFolderDeleteOverlap.Location = New System.Drawing.Point(12, 240)
        Me.chkSearchFolderDeleteOverlap.Name = "chkSearchFolderDeleteOverlap"
        Me.chkSearchFolderDeleteOverlap.Text = "重複する項目を削除"
        Me.chkSearchFolderDeleteOverlap.AutoSize = True
        '
        'chkAllowListEnabled
        '
        Me.chkAllowListEnabled.Location = New System.Drawing.Point(12, 12)
        Me.chkAllowListEnabled.Name = "chkAllowListEnabled"
        Me.chkAllowListEnabled.Text = "許可リストを有効にする"
        Me.chkAllowListEnabled.AutoSize = True
        '
        'pnlAllowListContainer
        '
        Me.pnlAllowListContainer.Controls.Add(Me.chkAllowListDeleteOverlap)
        Me.pnlAllowListContainer.Controls.Add(Me.btnAllowListDelete)
        Me.pnlAllowListContainer.Controls.Add(Me.btnAllowListEdit)
        Me.pnlAllowListContainer.Controls.Add(Me.btnAllowListAdd)
        Me.pnlAllowListContainer.Controls.Add(Me.lstAllowList)
        Me.pnlAllowListContainer.Controls.Add(Me.lblAllowList)
        Me.pnlAllowListContainer.Location = New System.Drawing.Point(12, 36)
        Me.pnlAllowListContainer.Name = "pnlAllowListContainer"
        Me.pnlAllowListContainer.Size = New System.Drawing.Size(560, 260)
        Me.pnlAllowListContainer.Enabled = False
        '
        'lblAllowList
        '
        Me.lblAllowList.Location = New System.Drawing.Point(0, 0)
        Me.lblAllowList.Name = "lblAllowList"
        Me.lblAllowList.Text = "許可するメールアドレスまたはドメイン"
        Me.lblAllowList.AutoSize = True
        '
        'lstAllowList
        '
        Me.lstAllowList.Location = New System.Drawing.Point(0, 20)
        Me.lstAllowList.Name = "lstAllowList"
        Me.lstAllowList.Size = New System.Drawing.Size(440, 200)
        Me.lstAllowList.IntegralHeight = False
        '
        'btnAllowListAdd
        '
        Me.btnAllowListAdd.Location = New System.Drawing.Point(452, 20)
        Me.btnAllowListAdd.Name = "btnAllowListAdd"
        Me.btnAllowListAdd.Size = New System.Drawing.Size(80, 23)
        Me.btnAllowListAdd.Text = "追加..."
        '
        'btnAllowListEdit
        '
        Me.btnAllowListEdit.Location = New System.Drawing.Point(452, 50)
        Me.btnAllowListEdit.Name = "btnAllowListEdit"
        Me.btnAllowListEdit.Size = New System.Drawing.Size(80, 23)
        Me.btnAllowListEdit.Text = "編集..."
        Me.btnAllowListEdit.Enabled = False
        '
        'btnAllowListDelete
        '
        Me.btnAllowListDelete.Location = New System.Drawing.Point(452, 80)
        Me.btnAllowListDelete.Name = "btnAllowListDelete"
        Me.btnAllowListDelete.Size = New System.Drawing.Size(80, 23)
        Me.btnAllowListDelete.Text = "削除"
        Me.btnAllowListDelete.Enabled = False
        '
        'chkAllowListDeleteOverlap
        '
        Me.chkAllowListDeleteOverlap.Location = New System.Drawing.Point(0, 228)
        Me.chkAllowListDeleteOverlap.Name = "chkAllowListDeleteOverlap"
        Me.chkAllowListDeleteOverlap.Text = "重複する項目を削除"
        Me.chkAllowListDeleteOverlap.AutoSize = True
        '
        'chkRegistStartup
        '
        Me.chkRegistStartup.Location = New System.Drawing.Point(12, 12)
        Me.chkRegistStartup.Name = "chkRegistStartup"
        Me.chkRegistStartup.Text = "スタートアップに登録"
        Me.chkRegistStartup.AutoSize = True
        '
        'chkStartByLaunch
        '
        Me.chkStartByLaunch.Location = New System.Drawing.Point(12, 36)
        Me.chkStartByLaunch.Name = "chkStartByLaunch"
        Me.chkStartByLaunch.Text = "起動時に開始"
        Me.chkStartByLaunch.AutoSize = True
        '
        'chkLaunchMinimized
        '
        Me.chkLaunchMinimized.Location = New System.Drawing.Point(12, 60)
        Me.chkLaunchMinimized.Name = "chkLaunchMinimized"
        Me.chkLaunchMinimized.Text = "最小化して起動"
        Me.chkLaunchMinimized.AutoSize = True
        '
        'chkSendSettingsByMail
        '
        Me.chkSendSettingsByMail.Location = New System.Drawing.Point(12, 84)
        Me.chkSendSettingsByMail.Name = "chkSendSettingsByMail"
        Me.chkSendSettingsByMail.Text = "設定をメールで送信"
        Me.chkSendSettingsByMail.AutoSize = True
        '
        'chkChangeSettingsByMail
        '
        Me.chkChangeSettingsByMail.Location = New System.Drawing.Point(12, 108)
        Me.chkChangeSettingsByMail.Name = "chkChangeSettingsByMail"
        Me.chkChangeSettingsByMail.Text = "設定をメールで変更"
        Me.chkChangeSettingsByMail.AutoSize = True
        '
        'chkAbortPassword
        '
        Me.chkAbortPassword.Location = New System.Drawing.Point(12, 132)
        Me.chkAbortPassword.Name = "chkAbortPassword"
        Me.chkAbortPassword.Text = "終了時にパスワードを要求"
        Me.chkAbortPassword.AutoSize = True
        '
        'pnlAbortPassword
        '
        Me.pnlAbortPassword.Controls.Add(Me.txtAbortPasswordVerify)
        Me.pnlAbortPassword.Controls.Add(Me.lblAbortPasswordVerify)
        Me.pnlAbortPassword.Controls.Add(Me.txtAbortPassword)
        Me.pnlAbortPassword.Controls.Add(Me.lblAbortPassword)
        Me.pnlAbortPassword.Location = New System.Drawing.Point(30, 156)
        Me.pnlAbortPassword.Name = "pnlAbortPassword"
        Me.pnlAbortPassword.Size = New System.Drawing.Size(400, 52)
        Me.pnlAbortPassword.Enabled = False
        '
        'lblAbortPassword
        '
        Me.lblAbortPassword.Location = New System.Drawing.Point(0, 3)
        Me.lblAbortPassword.Name = "lblAbortPassword"
        Me.lblAbortPassword.Text = "パスワード"
        Me.lblAbortPassword.AutoSize = True
        '
        'txtAbortPassword
        '
        Me.txtAbortPassword.Location = New System.Drawing.Point(100, 0)
        Me.txtAbortPassword.Name = "txtAbortPassword"
        Me.txtAbortPassword.Size = New System.Drawing.Size(200, 19)
        Me.txtAbortPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'lblAbortPasswordVerify
        '
        Me.lblAbortPasswordVerify.Location = New System.Drawing.Point(0, 31)
        Me.lblAbortPasswordVerify.Name = "lblAbortPasswordVerify"
        Me.lblAbortPasswordVerify.Text = "パスワード(確認)"
        Me.lblAbortPasswordVerify.AutoSize = True
        '
        'txtAbortPasswordVerify
        '
        Me.txtAbortPasswordVerify.Location = New System.Drawing.Point(100, 28)
        Me.txtAbortPasswordVerify.Name = "txtAbortPasswordVerify"
        Me.txtAbortPasswordVerify.Size = New System.Drawing.Size(200, 19)
        Me.txtAbortPasswordVerify.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'chkSaveLog
        '
        Me.chkSaveLog.Location = New System.Drawing.Point(12, 214)
        Me.chkSaveLog.Name = "chkSaveLog"
        Me.chkSaveLog.Text = "ログを保存"
        Me.chkSaveLog.AutoSize = True
        '
        'pnlSaveLog
        '
        Me.pnlSaveLog.Controls.Add(Me.btnOpenLogDir)
        Me.pnlSaveLog.Controls.Add(Me.btnRefLogDir)
        Me.pnlSaveLog.Controls.Add(Me.txtLogDir)
        Me.pnlSaveLog.Controls.Add(Me.lblLogDir)
        Me.pnlSaveLog.Location = New System.Drawing.Point(30, 238)
        Me.pnlSaveLog.Name = "pnlSaveLog"
        Me.pnlSaveLog.Size = New System.Drawing.Size(600, 28)
        Me.pnlSaveLog.Enabled = False
        '
        'lblLogDir
        '
        Me.lblLogDir.Location = New System.Drawing.Point(0, 3)
        Me.lblLogDir.Name = "lblLogDir"
        Me.lblLogDir.Text = "保存先"
        Me.lblLogDir.AutoSize = True
        '
        'txtLogDir
        '
        Me.txtLogDir.Location = New System.Drawing.Point(100, 0)
        Me.txtLogDir.Name = "txtLogDir"
        Me.txtLogDir.Size = New System.Drawing.Size(300, 19)
        '
        'btnRefLogDir
        '
        Me.btnRefLogDir.Location = New System.Drawing.Point(406, -2)
        Me.btnRefLogDir.Name = "btnRefLogDir"
        Me.btnRefLogDir.Size = New System.Drawing.Size(80, 23)
        Me.btnRefLogDir.Text = "参照..."
        '
        'btnOpenLogDir
        '
        Me.btnOpenLogDir.Location = New System.Drawing.Point(490, -2)
        Me.btnOpenLogDir.Name = "btnOpenLogDir"
        Me.btnOpenLogDir.Size = New System.Drawing.Size(80, 23)
        Me.btnOpenLogDir.Text = "開く"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 560)
        Me.Controls.Add(Me.pnlTab)
        Me.Controls.Add(Me.pnlControls)
        Me.Controls.Add(Me.ssStandard)
        Me.Controls.Add(Me.tsStandard)
        Me.Controls.Add(Me.msStandard)
        Me.MainMenuStrip = Me.msStandard
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.pnlSaveLog.ResumeLayout(False)
        Me.pnlSaveLog.PerformLayout()
        Me.pnlAbortPassword.ResumeLayout(False)
        Me.pnlAbortPassword.PerformLayout()
        Me.pnlAllowListContainer.ResumeLayout(False)
        Me.pnlAllowListContainer.PerformLayout()
        Me.gpbAttachedCompactCondition.ResumeLayout(False)
        Me.gpbAttachedCompactCondition.PerformLayout()
        Me.gpbAttachedLimitOverEvent.ResumeLayout(False)
        Me.gpbAttachedLimitOverEvent.PerformLayout()
        Me.pnlReceiveRemain.ResumeLayout(False)
        Me.pnlReceiveRemain.PerformLayout()
        Me.pnlOption.ResumeLayout(False)
        Me.pnlOption.PerformLayout()
        Me.tabpOption.ResumeLayout(False)
        Me.tabpOption.PerformLayout()
        Me.pnlAllowList.ResumeLayout(False)
        Me.pnlAllowList.PerformLayout()
        Me.tabpAllowList.ResumeLayout(False)
        Me.tabpAllowList.PerformLayout()
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.tabpSearch.ResumeLayout(False)
        Me.tabpSearch.PerformLayout()
        Me.pnlAttachedFile.ResumeLayout(False)
        Me.pnlAttachedFile.PerformLayout()
        Me.tabpAttachedFile.ResumeLayout(False)
        Me.tabpAttachedFile.PerformLayout()
        Me.pnlSend.ResumeLayout(False)
        Me.pnlSend.PerformLayout()
        Me.tabpSend.ResumeLayout(False)
        Me.tabpSend.PerformLayout()
        Me.pnlReceive.ResumeLayout(False)
        Me.pnlReceive.PerformLayout()
        Me.tabpReceive.ResumeLayout(False)
        Me.tabpReceive.PerformLayout()
        Me.tabSettings.ResumeLayout(False)
        Me.scSendBox.Panel1.ResumeLayout(False)
        Me.scSendBox.Panel2.ResumeLayout(False)
        Me.scSendBox.Panel2.PerformLayout()
        Me.scSendBox.ResumeLayout(False)
        Me.scDeleteBox.Panel1.ResumeLayout(False)
        Me.scDeleteBox.Panel2.ResumeLayout(False)
        Me.scDeleteBox.Panel2.PerformLayout()
        Me.scDeleteBox.ResumeLayout(False)
        Me.scReceiveBox.Panel1.ResumeLayout(False)
        Me.scReceiveBox.Panel2.ResumeLayout(False)
        Me.scReceiveBox.Panel2.PerformLayout()
        Me.scReceiveBox.ResumeLayout(False)
        Me.tabpSettings.ResumeLayout(False)
        Me.tabpSettings.PerformLayout()
        Me.tabpLog.ResumeLayout(False)
        Me.tabpLog.PerformLayout()
        Me.tabpSendBox.ResumeLayout(False)
        Me.tabpSendBox.PerformLayout()
        Me.tabpDeleteBox.ResumeLayout(False)
        Me.tabpDeleteBox.PerformLayout()
        Me.tabpReceiveBox.ResumeLayout(False)
        Me.tabpReceiveBox.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.cmsMailItem.ResumeLayout(False)
        Me.cmsNotifyIcon.ResumeLayout(False)
        Me.msStandard.ResumeLayout(False)
        Me.msStandard.PerformLayout()
        Me.tsStandard.ResumeLayout(False)
        Me.tsStandard.PerformLayout()
        Me.ssStandard.ResumeLayout(False)
        Me.ssStandard.PerformLayout()
        Me.pnlControls.ResumeLayout(False)
        Me.pnlControls.PerformLayout()
        Me.pnlTab.ResumeLayout(False)
        Me.pnlTab.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
