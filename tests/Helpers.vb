' Helpers of the tests: a fresh main form, the form's private members, and the local mail server
' (stubs/mailserver.sh, started by tests/run with the mailboxes named below).
Public Module Helpers

    Public ReadOnly MailServerDir As String = If(Environment.GetEnvironmentVariable("FTMAIL_MAILSERVER"), "/tmp/ftmail-mailserver")
    Public Const PcAddress As String = "pc@example.com"
    Public Const UserAddress As String = "me@example.org"

    ''' <summary>A new main form, shown; by default on settings reset to their defaults and a new mail folder.</summary>
    Public Function NewForm(Optional ByVal blnReset As Boolean = True) As FTMail.frmMain
        If blnReset Then
            Global.FTMail.My.MySettings.Default.Reset()
            Global.FTMail.My.MySettings.Default.strMailDir = NewDir()
        End If
        Dim frm As New FTMail.frmMain
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Public Function NewDir() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function

    Public Function CallPrivate(ByVal frm As FTMail.frmMain, ByVal strName As String, ParamArray args() As Object) As Object
        Return GetType(FTMail.frmMain).InvokeMember(strName, Reflection.BindingFlags.InvokeMethod Or Reflection.BindingFlags.NonPublic Or _
                                                    Reflection.BindingFlags.Instance, Nothing, frm, args)
    End Function

    Public Function NewList(ParamArray strItems() As String) As ListBox
        Dim lst As New ListBox
        lst.Items.AddRange(strItems)
        Return lst
    End Function

    ''' <summary>Pumps the form's messages until the condition holds; fails after the seconds given.</summary>
    Public Sub WaitFor(ByVal fnCondition As Func(Of Boolean), Optional ByVal intSeconds As Integer = 20)
        Dim datEnd As DateTime = Now.AddSeconds(intSeconds)
        Do Until fnCondition()
            If Now > datEnd Then Assert.Fail("timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Points the form's receive and send settings at the local mail server, mailbox of the PC.</summary>
    Public Sub UseMailServer(ByVal frm As FTMail.frmMain)
        For Each strDir As String In Directory.GetDirectories(Path.Combine(MailServerDir, "mail"))
            For Each strFile As String In MailFiles(strDir)
                File.Delete(strFile)
            Next
        Next
        frm.txtPopServer.Text = "127.0.0.1"
        frm.txtPopPort.Text = "110"
        frm.txtPopAccount.Text = PcAddress
        frm.txtPopPassword.Text = "secret"
        frm.txtSmtpServer.Text = "127.0.0.1"
        frm.txtSmtpPort.Text = "587"
        frm.txtSendFrom.Text = PcAddress
        frm.txtSendTitle.Text = "FTMail answer"
    End Sub

    Private Function MailFiles(ByVal strMailbox As String) As String()
        Return {"new", "cur"}.Where(Function(strSub) Directory.Exists(Path.Combine(strMailbox, strSub))) _
                             .SelectMany(Function(strSub) Directory.GetFiles(Path.Combine(strMailbox, strSub))).OrderBy(Function(strFile) strFile).ToArray
    End Function

    ''' <summary>The mails in the mailbox of the address, oldest first.</summary>
    Public Function Mails(ByVal strAddress As String) As MimeKit.MimeMessage()
        Dim strMailbox As String = Path.Combine(MailServerDir, "mail", strAddress)
        If Not Directory.Exists(strMailbox) Then Return {}
        Return MailFiles(strMailbox).Select(Function(strFile) MimeKit.MimeMessage.Load(strFile)).OrderBy(Function(msg) msg.Date).ToArray
    End Function

    ''' <summary>Sends a request to the PC's mailbox and waits until it is there.</summary>
    Public Sub SendRequest(ByVal strSubject As String, ByVal strBody As String, Optional ByVal strFrom As String = UserAddress)
        Dim intBefore As Integer = Mails(PcAddress).Length
        Using smtp As New Net.Mail.SmtpClient("127.0.0.1", 25)
            smtp.Send(strFrom, PcAddress, strSubject, strBody)
        End Using
        WaitFor(Function() Mails(PcAddress).Length > intBefore)
    End Sub

    ''' <summary>Waits until the user's mailbox holds the number of answers, then a little longer, and returns them.</summary>
    Public Function Answers(ByVal intCount As Integer) As MimeKit.MimeMessage()
        WaitFor(Function() Mails(UserAddress).Length >= intCount)
        Threading.Thread.Sleep(2000)
        Return Mails(UserAddress)
    End Function

End Module
