Public Class Form1
    Sub btSetToken_Click(sender As Object, e As EventArgs) Handles btSetToken.Click
        ' Continues only when the password box exactly matches the fixed string; anything else
        ' shows a generic error.
        If txPassword.Text = "CHANGE_ME_PASSWORD" Then
            getAPI()
        Else
            MsgBox("error")
        End If
    End Sub

    Sub getAPI()
        Using client As New System.Net.Http.HttpClient
            Try
                ' Result blocks the UI thread until the reply arrives; the box shows the
                ' response's status and headers, not its body.
                MsgBox(client.GetAsync("http://localhost:" & txPort.Text & "/token/YOUR_ACCESS_TOKEN").Result.ToString)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
    End Sub
End Class
