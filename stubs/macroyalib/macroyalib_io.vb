' Stand-in for the vendor library macroyalib (module macroyalib_io), which can't be had here:
' only the members that FTMail calls, written from its calls.
Public Module macroyalib_io

    ''' <summary>Appends the line to the file (or overwrites it); nothing is written where the folder is missing.</summary>
    Public Sub pWriteLog(ByVal strFilename As String, ByVal strLine As String, ByVal blnOverwrite As Boolean)
        Try
            Using sw As New IO.StreamWriter(strFilename, Not blnOverwrite, Text.Encoding.UTF8)
                sw.WriteLine(strLine)
            End Using
        Catch ex As IO.DirectoryNotFoundException
        End Try
    End Sub

    ''' <summary>The last intMaxLine lines of the text.</summary>
    Public Function fstrAdjustLineCount(ByVal strText As String, ByVal intMaxLine As Integer) As String
        Dim strLines() As String = strText.Split(CChar(vbLf))
        If strLines.Length <= intMaxLine Then Return strText
        Return String.Join(vbLf, strLines, strLines.Length - intMaxLine, intMaxLine)
    End Function

    ''' <summary>
    ''' Writes strName.lnk in the folder, pointing at the target with its arguments. There is no
    ''' COM here, so the file is this stand-in's own plain text, not a Windows shortcut.
    ''' </summary>
    Public Function fblnMakeShortCutFile(ByVal strFolder As String, ByVal strName As String, ByVal strTarget As String, ByVal strArguments As String) As Boolean
        If Not strFolder.EndsWith("\") Then strFolder &= "\"
        Try
            IO.File.WriteAllText(strFolder & strName & ".lnk", """" & strTarget & """ " & strArguments)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
