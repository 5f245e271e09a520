Option Explicit On

Imports System.Threading
Imports System.Net.Sockets

''' <summary>
''' Accepts status clients on a background thread. It starts one StatusSocketThread per connection
''' and keeps each one so that Beenden can close it.
''' </summary>
Public Class StatusServerThread

    Private m_oThread As Thread
    Private m_oController As Controller
    Private m_oServer As TcpListener
    Private m_oSocketThreads As New Collection()

    ''' <summary>
    ''' The thread is created in the constructor, so Start can only be called once.
    ''' </summary>
    Public Sub Start()
        m_oThread.Start()
    End Sub

    ''' <summary>
    ''' Closes every client connection, then stops the listener. Stopping makes the blocked
    ''' AcceptTcpClient throw a SocketException, which ends the accept loop. If the thread has not
    ''' yet created the listener, nothing is done.
    ''' </summary>
    Public Sub Beenden()
        If Not m_oServer Is Nothing Then
            Dim oSocketThread As StatusSocketThread
            For Each oSocketThread In m_oSocketThreads
                oSocketThread.Beenden()
            Next
            m_oServer.Stop()
        End If
    End Sub

    Public Sub New(ByVal oController As Controller)
        m_oController = oController
        m_oThread = New Thread(AddressOf Me.ThreadHandler)
    End Sub

    Private Sub ThreadHandler()

        Try
            Dim bBeenden As Boolean = False

            Trace(String.Format(ResString("LogStatusServerStarted"), m_oController.oAnwendung.oConfig.nStatusServerPort.ToString), LogEintrag.LogEintragTyp.Info)
            ' IPAddress.Any listens on all local network interfaces at the configured port.
            m_oServer = New TcpListener(System.Net.IPAddress.Any, m_oController.oAnwendung.oConfig.nStatusServerPort)
            m_oServer.Start()

            Do
                Try
                    Dim oStatusSocket As TcpClient = m_oServer.AcceptTcpClient()
                    Dim oStatusSocketThread As StatusSocketThread = New StatusSocketThread(m_oController, oStatusSocket)
                    m_oSocketThreads.Add(oStatusSocketThread)
                    oStatusSocketThread.Start()
                Catch ex As SocketException
                    bBeenden = True
                End Try
            Loop While bBeenden = False

            If bBeenden Then
                Trace(ResString("LogStatusServerShutdown"), LogEintrag.LogEintragTyp.Info)
            End If

        Catch ex As Exception
            Trace(String.Format(ResString("LogStatusServerError"), Controller.ExceptionInKurzBeschreibung(ex)), LogEintrag.LogEintragTyp.Fehler)
            m_oController.TraceEventLog(String.Format(ResString("LogStatusServerError"), Controller.ExceptionInKurzBeschreibung(ex)), EventLogEntryType.Error, Controller.EVENT_LOG_ID.FehlerStatusServer)
        End Try

    End Sub

    ''' <summary>
    ''' Logging failures are swallowed so that they can never end the server thread.
    ''' </summary>
    Private Sub Trace(ByVal sText As String, Optional ByVal EintragTyp As LogEintrag.LogEintragTyp = LogEintrag.LogEintragTyp.Info)
        Try
            TraceX.WriteLine(sText, EintragTyp)
        Catch ex As Exception

        End Try
    End Sub

End Class
