' Stand-in for the update server that Database.Start_connection asks, which can't be had here.
' It answers GET /up_req on 127.0.0.1 with the definitions database, the XML that
' Database.FetchKeywordsfromXML reads, taken from the data file on each request: editing the file
' changes what the next scan finds. Usage: UpdateServer.exe <port> <data file>

Public Module UpdateServer

    Sub Main(ByVal args() As String)
        Serve(CInt(args(0)), args(1))
    End Sub

    Public Sub Serve(ByVal port As Integer, ByVal data_file As String)
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()

        While True
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim answer As Byte() = {}

            If context.Request.HttpMethod = "GET" AndAlso context.Request.Url.AbsolutePath = "/up_req" Then
                answer = IO.File.ReadAllBytes(data_file)
                context.Response.ContentType = "text/xml"
            Else
                context.Response.StatusCode = 404
            End If

            context.Response.OutputStream.Write(answer, 0, answer.Length)
            context.Response.Close()
        End While
    End Sub

End Module
