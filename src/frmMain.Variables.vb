' Declares the form's shared settings and state (product name and version, busy and abort flags, a
' splitter token, a log line limit and license-check settings), followed by the constructor and
' disposal.
Imports macroya.macroyalib_lm

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " 変数定義 "
    Private cmnUserInfoCode As String = ""
    Private cmnSoftwareName As String = "メールでファイル転送"
    Private cmnVersion As String = My.Application.Info.Version.ToString 'バージョン
    Private cmnCopyrightYear As String = "2012"   '著作年
    Private cmnSupportUrl As String = "http://support.example/manual/ftmail/"   'サポートURL
    Private cmnBusy_Timer As Boolean = False
    Private cmnBusy_Mail As Boolean = False
    Private cmnBusy_Search As Boolean = False
    Private cmnAbort As Boolean = False
    Private cmnSplitter As String = "%%"
    Private cmnLogLineCount As Integer = 1000

#Region "ライセンスキー対応 (2011/09/01)"

    ''' <summary>
    ''' Built from the startup folder, so the executable is expected beside the application.
    ''' </summary>
    Private cmn_lm_path As String = Application.StartupPath & "\macroyalm.exe"
    Private cmn_lm_result As _lmResult = -1
    Private cmn_lm_launch As Boolean = False
    Private cmn_lm_dev_id As String = "macroya"
    Private cmn_lm_sw_id As Integer = 101
    ''' <summary>
    ''' Field initializers run in declaration order, so cmnSoftwareName is already set when this
    ''' copies it.
    ''' </summary>
    Private cmn_lm_sw_name As String = cmnSoftwareName
    Private cmn_lm_md5 As String = "YOUR_LICENSE_MD5"
    Private cmn_lm_itvl As Integer = 24
    Private cmn_lm_term As Integer = 30
    Private cmn_lm_trial As Integer = 7

#End Region

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base Dispose still runs if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
