' STAND-IN: answers, as an HTTP proxy on 127.0.0.1, for the outside web services that the
' providers call (USGS NWIS, EPA STORET, NOAA NCDC, CUAHSI HIS). Every reply is computed from the
' data files in stubs/data for the query asked. Usage: StubServer.exe PORT DATADIR
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    ''' <summary>
    ''' Each host's handler returns Nothing when the request is not its own.
    ''' </summary>
    Private ReadOnly Handlers As New List(Of Func(Of StubRequest, StubResponse)) From {
        AddressOf NwisHosts.Handle, AddressOf NwisQwHosts.Handle, AddressOf StoretHosts.Handle,
        AddressOf NcdcHosts.Handle, AddressOf CuahsiHosts.Handle}

    Sub Main(ByVal args() As String)
        StubData.Folder = IO.Path.GetFullPath(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("stand-in server listening on 127.0.0.1:" & args(0))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        ' Each connection carries a single request and is closed after the reply, as the
        ' Connection: close header tells the client, whereas a real proxy can keep the connection
        ' open for further requests.
        Using client
            Try
                Dim stream As NetworkStream = client.GetStream()
                Dim req As StubRequest = StubRequest.Read(stream)
                If req Is Nothing Then Return
                Dim resp As StubResponse = Nothing
                Try
                    For Each h In Handlers
                        resp = h(req)
                        If resp IsNot Nothing Then Exit For
                    Next
                    If resp Is Nothing Then resp = New StubResponse(404, "text/plain", "Not found: " & req.Url.ToString)
                Catch ex As Exception
                    resp = New StubResponse(500, "text/plain", ex.ToString)
                End Try
                Console.WriteLine("{0} {1} -> {2}", req.Method, req.Url, resp.Status)
                resp.Write(stream)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End Using
    End Sub
End Module

''' <summary>
''' One request as a proxy receives it: the full URL of the outside host, headers and body.
''' </summary>
Public Class StubRequest
    Public Method As String
    Public Url As Uri
    Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Query As Specialized.NameValueCollection
    Public Body As String = ""

    Public ReadOnly Property Host As String
        Get
            Return Url.Host.ToLower
        End Get
    End Property

    Public ReadOnly Property Path As String
        Get
            Return Url.AbsolutePath
        End Get
    End Property

    Public Shared Function Read(ByVal stream As NetworkStream) As StubRequest
        Dim head As New List(Of Byte)
        Do Until head.Count >= 4 AndAlso head(head.Count - 1) = 10 AndAlso head(head.Count - 2) = 13 AndAlso head(head.Count - 3) = 10 AndAlso head(head.Count - 4) = 13
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Return Nothing
            head.Add(CByte(b))
        Loop
        Dim lines() As String = Encoding.ASCII.GetString(head.ToArray).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim req As New StubRequest
        Dim first() As String = lines(0).Split(" "c)
        req.Method = first(0)
        For Each line As String In lines.Skip(1)
            Dim i As Integer = line.IndexOf(":"c)
            ' A repeated header keeps only its last value, whereas HTTP lets a header appear
            ' several times.
            If i > 0 Then req.Headers(line.Substring(0, i).Trim) = line.Substring(i + 1).Trim
        Next
        ' A CONNECT request, which a real proxy answers by opening a tunnel for HTTPS, is not
        ' tunnelled here: its target is made into a URL like any other and passed to the handlers.
        req.Url = If(first(1).StartsWith("http", StringComparison.OrdinalIgnoreCase), New Uri(first(1)), New Uri("http://" & req.Headers("Host") & first(1)))
        req.Query = Web.HttpUtility.ParseQueryString(req.Url.Query)
        Dim length As Integer = 0
        ' Only Content-Length sizes the body, so a request body sent with chunked transfer
        ' encoding, which HTTP allows, is not read and Body stays empty.
        If req.Headers.ContainsKey("Content-Length") Then length = CInt(req.Headers("Content-Length"))
        If length > 0 Then
            If req.Headers.ContainsKey("Expect") Then
                Dim cont() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                stream.Write(cont, 0, cont.Length)
            End If
            Dim buffer(length - 1) As Byte
            Dim got As Integer = 0
            Do While got < length
                Dim n As Integer = stream.Read(buffer, got, length - got)
                If n <= 0 Then Exit Do
                got += n
            Loop
            req.Body = Encoding.UTF8.GetString(buffer, 0, got)
        End If
        Return req
    End Function
End Class

Public Class StubResponse
    Public Status As Integer
    Public ContentType As String
    Public Body As String

    Public Sub New(ByVal _Status As Integer, ByVal _ContentType As String, ByVal _Body As String)
        Status = _Status
        ContentType = _ContentType
        Body = _Body
    End Sub

    Public Shared Function Xml(ByVal Body As String) As StubResponse
        Return New StubResponse(200, "text/xml; charset=utf-8", Body)
    End Function

    Public Shared Function Text(ByVal Body As String) As StubResponse
        Return New StubResponse(200, "text/plain; charset=utf-8", Body)
    End Function

    Public Sub Write(ByVal stream As IO.Stream)
        Dim data() As Byte = Encoding.UTF8.GetBytes(Body)
        Dim reason As String = If(Status = 200, "OK", If(Status = 404, "Not Found", If(Status = 500, "Internal Server Error", "Status")))
        Dim head As String = String.Format("HTTP/1.1 {0} {1}{4}Content-Type: {2}{4}Content-Length: {3}{4}Connection: close{4}Proxy-Connection: close{4}{4}", Status, reason, ContentType, data.Length, vbCrLf)
        Dim h() As Byte = Encoding.ASCII.GetBytes(head)
        stream.Write(h, 0, h.Length)
        stream.Write(data, 0, data.Length)
        stream.Flush()
    End Sub
End Class

''' <summary>
''' Reads the tab-separated data files: a header row of column names, then one row per record;
''' blank rows and rows starting with # are skipped.
''' </summary>
Public Module StubData
    Public Folder As String

    Public Function Rows(ByVal FileName As String) As List(Of Dictionary(Of String, String))
        Dim lst As New List(Of Dictionary(Of String, String))
        Dim header() As String = Nothing
        For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(Folder, FileName))
            If line.Trim = "" OrElse line.StartsWith("#") Then Continue For
            Dim cells() As String = line.Split(vbTab)
            If header Is Nothing Then
                header = cells
            Else
                Dim row As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To header.Length - 1
                    row(header(i)) = If(i < cells.Length, cells(i), "")
                Next
                lst.Add(row)
            End If
        Next
        Return lst
    End Function

    ''' <summary>
    ''' True if the point lies inside the box "west,south,east,north".
    ''' </summary>
    Public Function InBox(ByVal Box As String, ByVal Latitude As Double, ByVal Longitude As Double) As Boolean
        Dim b() As Double = Box.Split(","c).Select(Function(s) Double.Parse(s, Globalization.CultureInfo.InvariantCulture)).ToArray
        Return Longitude >= Math.Min(b(0), b(2)) AndAlso Longitude <= Math.Max(b(0), b(2)) AndAlso Latitude >= Math.Min(b(1), b(3)) AndAlso Latitude <= Math.Max(b(1), b(3))
    End Function

    Public Function Esc(ByVal s As String) As String
        Return Global.System.Security.SecurityElement.Escape(s)
    End Function
End Module

''' <summary>
''' SOAP 1.1 messages: the request's operation element and the reply envelope.
''' </summary>
Public Module Soap
    ''' <summary>
    ''' The first element inside the SOAP Body of the request.
    ''' </summary>
    Public Function Operation(ByVal req As StubRequest) As XmlElement
        Dim doc As New XmlDocument
        doc.LoadXml(req.Body)
        Dim body As XmlNode = doc.DocumentElement.ChildNodes.Cast(Of XmlNode).First(Function(n) n.LocalName = "Body")
        Return body.ChildNodes.OfType(Of XmlElement).First
    End Function

    ''' <summary>
    ''' Text of the operation's child elements with that local name (all of them, for repeated ones).
    ''' </summary>
    Public Function Args(ByVal op As XmlElement, ByVal Name As String) As List(Of String)
        Return op.ChildNodes.OfType(Of XmlElement).Where(Function(e) e.LocalName = Name).Select(Function(e) e.InnerText).ToList
    End Function

    Public Function Arg(ByVal op As XmlElement, ByVal Name As String) As String
        Return Args(op, Name).FirstOrDefault
    End Function

    Public Function Envelope(ByVal BodyXml As String) As StubResponse
        Return StubResponse.Xml("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><soap:Body>" & BodyXml & "</soap:Body></soap:Envelope>")
    End Function
End Module
