' Stand-in for the home automation server, a server that commands other machines and is not
' rebuilt here. It serves, on http://localhost:PORT (PORT from the command line, 3773 when none),
' the operations of /soap/IIPSVariableManager and /soap/IIPSSOAPServer that FritzFonCtl calls, in
' the RPC/encoded SOAP of its two clients. Every written variable is printed and queued as message
' 10603 in each open session. A line "ID VALUE" on standard input writes that integer, as a person
' pressing "read" or "delete" in the server's web front end would.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Net
Imports System.Security
Imports System.Text
Imports System.Threading
Imports System.Xml

Public Class IPSServer

    Private Const MessageVariableChanged As Integer = 10603

    Private ReadOnly listener As New HttpListener()
    Private ReadOnly variables As New Dictionary(Of Integer, Object)
    ''' <summary>
    ''' The sender IDs queued in each session, by session ID. Its lock guards the variables too.
    ''' </summary>
    Private ReadOnly sessions As New Dictionary(Of String, List(Of Integer))

    Public Sub New(ByVal port As Integer)
        listener.Prefixes.Add("http://localhost:" + port.ToString() + "/soap/")
    End Sub

    Public Shared Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 3773)
        Dim server As New IPSServer(port)
        Dim line As String
        Dim parts As String()
        server.Start()
        Console.WriteLine("IPS stand-in on port " + port.ToString())
        line = Console.ReadLine()
        While line IsNot Nothing
            parts = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length = 2 Then
                server.Write(Integer.Parse(parts(0)), Integer.Parse(parts(1)))
            End If
            line = Console.ReadLine()
        End While
        ' Without standard input it goes on serving.
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Serves each request on a thread of its own, so that a waiting GetSessionMessages holds up
    ''' no write and starves no thread pool. Nothing here keeps a process alive.
    ''' </summary>
    Public Sub Start()
        listener.Start()
        Serve(Sub()
                  While True
                      Dim context As HttpListenerContext = listener.GetContext()
                      Serve(Sub() Answer(context))
                  End While
              End Sub)
    End Sub

    Private Shared Sub Serve(ByVal work As ThreadStart)
        Dim worker As New Thread(work)
        worker.IsBackground = True
        worker.Start()
    End Sub

    ''' <summary>
    ''' The stored value of a variable, Nothing for one never written.
    ''' </summary>
    Public Function Value(ByVal id As Integer) As Object
        SyncLock sessions
            Return If(variables.ContainsKey(id), variables(id), Nothing)
        End SyncLock
    End Function

    Public ReadOnly Property SessionCount() As Integer
        Get
            SyncLock sessions
                Return sessions.Count
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' How many messages wait in all sessions for GetSessionMessages.
    ''' </summary>
    Public ReadOnly Property Queued() As Integer
        Get
            Dim count As Integer = 0
            SyncLock sessions
                For Each queue As List(Of Integer) In sessions.Values
                    count += queue.Count
                Next
            End SyncLock
            Return count
        End Get
    End Property

    Public Sub Write(ByVal id As Integer, ByVal value As Object)
        SyncLock sessions
            variables(id) = value
            For Each queue As List(Of Integer) In sessions.Values
                queue.Add(id)
            Next
            Monitor.PulseAll(sessions)
        End SyncLock
        Console.WriteLine(id.ToString() + " " + Convert.ToString(value, CultureInfo.InvariantCulture))
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim request As New XmlDocument()
        Dim action As String() = context.Request.Headers("SOAPAction").Trim(""""c).Split("#"c)
        Dim args As New Dictionary(Of String, String)
        Dim body As String
        Dim bytes As Byte()
        request.Load(context.Request.InputStream)
        For Each arg As XmlNode In request.GetElementsByTagName("Body", "http://schemas.xmlsoap.org/soap/envelope/")(0).FirstChild.ChildNodes
            args(arg.LocalName) = arg.InnerText
        Next
        Try
            body = "<r:" + action(1) + "Response xmlns:r=""" + action(0) + """>" + Perform(action(1), args) + "</r:" + action(1) + "Response>"
        Catch ex As Exception
            context.Response.StatusCode = 500
            body = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" + SecurityElement.Escape(ex.Message) + "</faultstring></soap:Fault>"
        End Try
        bytes = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:soapenc=""http://schemas.xmlsoap.org/soap/encoding/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:t=""urn:UIPSTypes""><soap:Body soap:encodingStyle=""http://schemas.xmlsoap.org/soap/encoding/"">" + body + "</soap:Body></soap:Envelope>")
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

    ''' <summary>
    ''' Does the operation and returns the inside of its response element.
    ''' </summary>
    Private Function Perform(ByVal operation As String, ByVal args As Dictionary(Of String, String)) As String
        Dim session As String
        Dim answer As String
        Dim queue As List(Of Integer) = Nothing
        Dim messages As New StringBuilder()
        Select Case operation
            Case "WriteVariableInteger"
                Write(Integer.Parse(args("VariableID")), Integer.Parse(args("VarValue")))
            Case "WriteVariableFloat"
                Write(Integer.Parse(args("VariableID")), Double.Parse(args("VarValue"), CultureInfo.InvariantCulture))
            Case "WriteVariableString"
                Write(Integer.Parse(args("VariableID")), args("VarValue"))
            Case "WriteVariableBoolean"
                Write(Integer.Parse(args("VariableID")), XmlConvert.ToBoolean(args("VarValue")))
            Case "GetVariable"
                Dim value As Object = Me.Value(Integer.Parse(args("VariableID")))
                If value Is Nothing Then
                    Throw New ArgumentException("Variable " + args("VariableID") + " does not exist")
                End If
                Return "<return><VariableValue>" + If(TypeOf value Is Integer, "<ValueInteger>" + value.ToString() + "</ValueInteger>", "") + "</VariableValue></return>"
            Case "StartSession"
                session = Guid.NewGuid().ToString("N")
                SyncLock sessions
                    sessions.Add(session, New List(Of Integer))
                End SyncLock
                Return "<return xsi:type=""xsd:string"">" + session + "</return>"
            Case "IsSessionValid"
                ' A client that holds no session yet sends none.
                SyncLock sessions
                    Return "<return xsi:type=""xsd:boolean"">" + If(args.ContainsKey("SessionID") AndAlso sessions.ContainsKey(args("SessionID")), "true", "false") + "</return>"
                End SyncLock
            Case "GetSessionMessages"
                SyncLock sessions
                    If Not sessions.TryGetValue(args("SessionID"), queue) Then
                        Throw New ArgumentException("Session " + args("SessionID") + " is not valid")
                    End If
                    ' Waits a few seconds for a message before it answers an empty array.
                    If queue.Count = 0 Then
                        Monitor.Wait(sessions, 3000)
                    End If
                    For Each sender As Integer In queue
                        messages.Append("<item xsi:type=""t:TIPSMessage""><TimeStamp xsi:type=""xsd:dateTime"">" + XmlConvert.ToString(DateTime.Now, XmlDateTimeSerializationMode.Local) + "</TimeStamp><SenderID xsi:type=""xsd:unsignedShort"">" + sender.ToString() + "</SenderID><Message xsi:type=""xsd:int"">" + MessageVariableChanged.ToString() + "</Message></item>")
                    Next
                    answer = "<return xsi:type=""soapenc:Array"" soapenc:arrayType=""t:TIPSMessage[" + queue.Count.ToString() + "]"">" + messages.ToString() + "</return>"
                    queue.Clear()
                End SyncLock
                Return answer
            Case Else
                Throw New NotSupportedException(operation + " is not served by this stand-in")
        End Select
        Return ""
    End Function
End Class
