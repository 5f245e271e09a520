Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Startet einen Python-Server (/usr/bin/python3 -m Modul ...) auf 127.0.0.1 und wartet, bis
''' sein Port antwortet; Dispose beendet genau diesen Prozess.
''' </summary>
Public Class PythonServer
    Implements IDisposable

    Private ReadOnly m_oProzess As Process

    Public Sub New(ByVal sArgumente As String, ByVal nPort As Integer)
        ' Die Protokollzeilen des Servers (stderr) werden gelesen und verworfen
        m_oProzess = Process.Start(New ProcessStartInfo("/usr/bin/python3", sArgumente) With {.UseShellExecute = False, .RedirectStandardError = True})
        m_oProzess.BeginErrorReadLine()
        Dim dEnde As Date = Date.Now.AddSeconds(15)
        Do
            Try
                Using oVerbindung As New TcpClient("127.0.0.1", nPort)
                End Using
                Return
            Catch ex As SocketException
                If Date.Now > dEnde OrElse m_oProzess.HasExited Then Dispose() : Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Ein freier Port auf 127.0.0.1 (belegt und gleich wieder freigegeben).
    ''' </summary>
    Public Shared Function FreierPort() As Integer
        Dim oListener As New TcpListener(IPAddress.Loopback, 0)
        oListener.Start()
        FreierPort = CType(oListener.LocalEndpoint, IPEndPoint).Port
        oListener.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_oProzess.HasExited Then m_oProzess.Kill() : m_oProzess.WaitForExit()
        m_oProzess.Dispose()
    End Sub

End Class
