#Region "Imports"
#End Region

#Region "frmMain"
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field below is declared WithEvents, so any Handles clause in this partial
    ''' class binds to whichever control the field holds at the time. Assigning a different control
    ''' detaches the handlers from the old one and attaches them to the new one. A field left
    ''' Nothing raises no events. Friend access lets any code in the same assembly reach these
    ''' controls directly.
    ''' </summary>
    Friend WithEvents chkStartByLaunch As System.Windows.Forms.CheckBox
    Friend WithEvents pnlAbortPassword As System.Windows.Forms.Panel
    Friend WithEvents lblAbortPasswordVerify As System.Windows.Forms.Label
    Friend WithEvents txtAbortPasswordVerify As System.Windows.Forms.TextBox
    Friend WithEvents lblAbortPassword As System.Windows.Forms.Label
    Friend WithEvents txtAbortPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkAbortPassword As System.Windows.Forms.CheckBox
    Friend WithEvents chkRegistStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkSendSettingsByMail As System.Windows.Forms.CheckBox
    Friend WithEvents chkChangeSettingsByMail As System.Windows.Forms.CheckBox
    Friend WithEvents tsStandard As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' ToolStripButton and ToolStripSeparator items are not Controls, so they are not in the form's
    ''' Controls collection. Code reaches them only through their owner's Items collection or
    ''' through these fields.
    ''' </summary>
    Friend WithEvents tsbtnReceive As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnMove As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabpSendBox As System.Windows.Forms.TabPage
    Friend WithEvents scSendBox As System.Windows.Forms.SplitContainer
    Friend WithEvents lstvSendBox As System.Windows.Forms.ListView
    Friend WithEvents colhSendBoxStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhSendBoxTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhSendBoxSubject As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhSendBoxDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhSendBoxSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtSendBoxPreview As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These menu items live in their owning strip's Items or DropDownItems collection, not in
    ''' Controls. A Click handler bound through WithEvents fires only for the item instance the
    ''' field currently references.
    ''' </summary>
    Friend WithEvents tsmiToolReceive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolAttachedFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolAllowList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolOption As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or shown explicitly. Declaring the field alone attaches it to nothing.
    ''' </summary>
    Friend WithEvents cmsMailItem As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsiMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabpLog As System.Windows.Forms.TabPage
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents tsmiToolReceiveBox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolDeleteBox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolSendBox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlReceive As System.Windows.Forms.Panel
    Friend WithEvents pnlSend As System.Windows.Forms.Panel
    Friend WithEvents pnlAttachedFile As System.Windows.Forms.Panel
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents pnlAllowList As System.Windows.Forms.Panel
    Friend WithEvents pnlOption As System.Windows.Forms.Panel
    Friend WithEvents chkAllowListEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents pnlAllowListContainer As System.Windows.Forms.Panel
    Friend WithEvents chkAllowListDeleteOverlap As System.Windows.Forms.CheckBox
    Friend WithEvents lblAllowList As System.Windows.Forms.Label
    Friend WithEvents lstAllowList As System.Windows.Forms.ListBox
    Friend WithEvents btnAllowListEdit As System.Windows.Forms.Button
    Friend WithEvents btnAllowListAdd As System.Windows.Forms.Button
    Friend WithEvents btnAllowListDelete As System.Windows.Forms.Button
    Friend WithEvents tsmiToolOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tss20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblLogDir As System.Windows.Forms.Label
    Friend WithEvents btnOpenLogDir As System.Windows.Forms.Button
    Friend WithEvents tssHelp01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiHelpRegist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelpActivation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelpFeedBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssHelp02 As System.Windows.Forms.ToolStripSeparator

#Region "Variable"
    ''' <summary>
    ''' DateTime subtraction ignores Kind, so an elapsed time computed from this value is only right
    ''' if the other operand uses the same Kind.
    ''' </summary>
    Private cmnStartTime As DateTime
    ''' <summary>
    ''' This field is not initialized here, so it starts as FormWindowState.Normal, the enum's zero
    ''' value, until code assigns it.
    ''' </summary>
    Private cmnWindowStateBeforeMinimized As System.Windows.Forms.FormWindowState
    ''' <summary>
    ''' These path and file name strings start as Nothing. Calling an instance member such as Length
    ''' or Trim on one before it is assigned throws a NullReferenceException.
    ''' </summary>
    Private cmnMailDir As String
    Private cmnMailReceiveDir As String
    Private cmnMailDeleteDir As String
    Private cmnMailSendDir As String
    Private cmnLogFilename As String
    '----------「Version 1.0」----------
    'ライセンス対応
    '----------ここまで----------
#End Region

End Class
#End Region
