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

        Dim intWeekDay As Integer = Weekday(dat, FirstDayOfWeek.Sunday)
        Dim strMonth As String = fstrGetMonthName(dat.Month, False, _Capital.Small)
        Dim strText As String = ""
        strText &= fstrGetWeekDayName(dat, False, _Capital.Small) & ", "
        strText &= dat.ToString("dd ") & strMonth & dat.ToString(" yyyy HH:mm:ss ") & "+900"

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

            Dim enc As Encoding = System.Text.Encoding.UTF8
            Dim intMailSize As Integer = CInt(flngGetFileSizeAll(strAttachFiles) + LenB(strBody, 932))
            Dim dat As DateTime = Now

            Dim strMailId As String = fstrMakeMailId(strFrom, strSubject, intMailSize, dat)
            Dim strComputerName As String = Environment.MachineName
            Dim strText As String = ""
            strText &= "Mail-Id: " & strMailId & vbCrLf
            strText &= "From: <" & strTo & ">" & vbCrLf
            strText &= "Subject: " & strSubject & vbCrLf
            strText &= "Date: " & fstrGetDateFormat(dat) & vbCrLf
            strText &= "Message-ID: <" & strMailId.ToUpper & "@" & strComputerName & ">" & vbCrLf
            strText &= vbCrLf
            strText &= vbCrLf
            strText &= vbCrLf
            strText &= "-----Original Message-----" & vbCrLf
            strText &= "From: " & strFrom & vbCrLf
            strText &= "Sent: Thursday, February 03, 2011 8:48 PM" & vbCrLf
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
                Using sr As StreamWriter = New StreamWriter(strFilename, False, enc)
                    sr.WriteLine(strText)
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
            lngListCountMax = Math.Max(strFiles.Length, strOmitFiles.Length) + 1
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

        Dim il As New ArrayList

        For Index As Long = 0 To lst.Items.Count - 1 Step 1
            Dim strDir As String = CStr(lst.Items(CInt(Index)))
            If IO.Directory.Exists(strDir) Then
                il.Add(strDir)
            End If
        Next Index

        Return CType(il.ToArray(GetType(String)), String())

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
                        If strMailAddress.Contains(strListItem) Then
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

End Class
