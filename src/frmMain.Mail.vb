Imports System.IO
Imports System.Text
Imports macroya.macroyalib
Imports macroya.macroyalib_mail

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Enum _MailType
        UNKNOWN = 0
        GET_SETTINGS = 1
        GET_DIRINFO = 2
        SET_SETTINGS = 3
        SEND_FILES = 4
        SEARCH_FILES = 5
    End Enum

    Private Enum _AttachedCompactCondition
        Always
        OverFileSize
        OverFileCount
    End Enum
    Private Enum _AttachedLimitOverEvent
        SendList
        SendSeparate
    End Enum
    Public Delegate Sub pDelegateMailEvents()

    '// PRIVATE ---------------------

    '/// ファイル転送処理 ----------

    Private Function fstrGetDateFormat(ByVal dat As DateTime) As String

        Dim strMonth As String = fstrGetMonthName(dat.Month, False, _Capital.Small)
        Dim strText As String = ""
        strText &= fstrGetWeekDayName(dat, False, _Capital.Small) & ", "
        strText &= dat.ToString("dd ") & strMonth & dat.ToString(" yyyy HH:mm:ss ") & "+0900"

        Return strText

    End Function

    Private Function fblnSendAndSaveMail(ByVal strSmtpServer As String, _
                                         ByVal intSmtpPort As Integer, _
                                         ByVal strFrom As String, _
                                         ByVal strTo As String, _
                                         ByVal strSubject As String, _
                                         ByVal strBody As String, _
                                         ByVal strAttachFiles As String(), _
                                         ByVal strSaveDir As String) As Boolean

        pWriteStatusLabel(tsslMain, "メール送信中")
        Dim blnSent As Boolean = fblnSendMail(strSmtpServer, intSmtpPort, strFrom, strTo, strSubject, strBody, strAttachFiles, False)
        pWriteStatusLabel(tsslMain, "")

        If blnSent Then

            Dim intMailSize As Integer = CInt(flngGetFileSizeAll(strAttachFiles) + LenB(strBody, 932))
            Dim dat As DateTime = Now

            Dim strMailId As String = fstrMakeMailId(strFrom, strSubject, intMailSize, dat)
            Dim strText As String = ""
            strText &= "Mail-Id: " & strMailId & vbCrLf
            strText &= "From: <" & strTo & ">" & vbCrLf
            strText &= "Subject: " & strSubject & vbCrLf
            strText &= "Date: " & fstrGetDateFormat(dat) & vbCrLf
            strText &= "Message-ID: <" & strMailId.ToUpper & "@" & Environment.MachineName & ">" & vbCrLf
            strText &= vbCrLf
            strText &= vbCrLf
            strText &= vbCrLf
            strText &= "-----Original Message-----" & vbCrLf
            strText &= "From: " & strFrom & vbCrLf
            strText &= "Sent: " & dat.ToString("dddd, MMMM dd, yyyy h:mm tt", Globalization.CultureInfo.InvariantCulture) & vbCrLf
            strText &= "To: " & strTo & vbCrLf
            strText &= "Subject: " & strSubject & vbCrLf
            strText &= vbCrLf
            strText &= strBody & vbCrLf
            strText &= vbCrLf
            strText &= vbCrLf
            strText &= "." & vbCrLf
            strText &= vbCrLf

            Try

                Dim strFilename As String = strSaveDir & dat.ToString("yyyyMMdd-HHmmss_") & strMailId & ".txt"
                Using sw As StreamWriter = New StreamWriter(strFilename, False, Encoding.UTF8)
                    sw.WriteLine(strText)
                End Using

                pListViewAddMaiilItemFromFile(lstvSendBox, strSaveDir)

            Catch ex As Exception
                Return False
            End Try

            Return True

        Else
            Return False
        End If

    End Function

    Private Function fstrMakeMsgHeader(ByVal datRequestDate As DateTime) As String

        Dim strText As String = ""

        strText &= "---------+---------+---------+---------+---------+---------+---------+--" & vbCrLf
        strText &= "FTMAIL Ver. " & cmnVersion & vbCrLf
        strText &= "(C)Example Soft, " & cmnCopyrightYear & vbCrLf
        strText &= "Support URL  : http://www.software.example/ftmail/" & vbCrLf
        strText &= vbCrLf
        strText &= "PC NAME      : " & My.Computer.Name & vbCrLf
        strText &= "REQUEST DATE : " & datRequestDate.ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf
        strText &= "---------+---------+---------+---------+---------+---------+---------+--" & vbCrLf
        strText &= vbCrLf

        Return strText

    End Function
    Private Function fstrMakeMsgFooter(ByVal strSendSign As String) As String
        Dim strText As String = ""

        strText &= "---------+---------+---------+---------+---------+---------+---------+--" & vbCrLf
        strText &= vbCrLf
        strText &= strSendSign
        strText &= vbCrLf

        Return strText
    End Function
    Private Function fstrMakeFileList(ByVal strDirs As String(), _
                                      ByVal strKeywords As String(), _
                                      ByVal blnIndicatedFile As Boolean, _
                                      ByVal strFiles As String(), _
                                      ByVal strOmitFiles As String(), _
                                      ByVal strOmitFilesNE As String(), _
                                      ByVal blnAttached As Boolean, _
                                      ByVal blnLimitListCount As Boolean, _
                                      ByVal lngListCountMax As Long) As String

        Dim strSign As String = "■"
        If blnAttached = False Then
            strSign = "□"
        End If

        Dim strText As String = ""
        strText &= "**************************************************" & vbCrLf
        strText &= "検索条件" & vbCrLf
        strText &= "**************************************************" & vbCrLf

        If blnIndicatedFile Then
            strText &= "本メールは、パス指定されたファイルをお送りしています。" & vbCrLf
        Else
            If Not (strDirs Is Nothing) Then
                For lngIndex As Long = 0 To strDirs.Length - 1 Step 1
                    strText &= "Dir: " & strDirs(lngIndex) & vbCrLf
                Next
            End If
            If Not (strKeywords Is Nothing) Then
                For lngIndex As Long = 0 To strKeywords.Length - 1 Step 1
                    strText &= "Keyword: " & strKeywords(lngIndex) & vbCrLf
                Next
            End If
        End If
        If Not blnLimitListCount Then
            lngListCountMax = Math.Max(Math.Max(strFiles.Length, strOmitFiles.Length), strOmitFilesNE.Length) + 1
        End If

        Dim strList As String = ""
        Dim lngSizeAll As Long = 0
        Dim intDigit As Integer
        Dim blnOverflow As Boolean
        Dim strSizeAll As String = ""

        '[正常]
        intDigit = strFiles.Length
        intDigit = intDigit.ToString.Length
        blnOverflow = False
        If strFiles.Length > 0 Then
            Dim objFile As FileInfo
            Dim strCount As String
            Dim strFileSize As String

            For lngIndex As Long = 0 To strFiles.Length - 1 Step 1
                objFile = New FileInfo(strFiles(lngIndex))
                strCount = fstrWithSpace(CStr(lngIndex), intDigit, False)
                strFileSize = fstrGetFileSize(objFile.FullName, _FileSizeUnit.Nothing, True, 1024)
                If lngIndex < lngListCountMax Then
                    strList &= strSign & "(" & strCount & ") " & objFile.Name & "  ( " & strFileSize & " )" & vbCrLf
                    strList &= "  Filename: " & objFile.FullName & vbCrLf
                Else
                    blnOverflow = True
                End If
                lngSizeAll += objFile.Length

            Next lngIndex

            If blnOverflow Then
                strList &= strSign & "他 " & strFiles.Length - lngListCountMax & "ファイル" & vbCrLf
            End If

            strSizeAll = fstrGetFileSize(lngSizeAll, _FileSizeUnit.Nothing, True, 1024)

            strText &= vbCrLf
            strText &= "**************************************************" & vbCrLf
            strText &= "検索結果"
            If blnAttached Then
                strText &= "：ファイル添付分"
            End If
            strText &= " ( " & strFiles.Length & " 個 / 合計 " & strSizeAll & " )" & vbCrLf
            strText &= "**************************************************" & vbCrLf
            strText &= strList
        End If

        '[ファイルサイズオーバー]
        If strOmitFiles.Length > 0 Then

            intDigit = strOmitFiles.Length
            intDigit = intDigit.ToString.Length
            strList = ""
            lngSizeAll = 0
            blnOverflow = False

            Dim objFile As FileInfo
            Dim strCount As String
            Dim strFileSize As String

            For lngIndex As Long = 0 To strOmitFiles.Length - 1 Step 1
                objFile = New FileInfo(strOmitFiles(lngIndex))
                strCount = fstrWithSpace(CStr(lngIndex), intDigit, False)
                strFileSize = fstrGetFileSize(objFile.FullName, _FileSizeUnit.Nothing, True, 1024)
                If lngIndex < lngListCountMax Then
                    strList &= "□(" & strCount & ") " & objFile.Name & "  ( " & strFileSize & " )" & vbCrLf
                    strList &= "  Filename: " & objFile.FullName & vbCrLf
                Else
                    blnOverflow = True
                End If
                lngSizeAll += objFile.Length

            Next lngIndex

            If blnOverflow Then
                strList &= strSign & "他 " & strOmitFiles.Length - lngListCountMax & "ファイル" & vbCrLf
            End If

            strSizeAll = fstrGetFileSize(lngSizeAll, _FileSizeUnit.Nothing, True, 1024)

            strText &= vbCrLf
            strText &= "**************************************************" & vbCrLf
            strText &= "検索結果：ファイルサイズ超過分" & " ( " & strOmitFiles.Length & " 個 / 合計 " & strSizeAll & " )" & vbCrLf
            strText &= "**************************************************" & vbCrLf
            strText &= strList
        End If


        '[存在しない]
        If strOmitFilesNE.Length > 0 Then
            intDigit = strOmitFilesNE.Length
            intDigit = intDigit.ToString.Length
            strList = ""
            blnOverflow = False
            Dim strCount As String

            For lngIndex As Long = 0 To strOmitFilesNE.Length - 1 Step 1
                strCount = fstrWithSpace(CStr(lngIndex), intDigit, False)
                If lngIndex < lngListCountMax Then
                    strList &= "□(" & strCount & ") " & strOmitFilesNE(lngIndex) & vbCrLf
                Else
                    blnOverflow = True
                End If
            Next lngIndex

            If blnOverflow Then
                strList &= strSign & "他 " & strOmitFilesNE.Length - lngListCountMax & "ファイル" & vbCrLf
            End If

            strSizeAll = fstrGetFileSize(lngSizeAll, _FileSizeUnit.Nothing, True, 1024)

            strText &= vbCrLf
            strText &= "**************************************************" & vbCrLf
            strText &= "存在しないファイル" & " ( " & strOmitFilesNE.Length & " 個 )" & vbCrLf
            strText &= "**************************************************" & vbCrLf
            strText &= strList
        End If

        Return strText

    End Function

    Private Function fstrGetSearchDirs(ByVal lst As ListBox) As String()

        Dim lstDirs As New ArrayList

        For Index As Long = 0 To lst.Items.Count - 1 Step 1
            Dim strDir As String = CStr(lst.Items(CInt(Index)))
            If IO.Directory.Exists(strDir) Then
                lstDirs.Add(strDir)
            End If
        Next Index

        Return CType(lstDirs.ToArray(GetType(String)), String())

    End Function

    Private Function flngGetFileSizeAll(ByVal strFiles As String()) As Long

        If Not (strFiles Is Nothing) Then

            Dim lngSize As Long = 0
            Dim objFile As FileInfo

            For lngIndex As Long = 0 To strFiles.Length - 1 Step 1
                objFile = New FileInfo(strFiles(lngIndex))
                If objFile.Exists Then
                    lngSize += objFile.Length
                End If
            Next lngIndex

            Return lngSize

        End If

        Return 0

    End Function
    Private Function flngGetFileSizeAll(ByVal objFiles As FileInfo()) As Long

        Dim lngSize As Long = 0

        For lngIndex As Long = 0 To objFiles.Length - 1 Step 1
            Dim objFile As FileInfo = objFiles(lngIndex)
            If objFile.Exists Then
                lngSize += objFile.Length
            End If
        Next lngIndex

        Return lngSize

    End Function

    Private Function fblnCheckMailAddress(ByVal strMailAddress As String) As Boolean

        Dim blnComplete As Boolean = False
        Return fblnCheckMailAddress(chkAllowListEnabled.Checked, strMailAddress, lstAllowList, blnComplete)

    End Function
    Private Function fblnCheckMailAddress(ByVal blnNeedCheck As Boolean, _
                                          ByVal strMailAddress As String, _
                                          ByVal lst As ListBox, _
                                          ByVal blnComplete As Boolean) As Boolean

        If blnNeedCheck Then

            strMailAddress = strMailAddress.ToLower

            For lngIndex As Long = 0 To lst.Items.Count - 1 Step 1
                Dim strListItem As String = lst.Items(CInt(lngIndex)).ToString.ToLower
                If blnComplete Then
                    '完全一致
                    If strMailAddress = strListItem Then
                        Return True
                    End If
                Else
                    If strListItem.IndexOf("@") > 0 Then
                        If strMailAddress = strListItem Then
                            Return True
                        End If
                    Else
                        ' ドメインは、アドレスのドメインと一致するか、そのサブドメインであれば許可
                        Dim strDomain As String = "." & strMailAddress.Substring(strMailAddress.LastIndexOf("@") + 1)
                        If strDomain.EndsWith("." & strListItem.TrimStart("@"c, "."c)) Then
                            Return True
                        End If
                    End If
                End If

            Next

            Return False
        Else
            Return True
        End If

    End Function

    '/// メール受信処理 ----------

    ''' <summary>
    ''' 受信と送信に必要な設定を確認します。足りなければその項目を知らせて False を返します。
    ''' </summary>
    Private Function fblnCheckSettings() As Boolean

        Dim lblItems() As Label = {lblPopServer, lblPopPort, lblPopAccount, lblSmtpServer, lblSmtpPort, lblSendFrom}
        Dim txtItems() As TextBox = {txtPopServer, txtPopPort, txtPopAccount, txtSmtpServer, txtSmtpPort, txtSendFrom}

        For intIndex As Integer = 0 To txtItems.Length - 1 Step 1
            Dim blnPort As Boolean = txtItems(intIndex) Is txtPopPort OrElse txtItems(intIndex) Is txtSmtpPort
            If txtItems(intIndex).Text.Trim = "" OrElse (blnPort AndAlso Not IsNumeric(txtItems(intIndex).Text)) Then
                Dim strMessage As String = lblItems(intIndex).Text & " が正しく設定されていません。"
                If cmnBusy_Timer = False Then
                    MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                pOutputLog(strMessage, cmnLogFilename, cmnLogLineCount, False)
                Return False
            End If
        Next

        Return True

    End Function

    Private Sub btnTestReceiveMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestReceiveMail.Click

        If cmnBusy_Mail OrElse fblnCheckSettings() = False Then
            Exit Sub
        End If

        cmnBusy_Mail = True
        cmnAbort = False
        niStandard.Icon = My.Resources.ni_busy
        pWriteStatusLabel(tsslMain, "メール受信中")
        pOutputLog("メールの受信を開始します。", cmnLogFilename, cmnLogLineCount, False)

        Try
            pReceiveMails()
        Catch ex As Exception
            Dim strMessage As String = "メールの受信に失敗しました。" & vbCrLf & vbCrLf & ex.Message
            If cmnBusy_Timer = False Then
                MessageBox.Show(strMessage, cmnSoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            pOutputLog(strMessage.Replace(vbCrLf & vbCrLf, vbCrLf), cmnLogFilename, cmnLogLineCount, False)
        End Try

        pOutputLog("メールの受信を終了しました。", cmnLogFilename, cmnLogLineCount, False)
        pWriteStatusLabel(tsslMain, "")
        cmnBusy_Mail = False

        ' While a run goes on, the buttons stay as pControlsEnabled(False) left them.
        If timStandard.Enabled Then
            niStandard.Icon = My.Resources.ni_play
        Else
            niStandard.Icon = My.Resources.ni_pause
            tsbtnStart.Enabled = True
            tsbtnReceive.Enabled = True
            tabMain_SelectedIndexChanged(tabMain, e)
        End If

    End Sub

    ''' <summary>
    ''' POP3 でメールを受信し、新しいメールごとにアイテムを保存して要求に返信します。
    ''' strPastItems には受信済みの UIDL と受信日時を、strDeleteItems には次の接続で削除する UIDL を保存します。
    ''' </summary>
    Private Sub pReceiveMails()

        Dim dicPastItems As New Dictionary(Of String, DateTime)
        For Each strItem As String In My.Settings.strPastItems.Split(New String() {cmnSplitter}, StringSplitOptions.RemoveEmptyEntries)
            Dim strValues() As String = strItem.Split(" "c)
            dicPastItems(strValues(0)) = DateTime.ParseExact(strValues(1), "yyyyMMddHHmmss", Nothing)
        Next
        Dim lstDeleteItems As New List(Of String)(My.Settings.strDeleteItems.Split(New String() {cmnSplitter}, StringSplitOptions.RemoveEmptyEntries))
        Dim lstCompleteItems As New List(Of String)

        Using pop As New MailKit.Net.Pop3.Pop3Client
            Try
                pop.Connect(txtPopServer.Text, CInt(txtPopPort.Text), MailKit.Security.SecureSocketOptions.Auto)
                pop.Authenticate(txtPopAccount.Text, txtPopPassword.Text)

                Dim strUids As IList(Of String) = pop.GetMessageUids()
                ' UIDLs that are no longer on the server are forgotten.
                For Each strUid As String In dicPastItems.Keys.ToArray
                    If Not strUids.Contains(strUid) Then dicPastItems.Remove(strUid)
                Next

                For intIndex As Integer = 0 To strUids.Count - 1 Step 1
                    If cmnAbort Then
                        pOutputLog("受信を中断しました。", cmnLogFilename, cmnLogLineCount, False)
                        Exit For
                    End If
                    Dim strUid As String = strUids(intIndex)

                    ' A mail received before is not received again. It is deleted when it was
                    ' answered at the last connection or, if so set, when it is older than N days.
                    If dicPastItems.ContainsKey(strUid) Then
                        If lstDeleteItems.Contains(strUid) OrElse _
                            (chkReceiveRemainDays.Checked AndAlso dicPastItems(strUid).AddDays(nudReceiveRemainDays.Value) <= Now) Then
                            pop.DeleteMessage(intIndex)
                            dicPastItems.Remove(strUid)
                        End If
                        Continue For
                    End If

                    Dim intSize As Integer = pop.GetMessageSize(intIndex)
                    If chkReceiveSizeMax.Checked AndAlso intSize > nudReceiveSizeMax.Value * 1024 Then
                        pOutputLog("サイズの上限を超えるメールは受信しません。" & vbCrLf & "UIDL：" & strUid & vbCrLf & "サイズ：" & _
                                   fstrGetFileSize(intSize, _FileSizeUnit.Nothing, True, 1024), cmnLogFilename, cmnLogLineCount, False)
                        dicPastItems(strUid) = Now
                        Continue For
                    End If

                    Dim blnAnswered As Boolean = fblnReceiveMail(pop.GetMessage(intIndex), intSize)
                    If chkReceiveRemain.Checked Then
                        dicPastItems(strUid) = Now
                        If blnAnswered AndAlso chkReceiveDeleteCompleteItem.Checked Then lstCompleteItems.Add(strUid)
                    Else
                        pop.DeleteMessage(intIndex)
                    End If
                Next

                pop.Disconnect(True)
            Finally
                My.Settings.strPastItems = String.Join(cmnSplitter, dicPastItems.Select(Function(kv) kv.Key & " " & kv.Value.ToString("yyyyMMddHHmmss")))
                My.Settings.strDeleteItems = String.Join(cmnSplitter, lstCompleteItems.Concat(lstDeleteItems.Where(AddressOf dicPastItems.ContainsKey)))
                My.Settings.Save()
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' 受信したメールをアイテムとして保存し、要求に返信します。返信したときは True を返します。
    ''' </summary>
    Private Function fblnReceiveMail(ByVal msg As MimeKit.MimeMessage, ByVal intSize As Integer) As Boolean

        Dim strFrom As String = msg.From.Mailboxes.First.Address
        Dim strSubject As String = If(msg.Subject, "")
        Dim strBody As String = If(msg.TextBody, "")
        Dim datRequest As DateTime = msg.Date.LocalDateTime
        pOutputLog("メールを受信しました。" & vbCrLf & "差出人：" & strFrom & vbCrLf & "件名：" & strSubject, cmnLogFilename, cmnLogLineCount, False)

        ' The subject names the request, case ignored.
        Dim enmMailType As _MailType = _MailType.UNKNOWN
        For Each enmType As _MailType In [Enum].GetValues(GetType(_MailType))
            If String.Compare(enmType.ToString, strSubject.Trim, True) = 0 Then enmMailType = enmType
        Next

        Dim strSaveDir As String = cmnMailReceiveDir
        Dim strStatus As String
        Dim blnAnswered As Boolean = False
        If Not fblnCheckMailAddress(strFrom) Then
            strStatus = "拒否"
            strSaveDir = cmnMailDeleteDir
            pOutputLog("許可リストにない差出人のメールには返信しません。" & vbCrLf & "差出人：" & strFrom, cmnLogFilename, cmnLogLineCount, False)
        ElseIf enmMailType = _MailType.UNKNOWN Then
            strStatus = "不明"
            pOutputLog("要求の種類が不明なメールには返信しません。" & vbCrLf & "件名：" & strSubject, cmnLogFilename, cmnLogLineCount, False)
        ElseIf (enmMailType = _MailType.GET_SETTINGS AndAlso Not chkSendSettingsByMail.Checked) OrElse _
               (enmMailType = _MailType.SET_SETTINGS AndAlso Not chkChangeSettingsByMail.Checked) Then
            strStatus = "拒否"
            pOutputLog("設定をメールで送受信することは許可されていません。" & vbCrLf & "件名：" & strSubject, cmnLogFilename, cmnLogLineCount, False)
        Else
            ' A request that fails is filed and remembered like the others, so it is not tried again at every receive.
            Try
                blnAnswered = fblnAnswerRequest(enmMailType, strFrom, strBody, datRequest)
            Catch ex As Exception
                pOutputLog("要求を処理できませんでした。" & vbCrLf & ex.Message, cmnLogFilename, cmnLogLineCount, False)
            End Try
            strStatus = If(blnAnswered, "返信済", "返信失敗")
        End If

        Dim dat As DateTime = Now
        Dim strMailId As String = fstrMakeMailId(strFrom, strSubject, intSize, dat)
        Dim strText As String = ""
        strText &= "Mail-Id: " & strMailId & vbCrLf
        strText &= "From: <" & strFrom & ">" & vbCrLf
        strText &= "Subject: " & strSubject & vbCrLf
        strText &= "Date: " & fstrGetDateFormat(datRequest) & vbCrLf
        strText &= "Message-ID: <" & msg.MessageId & ">" & vbCrLf
        strText &= "Status: " & strStatus & vbCrLf
        strText &= vbCrLf
        strText &= strBody
        File.WriteAllText(strSaveDir & "\" & dat.ToString("yyyyMMdd-HHmmss_") & strMailId & ".txt", strText, Encoding.UTF8)
        If strSaveDir = cmnMailDeleteDir Then
            pListViewAddMaiilItemFromFile(lstvDeleteBox, strSaveDir)
        Else
            pListViewAddMaiilItemFromFile(lstvReceiveBox, strSaveDir)
        End If

        Return blnAnswered

    End Function

    ''' <summary>
    ''' 要求に返信します。添付ファイルはサイズの上限に従って一覧のみ、分割、圧縮されます。全て送信できたときは True を返します。
    ''' </summary>
    Private Function fblnAnswerRequest(ByVal enmMailType As _MailType, _
                                       ByVal strTo As String, _
                                       ByVal strBody As String, _
                                       ByVal datRequest As DateTime) As Boolean

        ' Each non-empty line of the body is one item: a keyword or a path.
        Dim strItems() As String = strBody.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None) _
                                          .Select(Function(strLine) strLine.Trim).Where(Function(strLine) strLine <> "").ToArray
        Dim strDirs() As String = fstrGetSearchDirs(lstSearchFolder)
        Dim lstFiles As New List(Of String)
        Dim lstOmitFilesNE As New List(Of String)
        Dim strResult As String = Nothing

        Select Case enmMailType
            Case _MailType.SEARCH_FILES
                For Each strDir As String In strDirs
                    For Each strFile As String In Directory.GetFiles(strDir, "*", SearchOption.AllDirectories)
                        Dim strName As String = Path.GetFileName(strFile).ToLower
                        If strItems.All(Function(strKeyword) strName.Contains(strKeyword.ToLower)) Then lstFiles.Add(strFile)
                    Next
                Next
            Case _MailType.SEND_FILES
                For Each strFile As String In strItems
                    If File.Exists(strFile) Then lstFiles.Add(strFile) Else lstOmitFilesNE.Add(strFile)
                Next
            Case _MailType.GET_SETTINGS
                strResult = fstrGetSettingsXml() & vbCrLf
            Case _MailType.SET_SETTINGS
                pSetSettingsXml(strBody)
                strResult = "設定を変更しました。" & vbCrLf
        End Select

        ' Files over the per-file limit are listed, not attached.
        Dim lstOmitFiles As New List(Of String)
        If chkAttachedLimitSize.Checked Then
            lstOmitFiles.AddRange(lstFiles.Where(Function(strFile) New FileInfo(strFile).Length > nudAttachedLimitSize.Value * 1024 * 1024))
            lstFiles.RemoveAll(AddressOf lstOmitFiles.Contains)
        End If

        Dim lngLimitSizeAll As Long = nudAttachedLimitSizeAll.Value * 1024 * 1024
        Dim strAttachFiles() As String = lstFiles.ToArray
        Dim blnOverSizeAll As Boolean = chkAttachedLimitSizeAll.Checked AndAlso flngGetFileSizeAll(strAttachFiles) > lngLimitSizeAll
        Dim blnCompact As Boolean = chkAttachedCompact.Checked AndAlso strAttachFiles.Length > 0 AndAlso _
            (radAttachedCompactAlways.Checked OrElse _
             (radAttachedCompactByFileSize.Checked AndAlso blnOverSizeAll) OrElse _
             (radAttachedCompactByFileCount.Checked AndAlso strAttachFiles.Length > nudAttachedLimitCount.Value))
        If blnCompact Then
            strAttachFiles = {fstrCompactFiles(strAttachFiles)}
            blnOverSizeAll = chkAttachedLimitSizeAll.Checked AndAlso flngGetFileSizeAll(strAttachFiles) > lngLimitSizeAll
        End If

        ' The attachments of each mail. Over the total limit, either the list alone is sent, or
        ' the files are split over at most N mails within the limit; what does not fit is listed.
        Dim lstMails As New List(Of String())
        Dim blnListOnly As Boolean = blnOverSizeAll AndAlso Not radAttachedLimitOverSeparate.Checked
        If Not blnOverSizeAll Then
            lstMails.Add(strAttachFiles)
        ElseIf blnListOnly Then
            lstMails.Add(New String() {})
        Else
            Dim lstMailFiles As New List(Of String)
            For Each strFile As String In strAttachFiles
                If lstMailFiles.Count > 0 AndAlso flngGetFileSizeAll(lstMailFiles.ToArray) + New FileInfo(strFile).Length > lngLimitSizeAll Then
                    lstMails.Add(lstMailFiles.ToArray)
                    lstMailFiles = New List(Of String)
                End If
                If lstMails.Count < nudAttachedLimitOverSeparateCount.Value Then
                    lstMailFiles.Add(strFile)
                Else
                    lstOmitFiles.Add(strFile)
                End If
            Next
            If lstMailFiles.Count > 0 Then lstMails.Add(lstMailFiles.ToArray)
        End If

        Dim blnSent As Boolean = True
        For Each strMailFiles As String() In lstMails
            Dim blnAttached As Boolean = strMailFiles.Length > 0
            ' A zip or the list alone stands for every file; a split mail lists its own files.
            Dim strListFiles() As String = strMailFiles
            If blnCompact OrElse Not blnAttached Then strListFiles = lstFiles.ToArray

            Dim strText As String = fstrMakeMsgHeader(datRequest)
            If strResult IsNot Nothing Then
                strText &= strResult
            Else
                Dim strKeywords() As String = Nothing
                If enmMailType = _MailType.SEARCH_FILES Then strKeywords = strItems
                strText &= fstrMakeFileList(strDirs, strKeywords, enmMailType = _MailType.SEND_FILES, strListFiles, lstOmitFiles.ToArray, lstOmitFilesNE.ToArray, _
                                            blnAttached, blnListOnly AndAlso chkAttachedLimitOverListCount.Checked, nudAttachedLimitOverListCount.Value)
            End If
            strText &= fstrMakeMsgFooter(txtSendSign.Text)

            If fblnSendAndSaveMail(txtSmtpServer.Text, CInt(txtSmtpPort.Text), txtSendFrom.Text, strTo, txtSendTitle.Text, strText, strMailFiles, cmnMailSendDir & "\") Then
                pOutputLog("返信しました。" & vbCrLf & "宛先：" & strTo & vbCrLf & "添付ファイル：" & strMailFiles.Length & " 個", cmnLogFilename, cmnLogLineCount, False)
            Else
                pOutputLog("返信できませんでした。" & vbCrLf & "宛先：" & strTo, cmnLogFilename, cmnLogLineCount, False)
                blnSent = False
            End If
        Next

        Return blnSent

    End Function

End Class
