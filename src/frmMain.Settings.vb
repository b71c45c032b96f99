' Handles the settings side of the main form: two editable lists (search folders and an allow list
' of addresses or domains), the log file path and log output, enabling controls while running, the
' startup shortcut, and copying values between form controls and My.Settings. List edits go from
' the click handlers into fstrOverlapListItem, which rejects a new entry already covered by a
' listed one. When the overlap option is checked, they then go into pDeleteOverlap, which removes
' every entry that contains another entry. pSettingsToControls fills the controls from
' My.Settings, and btnApply_Click writes them back, saves, and recomputes the shared
' cmnLogFilename through pLogFilenameRefleshed. Mail items are read from .txt files whose names
' carry the receive time and an ID.
Imports macroya.macroyalib
Imports macroya.macroyalib_io

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " 変数宣言 "

#End Region

#Region " リストボックス操作 "

    ''' <summary>
    ''' Replaces the single selected search folder with one picked in a folder dialog. The dialog
    ''' starts at the current entry only if that folder still exists; otherwise strFolder is cleared
    ''' and the dialog opens at its default location.
    ''' </summary>
    Private Sub btnSearchFolderEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchFolderEdit.Click
        Dim chkDeleteOverlap As CheckBox = chkSearchFolderDeleteOverlap
        Dim lst As ListBox = lstSearchFolder
        Dim intIndex As Integer = lst.SelectedIndex
        Dim fld As New FolderBrowserDialog
        Dim strFolder As String = ""
        If lst.SelectedItems.Count = 1 Then
            strFolder = CStr(lst.Items(intIndex))
            If IO.Directory.Exists(strFolder) Then
                fld.SelectedPath = strFolder
            Else
                strFolder = ""
            End If
        Else
            Dim strMessage As String = "アイテムを1つ選択してください。"
            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        With fld
            .Description = "検索対象のフォルダを選択してください。"
            .RootFolder = Environment.SpecialFolder.Desktop
            ' The dialog result is not checked. After Cancel, SelectedPath keeps the preset value,
            ' so it equals strFolder and the handler exits below without touching the list.
            .ShowDialog(Me)
            Dim strPath As String = .SelectedPath
            If strPath = "" Then
            ElseIf strPath = strFolder Then
                Exit Sub
            Else
                ' リストの上から順番に重複検査。重複している場合は追加中止
                Dim blnStop As Boolean = False
                ' 重複削除
                If chkDeleteOverlap.Checked Then
                    ' The entry being replaced is omitted from the overlap check. Otherwise
                    ' editing C:\Data to C:\Data\Sub would be rejected, because the old value
                    ' C:\Data is contained in the new path.
                    Dim varOmitItem() As String = {strFolder}
                    Dim strExistsItem As String = fstrOverlapListItem(lst, strPath, True, varOmitItem)
                    ' A found entry equal to the new path, ignoring case, means the folder is
                    ' already listed, so nothing changes. Any other result is a shorter entry
                    ' contained in the new path, e.g. C:\Data listed when choosing C:\Data\Sub.
                    ' Then the replacement is skipped, but duplicate cleanup still runs.
                    If strExistsItem <> "" AndAlso strPath.ToLower = strExistsItem.ToLower Then
                        Dim strMessage As String = "同じアイテムが存在します。"
                        MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    ElseIf strExistsItem <> "" Then
                        Dim strMessage As String = strPath & " は、" & vbCrLf & strExistsItem & vbCrLf & "があるので追加されません。"
                        MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        blnStop = True
                    End If
                End If
                ' エラーでなければ追加
                If Not blnStop Then lst.Items(intIndex) = strPath
                ' 重複削除
                If chkDeleteOverlap.Checked Then pDeleteOverlap(lst, True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Removes only the item at SelectedIndex, which is the first selected item when several are
    ''' selected.
    ''' </summary>
    Private Sub btnSearchFolderDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchFolderDelete.Click
        Dim lst As ListBox = lstSearchFolder
        If lst.SelectedItems.Count > 0 Then
            Dim intIndex As Integer = lst.SelectedIndex
            lst.Items.RemoveAt(intIndex)
        Else
            Dim strMessage As String = "アイテムを選択してください。"
            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking runs the same edit flow as the Edit button, and only when exactly one item
    ''' is selected, which matches the edit handler's own requirement.
    ''' </summary>
    Private Sub lstSearchFolder_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSearchFolder.DoubleClick
        Dim lst As ListBox = lstSearchFolder
        If lst.SelectedItems.Count = 1 Then
            btnSearchFolderEdit_Click(btnSearchFolderEdit, e)
        End If
    End Sub

    ''' <summary>
    ''' Keeps Edit and Delete enabled only while the search folder list has a selection.
    ''' </summary>
    Private Sub lstSearchFolder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSearchFolder.SelectedIndexChanged
        If lstSearchFolder.SelectedItems.Count = 0 Then
            btnSearchFolderEdit.Enabled = False
            btnSearchFolderDelete.Enabled = False
        Else
            btnSearchFolderEdit.Enabled = True
            btnSearchFolderDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Both overlap checkboxes share this handler. Click is raised after the check state has
    ''' already toggled, so Checked here is the new state; turning the option on asks for
    ''' confirmation, and Cancel reverts it. Setting Checked from code, as pSettingsToControls does,
    ''' does not raise Click, so loading settings never shows this prompt or runs the cleanup.
    ''' </summary>
    Private Sub chkDeleteOverlap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSearchFolderDeleteOverlap.Click, _
        chkAllowListDeleteOverlap.Click
        Dim chk As CheckBox = CType(sender, CheckBox)
        If chk.Checked Then
            Dim strQuestion = "重複する項目を削除します。"
            Select Case MessageBox.Show(strQuestion, cmnSoftwareName, MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                Case Windows.Forms.DialogResult.OK
                Case Windows.Forms.DialogResult.Cancel
                    chk.Checked = False
                    Exit Sub
            End Select
            ' 対象のリストボックス
            Dim lst As ListBox = Nothing
            ' Picks the list that belongs to whichever checkbox was clicked, by comparing control
            ' names.
            Select Case chk.Name
                Case chkSearchFolderDeleteOverlap.Name
                    lst = lstSearchFolder
                Case chkAllowListDeleteOverlap.Name
                    lst = lstAllowList
            End Select
            ' 重複削除
            pDeleteOverlap(lst, True)
        End If
    End Sub

#Region " 許可リスト "

    ''' <summary>
    ''' Turning the allow list off disables its whole container panel rather than each control
    ''' separately.
    ''' </summary>
    Private Sub chkAllowListEnabled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllowListEnabled.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        pnlAllowListContainer.Enabled = chk.Checked
    End Sub

    ''' <summary>
    ''' Adds a typed address or domain. InputBox returns an empty string on Cancel, so a cancelled
    ''' or empty input adds nothing.
    ''' </summary>
    Private Sub btnAllowListAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowListAdd.Click
        Dim lst As ListBox = lstAllowList
        Dim chkDeleteOverlap As CheckBox = chkAllowListDeleteOverlap
        Dim strValue As String = InputBox("リストに追加するアイテムを入力します。", _
                                          "アドレスまたはドメインの追加", "")
        If strValue <> "" Then
            ' リストの上から順番に重複検査。重複している場合は追加中止
            Dim blnStop As Boolean = False
            ' 重複削除
            If chkDeleteOverlap.Checked Then
                ' No omit list is needed because the new text is not in the list yet. The first
                ' listed entry contained in the input decides: an equal entry cancels the add,
                ' while a shorter one, such as dom when adding mail.dom, blocks the add with a
                ' message.
                Dim strExistsItem As String = fstrOverlapListItem(lst, strValue, True)
                If strExistsItem <> "" AndAlso strValue.ToLower = strExistsItem.ToLower Then
                    Dim strMessage As String = "同じアイテムが存在します。"
                    MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf strExistsItem <> "" Then
                    Dim strMessage As String = strValue & " は、" & vbCrLf & strExistsItem & vbCrLf & "があるので追加されません。"
                    MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    blnStop = True
                End If
            End If
            ' エラーでなければ追加
            If Not blnStop Then lst.Items.Add(strValue)
            ' 重複削除
            If chkDeleteOverlap.Checked Then pDeleteOverlap(lst, True)
        End If
    End Sub

    ''' <summary>
    ''' Edits the single selected allow-list entry through an InputBox prefilled with its current
    ''' text. An unchanged value, or an empty one (including Cancel), leaves the list as it is.
    ''' </summary>
    Private Sub btnAllowListEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowListEdit.Click
        Dim lst As ListBox = lstAllowList
        Dim chkDeleteOverlap As CheckBox = chkAllowListDeleteOverlap
        If lst.SelectedItems.Count = 1 Then
            Dim intIndex As Integer = lst.SelectedIndex
            Dim strOldItem As String = CStr(lst.SelectedItem)
            Dim strValue As String = InputBox("リストに追加するアイテムを入力します。", _
                                                "アドレスまたはドメインの追加", strOldItem)
            If strValue <> strOldItem Then
                If strValue = "" Then
                Else
                    ' リストの上から順番に重複検査。重複している場合は追加中止
                    Dim blnStop As Boolean = False
                    ' 重複削除
                    If chkDeleteOverlap.Checked Then
                        ' The old text is omitted so the entry does not match itself. Omission
                        ' compares text rather than index, so every entry equal to the old text,
                        ' ignoring case, is skipped.
                        Dim varOmitItem() As String = {strOldItem}
                        Dim strExistsItem As String = fstrOverlapListItem(lst, strValue, True, varOmitItem)
                        If strExistsItem <> "" AndAlso strValue.ToLower = strExistsItem.ToLower Then
                            Dim strMessage As String = "同じアイテムが存在します。"
                            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        ElseIf strExistsItem <> "" Then
                            Dim strMessage As String = strValue & " は、" & vbCrLf & strExistsItem & vbCrLf & "があるので追加されません。"
                            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            blnStop = True
                        End If
                    End If
                    ' エラーでなければ追加
                    If Not blnStop Then lst.Items(intIndex) = strValue
                    ' 重複削除
                    If chkDeleteOverlap.Checked Then pDeleteOverlap(lst, True)
                End If
            End If
        Else
            Dim strMessage As String = "アイテムを1つ選択してください。"
            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' As with search folders, only the entry at SelectedIndex is removed.
    ''' </summary>
    Private Sub btnAllowListDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowListDelete.Click
        Dim lst As ListBox = lstAllowList
        If lst.SelectedItems.Count > 0 Then
            Dim intIndex As Integer = lst.SelectedIndex
            lst.Items.RemoveAt(intIndex)
        Else
            Dim strMessage As String = "アイテムを選択してください。"
            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit flow only for a single selection, as the edit handler requires.
    ''' </summary>
    Private Sub lstAllowList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAllowList.DoubleClick
        Dim lst As ListBox = lstAllowList
        If lst.SelectedItems.Count = 1 Then
            btnAllowListEdit_Click(btnAllowListEdit, e)
        End If
    End Sub

    ''' <summary>
    ''' Keeps Edit and Delete enabled only while the allow list has a selection.
    ''' </summary>
    Private Sub lstAllowList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAllowList.SelectedIndexChanged
        If lstAllowList.SelectedItems.Count = 0 Then
            btnAllowListEdit.Enabled = False
            btnAllowListDelete.Enabled = False
        Else
            btnAllowListEdit.Enabled = True
            btnAllowListDelete.Enabled = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' リストボックス内の重複している値を削除します
    ''' </summary>
    ''' <param name="lst">処理対象のリストボックス</param>
    ''' <param name="blnShowMessage">重複削除時にメッセージを表示するかを設定します</param>
    Private Sub pDeleteOverlap(ByVal lst As ListBox, ByVal blnShowMessage As Boolean)
        ' 削除すべきアイテムのコレクションを作成
        Dim lst_index As New ArrayList
        ' Marks index i when some other entry j is contained in entry i, ignoring case; among
        ' equal texts only later copies are marked, so the first copy survives. Trace for a.com,
        ' b.a.com, A.COM: index 1 contains a.com and differs from it, index 2 equals a.com but
        ' comes later, and index 0 meets neither rule. So 1 and 2 are marked. Containment counts
        ' anywhere in the text, not only at the start.
        For intIndex1 As Integer = 0 To lst.Items.Count - 1
            For intIndex2 As Integer = 0 To lst.Items.Count - 1
                ' ListBoxの全アイテムを比較して、前方一致(包含)したらコレクションに追加してFor文脱出
                ' 同じ値(大文字小文字を無視)が複数あるときは、最初の1つを残す
                If intIndex1 <> intIndex2 _
                    AndAlso lst.Items(intIndex1).ToString.ToLower.Contains(lst.Items(intIndex2).ToString.ToLower) _
                    AndAlso (intIndex1 > intIndex2 OrElse lst.Items(intIndex1).ToString.ToLower <> lst.Items(intIndex2).ToString.ToLower) Then
                    lst_index.Add(intIndex1)
                    ' Leaving the inner loop at the first match adds each index at most once.
                    Exit For
                End If
            Next
        Next
        ' 前方一致(包含)して重複しているので、後ろに重複している行を削除
        lst_index.Sort()
        ' After sorting, adjacent equal indices are collapsed. Walking backwards means RemoveAt
        ' never shifts positions that are still to be compared.
        For intIndex1 As Integer = lst_index.Count - 1 To 1 Step -1
            If lst_index(intIndex1) = lst_index(intIndex1 - 1) Then
                lst_index.RemoveAt(intIndex1)
            End If
        Next
        ' 削除対象のアイテムと対象アイテムを提示してリストから削除
        For intIndex As Integer = lst_index.Count - 1 To 0 Step -1
            ' Passing False skips the entry's own text, so this finds the shorter entry that caused
            ' the mark. That entry still exists, because anything it contains is also contained in
            ' the marked entry. An entry marked only by an equal one gets the first, kept, equal entry.
            Dim strExistsItem As String = _
                fstrOverlapListItem(lst, CStr(lst.Items(CInt(lst_index(intIndex)))), False)
            If strExistsItem = "" Then strExistsItem = fstrOverlapListItem(lst, CStr(lst.Items(CInt(lst_index(intIndex)))), True)
            ' When messages are on, each removed entry gets its own dialog naming the entry that
            ' covers it.
            If blnShowMessage Then
                Dim strMessage As String = _
                    lst.Items(CInt(lst_index(intIndex))) & " は、" & vbCrLf & _
                    strExistsItem & vbCrLf & "があるので削除されます。"
                MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Removal runs from the highest marked index down, so the indices still waiting in
            ' lst_index keep pointing at the same entries.
            lst.Items.RemoveAt(CInt(lst_index(intIndex)))
        Next
    End Sub

    ''' <summary>
    ''' リストボックス内の重複ですでに存在している項目を取得する
    ''' 存在していなければ""が返される
    ''' </summary>
    ''' <param name="lst">処理対象のリストボックス</param>
    ''' <param name="strText">判断する項目</param>
    ''' <param name="blnSameItemEnabled">同じ項目を有効にするかを設定する</param>
    ''' <param name="strOmitValues">除外する項目の配列</param>
    Private Function fstrOverlapListItem(ByVal lst As ListBox, _
                                         ByVal strText As String, _
                                         ByVal blnSameItemEnabled As Boolean, _
                                         Optional ByVal strOmitValues() As String = Nothing) As String
        ' Comparison is case-insensitive because both the input and each entry are lowered, but
        ' the value returned is the entry's own text in its original casing.
        strText = strText.ToLower
        ' Entries are scanned top to bottom and the first hit wins. With both ab and abc listed,
        ' the input abcd returns ab.
        For intIndex1 As Integer = 0 To lst.Items.Count - 1
            ' チェックするデータ
            Dim strItem As String = lst.Items(intIndex1).ToString.ToLower
            Dim blnOmited As Boolean = False
            ' 除外データにカレントアイテムが含まれているかをチェック
            If strOmitValues IsNot Nothing Then
                For intIndex2 As Integer = 0 To strOmitValues.Length - 1
                    ' Omit values are also compared ignoring case, and one matching omit value is
                    ' enough to skip the entry.
                    If strItem = strOmitValues(intIndex2).ToLower Then
                        blnOmited = True
                        Exit For
                    End If
                Next
            End If
            ' カレントアイテムが除外データになく、値が一致していれば、ユーザに通知
            If Not blnOmited Then
                ' A hit means the entry occurs anywhere inside strText, e.g. entry dom inside
                ' mail.dom. The reverse case, strText inside a longer entry, is not a hit.
                If strText.Contains(strItem) Then
                    ' 入力によって同じアイテムは響かせてよい場合の処理
                    If blnSameItemEnabled Then Return lst.Items(intIndex1).ToString
                    ' 入力値によって同じアイテムが存在する場合は、まだ存在していることを知らせる
                    If strText <> strItem Then
                        ' When blnSameItemEnabled is False, an entry equal to strText is passed
                        ' over and the scan continues. So only a different, strictly shorter
                        ' contained entry can be returned.
                        Return lst.Items(intIndex1).ToString
                    End If
                End If
            End If
        Next
        ' An empty result means no remaining entry is contained in strText; callers test for it to
        ' decide whether anything overlaps.
        Return ""
    End Function

#End Region

#Region " ログ "

    ''' <summary>
    ''' 現在のログファイル名を更新します。
    ''' </summary>
    Private Sub pLogFilenameRefleshed()
        ' A trailing backslash is added only to a non-empty folder, so the file name can be
        ' appended directly.
        Dim strLogDir As String = txtLogDir.Text
        If strLogDir <> "" AndAlso Not strLogDir.EndsWith("\") Then strLogDir &= "\"
        Dim blnDefault As Boolean = False
        ' The typed folder is used only when log saving is on and that folder exists; in every
        ' other case the fallback folder is chosen.
        If chkSaveLog.Checked Then
            If Not IO.Directory.Exists(strLogDir) Then
                blnDefault = True
            Else
                blnDefault = False
            End If
        Else
            blnDefault = True
        End If
        If blnDefault Then
            ' The fallback is a Log folder directly under the user's local application data. It is
            ' created only when saving is on, so having saving off never creates folders.
            strLogDir = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Log\"
            If chkSaveLog.Checked AndAlso Not IO.Directory.Exists(strLogDir) Then
                IO.Directory.CreateDirectory(strLogDir)
            End If
        End If
        ' The name is the chosen folder plus yyyyMMdd_log.txt, stored in cmnLogFilename. It is
        ' recomputed only when this method runs, so the date is that of the last call.
        cmnLogFilename = strLogDir & Now.ToString("yyyyMMdd") & "_log.txt"
    End Sub

    ''' <summary>
    ''' ログを出力します。
    ''' </summary>
    ''' <param name="strMessage">ログのメッセージを設定します</param>
    ''' <param name="strLogFilename">出力するログファイル名</param>
    ''' <param name="intMaxLogLine">ログ保存行数を設定します</param>
    ''' <param name="blnShowLogTab">ログ出力後にログタブを表示させる場合はTrueを設定します</param>
    Private Sub pOutputLog(ByVal strMessage As String, _
                           ByVal strLogFilename As String, _
                           ByVal intMaxLogLine As Integer, _
                           Optional ByVal blnShowLogTab As Boolean = False)
        ' The timestamp ends in three spaces, so message text starts after a fixed-width prefix.
        Dim strNowTime As String = Now.ToString("yyyy/MM/dd HH:mm:ss   ")
        ' Each continuation line of a multi-line message gets a leading tab, which sets it apart
        ' from the timestamped first line in both the file and the text box.
        strMessage = strMessage.Replace(vbCrLf, vbCrLf & vbTab)
        ' The entry goes to the file first, with the same timestamped text that is then shown on
        ' screen.
        macroya.macroyalib_io.pWriteLog(strLogFilename, strNowTime & strMessage, False)
        If blnShowLogTab Then tabMain.SelectedTab = tabpLog
        ' The text box content is cut to intMaxLogLine by fstrAdjustLineCount before the new entry
        ' is appended, and leading carriage returns are stripped. This trimming applies only to
        ' the displayed text.
        Dim strLog As String = macroya.macroyalib_io.fstrAdjustLineCount(txtLog.Text, intMaxLogLine).TrimStart(CChar(vbCr))
        If strLog = "" Then
            strLog = strNowTime & strMessage
        Else
            ' Entries on screen are separated by a blank line, i.e. two CRLFs.
            strLog = (strLog & vbCrLf & vbCrLf & strNowTime & strMessage).TrimStart(CChar(vbCr))
        End If
        txtLog.Text = strLog
        ' Moving the caret to the end and scrolling to it keeps the newest entry in view.
        txtLog.SelectionStart = txtLog.Text.Length
        txtLog.ScrollToCaret()
    End Sub

#End Region

#Region " ステータスバー表示 "

    ''' <summary>
    ''' Application.DoEvents processes pending window messages, so the new text can paint even while
    ''' the caller keeps the UI thread busy. It can also let other queued events, such as clicks,
    ''' run in the middle of the caller's work.
    ''' </summary>
    Private Sub pWriteStatusLabel(ByVal tssl As ToolStripStatusLabel, ByVal strMessage As String)
        tssl.Text = strMessage
        Application.DoEvents()
    End Sub

#End Region

    ''' <summary>
    ''' True gives the idle state and False the running state. Each Stop control (menu, toolbar and
    ''' context item) gets the inverse of blnEnabled, so among the controls set here only those
    ''' three are usable while running.
    ''' </summary>
    Private Sub pControlsEnabled(ByVal blnEnabled As Boolean)
        tsmiFileStart.Enabled = blnEnabled
        tsmiFileStop.Enabled = Not blnEnabled
        tsmiFileSettings.Enabled = blnEnabled
        tsmiFileClose.Enabled = blnEnabled
        tsmiHelpAbout.Enabled = blnEnabled
        tsbtnStart.Enabled = blnEnabled
        tsbtnStop.Enabled = Not blnEnabled
        tsbtnReceive.Enabled = blnEnabled
        tsbtnMove.Enabled = blnEnabled
        tsbtnDelete.Enabled = blnEnabled
        cmsiStart.Enabled = blnEnabled
        cmsiStop.Enabled = Not blnEnabled
        cmsiClose.Enabled = blnEnabled
        btnClose.Enabled = blnEnabled
        pnlReceive.Enabled = blnEnabled
        pnlSend.Enabled = blnEnabled
        pnlAttachedFile.Enabled = blnEnabled
        pnlSearch.Enabled = blnEnabled
        pnlAllowList.Enabled = blnEnabled
        pnlOption.Enabled = blnEnabled
    End Sub

    ''' <summary>
    ''' Locks a reduced feature set. Compaction is turned off and its options are hidden, both
    ''' attachment size limits are forced on at 5 and locked, both mail-settings options are turned
    ''' off, and the abort password is cleared and disabled. pSettingsToControls assigns these same
    ''' Checked and Value properties but not Enabled, so if it runs after this, the locked controls
    ''' show the stored values.
    ''' </summary>
    Private Sub pSetFreeVersion()
        chkAttachedCompact.Checked = False
        chkAttachedCompact.Enabled = False
        gpbAttachedCompactCondition.Visible = False
        chkAttachedLimitSizeAll.Checked = True
        chkAttachedLimitSizeAll.Enabled = False
        nudAttachedLimitSizeAll.Value = 5
        nudAttachedLimitSizeAll.Enabled = False
        chkAttachedLimitSize.Checked = True
        chkAttachedLimitSize.Enabled = False
        nudAttachedLimitSize.Value = 5
        nudAttachedLimitSize.Enabled = False
        chkChangeSettingsByMail.Checked = False
        chkChangeSettingsByMail.Enabled = False
        chkSendSettingsByMail.Checked = False
        chkSendSettingsByMail.Enabled = False
        txtAbortPassword.Text = ""
        txtAbortPasswordVerify.Text = ""
        chkAbortPassword.Checked = False
        chkAbortPassword.Enabled = False
        pnlAbortPassword.Enabled = False
    End Sub

#Region " オプション "

    ''' <summary>
    ''' Keeps a shortcut named after cmnSoftwareName in the user's Startup folder in step with the
    ''' checkbox: checking creates it if missing, and unchecking deletes it. CheckedChanged also
    ''' fires when code changes Checked, so pSettingsToControls applies this on load as well.
    ''' </summary>
    Private Sub chkRegistStartup_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRegistStartup.CheckedChanged
        Dim chkStartup As CheckBox = CType(sender, CheckBox)
        Dim strStartupFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        If Not strStartupFolder.EndsWith("\") Then strStartupFolder &= "\"
        Dim strExePath As String = Application.ExecutablePath
        Dim strShortCutFilePath As String = strStartupFolder & cmnSoftwareName & ".lnk"
        If chkStartup.Checked Then
            ' スタートアップ確認
            If Not IO.File.Exists(strShortCutFilePath) Then
                Dim blnResult As Boolean = fblnMakeShortCutFile(strStartupFolder, _
                                                                cmnSoftwareName, strExePath, "")
                If Not blnResult Then
                    Dim strMessage As String = "スタートアップフォルダへのショートカットファイルの作成を失敗しました。"
                    MessageBox.Show(strMessage, cmnSoftwareName, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' blnResult is False here, so this unchecks the box. That raises
                    ' CheckedChanged again, and the delete branch runs, removing the shortcut only
                    ' if a file exists.
                    chkRegistStartup.Checked = blnResult
                End If
            End If
        Else
            If IO.File.Exists(strShortCutFilePath) Then IO.File.Delete(strShortCutFilePath)
        End If
    End Sub

#Region "   終了時にパスワードを要求   "

    ''' <summary>
    ''' The password fields sit in pnlAbortPassword and can be edited only while the option is
    ''' checked.
    ''' </summary>
    Private Sub chkAbortPassword_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAbortPassword.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        pnlAbortPassword.Enabled = chk.Checked
    End Sub

#End Region

#Region "   ログ保存処理   "

    Private Sub chkSaveLog_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSaveLog.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        pnlSaveLog.Enabled = chk.Checked
    End Sub

    ''' <summary>
    ''' The dialog starts at the typed log folder when it exists, or else at the application folder.
    ''' Its result is not checked: after Cancel, SelectedPath still holds the preset path, and that
    ''' path is written into txtLogDir.
    ''' </summary>
    Private Sub btnRefLogDir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefLogDir.Click
        Dim fmbDialog As New FolderBrowserDialog
        With fmbDialog
            .Description = "ログファイルを保存するフォルダを選択してください。"
            .RootFolder = Environment.SpecialFolder.Desktop
            If IO.Directory.Exists(txtLogDir.Text) Then
                .SelectedPath = txtLogDir.Text
            Else
                .SelectedPath = Application.StartupPath
            End If
            .ShowDialog(Me)
            Dim strPath As String = .SelectedPath
            If strPath = "" Then
            Else
                txtLogDir.Text = strPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the typed folder through pOpenWithShell only after confirming it exists. This reads
    ''' txtLogDir directly, not the folder resolved into cmnLogFilename.
    ''' </summary>
    Private Sub btnOpenLogDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenLogDir.Click
        Dim strLogDir As String = txtLogDir.Text
        If IO.Directory.Exists(strLogDir) Then
            pOpenWithShell(txtLogDir.Text)
        Else
            Dim strMessage As String = "入力されているログファイル保存フォルダは存在しません。"
            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region

#End Region

#Region " 設定 "

    ''' <summary>
    ''' My.Settings の値をコントロールに表示します。
    ''' </summary>
    Private Sub pSettingsToControls()
        ' Assigning Checked raises CheckedChanged handlers, so this also toggles panels and
        ' creates or deletes the startup shortcut. The overlap checkboxes stay quiet because their
        ' handler listens to Click. NumericUpDown.Value throws if a stored number lies outside
        ' that control's Minimum to Maximum range.
        With My.Settings
            txtPopServer.Text = .strPopServer
            ' The port is stored as an integer and shown as text; btnApply_Click reads it back
            ' with Val.
            txtPopPort.Text = .intPopPort
            txtPopAccount.Text = .strPopAccount
            txtPopPassword.Text = .strPopPassword
            nudReceiveInterval.Value = .intReceiveInterval
            chkReceiveSizeMax.Checked = .blnReceiveSizeMax
            nudReceiveSizeMax.Value = .intReceiveSizeMax
            chkReceiveRemain.Checked = .blnReceiveRemain
            chkReceiveRemainDays.Checked = .blnReceiveRemainDays
            nudReceiveRemainDays.Value = .intReceiveRemainDays
            chkReceiveDeleteCompleteItem.Checked = .blnReceiveDeleteCompleteItem

            txtSmtpServer.Text = .strSmtpServer
            txtSmtpPort.Text = .intSmtpPort
            txtSendFrom.Text = .strSendFrom
            txtSendTitle.Text = .strSendTitle
            txtSendSign.Text = .strSendSign

            chkAttachedLimitSizeAll.Checked = .blnAttachedLimitSizeAll
            nudAttachedLimitSizeAll.Value = .intAttachedLimitSizeAll
            chkAttachedLimitSize.Checked = .blnAttachedLimitSize
            nudAttachedLimitSize.Value = .intAttachedLimitSize
            ' Each radio button is checked only when the stored enum equals its value.
            radAttachedLimitOverList.Checked = (.enmAttachedLimitOverEvent = _AttachedLimitOverEvent.SendList)
            radAttachedLimitOverSeparate.Checked = (.enmAttachedLimitOverEvent = _AttachedLimitOverEvent.SendSeparate)
            chkAttachedLimitOverListCount.Checked = .blnAttachedLimitOverListCount
            nudAttachedLimitOverListCount.Value = .lngAttachedLimitOverListCount
            nudAttachedLimitOverSeparateCount.Value = .intAttachedLimitOverSeparateCount
            chkAttachedCompact.Checked = .blnAttachedCompact
            radAttachedCompactAlways.Checked = (.enmAttachedCompactCondition = _AttachedCompactCondition.Always)
            radAttachedCompactByFileSize.Checked = (.enmAttachedCompactCondition = _AttachedCompactCondition.OverFileSize)
            radAttachedCompactByFileCount.Checked = (.enmAttachedCompactCondition = _AttachedCompactCondition.OverFileCount)
            nudAttachedLimitCount.Value = .intAttachedLimitCount

            lstSearchFolder.Items.Clear()
            ' Each list is stored as one string joined with cmnSplitter. Empty pieces are dropped
            ' when splitting, so two adjacent splitters do not produce a blank entry.
            lstSearchFolder.Items.AddRange(.strSearchFolder.Split(New String() {cmnSplitter}, StringSplitOptions.RemoveEmptyEntries))
            chkSearchFolderDeleteOverlap.Checked = .blnSearchFolderDeleteOverlap

            chkAllowListEnabled.Checked = .blnAllowListEnabled
            lstAllowList.Items.Clear()
            lstAllowList.Items.AddRange(.strAllowList.Split(New String() {cmnSplitter}, StringSplitOptions.RemoveEmptyEntries))
            chkAllowListDeleteOverlap.Checked = .blnAllowListDeleteOverlap

            chkRegistStartup.Checked = .blnRegistStartup
            chkStartByLaunch.Checked = .blnStartByLaunch
            chkLaunchMinimized.Checked = .blnLaunchMinimized
            chkSendSettingsByMail.Checked = .blnSendSettingsByMail
            chkChangeSettingsByMail.Checked = .blnChangeSettingsByMail
            chkAbortPassword.Checked = .blnAbortPassword
            txtAbortPassword.Text = .strAbortPassword
            ' The verify box gets the same stored password, so the match check in btnApply_Click
            ' passes until the user edits one of the two boxes.
            txtAbortPasswordVerify.Text = .strAbortPassword
            chkSaveLog.Checked = .blnSaveLog
            txtLogDir.Text = .strLogDir
        End With
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' The two password boxes must match only when the abort password option is on; on a
        ' mismatch nothing is saved.
        If chkAbortPassword.Checked AndAlso txtAbortPassword.Text <> txtAbortPasswordVerify.Text Then
            Dim strMessage As String = "パスワードと確認用のパスワードが一致しません。"
            MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        With My.Settings
            .strPopServer = txtPopServer.Text
            ' Val reads the leading number and ignores the rest, so 110x gives 110 and text with
            ' no leading digits gives 0.
            .intPopPort = Val(txtPopPort.Text)
            .strPopAccount = txtPopAccount.Text
            .strPopPassword = txtPopPassword.Text
            ' NumericUpDown.Value is a Decimal and is converted implicitly to the setting's
            ' numeric type.
            .intReceiveInterval = nudReceiveInterval.Value
            .blnReceiveSizeMax = chkReceiveSizeMax.Checked
            .intReceiveSizeMax = nudReceiveSizeMax.Value
            .blnReceiveRemain = chkReceiveRemain.Checked
            .blnReceiveRemainDays = chkReceiveRemainDays.Checked
            .intReceiveRemainDays = nudReceiveRemainDays.Value
            .blnReceiveDeleteCompleteItem = chkReceiveDeleteCompleteItem.Checked

            .strSmtpServer = txtSmtpServer.Text
            .intSmtpPort = Val(txtSmtpPort.Text)
            .strSendFrom = txtSendFrom.Text
            .strSendTitle = txtSendTitle.Text
            .strSendSign = txtSendSign.Text

            .blnAttachedLimitSizeAll = chkAttachedLimitSizeAll.Checked
            .intAttachedLimitSizeAll = nudAttachedLimitSizeAll.Value
            .blnAttachedLimitSize = chkAttachedLimitSize.Checked
            .intAttachedLimitSize = nudAttachedLimitSize.Value
            ' SendSeparate is stored only when its radio button is checked; any other state stores
            ' SendList.
            If radAttachedLimitOverSeparate.Checked Then
                .enmAttachedLimitOverEvent = _AttachedLimitOverEvent.SendSeparate
            Else
                .enmAttachedLimitOverEvent = _AttachedLimitOverEvent.SendList
            End If
            .blnAttachedLimitOverListCount = chkAttachedLimitOverListCount.Checked
            .lngAttachedLimitOverListCount = nudAttachedLimitOverListCount.Value
            .intAttachedLimitOverSeparateCount = nudAttachedLimitOverSeparateCount.Value
            .blnAttachedCompact = chkAttachedCompact.Checked
            ' Compaction falls back to Always when neither the file-size nor the file-count radio
            ' button is checked.
            If radAttachedCompactByFileSize.Checked Then
                .enmAttachedCompactCondition = _AttachedCompactCondition.OverFileSize
            ElseIf radAttachedCompactByFileCount.Checked Then
                .enmAttachedCompactCondition = _AttachedCompactCondition.OverFileCount
            Else
                .enmAttachedCompactCondition = _AttachedCompactCondition.Always
            End If
            .intAttachedLimitCount = nudAttachedLimitCount.Value

            ' Items are joined with cmnSplitter, the inverse of the split in pSettingsToControls.
            ' An item that itself contains cmnSplitter would come back as several items.
            .strSearchFolder = String.Join(cmnSplitter, lstSearchFolder.Items.Cast(Of String))
            .blnSearchFolderDeleteOverlap = chkSearchFolderDeleteOverlap.Checked

            .blnAllowListEnabled = chkAllowListEnabled.Checked
            .strAllowList = String.Join(cmnSplitter, lstAllowList.Items.Cast(Of String))
            .blnAllowListDeleteOverlap = chkAllowListDeleteOverlap.Checked

            .blnRegistStartup = chkRegistStartup.Checked
            .blnStartByLaunch = chkStartByLaunch.Checked
            .blnLaunchMinimized = chkLaunchMinimized.Checked
            .blnSendSettingsByMail = chkSendSettingsByMail.Checked
            .blnChangeSettingsByMail = chkChangeSettingsByMail.Checked
            .blnAbortPassword = chkAbortPassword.Checked
            .strAbortPassword = txtAbortPassword.Text
            .blnSaveLog = chkSaveLog.Checked
            .strLogDir = txtLogDir.Text
        End With
        My.Settings.Save()

        ' This runs after Save, so a changed log folder or save-log option takes effect for the
        ' next log entry.
        pLogFilenameRefleshed()
    End Sub

#End Region

#Region " メールアイテム "

    ''' <summary>
    ''' フォルダのメールアイテムをリストビューに表示します。リストはフォルダの内容と一致します。
    ''' </summary>
    ''' <param name="lstv">表示するリストビュー</param>
    ''' <param name="strDir">メールアイテムのフォルダ</param>
    Private Sub pListViewAddMaiilItemFromFile(ByVal lstv As ListView, ByVal strDir As String)
        ' Rebuilds the list from scratch, so after a successful call it mirrors the .txt files
        ' present at that moment.
        lstv.Items.Clear()
        ' Sorting by full path orders the files by the timestamp prefix of their names, oldest
        ' first.
        For Each strFile As String In IO.Directory.GetFiles(strDir, "*.txt").OrderBy(Function(strPath) strPath)
            ' The file name is "yyyyMMdd-HHmmss_" and the ID.
            Dim strName As String = IO.Path.GetFileNameWithoutExtension(strFile)
            ' Characters 0 to 14 hold the time as yyyyMMdd-HHmmss and character 15 is the
            ' underscore, so the ID starts at 16. A shorter name, or one whose first 15 characters
            ' do not fit that pattern, throws and stops the whole refresh.
            Dim datReceiveDate As Date = Date.ParseExact(strName.Substring(0, 15), "yyyyMMdd-HHmmss", Nothing)
            Dim strText As String = IO.File.ReadAllText(strFile)

            ' Columns are Status, From with surrounding angle brackets removed, Subject, received
            ' time and file size. The Subject cell's Tag holds the full file text, the time cell's
            ' Tag the ID, and the size cell's Tag the file path.
            Dim lstvItem As New ListViewItem(fstrGetMailHeader(strText, "Status"))
            lstvItem.SubItems.Add(fstrGetMailHeader(strText, "From").Trim("<"c, ">"c))
            lstvItem.SubItems.Add(fstrGetMailHeader(strText, "Subject")).Tag = strText
            lstvItem.SubItems.Add(datReceiveDate.ToString("yyyy/MM/dd HH:mm:ss")).Tag = strName.Substring(16)
            lstvItem.SubItems.Add(fstrGetFileSize(strFile, _FileSizeUnit.Nothing, True, 1024)).Tag = strFile
            lstv.Items.Add(lstvItem)
        Next
    End Sub

    ''' <summary>
    ''' メールアイテムのヘッダ(最初の空行まで)から値を取得します。なければ""が返されます。
    ''' </summary>
    Private Function fstrGetMailHeader(ByVal strText As String, ByVal strName As String) As String
        ' The header is the text before the first blank line (CRLF CRLF); with no blank line, the
        ' whole text is searched. A split limit of 2 stops after that first separator.
        Dim strHeader As String = strText.Split(New String() {vbCrLf & vbCrLf}, 2, StringSplitOptions.None)(0)
        ' Multiline makes ^ and $ work per line, and the lazy group stops before an optional CR at
        ' the line end. The match is case-sensitive, needs exactly one space after the colon, and
        ' strName goes into the pattern unescaped. The first matching line wins, e.g. Subject: Hi
        ' gives Hi; with no match, Groups(1).Value is an empty string.
        Return System.Text.RegularExpressions.Regex.Match(strHeader, "^" & strName & ": (.*?)\r?$", _
                                                          System.Text.RegularExpressions.RegexOptions.Multiline).Groups(1).Value
    End Function

#End Region

End Class
