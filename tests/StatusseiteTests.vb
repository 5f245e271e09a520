Imports System.Net.Sockets

''' <summary>
''' Statusseite des Dienstes.
''' </summary>
Public Class StatusseiteTests

    ''' <summary>
    ''' Die Statusseite nennt ihre Länge in Bytes; Umlaute im Trace brauchen unter Mono (UTF-8) mehr als ein Byte.
    ''' </summary>
    <Fact>
    Public Sub StatusseiteNenntLaengeInBytes()
        Dim oAnwendung As BBAnwendung = BBAnwendung.GetInstance
        Dim nAlterPort As Integer = oAnwendung.oConfig.nStatusServerPort
        ' A free loopback port replaces the configured status port, so the test does not collide
        ' with a running service; the old value is restored in the Finally block.
        oAnwendung.oConfig.nStatusServerPort = PythonServer.FreierPort()
        ' The umlauts put multi-byte UTF-8 characters into the page, so the character count
        ' differs from the byte count, and a length taken from characters would fail the
        ' assertion.
        TraceX.WriteLine("Statusseite: Prüfung äöü")
        Dim oServer As New StatusServerThread(oAnwendung.oController)
        oServer.Start()
        Try
            Dim oClient As TcpClient = Nothing
            Dim dEnde As Date = Now.AddSeconds(10)
            ' Retries every 100 ms while the server thread binds; after 10 seconds the When filter
            ' no longer matches, and the SocketException ends the test.
            Do Until oClient IsNot Nothing
                Try
                    oClient = New TcpClient("127.0.0.1", oAnwendung.oConfig.nStatusServerPort)
                Catch ex As SocketException When Now < dEnde
                    Threading.Thread.Sleep(100)
                End Try
            Loop
            Using oClient
                oClient.ReceiveTimeout = 1000
                Dim oStrom As NetworkStream = oClient.GetStream()
                ' 18 is the request's byte count: 14 for the request line plus two CRLF pairs.
                oStrom.Write(Text.Encoding.ASCII.GetBytes("GET / HTTP/1.1" & vbCrLf & vbCrLf), 0, 18)
                Dim oDaten As New MemoryStream, bPuffer(65535) As Byte, n As Integer
                ' Reads until the server closes (Read returns 0) or the 1000 ms receive timeout
                ' raises an IOException, which just ends reading.
                Try
                    Do
                        n = oStrom.Read(bPuffer, 0, bPuffer.Length)
                        oDaten.Write(bPuffer, 0, n)
                    Loop While n > 0
                Catch ex As IOException
                End Try
                Dim sAntwort As String = Text.Encoding.UTF8.GetString(oDaten.ToArray())
                Dim nKopf As Integer = sAntwort.IndexOf(vbCrLf & vbCrLf)
                Dim nLaenge As Integer = CInt(Text.RegularExpressions.Regex.Match(sAntwort, "Content-Length: (\d+)").Groups(1).Value)
                ' Body bytes are the total minus the UTF-8 length of the header and blank line
                ' (nKopf + 4). For example, 300 bytes with a 120-byte header give 180, which must
                ' equal Content-Length.
                Assert.Equal(oDaten.Length - Text.Encoding.UTF8.GetByteCount(sAntwort.Substring(0, nKopf + 4)), CLng(nLaenge))
            End Using
        Finally
            oServer.Beenden()
            oAnwendung.oConfig.nStatusServerPort = nAlterPort
        End Try
    End Sub

End Class
