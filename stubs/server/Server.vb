' Stand-in for the web servers CarMonitor reaches: a small HTTP server on 127.0.0.1, used as the
' HTTP proxy (http_proxy=http://127.0.0.1:PORT). Run: mono stubs/server/bin/Debug/Server.exe PORT
' Routes:
'  - maps.googleapis.com/maps/api/geocode/xml?...&address=A: a GeocodeResponse XML for the first
'    place of the table below found in A (case- and accent-insensitive), else ZERO_RESULTS.
'  - any other URL is served from files/HOST/PATH (beside Server.exe, copied from stubs/server/files),
'    a query appended as "_QUERY" with characters other than letters, digits, '.', '-' turned to '_':
'    http://update-host.example/request.php?2 -> files/update-host.example/request.php_2.
'  - a missing file: 404. Every answer has Content-Length, Connection: close and Proxy-Connection: close
'    (Mono keeps a proxied connection open unless the proxy closes it too).
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Module Server
    ' name, formatted address, lat, lng
    Private ReadOnly Places As String(,) = {
        {"Budapest", "Budapest, Hungary", "47.4979", "19.0402"},
        {"Baja", "Baja, Hungary", "46.1803", "18.9543"},
        {"Szeged", "Szeged, Hungary", "46.2530", "20.1414"},
        {"Debrecen", "Debrecen, Hungary", "47.5316", "21.6273"},
        {"Pécs", "Pécs, Hungary", "46.0727", "18.2323"},
        {"Győr", "Győr, Hungary", "47.6875", "17.6504"},
        {"Szolnok", "Szolnok, Hungary", "47.1621", "20.1825"},
        {"Kecskemét", "Kecskemét, Hungary", "46.8964", "19.6897"}}

    Private ReadOnly FilesRoot As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")

    Sub Main(args As String())
        Dim port As Integer = Integer.Parse(args(0))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("listening 127.0.0.1:" & port)
        Console.Out.Flush()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Try
            Using client
                Dim stream As NetworkStream = client.GetStream()
                stream.ReadTimeout = 10000
                Dim head As String = ReadHead(stream)
                Dim lines As String() = head.Split({vbCrLf, vbLf}, StringSplitOptions.None)
                ' Through the proxy the request line holds the full URL: http://HOST/PATH?QUERY.
                Dim target As String = lines(0).Split(" "c)(1).Substring(7)
                Dim slash As Integer = target.IndexOf("/"c)
                If slash < 0 Then target &= "/" : slash = target.Length - 1
                Dim host As String = target.Substring(0, slash).Split(":"c)(0).ToLowerInvariant()
                target = target.Substring(slash)
                Dim q As Integer = target.IndexOf("?"c)
                Dim pathPart As String = If(q < 0, target, target.Substring(0, q))
                Dim query As String = If(q < 0, "", target.Substring(q + 1))

                If host = "maps.googleapis.com" AndAlso pathPart = "/maps/api/geocode/xml" Then
                    Answer(stream, "200 OK", "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(Geocode(query)))
                    Return
                End If
                Dim file As String = host & pathPart
                If query <> "" Then file &= "_" & Regex.Replace(query, "[^A-Za-z0-9.\-]", "_")
                Dim full As String = Path.GetFullPath(Path.Combine(FilesRoot, file.TrimStart("/"c)))
                If full.StartsWith(FilesRoot & Path.DirectorySeparatorChar) AndAlso IO.File.Exists(full) Then
                    Dim type As String = If(full.EndsWith(".upd"), "text/plain; charset=utf-8", "application/octet-stream")
                    Answer(stream, "200 OK", type, IO.File.ReadAllBytes(full))
                Else
                    Answer(stream, "404 Not Found", "text/plain; charset=utf-8", Encoding.UTF8.GetBytes("404 Not Found"))
                End If
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("error: " & ex.Message)
        End Try
    End Sub

    ' The request line and headers, up to the blank line (raw UTF-8 bytes in the URL are kept).
    Private Function ReadHead(stream As Stream) As String
        Dim bytes As New MemoryStream()
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 OrElse bytes.Length > 65536 Then Exit Do
            bytes.WriteByte(CByte(b))
            Dim s As String = Encoding.ASCII.GetString(bytes.GetBuffer(), 0, CInt(bytes.Length))
            If s.EndsWith(vbCrLf & vbCrLf) OrElse s.EndsWith(vbLf & vbLf) Then Exit Do
        Loop
        Return Encoding.UTF8.GetString(bytes.ToArray())
    End Function

    Private Sub Answer(stream As Stream, status As String, type As String, body As Byte())
        Dim head As String = "HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf
        Dim h As Byte() = Encoding.ASCII.GetBytes(head)
        stream.Write(h, 0, h.Length)
        stream.Write(body, 0, body.Length)
        stream.Flush()
    End Sub

    Private Function Geocode(query As String) As String
        Dim address As String = ""
        For Each pair As String In query.Split("&"c)
            If pair.StartsWith("address=") Then address = Uri.UnescapeDataString(pair.Substring(8).Replace("+", " "))
        Next
        Dim folded As String = Fold(address)
        Dim best As Integer = -1, at As Integer = Integer.MaxValue
        For i As Integer = 0 To Places.GetLength(0) - 1
            Dim p As Integer = folded.IndexOf(Fold(Places(i, 0)), StringComparison.Ordinal)
            If p >= 0 AndAlso p < at Then best = i : at = p
        Next
        Dim xml As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<GeocodeResponse>" & vbLf)
        If best < 0 OrElse address.Trim() = "" Then
            xml.Append(" <status>ZERO_RESULTS</status>" & vbLf)
        Else
            xml.Append(" <status>OK</status>" & vbLf & " <result>" & vbLf)
            xml.Append("  <formatted_address>" & SecurityElement.Escape(Places(best, 1)) & "</formatted_address>" & vbLf)
            xml.Append("  <geometry>" & vbLf & "   <location>" & vbLf)
            xml.Append("    <lat>" & Places(best, 2) & "</lat>" & vbLf & "    <lng>" & Places(best, 3) & "</lng>" & vbLf)
            xml.Append("   </location>" & vbLf & "  </geometry>" & vbLf & " </result>" & vbLf)
        End If
        Return xml.Append("</GeocodeResponse>" & vbLf).ToString()
    End Function

    ' Lower case without accents, so "GYŐR", "Győr" and "Gyor" compare equal.
    Private Function Fold(s As String) As String
        Dim sb As New StringBuilder()
        For Each c As Char In s.ToLowerInvariant().Normalize(NormalizationForm.FormD)
            If CharUnicodeInfo.GetUnicodeCategory(c) <> UnicodeCategory.NonSpacingMark Then sb.Append(c)
        Next
        Return sb.ToString()
    End Function
End Module
