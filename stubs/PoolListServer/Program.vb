' Stand-in for the server that publishes the list of deleting domains, so that Start can run here.
' It answers GET /Downloads/PoolDeletingDomainsList.zip with a zip that it makes on each request from the
' list file named on its command line, holding it as PoolDeletingDomainsList.txt; any other path gets 404.
' Usage: mono PoolListServer.exe PORT LISTFILE, then run the program with http_proxy=http://127.0.0.1:PORT/
Imports System.IO
Imports System.Net
Imports ICSharpCode.SharpZipLib.Zip

Public Module Program

    Public Sub Main(args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As Byte() = {}
            If context.Request.Url.AbsolutePath = "/Downloads/PoolDeletingDomainsList.zip" Then
                body = ZipList(args(1))
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function ZipList(listFile As String) As Byte()
        Dim list As Byte() = File.ReadAllBytes(listFile)
        Using buffer As New MemoryStream
            Using zip As New ZipOutputStream(buffer)
                zip.PutNextEntry(New ZipEntry("PoolDeletingDomainsList.txt"))
                zip.Write(list, 0, list.Length)
            End Using
            Return buffer.ToArray()
        End Using
    End Function
End Module
