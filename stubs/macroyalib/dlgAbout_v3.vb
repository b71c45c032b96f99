' Stand-in for the vendor library's About dialog (class dlgAbout_v3), which can't be had here:
' it shows the four values it is given and closes with OK.
Public Class dlgAbout_v3
    Inherits Form

    Public Sub New(ByVal strName As String, ByVal strVersion As String, ByVal strCopyrightYear As String, ByVal strUrl As String)
        Text = "バージョン情報"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Drawing.Size(320, 130)
        Dim lblInfo As New Label With {.Location = New Drawing.Point(12, 12), .Size = New Drawing.Size(296, 70), _
            .Text = strName & vbCrLf & "Version " & strVersion & vbCrLf & "(C) " & strCopyrightYear & vbCrLf & strUrl}
        Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Drawing.Point(233, 95)}
        Controls.AddRange({lblInfo, btnOK})
        AcceptButton = btnOK
    End Sub

End Class
