' Holds the main window's command handlers. Menu and toolbar clicks switch tabs, open folders or
' help, check the licence, and start or stop periodic receiving through two timers. Each item in
' the three mail lists (receive, delete, send boxes) is stored as a file or folder under
' cmnMailDir, so the move and delete handlers map each list view to its directory, change the disk
' first and then update the list. The shared flags cmnBusy_Timer and cmnBusy_Mail block the
' context menu, the Delete key and tab button changes while a receive runs, and cmnAbort asks a
' running receive to stop. Settings move between My.Settings and the controls on load, on close
' and through XML import and export, and frmMain_Load must set the mail directories before the
' lists are filled or a run is started.
Imports System.IO
Imports System.Xml.XPath
Imports Ionic.Zip
Imports macroya
Imports macroya.macroyalib_lm


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the mail root folder through pOpenWithShell; any failure, such as a missing folder, is
    ''' shown in a message box instead of ending the program.
    ''' </summary>
    Private Sub tsmiToolOpenFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiToolOpenFolder.Click
        Try
            pOpenWithShell(cmnMailDir)
        Catch ex As Exception
            MessageBox.Show(ex.Message, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all ten tool menu items and picks the target page by comparing the
    ''' sender's Name with each item's Name.
    ''' </summary>
    Private Sub tsmiToolTabItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiToolReceiveBox.Click, tsmiToolDeleteBox.Click, tsmiToolSendBox.Click, tsmiToolLog.Click, tsmiToolReceive.Click, tsmiToolSend.Click, tsmiToolAttachedFile.Click, tsmiToolSearch.Click, tsmiToolAllowList.Click, tsmiToolOption.Click
        Try
            ' Implicit conversion from Object; the Handles list guarantees the sender is one of
            ' the listed ToolStripMenuItems.
            Dim tsmiTool As ToolStripMenuItem = sender

            Select Case tsmiTool.Name
                Case tsmiToolReceiveBox.Name
                    tabMain.SelectedTab = tabpReceiveBox
                Case tsmiToolDeleteBox.Name
                    tabMain.SelectedTab = tabpDeleteBox
                Case tsmiToolSendBox.Name
                    tabMain.SelectedTab = tabpSendBox
                Case tsmiToolLog.Name
                    tabMain.SelectedTab = tabpLog
                ' Any item not matched above is one of the six settings items, so the settings tab
                ' is shown first and the inner Select then picks its page.
                Case Else
                    tabMain.SelectedTab = tabpSettings

                    Select Case tsmiTool.Name
                        Case tsmiToolReceive.Name
                            tabSettings.SelectedTab = tabpReceive
                        Case tsmiToolSend.Name
                            tabSettings.SelectedTab = tabpSend
                        Case tsmiToolAttachedFile.Name
                            tabSettings.SelectedTab = tabpAttachedFile
                        Case tsmiToolSearch.Name
                            tabSettings.SelectedTab = tabpSearch
                        Case tsmiToolAllowList.Name
                            tabSettings.SelectedTab = tabpAllowList
                        Case tsmiToolOption.Name
                            tabSettings.SelectedTab = tabpOption
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiHelpHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click, tsmiHelpHelp.Click
        pOpenWithShell(cmnSupportUrl)
    End Sub
    ''' <summary>
    ''' URL またはフォルダを既定のプログラムで開きます。Unix では \ を / にして xdg-open に渡します。
    ''' </summary>
    Private Sub pOpenWithShell(ByVal strPath As String)
        ' The path is wrapped in quotes so spaces stay one argument, and backslashes become
        ' slashes because paths such as cmnMailDir & "\Receive" are built with Windows separators;
        ' for example "/home/u/Mail\Receive" becomes "/home/u/Mail/Receive".
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & strPath.Replace("\", "/") & """")
        Else
            ' Relies on shell execution, so a URL opens in the default browser and a folder opens
            ' in the file manager.
            Process.Start(strPath)
        End If
    End Sub
    Private Sub tsmiHelpRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHelpRegist.Click
        Try
            ' Runs cmn_lm_path as a program in a normal, focused window without waiting, so the
            ' form stays responsive while it is open.
            Shell(cmn_lm_path, AppWinStyle.NormalFocus, False)
        Catch ex As Exception
            Dim strMessage As String = ex.Message
            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ライセンスを確認し、その結果を返します。
    ''' </summary>
    Private Function fenmActivation() As _lmResult
        ' Every argument is a shared cmn_lm_ value or a literal. The returned _lmResult is what
        ' frmMain_Load stores in cmn_lm_result and what pRefreshSettings compares with
        ' lm_Registered.
        Return fenmActivation_lm(cmn_lm_path _
                                 , cmn_lm_dev_id _
                                 , cmn_lm_sw_id _
                                 , cmn_lm_sw_name _
                                 , cmn_lm_md5 _
                                 , _lmResult.lm_Unknown _
                                 , cmn_lm_trial _
                                 , cmn_lm_term _
                                 , _lmResult_noRegist.noRegist_regist _
                                 , False _
                                 , False _
                                 , True _
                                 , True _
                                 , False _
                                 )
    End Function
    ''' <summary>
    ''' A manual licence check that only asks for registration when the result is lm_Error. It does
    ''' not assign cmn_lm_result, so the free-edition limits stay as they were decided at start.
    ''' </summary>
    Private Sub tsmiHelpActivation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiHelpActivation.Click
        Try
            If fenmActivation() = _lmResult.lm_Error Then

                Dim message As String = "ライセンス登録を行ってください。"
                MessageBox.Show(message, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiHelpFeedBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiHelpFeedBack.Click
        Try
            ' Passes the same path and ids that fenmActivation uses.
            pShowFeedbackDialog_lm(cmn_lm_path, cmn_lm_dev_id, cmn_lm_sw_id)
        Catch ex As Exception
            MessageBox.Show(ex.Message, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHelpAbout.Click
        Try
            ' Shown modally with Me as owner, so the main window stays blocked until the dialog
            ' closes.
            Dim dlgAbout As New dlgAbout_v3(cmnSoftwareName, cmnVersion, cmnCopyrightYear, "http://www.vendor-site.example/")
            dlgAbout.ShowDialog(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Cancels the item context menu when nothing is selected in the current mailbox list, or while
    ''' a timer run or a mail operation is busy, so Move and Delete from the menu cannot act on an
    ''' empty selection or on lists that are being changed.
    ''' </summary>
    Private Sub cmsMailItem_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsMailItem.Opening
        Dim lstv As ListView = Nothing

        Select Case tabMain.SelectedTab.Name
            Case tabpReceiveBox.Name
                lstv = lstvReceiveBox
            Case tabpDeleteBox.Name
                lstv = lstvDeleteBox
            Case tabpSendBox.Name
                lstv = lstvSendBox
        End Select

        ' The two checks set Cancel independently; either one alone is enough to keep the menu
        ' closed.
        If lstv.SelectedItems.Count = 0 Then
            e.Cancel = True
        End If

        If cmnBusy_Timer = True OrElse cmnBusy_Mail = True Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' A single manual receive. After the settings check, it disables start, receive, move and
    ''' delete, shows the busy icon, and then reuses the test-receive button's handler with the same
    ''' EventArgs.
    ''' </summary>
    Private Sub tsbtnReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnReceive.Click
        ' When the settings are invalid, nothing is changed and no receive happens.
        If fblnCheckSettings() = False Then
            Exit Sub
        End If

        Dim blnEnabled As Boolean = False
        tsbtnStart.Enabled = blnEnabled
        tsbtnReceive.Enabled = blnEnabled
        tsbtnMove.Enabled = blnEnabled
        tsbtnDelete.Enabled = blnEnabled
        niStandard.Icon = My.Resources.ni_busy

        btnTestReceiveMail_Click(btnTestReceiveMail, e)
    End Sub
    ''' <summary>
    ''' Moves the selected items between the receive and delete boxes. The direction follows the
    ''' current tab, and any other tab has no move target.
    ''' </summary>
    Private Sub tsbtnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnMove.Click, cmsiMove.Click
        pWriteStatusLabel(tsslMain, "メールアイテムの移動中")

        Dim lstvFrom As ListView
        Dim lstvTo As ListView
        Select Case tabMain.SelectedTab.Name
            Case tabpReceiveBox.Name
                lstvFrom = lstvReceiveBox
                lstvTo = lstvDeleteBox
            Case tabpDeleteBox.Name
                lstvFrom = lstvDeleteBox
                lstvTo = lstvReceiveBox
            Case Else
                Exit Sub
        End Select

        With lstvFrom
            If .SelectedItems.Count = 0 Then
                Dim strMessage As String = "アイテムが選択されていません。"
                MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Dim lstIndexs As New ArrayList

                For I As Integer = 0 To .SelectedItems.Count - 1
                    ' Index values are copied out first, because removing items later would change
                    ' the SelectedItems collection itself.
                    lstIndexs.Add(.SelectedItems(I).Index)
                Next

                Dim intIndexs() As Integer
                ' ArrayList.ToArray(Type) returns an Array of Int32, which is assigned to
                ' Integer() by implicit conversion.
                intIndexs = lstIndexs.ToArray(GetType(System.Int32))

                ' Sorted ascending so that pMoveListViewItem can walk from the end; a selection of
                ' {5, 2, 7} becomes {2, 5, 7}, and items 7, 5 and 2 are then removed in that order
                ' without shifting the indexes still to be processed.
                System.Array.Sort(intIndexs)

                pMoveListViewItem(lstvFrom, lstvTo, intIndexs)
            End If
        End With
        pWriteStatusLabel(tsslMain, "")
    End Sub
    ''' <summary>
    ''' Deletes the selected items of the current mailbox list after an OK/Cancel prompt; Cancel
    ''' leaves everything unchanged.
    ''' </summary>
    Private Sub tsbtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDelete.Click, cmsiDelete.Click
        Dim lstv As ListView
        Select Case tabMain.SelectedTab.Name
            Case tabpReceiveBox.Name
                lstv = lstvReceiveBox
            Case tabpDeleteBox.Name
                lstv = lstvDeleteBox
            Case tabpSendBox.Name
                lstv = lstvSendBox
            Case Else
                Exit Sub
        End Select

        If lstv.SelectedItems.Count = 0 Then
            Dim strMessage As String = "アイテムが選択されていません。"
            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim strMessage As String = "選択されたアイテムを削除します。"
            Select Case MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.OK
                    pDeleteListViewItem(lstv)
                Case Windows.Forms.DialogResult.Cancel
            End Select
        End If
    End Sub

    ''' <summary>
    ''' For each index, moves the item's storage from one box directory to the other and replaces
    ''' any same-named item at the target, then rebuilds the target list from disk. The storage name
    ''' is the date text in SubItems(3), reformatted as eight date digits, a hyphen, six time digits
    ''' and an underscore, followed by the ID held in SubItems(3).Tag. An item is stored either as a
    ''' folder with that name or as a .txt file.
    ''' </summary>
    Private Sub pMoveListViewItem(ByVal lstvFrom As ListView, ByVal lstvTo As ListView, ByVal intIndexs() As Integer)
        Dim strPathFrom As String
        Dim strPathTo As String

        Select Case lstvFrom.Name
            Case lstvReceiveBox.Name
                strPathFrom = cmnMailReceiveDir
            Case lstvDeleteBox.Name
                strPathFrom = cmnMailDeleteDir
            Case Else
                Exit Sub
        End Select
        Select Case lstvTo.Name
            Case lstvReceiveBox.Name
                strPathTo = cmnMailReceiveDir
            Case lstvDeleteBox.Name
                strPathTo = cmnMailDeleteDir
            Case Else
                Exit Sub
        End Select

        ' When both lists map to the same directory, there is nothing to move, and the
        ' existing-target step can never delete the source itself.
        If strPathFrom = strPathTo Then
            Exit Sub
        End If

        ' 最後に必ず'\'が入るように
        If Not strPathFrom.EndsWith("\"c) Then
            ' The trailing separator lets plain concatenation with strBaseName form a child path;
            ' frmMain_Load builds the box directories without one.
            strPathFrom &= "\"c
        End If
        If Not strPathTo.EndsWith("\"c) Then
            strPathTo &= "\"c
        End If

        ' 下から移動
        With lstvFrom
            ' Walks backwards through the ascending indexes so each RemoveAt leaves the lower, not
            ' yet processed indexes valid.
            For I As Integer = intIndexs.Length - 1 To 0 Step -1
                ' The column text is turned into a Date by implicit, culture-dependent conversion
                ' and formatted again, so it must round-trip to the same second as the stored name
                ' for the item to be found.
                Dim datReceiveDate As Date = .Items(intIndexs(I)).SubItems(3).Text
                Dim strID As String = .Items(intIndexs(I)).SubItems(3).Tag
                Dim strBaseName As String = datReceiveDate.ToString("yyyyMMdd-HHmmss_") & strID
                Dim strItemFileName As String = strBaseName & ".txt"
                Dim blnMove As Boolean = False

                Try
                    ' Built before the checks but used only when the target already holds an item
                    ' with the same name.
                    Dim strMessage As String = "次のアイテムは移動先に同じアイテムが存在します。移動先のアイテムは削除され、当該アイテムに置き換えられます。" & vbCrLf & vbCrLf & _
                        "受信日時：" & .Items(intIndexs(I)).SubItems(3).Text & vbCrLf & _
                        "差 出 人：" & .Items(intIndexs(I)).SubItems(1).Text & vbCrLf & _
                        "件　　名：" & .Items(intIndexs(I)).SubItems(2).Text

                    ' A folder at the target is checked before a file, and only the form found is
                    ' deleted. During a timer run (cmnBusy_Timer) the warning is only logged,
                    ' because no dialog may block the run.
                    If Directory.Exists(strPathTo & strBaseName) Then
                        If cmnBusy_Timer = False Then
                            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        ' The blank line after the heading is collapsed so the log entry stays
                        ' compact.
                        strMessage = strMessage.Replace(vbCrLf & vbCrLf, vbCrLf)
                        pOutputLog(strMessage, cmnLogFilename, cmnLogLineCount, False)
                        My.Computer.FileSystem.DeleteDirectory(strPathTo & strBaseName, FileIO.DeleteDirectoryOption.DeleteAllContents)

                    ElseIf File.Exists(strPathTo & strItemFileName) Then
                        If cmnBusy_Timer = False Then
                            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        strMessage = strMessage.Replace(vbCrLf & vbCrLf, vbCrLf)
                        pOutputLog(strMessage, cmnLogFilename, cmnLogLineCount, False)
                        My.Computer.FileSystem.DeleteFile(strPathTo & strItemFileName)
                    End If

                    ' The folder form of the source is preferred. If neither a folder nor a file
                    ' exists, nothing moves, but the item still counts as moved and leaves the
                    ' list.
                    If Directory.Exists(strPathFrom & strBaseName) Then
                        Directory.Move(strPathFrom & strBaseName, strPathTo & strBaseName)

                    ElseIf File.Exists(strPathFrom & strItemFileName) Then
                        File.Move(strPathFrom & strItemFileName, strPathTo & strItemFileName)

                    End If

                    blnMove = True
                Catch ex As Exception
                    ' On any failure the item stays in the source list, and the error is shown
                    ' (unless a timer run is active) and logged.
                    Dim strMessage As String = "メールアイテムは移動できませんでした。" & vbCrLf & vbCrLf & _
                        "受信日時：" & .Items(intIndexs(I)).SubItems(3).Text & vbCrLf & _
                        "差 出 人：" & .Items(intIndexs(I)).SubItems(1).Text & vbCrLf & _
                        "件　　名：" & .Items(intIndexs(I)).SubItems(2).Text

                    If cmnBusy_Timer = False Then
                        MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    strMessage = strMessage.Replace(vbCrLf & vbCrLf, vbCrLf)
                    pOutputLog(strMessage, cmnLogFilename, cmnLogLineCount, False)
                End Try

                ' Only items whose storage was moved are removed from the source list.
                If blnMove = True Then
                    .Items.RemoveAt(intIndexs(I))
                End If
            Next
        End With

        ' The target list is reloaded from its directory rather than appended to, so its contents
        ' and order come from pListViewAddMaiilItemFromFile.
        lstvTo.Items.Clear()
        pListViewAddMaiilItemFromFile(lstvTo, strPathTo)
    End Sub
    ''' <summary>
    ''' For each index, takes the full file path from SubItems(4).Tag, deletes the folder of the
    ''' same base name in the box directory recursively, or otherwise the file, and then removes the
    ''' list item.
    ''' </summary>
    Private Sub pDeleteListViewItem(ByVal lstv As ListView, ByVal intIndexs() As Integer) ' intIndexsは必ずソートされている事
        Dim strPath As String

        Select Case lstv.Name
            Case lstvReceiveBox.Name
                strPath = cmnMailReceiveDir
            Case lstvDeleteBox.Name
                strPath = cmnMailDeleteDir
            Case lstvSendBox.Name
                strPath = cmnMailSendDir
            Case Else
                Exit Sub
        End Select

        ' 最後に必ず'\'が入るように
        If Not strPath.EndsWith("\"c) Then
            strPath &= "\"c
        End If

        With lstv
            ' 下から削除
            For I As Integer = intIndexs.Length - 1 To 0 Step -1
                Dim strItemFilePath As String = .Items(intIndexs(I)).SubItems(4).Tag
                Dim infFileInfo As New FileInfo(strItemFilePath)
                ' Mid is 1-based and strips the extension; for the name "abc.txt" (length 7) with
                ' Extension ".txt" (length 4), Mid(name, 1, 3) gives "abc".
                Dim strBaseName As String = Mid(infFileInfo.Name, 1, infFileInfo.Name.Length - infFileInfo.Extension.Length)

                ' The folder is looked up in the box directory, while the file is deleted by its
                ' full tagged path.
                If Directory.Exists(strPath & strBaseName) Then
                    Directory.Delete(strPath & strBaseName, True)
                ElseIf File.Exists(strItemFilePath) Then
                    File.Delete(strItemFilePath)
                End If
                ' The item is removed even when neither a folder nor a file existed. A failing
                ' delete throws before this line, so that item stays in the list and the loop
                ' stops there.
                .Items.RemoveAt(intIndexs(I))
            Next
        End With
    End Sub
    ''' <summary>
    ''' Collects the selected indexes and sorts them ascending to meet the other overload's rule.
    ''' The toolbar and menu call it after their prompt, and the Delete key calls it directly.
    ''' </summary>
    Private Sub pDeleteListViewItem(ByVal lstv As ListView)
        With lstv
            Dim lstIndexs As New ArrayList

            For I As Integer = 0 To .SelectedItems.Count - 1
                lstIndexs.Add(.SelectedItems(I).Index)
            Next

            Dim intIndexs() As Integer
            intIndexs = lstIndexs.ToArray(GetType(System.Int32))

            System.Array.Sort(intIndexs)

            pDeleteListViewItem(lstv, intIndexs)
        End With
    End Sub

    ''' <summary>
    ''' While idle, Move is enabled only on the receive and delete tabs, and Delete on all three
    ''' mailbox tabs; on other tabs both are disabled. While busy nothing changes, so the buttons
    ''' keep the state a run gave them.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        If cmnBusy_Timer = False AndAlso cmnBusy_Mail = False Then
            Dim lstv As ListView = Nothing
            Select Case tabMain.SelectedTab.Name
                Case tabpReceiveBox.Name
                    lstv = lstvReceiveBox
                    tsbtnMove.Enabled = True
                    tsbtnDelete.Enabled = True
                Case tabpDeleteBox.Name
                    lstv = lstvDeleteBox
                    tsbtnMove.Enabled = True
                    tsbtnDelete.Enabled = True
                Case tabpSendBox.Name
                    lstv = lstvSendBox
                    tsbtnMove.Enabled = False
                    tsbtnDelete.Enabled = True
                Case Else
                    tsbtnMove.Enabled = False
                    tsbtnDelete.Enabled = False
            End Select
        End If
    End Sub
    ''' <summary>
    ''' When a settings page is shown, its Edit and Delete buttons follow whether an entry is
    ''' currently selected in its list.
    ''' </summary>
    Private Sub tabSettings_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSettings.SelectedIndexChanged
        Select Case tabSettings.SelectedTab.Name
            Case tabpSearch.Name
                If lstSearchFolder.SelectedItems.Count = 0 Then
                    btnSearchFolderEdit.Enabled = False
                    btnSearchFolderDelete.Enabled = False
                Else
                    btnSearchFolderEdit.Enabled = True
                    btnSearchFolderDelete.Enabled = True
                End If
            Case tabpAllowList.Name
                If lstAllowList.SelectedItems.Count = 0 Then
                    btnAllowListEdit.Enabled = False
                    btnAllowListDelete.Enabled = False
                Else
                    btnAllowListEdit.Enabled = True
                    btnAllowListDelete.Enabled = True

                End If
        End Select
    End Sub
    ''' <summary>
    ''' Ctrl+A selects every item. The Delete key is checked outside the Control test, so
    ''' Ctrl+Delete deletes as well.
    ''' </summary>
    Private Sub ListView_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lstvReceiveBox.KeyDown, lstvDeleteBox.KeyDown, lstvSendBox.KeyDown
        Dim lstv As ListView = sender

        If (e.Modifiers And Keys.Control) = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.A 'Ctrl-A: 全選択
                    For Each lstvItem As ListViewItem In lstv.Items
                        lstvItem.Selected = True
                    Next
            End Select
        End If

        Select Case e.KeyCode
            Case Keys.Delete
                ' The Delete key deletes immediately, without the OK/Cancel prompt that the
                ' toolbar and menu commands show, but like them not while a run is busy.
                If cmnBusy_Timer = False AndAlso cmnBusy_Mail = False Then pDeleteListViewItem(lstv)
        End Select
    End Sub
    ''' <summary>
    ''' Shows the Tag of the single selected item's SubItems(2) in the matching preview box; when
    ''' none or several are selected, the box is cleared.
    ''' </summary>
    Private Sub ListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvReceiveBox.SelectedIndexChanged, lstvDeleteBox.SelectedIndexChanged, lstvSendBox.SelectedIndexChanged
        Dim lstv As ListView = sender
        Dim txtMail As TextBox
        Dim strMessage As String

        Select Case lstv.Name
            Case lstvReceiveBox.Name
                txtMail = txtReceiveBoxPreview
            Case lstvDeleteBox.Name
                txtMail = txtDeleteBoxPreview
            Case lstvSendBox.Name
                txtMail = txtSendBoxPreview
            Case Else
                txtMail = Nothing
                strMessage = "ListViewが認識されません。"
                MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
        End Select

        If lstv.SelectedItems.Count = 1 Then
            txtMail.Text = lstv.SelectedItems(0).SubItems(2).Tag
        Else
            txtMail.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The enabled state of the number box and its unit label follows the checkbox, so a disabled
    ''' limit cannot be edited.
    ''' </summary>
    Private Sub chkReceiveSizeMax_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReceiveSizeMax.CheckedChanged
        Dim chkSizeMax As CheckBox = sender

        nudReceiveSizeMax.Enabled = chkSizeMax.Checked
        lblReceiveSizeMaxUnit.Enabled = chkSizeMax.Checked
    End Sub
    Private Sub chkReceiveRemain_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReceiveRemain.CheckedChanged
        Dim chkRemain As CheckBox = sender

        ' The whole panel follows the checkbox, so every control inside it is disabled together.
        pnlReceiveRemain.Enabled = chkRemain.Checked
    End Sub
    Private Sub chkReceiveRemainDays_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReceiveRemainDays.CheckedChanged
        Dim chkDays As CheckBox = sender

        ' Only the day count and its unit label depend on this checkbox inside that panel.
        nudReceiveRemainDays.Enabled = chkDays.Checked
        lblReceiveDeleteUnit.Enabled = chkDays.Checked
    End Sub
    Private Sub chkAttachedLimitSize_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAttachedLimitSize.CheckedChanged
        Dim chkSize As CheckBox = sender

        nudAttachedLimitSize.Enabled = chkSize.Checked
    End Sub
    Private Sub chkAttachedLimitSizeAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAttachedLimitSizeAll.CheckedChanged
        Dim chkSize As CheckBox = sender

        ' The group of actions taken on exceeding the limit can be chosen only while the
        ' total-size limit is on.
        nudAttachedLimitSizeAll.Enabled = chkSize.Checked
        gpbAttachedLimitOverEvent.Enabled = chkSize.Checked
    End Sub
    ''' <summary>
    ''' Only the Separate radio is handled; because radio buttons in one group change together,
    ''' choosing the other option also raises this event as Separate unchecks.
    ''' </summary>
    Private Sub radAttachedLimitOverEvent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAttachedLimitOverSeparate.CheckedChanged
        Dim blnSeparate As Boolean = radAttachedLimitOverSeparate.Checked

        chkAttachedLimitOverListCount.Enabled = Not blnSeparate
        ' Outside Separate mode, the list-count box follows its own checkbox.
        nudAttachedLimitOverListCount.Enabled = chkAttachedLimitOverListCount.Checked
        If radAttachedLimitOverSeparate.Checked = True Then
            ' In Separate mode, the list-count box stays disabled whatever its checkbox says.
            nudAttachedLimitOverListCount.Enabled = False
        End If
        lblAttachedLimitOverSeparateCount.Enabled = blnSeparate
        nudAttachedLimitOverSeparateCount.Enabled = blnSeparate
    End Sub
    Private Sub chkAttachedLimitOverListCount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAttachedLimitOverListCount.CheckedChanged
        nudAttachedLimitOverListCount.Enabled = chkAttachedLimitOverListCount.Checked
    End Sub
    Private Sub chkAttachedCompact_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAttachedCompact.CheckedChanged
        Dim chkCompact As CheckBox = sender

        gpbAttachedCompactCondition.Enabled = chkCompact.Checked
    End Sub
    Private Sub nudAttachedLimitSizeAll_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAttachedLimitSizeAll.ValueChanged
        ' Keeps the total limit at least as large as the single-file limit; for example, with the
        ' single limit at 10 and the total set to 5, the single limit drops to 5. The handler then
        ' raised for the other box finds its condition false, so the two handlers do not loop.
        If nudAttachedLimitSizeAll.Value < nudAttachedLimitSize.Value Then
            nudAttachedLimitSize.Value = nudAttachedLimitSizeAll.Value
        End If
    End Sub
    Private Sub nudAttachedLimitSize_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAttachedLimitSize.ValueChanged
        ' Raising the single-file limit above the total pushes the total up to the same value.
        If nudAttachedLimitSizeAll.Value < nudAttachedLimitSize.Value Then
            nudAttachedLimitSizeAll.Value = nudAttachedLimitSize.Value
        End If
    End Sub
    Private Sub radAttachedCompactByFileCount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAttachedCompactByFileCount.CheckedChanged
        ' Only the file-count radio is watched; its partner radio's change unchecks this one and
        ' raises the same event.
        nudAttachedLimitCount.Enabled = radAttachedCompactByFileCount.Checked
    End Sub

    ''' <summary>
    ''' Adds a chosen folder to the search list. An empty SelectedPath, which is what a cancelled
    ''' dialog leaves, ends without change. With overlap removal on, a case-insensitive exact match
    ''' warns and reopens the dialog, and a folder contained in an existing entry is warned about
    ''' and not added.
    ''' </summary>
    Private Sub btnSearchFolderAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchFolderAdd.Click
        With chkSearchFolderDeleteOverlap
            Dim blnExit As Boolean = False

            With New FolderBrowserDialog
                .Description = "検索対象のフォルダを選択してください。"
                .RootFolder = Environment.SpecialFolder.Desktop
                .ShowDialog(Me)
                Dim strFolder As String = .SelectedPath
                If strFolder = "" Then
                    Exit Sub
                End If

                With lstSearchFolder
                    blnExit = False

                    If chkSearchFolderDeleteOverlap.Checked = True Then
                        Dim strOverlap As String = fstrOverlapListItem(lstSearchFolder, strFolder, True, Nothing)
                        ' The overlap entry returned is compared case-insensitively; equality
                        ' means the same folder is already listed.
                        If strOverlap <> "" AndAlso strFolder.ToLower = strOverlap.ToLower Then
                            Dim strMessage As String = "同じアイテムが存在します。"

                            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            ' Calls itself so the user can pick again; each retry is a nested
                            ' call, and this level then exits.
                            btnSearchFolderAdd_Click(sender, e)
                            Exit Sub
                        End If

                        If strOverlap <> "" Then

                            Dim strMessage As String = strFolder & " は、" & vbCrLf & strOverlap & vbCrLf & "に含まれます。"

                            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            blnExit = True
                        End If
                    End If

                    If blnExit = False Then
                        .Items.Add(strFolder)
                    End If

                    If chkSearchFolderDeleteOverlap.Checked = True Then
                        ' Runs even when nothing was added, so existing overlapping entries are
                        ' pruned too.
                        pDeleteOverlap(lstSearchFolder, True)
                    End If
                End With
            End With
        End With
    End Sub

    ''' <summary>
    ''' The order matters: window settings, licence check, settings to controls, mail directories,
    ''' lists, log name, then auto-start. pRefreshSettings reads cmn_lm_result, and the lists and a
    ''' start both need the directories.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = cmnSoftwareName
        Me.Icon = My.Resources.FTMail
        niStandard.Icon = My.Resources.ni_pause
        With My.Settings
            tsmiViewNotifyIcon.Checked = .blnViewNotifyIcon
            niStandard.Visible = .blnViewNotifyIcon
            tsmiViewTopMost.Checked = .blnViewTopMost
            Me.TopMost = .blnViewTopMost
            tsmiViewHideMinimized.Checked = .blnViewHideMinimized
            Me.Location = New Point(.intFormLeft, .intFormTop)
            ' The saved integer is converted implicitly to FormWindowState; the launch-minimized
            ' setting then overrides it.
            Me.WindowState = .intWindowState
            If .blnLaunchMinimized Then Me.WindowState = FormWindowState.Minimized
        End With

        ' The licence is checked once at start. Unless it answers registered, the free edition runs.
        cmn_lm_result = fenmActivation()
        pRefreshSettings()

        cmnMailDir = My.Settings.strMailDir
        If cmnMailDir = "" Then
            ' Without a saved directory, mail is kept in a Mail folder under the user's local
            ' application data.
            cmnMailDir = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Mail"
        End If
        cmnMailReceiveDir = cmnMailDir & "\Receive"
        cmnMailDeleteDir = cmnMailDir & "\Delete"
        cmnMailSendDir = cmnMailDir & "\Send"
        For Each strDir As String In New String() {cmnMailReceiveDir, cmnMailDeleteDir, cmnMailSendDir}
            ' CreateDirectory does nothing for an existing folder, so the lists, moves and deletes
            ' can assume all three directories exist.
            Directory.CreateDirectory(strDir)
        Next
        pListViewAddMaiilItemFromFile(lstvReceiveBox, cmnMailReceiveDir)
        pListViewAddMaiilItemFromFile(lstvDeleteBox, cmnMailDeleteDir)
        pListViewAddMaiilItemFromFile(lstvSendBox, cmnMailSendDir)
        pLogFilenameRefleshed()

        If chkStartByLaunch.Checked Then
            ' Auto-start is run last, after directories, lists and settings are ready, through the
            ' same handler as the Start command.
            tsmiFileStart_Click(tsmiFileStart, e)
        End If
    End Sub

    ''' <summary>
    ''' 保存されている設定をコントロールに表示します。フリー版では固定値が再び適用されます。
    ''' </summary>
    Private Sub pRefreshSettings()
        pSettingsToControls()
        If cmn_lm_result <> _lmResult.lm_Registered Then
            ' Applied after the settings are shown, so the free edition's fixed values override
            ' whatever was loaded or imported.
            pSetFreeVersion()
        End If
    End Sub

    ''' <summary>
    ''' An enabled abort password must match the saved one, or closing is cancelled and nothing is
    ''' saved.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If chkAbortPassword.Checked Then
            Dim strPassword As String = InputBox("終了するにはパスワードを入力してください。", cmnSoftwareName)
            If strPassword <> My.Settings.strAbortPassword Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' A minimized window is saved in the state it had before, so the next start is not minimized.
        If Me.WindowState = FormWindowState.Minimized Then
            My.Settings.intWindowState = cmnWindowStateBeforeMinimized
        Else
            My.Settings.intWindowState = Me.WindowState
        End If
        ' The position is saved only in the Normal state, so maximized bounds are never stored as
        ' the window position.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.intFormTop = Me.Top
            My.Settings.intFormLeft = Me.Left
        End If
        My.Settings.Save()
        ' Hides the tray icon while closing so it does not remain in the notification area.
        niStandard.Visible = False
    End Sub
    Private Sub tsmiFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFileClose.Click, btnClose.Click, cmsiClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts periodic receiving. Timer intervals are in milliseconds, so 300 seconds in
    ''' nudReceiveInterval becomes 300000, and the first receive comes one interval after the start.
    ''' </summary>
    Private Sub tsmiFileStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFileStart.Click, tsbtnStart.Click, cmsiStart.Click
        If fblnCheckSettings() = False Then
            Exit Sub
        End If

        cmnAbort = False
        pControlsEnabled(False)
        cmnStartTime = Now
        pWriteStatusLabel(tsslStartDateTime, "開始：" & cmnStartTime.ToString("yyyy/MM/dd HH:mm:ss"))
        timStandard.Interval = CInt(nudReceiveInterval.Value) * 1000
        timStandard.Start()
        timRemain.Start()
        niStandard.Icon = My.Resources.ni_play
        pOutputLog("定期受信を開始しました。", cmnLogFilename, cmnLogLineCount, False)
    End Sub
    Private Sub tsmiFileStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFileStop.Click, tsbtnStop.Click, cmsiStop.Click
        ' A running receive stops after its current mail.
        cmnAbort = True
        ' The timers are stopped after cmnAbort is set, so a receive still running sees the flag
        ' even though no new tick will come.
        timStandard.Stop()
        timRemain.Stop()
        pControlsEnabled(True)
        niStandard.Icon = My.Resources.ni_pause
        pWriteStatusLabel(tsslStartDateTime, "")
        pWriteStatusLabel(tsslRemainTime, "")
        pOutputLog("定期受信を停止しました。", cmnLogFilename, cmnLogLineCount, False)
    End Sub
    Private Sub timStandard_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timStandard.Tick
        ' A tick that comes while a receive is still busy is skipped.
        If cmnBusy_Mail = True Then
            Exit Sub
        End If

        ' The flag stays set for the whole call, which suppresses dialogs in the move code and
        ' blocks the context menu, tab button changes and the Delete key; it is cleared once the
        ' call returns.
        cmnBusy_Timer = True
        btnTestReceiveMail_Click(btnTestReceiveMail, e)
        cmnBusy_Timer = False
    End Sub
    Private Sub timRemain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timRemain.Tick
        Dim lngInterval As Long = CLng(nudReceiveInterval.Value)
        ' Mod binds tighter than the minus, so this is interval minus (elapsed mod interval); with
        ' an interval of 60 and 125.7 seconds elapsed, floor gives 125, 125 Mod 60 is 5, and 55
        ' seconds are shown. At an exact multiple, the full interval is shown.
        Dim lngRemain As Long = lngInterval - CLng(Math.Floor((Now - cmnStartTime).TotalSeconds)) Mod lngInterval
        pWriteStatusLabel(tsslRemainTime, "次回受信まで：" & lngRemain & " 秒")
    End Sub

    Private Sub tsmiViewNotifyIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewNotifyIcon.Click
        ' The new check state is applied at once and stored in My.Settings, which
        ' frmMain_FormClosing saves.
        niStandard.Visible = tsmiViewNotifyIcon.Checked
        My.Settings.blnViewNotifyIcon = tsmiViewNotifyIcon.Checked
    End Sub
    Private Sub tsmiViewTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewTopMost.Click
        ' TopMost follows the menu item at once, and the choice is stored for the next start.
        Me.TopMost = tsmiViewTopMost.Checked
        My.Settings.blnViewTopMost = tsmiViewTopMost.Checked
    End Sub
    Private Sub tsmiViewHideMinimized_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewHideMinimized.Click
        ' Only stored here; frmMain_Resize reads the menu item itself when the window is
        ' minimized.
        My.Settings.blnViewHideMinimized = tsmiViewHideMinimized.Checked
    End Sub
    ''' <summary>
    ''' Remembers the last state that was not minimized, for restoring and for saving at close;
    ''' minimizing with the hide option removes the window from view.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            If tsmiViewHideMinimized.Checked Then
                Me.Hide()
            End If
        Else
            cmnWindowStateBeforeMinimized = Me.WindowState
        End If
    End Sub
    Private Sub niStandard_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles niStandard.DoubleClick
        ' Show is needed because a hidden window stays invisible even after its WindowState
        ' changes.
        Me.Show()
        Me.WindowState = cmnWindowStateBeforeMinimized
        Me.Activate()
    End Sub

    Private Sub tsmiFileSettingsExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFileSettingsExport.Click
        Try
            Using dlgSave As New SaveFileDialog
                dlgSave.Filter = "設定ファイル (*.xml)|*.xml"
                dlgSave.FileName = "FTMail.xml"
                If dlgSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' Writes the XML from fstrGetSettingsXml as UTF-8 to the chosen file.
                    File.WriteAllText(dlgSave.FileName, fstrGetSettingsXml(), System.Text.Encoding.UTF8)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiFileSettingsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFileSettingsImport.Click
        Try
            Using dlgOpen As New OpenFileDialog
                dlgOpen.Filter = "設定ファイル (*.xml)|*.xml"
                If dlgOpen.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' The whole file is read as text and applied at once; a parse or conversion
                    ' error ends in the message box below.
                    pSetSettingsXml(File.ReadAllText(dlgOpen.FileName))
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' My.Settings の全ての値を XML で返します。
    ''' </summary>
    Private Function fstrGetSettingsXml() As String
        Dim xmlSettings As XElement = <settings/>
        For Each prop As System.Configuration.SettingsProperty In My.Settings.Properties
            ' Each setting becomes a child element named after the property, holding its value
            ' converted to XML text.
            xmlSettings.Add(New XElement(prop.Name, My.Settings(prop.Name)))
        Next
        Return xmlSettings.ToString
    End Function

    ''' <summary>
    ''' XML の値を My.Settings に設定して保存し、コントロールに表示します。
    ''' </summary>
    Private Sub pSetSettingsXml(ByVal strXml As String)
        Dim navSettings As XPathNavigator = New XPathDocument(New StringReader(strXml)).CreateNavigator
        ' Every child of the settings root is applied; names with no matching setting are skipped.
        For Each navItem As XPathNavigator In navSettings.Select("/settings/*")
            Dim prop As System.Configuration.SettingsProperty = My.Settings.Properties(navItem.Name)
            If prop IsNot Nothing Then
                ' Convert.ChangeType turns the element text into the property's type; text that
                ' does not fit that type throws, and the loop stops there.
                My.Settings(navItem.Name) = Convert.ChangeType(navItem.Value, prop.PropertyType)
            End If
        Next
        My.Settings.Save()
        ' Saved first, then shown; pRefreshSettings applies the free edition's fixed values again
        ' where needed.
        pRefreshSettings()
    End Sub

    ''' <summary>
    ''' ファイルを一時フォルダの1つの ZIP ファイルに圧縮し、そのパスを返します。
    ''' </summary>
    Private Function fstrCompactFiles(ByVal strFiles() As String) As String
        ' A new random folder in the temp directory keeps each archive apart, so the fixed name
        ' FTMail.zip cannot collide with an earlier one.
        Dim strZipDir As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        Directory.CreateDirectory(strZipDir)
        Dim strZipFile As String = Path.Combine(strZipDir, "FTMail.zip")
        ' The archive is built with UTF-8 as its text encoding, and Using disposes the ZipFile
        ' once it is saved; the caller receives the path.
        Using zip As New ZipFile(System.Text.Encoding.UTF8)
            zip.AddFiles(strFiles)
            zip.Save(strZipFile)
        End Using
        Return strZipFile
    End Function

End Class
