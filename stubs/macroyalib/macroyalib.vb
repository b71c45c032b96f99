' Stand-in for the vendor library macroyalib (module macroyalib), which can't be had here:
' only the members that FTMail calls, written from its calls.
Public Module macroyalib

    Public Enum _FileSizeUnit
        [Nothing]
    End Enum

    Public Enum _Capital
        Small
    End Enum

    ''' <summary>Size of the file as text, such as "12.3 KB".</summary>
    Public Function fstrGetFileSize(ByVal strPath As String, ByVal enmUnit As _FileSizeUnit, ByVal blnWithUnit As Boolean, ByVal intBase As Integer) As String
        Return fstrGetFileSize(New IO.FileInfo(strPath).Length, enmUnit, blnWithUnit, intBase)
    End Function

    ''' <summary>Size in bytes as text in the largest unit below intBase, such as "12.3 KB".</summary>
    Public Function fstrGetFileSize(ByVal lngSize As Long, ByVal enmUnit As _FileSizeUnit, ByVal blnWithUnit As Boolean, ByVal intBase As Integer) As String
        Dim strUnits() As String = {"B", "KB", "MB", "GB", "TB"}
        Dim dblSize As Double = lngSize
        Dim intUnit As Integer = 0
        Do While dblSize >= intBase AndAlso intUnit < strUnits.Length - 1
            dblSize /= intBase
            intUnit += 1
        Loop
        Dim strSize As String = If(intUnit = 0, CStr(lngSize), dblSize.ToString("0.0"))
        Return If(blnWithUnit, strSize & " " & strUnits(intUnit), strSize)
    End Function

    ''' <summary>The text padded with spaces to intDigit characters, right-aligned unless blnLeft.</summary>
    Public Function fstrWithSpace(ByVal strText As String, ByVal intDigit As Integer, ByVal blnLeft As Boolean) As String
        Return If(blnLeft, strText.PadRight(intDigit), strText.PadLeft(intDigit))
    End Function

    ''' <summary>English month name as a mail Date header wants it ("Dec"), or in full.</summary>
    Public Function fstrGetMonthName(ByVal intMonth As Integer, ByVal blnFull As Boolean, ByVal enmCapital As _Capital) As String
        With Globalization.CultureInfo.InvariantCulture.DateTimeFormat
            Return If(blnFull, .GetMonthName(intMonth), .GetAbbreviatedMonthName(intMonth))
        End With
    End Function

    ''' <summary>English week day name as a mail Date header wants it ("Tue"), or in full.</summary>
    Public Function fstrGetWeekDayName(ByVal dat As DateTime, ByVal blnFull As Boolean, ByVal enmCapital As _Capital) As String
        With Globalization.CultureInfo.InvariantCulture.DateTimeFormat
            Return If(blnFull, .GetDayName(dat.DayOfWeek), .GetAbbreviatedDayName(dat.DayOfWeek))
        End With
    End Function

    ''' <summary>Byte length of the text in the code page.</summary>
    Public Function LenB(ByVal strText As String, ByVal intCodePage As Integer) As Integer
        Return Text.Encoding.GetEncoding(intCodePage).GetByteCount(strText)
    End Function

    ''' <summary>An ID for a mail, safe in a file name: the hex of a hash of its values.</summary>
    Public Function fstrMakeMailId(ByVal strFrom As String, ByVal strSubject As String, ByVal lngSize As Long, ByVal dat As DateTime) As String
        Dim bytValue() As Byte = Text.Encoding.UTF8.GetBytes(strFrom & vbLf & strSubject & vbLf & lngSize & vbLf & dat.Ticks)
        Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            Return BitConverter.ToString(md5.ComputeHash(bytValue)).Replace("-", "").ToLower
        End Using
    End Function

End Module
