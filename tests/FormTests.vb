' The main form without mail: start, settings, mail boxes, and the rules of the lists.
Public Class FormTests

    <Fact>
    Public Sub Start_ShowsTabsAndPages_ToolMenuSelectsTab()
        ' NewForm() resets the settings, points the mail folder at a new empty directory, shows
        ' the form and pumps messages once. Start-up work has therefore run before any of the
        ' asserts.
        Using frm As FTMail.frmMain = NewForm()
            Assert.Equal({"受信箱", "削除箱", "送信箱", "ログ", "設定"}, frm.tabMain.TabPages.Cast(Of TabPage).Select(Function(tabp) tabp.Text))
            Assert.Equal({"受信", "送信", "添付ファイル", "検索", "許可リスト", "オプション"}, frm.tabSettings.TabPages.Cast(Of TabPage).Select(Function(tabp) tabp.Text))
            ' NewDir created the mail folder empty, so a Send subfolder here can only have come
            ' from the form's start-up.
            Assert.True(Directory.Exists(Path.Combine(FTMail.My.MySettings.Default.strMailDir, "Send")))

            frm.tsmiToolSendBox.PerformClick()
            Assert.Same(frm.tabpSendBox, frm.tabMain.SelectedTab)
            ' The allow list sits on an inner tab, so this one menu item must switch both the
            ' outer tab to the settings page and the inner tab.
            frm.tsmiToolAllowList.PerformClick()
            Assert.Same(frm.tabpSettings, frm.tabMain.SelectedTab)
            Assert.Same(frm.tabpAllowList, frm.tabSettings.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_Apply_SurviveNewStart()
        Dim strFolder As String = NewDir()
        Using frm As FTMail.frmMain = NewForm()
            frm.txtPopServer.Text = "pop.example.test"
            ' Two entries are added so the restart also proves that their order is kept.
            frm.lstSearchFolder.Items.Add(strFolder)
            frm.lstSearchFolder.Items.Add(strFolder & "2")
            frm.chkAllowListEnabled.Checked = True
            frm.btnApply.PerformClick()
        End Using
        ' NewForm(False) skips the reset, so this form reads what btnApply stored. The Using block
        ' above has already disposed the first form.
        Using frm As FTMail.frmMain = NewForm(False)
            Assert.Equal("pop.example.test", frm.txtPopServer.Text)
            Assert.Equal({strFolder, strFolder & "2"}, frm.lstSearchFolder.Items.Cast(Of String))
            ' The checkbox is not read directly. The enabled panel shows that the stored flag was
            ' applied on load.
            Assert.True(frm.pnlAllowListContainer.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_ExportThenImport_BringsValuesBack_FreeEditionAppliesAgain()
        Using frm As FTMail.frmMain = NewForm()
            frm.txtSmtpServer.Text = "smtp.example.test"
            frm.btnApply.PerformClick()
            ' CallPrivate reaches members by reflection, so renaming fstrGetSettingsXml or
            ' pSetSettingsXml breaks this test only at run time.
            Dim strXml As String = CallPrivate(frm, "fstrGetSettingsXml")

            frm.txtSmtpServer.Text = "other.example.test"
            frm.btnApply.PerformClick()
            ' The exported XML is edited to switch on compact attachments, an option the free
            ' edition locks off.
            CallPrivate(frm, "pSetSettingsXml", strXml.Replace("<blnAttachedCompact>false<", "<blnAttachedCompact>true<"))

            Assert.Equal("smtp.example.test", frm.txtSmtpServer.Text)
            Assert.Equal("smtp.example.test", FTMail.My.MySettings.Default.strSmtpServer)
            ' The imported value is kept in the settings, while the checkbox below stays off. So
            ' after the import the free-edition limits are laid over the form again.
            Assert.True(FTMail.My.MySettings.Default.blnAttachedCompact)
            Assert.False(frm.chkAttachedCompact.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ViewMenuAndClose_SavedToSettings()
        ' There is no Using block because btnClose itself must dispose the form, which is checked
        ' right after.
        Dim frm As FTMail.frmMain = NewForm()
        frm.tsmiViewTopMost.PerformClick()
        frm.tsmiViewNotifyIcon.PerformClick()
        Assert.True(frm.TopMost)
        Assert.False(frm.niStandard.Visible)
        frm.Left = 123
        ' Left is changed just before closing, so the saved 123 proves the position is written at
        ' close time.
        frm.btnClose.PerformClick()
        Assert.True(frm.IsDisposed)
        With FTMail.My.MySettings.Default
            Assert.True(.blnViewTopMost)
            Assert.False(.blnViewNotifyIcon)
            Assert.Equal(123, .intFormLeft)
        End With
    End Sub

    <Fact>
    Public Sub HelpAndOpenMailFolder_HandedToDesktopOpener()
        Dim strRecord As String = Path.Combine(NewDir(), "opened.txt")
        Dim strScript As String = Path.Combine(NewDir(), "browser.sh")
        ' The script appends its first argument to the record file as one line per call, so two
        ' opens leave two lines in call order.
        File.WriteAllText(strScript, "echo ""$1"" >> " & strRecord & vbLf)
        ' BROWSER points at the script, so whatever the form hands over to be opened is recorded
        ' instead of launched.
        Environment.SetEnvironmentVariable("BROWSER", "sh " & strScript)
        FTMail.My.MySettings.Default.Reset()    ' the default mail folder, whose path is built with a backslash
        Using frm As FTMail.frmMain = NewForm(False)
            frm.tsmiHelpHelp.PerformClick()
            ' The opener runs as a separate process, so the test polls with WaitFor rather than
            ' checking at once.
            WaitFor(Function() File.Exists(strRecord))
            frm.tsmiToolOpenFolder.PerformClick()
            WaitFor(Function() File.ReadAllLines(strRecord).Length = 2)
            ' The expected folder is built with Path.Combine on this platform, although the
            ' default setting is built with a backslash.
            Dim strMailDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Mail")
            Assert.Equal({"http://support.example/manual/ftmail/", strMailDir}, File.ReadAllLines(strRecord))
            Assert.True(frm.Visible)
        End Using
        Environment.SetEnvironmentVariable("BROWSER", Nothing)
    End Sub

    <Fact>
    Public Sub Start_LicenceRefused_RunsFreeEdition()
        ' The licence check refuses here, so the form runs as the free edition. In that edition
        ' compact attachments are off and locked, both size limits are 5, and sending settings by
        ' mail and the abort password are locked.
        Using frm As FTMail.frmMain = NewForm()
            Assert.False(frm.chkAttachedCompact.Checked)
            Assert.False(frm.chkAttachedCompact.Enabled)
            Assert.Equal(5D, frm.nudAttachedLimitSize.Value)
            Assert.Equal(5D, frm.nudAttachedLimitSizeAll.Value)
            Assert.False(frm.chkSendSettingsByMail.Enabled)
            Assert.False(frm.chkAbortPassword.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Boxes_ItemFile_ListedPreviewedMovedAndDeleted()
        FTMail.My.MySettings.Default.Reset()
        Dim strMailDir As String = NewDir()
        FTMail.My.MySettings.Default.strMailDir = strMailDir
        ' The text has no Date header, so the fourth column's date-time can only come from the
        ' yyyyMMdd-HHmmss stamp before the underscore in this name.
        Dim strName As String = "20261215-093005_abc123.txt"
        Dim strText As String = "Mail-Id: abc123" & vbCrLf & "From: <me@example.org>" & vbCrLf & "Subject: SEARCH_FILES" & vbCrLf & _
                                "Status: 返信済" & vbCrLf & vbCrLf & "report" & vbCrLf
        Directory.CreateDirectory(Path.Combine(strMailDir, "Receive"))
        ' The file is written before the form exists, so the receive box must be filled from disk
        ' at start-up.
        File.WriteAllText(Path.Combine(strMailDir, "Receive", strName), strText)

        Using frm As FTMail.frmMain = NewForm(False)
            Dim lstvItem As ListViewItem = Assert.Single(frm.lstvReceiveBox.Items.Cast(Of ListViewItem))
            ' The other columns come from the headers: Status as written, the From address without
            ' its angle brackets, and Subject.
            Assert.Equal({"返信済", "me@example.org", "SEARCH_FILES", "2026/12/15 09:30:05"}, lstvItem.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(si) si.Text))
            lstvItem.Selected = True
            ' DoEvents lets the selection handler run and fill the preview with the whole file
            ' text, headers included.
            Application.DoEvents()
            Assert.Equal(strText, frm.txtReceiveBoxPreview.Text)

            ' Moving changes both the lists and the disk: the file leaves Receive and lands in
            ' Delete under the same name.
            frm.tsbtnMove.PerformClick()
            Assert.Empty(frm.lstvReceiveBox.Items)
            Assert.Single(frm.lstvDeleteBox.Items)
            Assert.True(File.Exists(Path.Combine(strMailDir, "Delete", strName)))
            Assert.False(File.Exists(Path.Combine(strMailDir, "Receive", strName)))

            frm.tsmiToolDeleteBox.PerformClick()
            Application.DoEvents()
            frm.lstvDeleteBox.Items(0).Selected = True
            Dim fldBusy As Reflection.FieldInfo = GetType(FTMail.frmMain).GetField("cmnBusy_Mail", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            fldBusy.SetValue(frm, True)     ' a receive run pumps key presses while it writes the status bar
            CallPrivate(frm, "ListView_KeyDown", frm.lstvDeleteBox, New KeyEventArgs(Keys.Delete))
            ' While cmnBusy_Mail is set, the Delete key is ignored, so the item and its file stay.
            Assert.Single(frm.lstvDeleteBox.Items)
            fldBusy.SetValue(frm, False)
            CallPrivate(frm, "ListView_KeyDown", frm.lstvDeleteBox, New KeyEventArgs(Keys.Delete))
            Assert.Empty(frm.lstvDeleteBox.Items)
            Assert.False(File.Exists(Path.Combine(strMailDir, "Delete", strName)))
        End Using
    End Sub

    <Fact>
    Public Sub Overlap_ContainedAndEqualEntries_CaseIgnored()
        ' The form is never shown, because these tests only call its private list helpers.
        Using frm As New FTMail.frmMain
            Dim lst As ListBox = NewList("C:\Data", "D:\Work")
            Assert.Equal("C:\Data", CallPrivate(frm, "fstrOverlapListItem", lst, "c:\data\sub", True, Nothing))
            Assert.Equal("C:\Data", CallPrivate(frm, "fstrOverlapListItem", lst, "c:\data", True, Nothing))
            ' The third argument decides whether an equal entry counts as an overlap. Entries
            ' containing the path count either way, and case is ignored.
            Assert.Equal("", CallPrivate(frm, "fstrOverlapListItem", lst, "c:\data", False, Nothing))
            ' Entries named in the fourth argument are skipped, so the only containing entry is
            ' passed over and nothing is returned.
            Assert.Equal("", CallPrivate(frm, "fstrOverlapListItem", lst, "c:\data\sub", True, New String() {"C:\DATA"}))
            Assert.Equal("", CallPrivate(frm, "fstrOverlapListItem", lst, "E:\Data", True, Nothing))

            lst = NewList("C:\Data\Sub", "c:\data", "D:\Work", "C:\DATA\other")
            ' Entries lying under another entry are dropped whatever their case, and the covering
            ' entry keeps its own spelling.
            CallPrivate(frm, "pDeleteOverlap", lst, False)
            Assert.Equal({"c:\data", "D:\Work"}, lst.Items.Cast(Of String))

            lst = NewList("C:\Data", "D:\Work", "c:\data")
            CallPrivate(frm, "pDeleteOverlap", lst, False)
            ' Of two entries that differ only in case, the earlier one is kept.
            Assert.Equal({"C:\Data", "D:\Work"}, lst.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub AllowList_AddressEntryDomainEntryAndListOff()
        Using frm As New FTMail.frmMain
            Dim lst As ListBox = NewList("Friend@Example.org", "example.net")
            ' An entry with an at sign must match the whole address, ignoring case.
            Assert.True(CallPrivate(frm, "fblnCheckMailAddress", True, "friend@example.org", lst, False))
            Assert.False(CallPrivate(frm, "fblnCheckMailAddress", True, "other@example.org", lst, False))
            Assert.True(CallPrivate(frm, "fblnCheckMailAddress", True, "anyone@Example.NET", lst, False))
            Assert.False(CallPrivate(frm, "fblnCheckMailAddress", True, "me@example.com", lst, False))
            ' An entry without an at sign is a domain, and it must equal the whole part after the
            ' at sign, so longer or prefixed domains fail.
            Assert.False(CallPrivate(frm, "fblnCheckMailAddress", True, "me@example.net.evil.test", lst, False))
            Assert.False(CallPrivate(frm, "fblnCheckMailAddress", True, "me@notexample.net", lst, False))
            ' With the first argument False the list is off, and any address passes.
            Assert.True(CallPrivate(frm, "fblnCheckMailAddress", False, "me@example.com", lst, False))
        End Using
    End Sub

End Class
