' Stand-in for the telemetry server: listens on http://localhost:5080/ and prints each record it receives.
Module Program
    Sub Main()
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://localhost:5080/")
        listener.Start()
        Do
            Dim context = listener.GetContext()
            Using reader As New IO.StreamReader(context.Request.InputStream)
                Console.WriteLine(reader.ReadToEnd())
            End Using
            context.Response.Close()
        Loop
    End Sub
End Module
