Public Class TDXLdr

    Private Sub Btn_SelectQS_Click(sender As Object, e As EventArgs) Handles Btn_SelectQS.Click
        ' A new dialog each time: its field initializers read QSLB.txt and Connect.cfg at construction.
        Using Form As New FormTDXSelectQS
            Form.ShowDialog(Me)
        End Using
    End Sub
End Class
