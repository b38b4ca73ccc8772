Public Class TDXLdr

    Private Sub Btn_SelectQS_Click(sender As Object, e As EventArgs) Handles Btn_SelectQS.Click
        ' A new dialog each time: its field initializers read QSLB.txt and Connect.cfg at construction.
        Using Form As New FormTDXSelectQS
            Form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Btn_StartTrade_Click(sender As Object, e As EventArgs) Handles Btn_StartTrade.Click
        ' Joined with backslashes like GetOrSetTextFile's paths; no WorkingDirectory, which Mono fails on.
        Dim FileTrade As String = AppStartupDir & "\" & DirTradeTDX & "\" & FileTradeTDX
        If Not My.Computer.FileSystem.FileExists(FileTrade) Then
            MsgBox("找不到交易客户端：" & FileTrade)
            Return
        End If
        Process.Start(FileTrade)
    End Sub
End Class
