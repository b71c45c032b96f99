' Stand-in for the vendor's licence manager program macroyalm.exe, which can't be had here:
' it registers no licence, it only says so.
Module macroyalm

    Sub Main()
        MessageBox.Show("ライセンスの登録はここでは受け付けられません。", "ライセンス登録", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Module
