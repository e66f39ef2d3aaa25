Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' A stubs/server helyettesítő webkiszolgáló egy szabad porton; amíg él, a program webkérései
''' (WebRequest.DefaultWebProxy) rajta mennek át. Dispose leállítja és visszaállítja a proxyt.
''' </summary>
Public NotInheritable Class Kiszolgalo
    Implements IDisposable
    Private ReadOnly folyamat As Process
    Private ReadOnly regiProxy As IWebProxy = WebRequest.DefaultWebProxy

    ''' <param name="fut">False esetén csak a proxy szól egy szabad, senki által nem figyelt portra.</param>
    Public Sub New(Optional ByVal fut As Boolean = True)
        Dim figyelo As New TcpListener(IPAddress.Loopback, 0)
        figyelo.Start()
        Dim port As Integer = CType(figyelo.LocalEndpoint, IPEndPoint).Port
        figyelo.Stop()
        If fut Then
            folyamat = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Seged.Tarolo, "stubs", "server", "bin", "Debug", "Server.exe") & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            folyamat.StandardOutput.ReadLine() ' "listening ..."
        End If
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = regiProxy
        If folyamat IsNot Nothing Then
            folyamat.Kill()
            folyamat.WaitForExit()
        End If
    End Sub
End Class
