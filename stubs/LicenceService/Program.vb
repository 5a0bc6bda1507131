' Stand-in for the vendor's licence registration web service (ProductRegistration.asmx), which
' com.jalrevo.ProductRegistration calls. It serves RegisterFull (SOAP 1.1, document/literal
' wrapped, namespace http://tempuri.org/) over HTTP on loopback and always refuses: every call
' gets RegisterFullResult 111 ("Invalid Serial Key Or Email Address"), ClientNo 0 and days 0.
' It never grants a licence. Other operations and bodies that are not SOAP get a SOAP fault.
'   mono LicenceService.exe [address]     (default http://localhost:8731/ProductRegistration.asmx)
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Xml

Public Module LicenceServer
    Public Const DefaultAddress As String = "http://localhost:8731/ProductRegistration.asmx"

    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const ServiceNs As String = "http://tempuri.org/"
    ' The refusal the dialog knows as "Invalid Serial Key Or Email Address".
    Private Const Refused As Integer = 111

    Sub Main(ByVal args() As String)
        Dim address As String = DefaultAddress
        If args.Length > 0 Then address = args(0)
        Start(address)
        Console.WriteLine("Licence service stand-in listening at " & address & " (always refuses)")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Starts listening at prefixUrl (the service address; a trailing / is added for the
    ''' listener) and serves requests on a background thread until the returned listener is
    ''' stopped or closed.
    ''' </summary>
    Public Function Start(ByVal prefixUrl As String) As HttpListener
        Dim listener As New HttpListener
        If Not prefixUrl.EndsWith("/") Then prefixUrl &= "/"
        listener.Prefixes.Add(prefixUrl)
        listener.Start()
        Dim worker As New Thread(Sub() Serve(listener))
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener)
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                ' Stop or Close ends GetContext with an exception; that ends the loop.
                Exit Do
            End Try
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine("Request failed: " & ex.Message)
                Try
                    context.Response.Abort()
                Catch
                End Try
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim body As String
        Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
            body = reader.ReadToEnd()
        End Using

        Dim operation As XmlElement = Nothing
        Try
            Dim doc As New XmlDocument
            doc.LoadXml(body)
            Dim ns As New XmlNamespaceManager(doc.NameTable)
            ns.AddNamespace("soap", SoapNs)
            Dim soapBody As XmlNode = doc.SelectSingleNode("/soap:Envelope/soap:Body", ns)
            If soapBody IsNot Nothing Then
                For Each child As XmlNode In soapBody.ChildNodes
                    If TypeOf child Is XmlElement Then
                        operation = child
                        Exit For
                    End If
                Next
            End If
        Catch ex As XmlException
            operation = Nothing
        End Try

        If operation Is Nothing Then
            Send(context, 500, Fault("soap:Client", "The request is not a SOAP 1.1 message."))
        ElseIf operation.LocalName <> "RegisterFull" OrElse operation.NamespaceURI <> ServiceNs Then
            Send(context, 500, Fault("soap:Client", "Unknown operation: " & operation.LocalName))
        Else
            Console.WriteLine("RegisterFull key '" & Field(operation, "key") & "' for '" & Field(operation, "Name") & _
                "' (" & Field(operation, "productId") & " " & Field(operation, "version") & "): refused, " & Refused)
            Send(context, 200, Envelope("<RegisterFullResponse xmlns=""" & ServiceNs & """>" & _
                "<RegisterFullResult>" & Refused & "</RegisterFullResult>" & _
                "<ClientNo>0</ClientNo><days>0</days></RegisterFullResponse>"))
        End If
    End Sub

    Private Function Field(ByVal operation As XmlElement, ByVal name As String) As String
        Dim node As XmlNode = operation.Item(name, ServiceNs)
        If node Is Nothing Then Return ""
        Return node.InnerText
    End Function

    Private Function Fault(ByVal code As String, ByVal text As String) As String
        Return Envelope("<soap:Fault><faultcode>" & code & "</faultcode><faultstring>" & _
            System.Security.SecurityElement.Escape(text) & "</faultstring></soap:Fault>")
    End Function

    Private Function Envelope(ByVal content As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & _
            "<soap:Envelope xmlns:soap=""" & SoapNs & """ xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & _
            "<soap:Body>" & content & "</soap:Body></soap:Envelope>"
    End Function

    Private Sub Send(ByVal context As HttpListenerContext, ByVal status As Integer, ByVal xml As String)
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(xml)
        context.Response.StatusCode = status
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.OutputStream.Close()
    End Sub
End Module
