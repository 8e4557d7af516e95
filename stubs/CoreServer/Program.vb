' Stand-in for the MIX formula web service (api_get_cores.php), which cannot be reached from here.
' It answers GET .../api/api_get_cores.php?last_update=... on this machine from a JSON data file
' that holds "last_updated" (yyyy/MM/dd HH:mm:ss) and the cores under "data". The file is read
' again on every request, so edits to it show on the next sync.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Threading
Imports Newtonsoft.Json.Linq

Public Module Program
    Private Const DateFormat As String = "yyyy/MM/dd HH:mm:ss"

    ' Arguments: the address to listen on, and the data file.
    Sub Main(args As String())
        Dim prefix As String = If(args.Length > 0, args(0), "http://127.0.0.1:18080/")
        Dim dataPath As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cores.json"))
        Start(prefix, dataPath)
        Console.WriteLine("Serving " & prefix & "api/api_get_cores.php from " & dataPath)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Function Start(prefix As String, dataPath As String) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim worker As New Thread(Sub() Serve(listener, dataPath)) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(listener As HttpListener, dataPath As String)
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Dim body As String
            If context.Request.Url.AbsolutePath.EndsWith("/api/api_get_cores.php") Then
                body = Answer(context.Request.QueryString("last_update"), dataPath)
            Else
                context.Response.StatusCode = 404
                body = "{""status"":""not_found""}"
            End If
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(body)
            context.Response.ContentType = "application/json; charset=utf-8"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    ' "uptodate" when the caller's last_update is not older than the data's; otherwise every core.
    Private Function Answer(lastUpdate As String, dataPath As String) As String
        Dim source As JObject = JObject.Parse(File.ReadAllText(dataPath, System.Text.Encoding.UTF8))
        Dim updated As String = source("last_updated").ToString()
        Dim given As DateTime
        If DateTime.TryParseExact(lastUpdate, DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, given) AndAlso
           given >= DateTime.ParseExact(updated, DateFormat, CultureInfo.InvariantCulture) Then
            Return "{""status"":""uptodate""}"
        End If
        Dim rows As New JArray
        For Each core As JObject In source("data")
            rows.Add(New JObject(
                New JProperty("craft_core", core("craft_core")),
                New JProperty("main_core", core("main_core")),
                New JProperty("main_item", EC(core("main_item"))),
                New JProperty("sub_core", core("sub_core")),
                New JProperty("sub_item", EC(core("sub_item"))),
                New JProperty("is_drop_exclusive", core("is_drop_exclusive")),
                New JProperty("base_level", core("base_level")),
                New JProperty("race", core("race"))))
        Next
        Return New JObject(New JProperty("status", "updated"), New JProperty("last_updated", updated), New JProperty("data", rows)).ToString()
    End Function

    ' An EC that a recipe lacks is "0", the value the tree reads as "no EC".
    Private Function EC(value As JToken) As String
        If value Is Nothing OrElse value.ToString() = "" Then Return "0"
        Return value.ToString()
    End Function
End Module
