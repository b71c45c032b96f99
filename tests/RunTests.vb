' The periodic receiving: 開始 and 停止, against the local mail server (tests/run starts it).
Public Class RunTests

    <Fact>
    Public Sub Start_ReceivesEveryInterval_Stop_ReceivesNoMore()
        Using frm As FTMail.frmMain = NewForm()
            UseMailServer(frm)
            Dim strFolder As String = NewDir()
            File.WriteAllText(Path.Combine(strFolder, "report.txt"), "report")
            frm.lstSearchFolder.Items.Add(strFolder)
            frm.nudReceiveInterval.Value = 1
            SendRequest("SEARCH_FILES", "report")

            frm.tsmiFileStart.PerformClick()
            Assert.False(frm.pnlReceive.Enabled)
            Assert.False(frm.tsmiFileStart.Enabled)
            Assert.NotEqual("", frm.tsslStartDateTime.Text)
            WaitFor(Function() Mails(UserAddress).Length = 1)
            WaitFor(Function() frm.tsslRemainTime.Text <> "")

            frm.tsmiFileStop.PerformClick()
            Assert.True(frm.pnlReceive.Enabled)
            Assert.Equal("", frm.tsslStartDateTime.Text)
            SendRequest("SEARCH_FILES", "report")
            Dim datEnd As DateTime = Now.AddSeconds(3)
            WaitFor(Function() Now > datEnd)
            Assert.Single(Mails(UserAddress))
            Assert.Single(frm.lstvReceiveBox.Items)
        End Using
    End Sub

End Class
