' Stand-in for the vendor's licence library (module macroyalib_lm), which can't be had here.
' It always refuses: no licence can be registered or activated through it.
Public Module macroyalib_lm

    Public Enum _lmResult
        lm_Unknown
        lm_Error
        lm_Registered
    End Enum

    Public Enum _lmResult_noRegist
        noRegist_regist
    End Enum

    ''' <summary>Checks the licence; this stand-in always answers lm_Error.</summary>
    Public Function fenmActivation_lm(ByVal strLmPath As String, ByVal strDevId As String, ByVal intSwId As Integer, _
                                      ByVal strSwName As String, ByVal strMd5 As String, ByVal enmDefault As _lmResult, _
                                      ByVal intTrial As Integer, ByVal intTerm As Integer, ByVal enmNoRegist As _lmResult_noRegist, _
                                      ByVal blnFlag1 As Boolean, ByVal blnFlag2 As Boolean, ByVal blnFlag3 As Boolean, _
                                      ByVal blnFlag4 As Boolean, ByVal blnFlag5 As Boolean) As _lmResult
        Return _lmResult.lm_Error
    End Function

    Public Sub pShowFeedbackDialog_lm(ByVal strLmPath As String, ByVal strDevId As String, ByVal intSwId As Integer)
        MessageBox.Show("フィードバックはここからは送信できません。", "フィードバック", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Module
