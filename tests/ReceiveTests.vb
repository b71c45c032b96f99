' Receiving and answering the requests, against the local mail server (tests/run starts it).
Public Class ReceiveTests

    Private Function NewMailForm(ParamArray strFiles() As String) As FTMail.frmMain
        Dim frm As FTMail.frmMain = NewForm()
        UseMailServer(frm)
        Dim strFolder As String = NewDir()
        For I As Integer = 0 To strFiles.Length - 1 Step 2
            File.WriteAllBytes(Path.Combine(strFolder, strFiles(I)), New Byte(CInt(strFiles(I + 1)) - 1) {})
        Next
        frm.lstSearchFolder.Items.Add(strFolder)
        Return frm
    End Function

    Private Shared Function AttachmentNames(ByVal msg As MimeKit.MimeMessage) As String()
        Return msg.Attachments.Select(Function(part) CType(part, MimeKit.MimePart).FileName).OrderBy(Function(strName) strName).ToArray
    End Function

    <Fact>
    Public Sub SearchFiles_AnswerWithMatchingFile_FiledInBoxesAndLog()
        Using frm As FTMail.frmMain = NewMailForm("Report_2026.txt", "10", "report_old.csv", "10", "other.txt", "10")
            Dim strLogDir As String = NewDir()
            frm.chkSaveLog.Checked = True
            frm.txtLogDir.Text = strLogDir
            frm.btnApply.PerformClick()
            SendRequest("search_files", "REPORT" & vbCrLf & vbCrLf & ".txt")
            frm.tsbtnReceive.PerformClick()

            Dim msg As MimeKit.MimeMessage = Assert.Single(Answers(1))
            Assert.Equal({"Report_2026.txt"}, AttachmentNames(msg))
            Assert.Equal("FTMail answer", msg.Subject)
            Assert.Contains("Keyword: REPORT", msg.TextBody)
            Assert.Equal("返信済", Assert.Single(frm.lstvReceiveBox.Items.Cast(Of ListViewItem)).Text)
            Assert.Equal(UserAddress, Assert.Single(frm.lstvSendBox.Items.Cast(Of ListViewItem)).SubItems(1).Text)
            Assert.Contains("返信しました。", frm.txtLog.Text)
            Assert.Contains("返信しました。", File.ReadAllText(Path.Combine(strLogDir, Now.ToString("yyyyMMdd") & "_log.txt")))
            Assert.True(frm.tsbtnReceive.Enabled)

            ' With the folder box empty, the log goes to the default folder.
            frm.txtLogDir.Text = ""
            frm.btnApply.PerformClick()
            Dim fiDefaultLog As New FileInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Log", Now.ToString("yyyyMMdd") & "_log.txt"))
            Dim lngBefore As Long = If(fiDefaultLog.Exists, fiDefaultLog.Length, 0)
            frm.tsbtnReceive.PerformClick()
            fiDefaultLog.Refresh()
            Assert.True(fiDefaultLog.Exists AndAlso fiDefaultLog.Length > lngBefore)
        End Using
    End Sub

    <Fact>
    Public Sub SendFiles_ExistingAttached_EveryMissingListed()
        Using frm As FTMail.frmMain = NewMailForm("a.txt", "10")
            Dim strExisting As String = Path.Combine(frm.lstSearchFolder.Items(0), "a.txt")
            SendRequest("SEND_FILES", strExisting & vbCrLf & "/no/such/1.txt" & vbCrLf & "/no/such/2.txt" & vbCrLf & "/no/such/3.txt")
            frm.tsbtnReceive.PerformClick()

            Dim msg As MimeKit.MimeMessage = Assert.Single(Answers(1))
            Assert.Equal({"a.txt"}, AttachmentNames(msg))
            Assert.Contains("存在しないファイル ( 3 個 )", msg.TextBody)
            For Each strMissing As String In {"/no/such/1.txt", "/no/such/2.txt", "/no/such/3.txt"}
                Assert.Contains(strMissing, msg.TextBody)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GetDirInfo_ListsFolders_GetSettingsNotAnsweredInFreeEdition_UnknownNotAnswered()
        Using frm As FTMail.frmMain = NewMailForm()
            SendRequest("GET_DIRINFO", "")
            SendRequest("GET_SETTINGS", "")
            SendRequest("hello", "")
            frm.tsbtnReceive.PerformClick()

            Dim msg As MimeKit.MimeMessage = Assert.Single(Answers(1))
            Assert.Contains("Dir: " & frm.lstSearchFolder.Items(0), msg.TextBody)
            Assert.Equal({"返信済", "拒否", "不明"}, frm.lstvReceiveBox.Items.Cast(Of ListViewItem).Select(Function(lstvItem) lstvItem.Text).OrderBy(Function(s) s <> "返信済").ThenBy(Function(s) s <> "拒否"))
        End Using
    End Sub

    <Fact>
    Public Sub SenderNotOnAllowList_FiledRefused_NotAnswered()
        Using frm As FTMail.frmMain = NewMailForm("report.txt", "10")
            frm.chkAllowListEnabled.Checked = True
            frm.lstAllowList.Items.Add("friend@example.org")
            SendRequest("SEARCH_FILES", "report")
            frm.tsbtnReceive.PerformClick()

            Assert.Empty(Answers(0))
            Assert.Empty(frm.lstvReceiveBox.Items)
            Assert.Equal("拒否", Assert.Single(frm.lstvDeleteBox.Items.Cast(Of ListViewItem)).Text)
        End Using
    End Sub

    <Fact>
    Public Sub AttachmentLimits_PerFileListed_TotalListOnly_TotalSplit()
        Dim intMB As Integer = 1024 * 1024
        Using frm As FTMail.frmMain = NewMailForm("big.bin", CStr(6 * intMB), "part1.dat", CStr(3 * intMB), "part2.dat", CStr(3 * intMB))
            ' The free edition's limits: 5 MB a file and 5 MB in all.
            SendRequest("SEARCH_FILES", "big")
            frm.tsbtnReceive.PerformClick()
            Dim msg As MimeKit.MimeMessage = Assert.Single(Answers(1))
            Assert.Empty(AttachmentNames(msg))
            Assert.Contains("ファイルサイズ超過分 ( 1 個", msg.TextBody)

            SendRequest("SEARCH_FILES", "part")
            frm.tsbtnReceive.PerformClick()
            msg = Answers(2)(1)
            Assert.Empty(AttachmentNames(msg))
            Assert.Contains("part1.dat", msg.TextBody)
            Assert.Contains("part2.dat", msg.TextBody)

            frm.radAttachedLimitOverSeparate.Checked = True
            SendRequest("SEARCH_FILES", "part")
            frm.tsbtnReceive.PerformClick()
            Dim msgs() As MimeKit.MimeMessage = Answers(4).Skip(2).ToArray
            Assert.Equal({"part1.dat", "part2.dat"}, msgs.SelectMany(AddressOf AttachmentNames).OrderBy(Function(s) s))
            Assert.All(msgs, Sub(m) Assert.Single(m.Attachments))
        End Using
    End Sub

    <Fact>
    Public Sub LeftOnServer_NotFiledTwice_NotLeft_Deleted()
        Using frm As FTMail.frmMain = NewMailForm("report.txt", "10")
            SendRequest("SEARCH_FILES", "report")
            frm.tsbtnReceive.PerformClick()
            frm.tsbtnReceive.PerformClick()
            Assert.Single(Answers(1))
            Assert.Single(frm.lstvReceiveBox.Items)
            Assert.Single(Mails(PcAddress))

            frm.chkReceiveRemain.Checked = False
            SendRequest("SEARCH_FILES", "report")
            frm.tsbtnReceive.PerformClick()
            Assert.Equal(2, Answers(2).Length)
            Assert.Equal(2, frm.lstvReceiveBox.Items.Count)
            Assert.Single(Mails(PcAddress))
        End Using
    End Sub

End Class
