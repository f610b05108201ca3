' Stand-in for the licence web service, which cannot be had. A small SOAP server on 127.0.0.1 that
' answers the program's three calls and refuses every one: it activates nothing, reports no computer
' as licensed and never offers a newer version.
' Usage: mono LicenceService.exe [port]   (default port 8731, the address in src/App.config)
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Module Program

    Private Const Ns As String = "http://tempuri.org/"

    Sub Main(ByVal args() As String)
        Dim port As String = If(args.Length > 0, args(0), "8731")
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Licence service stand-in listening on http://127.0.0.1:" & port & "/")
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Answer(ctx)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    ''' <summary>Reads the operation from the SOAP body and writes the refusing answer.</summary>
    Private Sub Answer(ByVal ctx As HttpListenerContext)
        Dim request As XDocument
        Using reader As New StreamReader(ctx.Request.InputStream)
            request = XDocument.Parse(reader.ReadToEnd())
        End Using
        Dim soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
        Dim operation As String = request.Root.Element(soap + "Body").Elements().First().Name.LocalName

        Console.WriteLine("Request: " & operation)
        Dim result As XElement
        Select Case operation
            Case "VersionCheck"
                result = New XElement(XName.Get("VersionCheckResult", Ns), "0.0.0.0")
            Case "KeyCheckV3"
                result = Refusal("KeyCheckV3Result", "This computer is not activated.")
            Case "ActivateLicenseV3"
                result = Refusal("ActivateLicenseV3Result", "Activation refused: the licence key was not accepted.")
            Case Else
                ctx.Response.StatusCode = 400
                ctx.Response.Close()
                Exit Sub
        End Select

        Dim envelope As New XElement(soap + "Envelope", New XElement(soap + "Body",
            New XElement(XName.Get(operation & "Response", Ns), result)))
        Dim body() As Byte = Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.ContentLength64 = body.Length
        ctx.Response.OutputStream.Write(body, 0, body.Length)
        ctx.Response.Close()
    End Sub

    Private Function Refusal(ByVal name As String, ByVal message As String) As XElement
        Return New XElement(XName.Get(name, Ns),
            New XElement(XName.Get("Success", Ns), "false"),
            New XElement(XName.Get("Message", Ns), message))
    End Function

End Module
