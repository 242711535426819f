Public Class JsonPost
    ' Sends in the background: the window goes on whether or not the server answers.
    Public Sub postData(message As String)
        Dim client As New Net.WebClient()
        client.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
        client.UploadStringAsync(New Uri(Configuration.ConfigurationManager.AppSettings("postUrl")),
                                 Newtonsoft.Json.JsonConvert.SerializeObject(New With {GlobalVars.UUID, message}))
    End Sub
End Class
