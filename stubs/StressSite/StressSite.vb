' Stand-in for the StressSite web site that CallStressPage calls, a server outside this project.
' It serves SyncPage.aspx and AsyncPage.aspx on http://localhost:8080/StressSite/ until it is ended.
Imports System.Net
Imports System.Threading

Module StressSite
    Sub Main()
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:8080/StressSite/")
        listener.Start()
        Console.WriteLine("StressSite stand-in listening on http://localhost:8080/StressSite/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim page As String = context.Request.Url.AbsolutePath
            Dim wait As Integer
            If page <> "/StressSite/SyncPage.aspx" And page <> "/StressSite/AsyncPage.aspx" Then
                Answer(context, 404)
            ElseIf Not Integer.TryParse(context.Request.QueryString("WaitTime"), wait) OrElse wait < 0 Then
                Answer(context, 400)
            ElseIf page = "/StressSite/SyncPage.aspx" Then
                ' Holds a thread of its own for the whole wait.
                Dim worker As New Thread(Sub()
                                             Thread.Sleep(wait * 1000)
                                             Answer(context, 200)
                                         End Sub)
                worker.Start()
            Else
                ' Waits on a timer, holding no thread.
                Task.Delay(wait * 1000).ContinueWith(Sub(done) Answer(context, 200))
            End If
        Loop
    End Sub

    Sub Answer(ByVal context As HttpListenerContext, ByVal status As Integer)
        context.Response.StatusCode = status
        context.Response.Close()
    End Sub
End Module
