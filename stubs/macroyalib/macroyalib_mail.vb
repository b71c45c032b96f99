' Stand-in for the vendor library macroyalib (module macroyalib_mail), which can't be had here:
' only the members that FTMail calls, written from its calls.
Public Module macroyalib_mail

    ''' <summary>Sends a mail over SMTP with UTF-8 subject and body and the files attached; True when sent.</summary>
    Public Function fblnSendMail(ByVal strServer As String, ByVal intPort As Integer, ByVal strFrom As String, ByVal strTo As String, _
                                 ByVal strSubject As String, ByVal strBody As String, ByVal strFiles() As String, ByVal blnEnableSsl As Boolean) As Boolean
        Try
            Using msg As New Net.Mail.MailMessage(strFrom, strTo, strSubject, strBody)
                ' UTF-8 without a byte order mark, which Mono would write into the body.
                msg.SubjectEncoding = New Text.UTF8Encoding(False)
                msg.BodyEncoding = New Text.UTF8Encoding(False)
                If strFiles IsNot Nothing Then
                    For Each strFile As String In strFiles
                        msg.Attachments.Add(New Net.Mail.Attachment(strFile))
                    Next
                End If
                Using smtp As New Net.Mail.SmtpClient(strServer, intPort)
                    smtp.EnableSsl = blnEnableSsl
                    smtp.Send(msg)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
