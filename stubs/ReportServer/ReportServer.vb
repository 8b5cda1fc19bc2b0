' Stand-in for the vendor's error-report server (not reachable here). It listens on a loopback port,
' accepts the form that LengthWise's ErrorDialog posts (Name, Email, Notes and REPORT) at
' /lengthwise/lengthwiseerrorreport.asp, appends each report to a file and prints it, and answers
' 200; anything else gets an error status. LengthWise reaches it through the http_proxy setting, so
' requests may name the vendor's host in full.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module ReportServer
    Public Const ReportPath As String = "/lengthwise/lengthwiseerrorreport.asp"
    Private ReadOnly FieldNames As String() = {"Name", "Email", "Notes", "REPORT"}

    ''' <summary>
    ''' ReportServer PORT FILE: serves on 127.0.0.1:PORT and appends the reports to FILE.
    ''' </summary>
    Public Sub Main(ByVal Args As String())
        If Args.Length <> 2 Then
            Console.Error.WriteLine("usage: ReportServer PORT FILE")
            Environment.Exit(2)
        End If
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & Args(0) & ", reports go to " & Args(1))
        Do
            Using Client As TcpClient = Listener.AcceptTcpClient()
                Try
                    Serve(Client.GetStream(), Args(1))
                Catch ex As Exception
                    Console.Error.WriteLine("Bad request: " & ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Serve(ByVal Stream As NetworkStream, ByVal ReportsFile As String)
        Dim RequestLine As String() = ReadLine(Stream).Split(" "c)
        Dim Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Do
            Dim Line As String = ReadLine(Stream)
            If Line = String.Empty Then Exit Do
            Dim Colon As Integer = Line.IndexOf(":"c)
            If Colon > 0 Then Headers(Line.Substring(0, Colon).Trim()) = Line.Substring(Colon + 1).Trim()
        Loop
        ' Through a proxy the target is a full address; the path is what counts.
        Dim Target As String = RequestLine(1)
        Dim Path As String = If(Target.StartsWith("/"), Target, New Uri(Target).AbsolutePath)
        If Not Path.Equals(ReportPath, StringComparison.OrdinalIgnoreCase) Then
            Answer(Stream, 404, "Not Found")
        ElseIf RequestLine(0) <> "POST" Then
            Answer(Stream, 405, "Method Not Allowed")
        Else
            If Headers.ContainsKey("Expect") Then Answer(Stream, 100, "Continue", False)
            Dim Body(CInt(Headers("Content-Length")) - 1) As Byte
            Dim Received As Integer = 0
            Do While Received < Body.Length
                Dim Count As Integer = Stream.Read(Body, Received, Body.Length - Received)
                If Count = 0 Then Throw New EndOfStreamException()
                Received += Count
            Loop
            Dim Form As Dictionary(Of String, String) = ParseForm(Encoding.ASCII.GetString(Body))
            If Not FieldNames.All(Function(Name) Form.ContainsKey(Name)) Then
                Answer(Stream, 400, "Bad Request")
                Return
            End If
            Dim Report As New StringBuilder("----- Report received " & Date.UtcNow.ToString("u") & vbLf)
            For Each Name As String In FieldNames
                Report.Append(Name & ": " & Form(Name) & vbLf)
            Next
            File.AppendAllText(ReportsFile, Report.ToString)
            Console.Write(Report.ToString)
            Answer(Stream, 200, "OK")
        End If
    End Sub

    Private Function ReadLine(ByVal Stream As NetworkStream) As String
        Dim Line As New StringBuilder
        Do
            Dim Value As Integer = Stream.ReadByte()
            If Value = -1 Then Throw New EndOfStreamException()
            If Value = 10 Then Return Line.ToString.TrimEnd(ChrW(13))
            Line.Append(ChrW(Value))
        Loop
    End Function

    ''' <summary>
    ''' Decodes an application/x-www-form-urlencoded body.
    ''' </summary>
    Private Function ParseForm(ByVal Body As String) As Dictionary(Of String, String)
        Dim Form As New Dictionary(Of String, String)
        For Each Pair As String In Body.Split("&"c)
            Dim Parts As String() = Pair.Split("="c)
            If Parts.Length = 2 Then
                Form(Uri.UnescapeDataString(Parts(0).Replace("+", " "))) = Uri.UnescapeDataString(Parts(1).Replace("+", " "))
            End If
        Next
        Return Form
    End Function

    Private Sub Answer(ByVal Stream As NetworkStream, ByVal Status As Integer, ByVal Reason As String, Optional ByVal Final As Boolean = True)
        Dim Text As String = "HTTP/1.1 " & Status & " " & Reason & vbCrLf
        If Final Then Text &= "Content-Type: text/plain" & vbCrLf & "Content-Length: " & Reason.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & Reason Else Text &= vbCrLf
        Dim Bytes As Byte() = Encoding.ASCII.GetBytes(Text)
        Stream.Write(Bytes, 0, Bytes.Length)
    End Sub
End Module
