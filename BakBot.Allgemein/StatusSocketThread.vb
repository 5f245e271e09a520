Option Explicit On

Imports System.IO
Imports System.Threading
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Serves one client connection on its own thread. It answers every request it reads with a
''' complete HTML status page.
''' </summary>
Public Class StatusSocketThread

    Private m_oThread As Thread
    Private m_oController As Controller
    Private m_oClient As TcpClient

    Public Sub Start()
        m_oThread.Start()
    End Sub

    ''' <summary>
    ''' Closing the client makes a blocked Read or Write on its stream fail, which ends
    ''' ThreadHandler.
    ''' </summary>
    Public Sub Beenden()
        If Not m_oClient Is Nothing Then
            m_oClient.Close()
        End If
    End Sub

    Public Sub New(ByVal oController As Controller, ByVal oClient As TcpClient)
        m_oController = oController
        m_oClient = oClient
        m_oThread = New Thread(AddressOf Me.ThreadHandler)
    End Sub

    ''' <summary>
    ''' VerbindungBehandeln loops forever, so only an exception ends this loop. m_oClient is then
    ''' cleared, which turns a later Beenden call into a no-op.
    ''' </summary>
    Private Sub ThreadHandler()

        Dim bBeenden As Boolean

        bBeenden = False
        Do
            Try
                VerbindungBehandeln()
            Catch ex As Exception
                m_oClient = Nothing
                bBeenden = True
            End Try
        Loop While bBeenden = False

    End Sub

    Private Sub Trace(ByVal sText As String)
        Try
            TraceX.WriteLine("Socket: " & sText, LogEintrag.LogEintragTyp.Info)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each pass waits for any client bytes, discards them without parsing, and sends one full
    ''' response. Because the request content is never inspected, any input produces the status
    ''' page.
    ''' </summary>
    Private Sub VerbindungBehandeln()

        ' the request and response pattern is like this:
        ' 1. the client sends the GET header in several packages
        ' 2. the client sends empty lines
        ' 3. the server sends the data (header + body html)

        Dim oBytes(1024) As Byte
        Dim nByteCount As Integer

        Const sCRLF As String = vbCrLf
        ' The job table's filler row uses 7 - 1 = 6 cells and the mirror table's uses 7 - 2 = 5,
        ' matching their heading counts.
        Const nTDCounterMaximum As Integer = 7
        Dim nTDCounter As Integer
        Dim sTextFarbe As String

        ' The stream is fetched once and reused for every response on this kept-alive connection.
        Dim oStream As NetworkStream = m_oClient.GetStream

        While True
            ' read the header info and empty lines
            nByteCount = oStream.Read(oBytes, 0, oBytes.Length)

            ' if there are more bytes available, do nothing because BakBot does not implement a Get command
            While oStream.DataAvailable
                ' DataAvailable only covers bytes that have already arrived. Bytes that arrive
                ' later trigger another response on the next pass.
                nByteCount = oStream.Read(oBytes, 0, oBytes.Length)
            End While

            ' now it is time to send response header + response body
            Dim sBakBotVersion As String = m_oController.oAnwendung.sVersion
            Dim sHeader As StringBuilder
            Dim sBody As StringBuilder
            Dim sJobStatus As String
            Dim oBackupStatusListe As JobStatusListe
            Dim oBackupStatus As JobStatus

            ' header information
            sHeader = New StringBuilder("HTTP/1.1 200 OK" & sCRLF)
            sHeader.Append("Server: BakBot Status Server" & m_oController.oAnwendung.sVersion & sCRLF)
            sHeader.Append("Accept-Ranges: bytes" & sCRLF)
            sHeader.Append("Content-Type: text/html" & sCRLF)
            ' Keep-alive together with the Content-Length below lets the client reuse the
            ' connection that this loop keeps serving.
            sHeader.Append("Connection: keep-alive" & sCRLF)

            oBackupStatusListe = New JobStatusListe
            ' The list is filled fresh for each request, so every page shows the current job
            ' state.
            m_oController.JobStatusListeLesen(oBackupStatusListe)

            ' title, server version and last refresh
            sBody = New StringBuilder("<html>" & sCRLF & "<head>" & sCRLF)
            sBody.Append("<title>" & sCRLF & "BakBot Status" & sCRLF & "</title>" & sCRLF)
            sBody.Append("</head>" & sCRLF)
            sBody.Append("<body bgcolor=""#ffffff"" text=""#000000"" link=""#6666ff"" alink=""#cecece"" hlink=""#6666ff"">" & sCRLF)
            sBody.Append(String.Format("<h2>BakBot {0} Status</h2>", sBakBotVersion) & sCRLF)
            sBody.Append(Date.Now.ToLongDateString & " " & Date.Now.ToLongTimeString)
            sBody.Append("  ")
            sBody.AppendFormat("<a href=""#Status"">{0}</a>", ResString("StatusServerStatus"))
            sBody.Append(" ")
            sBody.AppendFormat("<a href=""#Mirrors"">{0}</a>", ResString("StatusServerMirror"))
            sBody.Append(" ")
            sBody.AppendFormat("<a href=""#Log"">{0}</a>", ResString("StatusServerLog"))

            ' Jobs
            sBody.Append("<a name=""Status"">")
            sBody.AppendFormat("<h3>{0}</h3>", ResString("StatusServerStatus"))
            sBody.Append("<table bgcolor=""#ffffc0"" border=""2"" cellpadding=""0"" cellspacing=""1"" width=""100%"" id=""JobStatus"">")
            sBody.Append("<tr>")
            TabellenSpalte(sBody, ResString("HeadingJobStatusJob"), True)
            TabellenSpalte(sBody, ResString("HeadingStarttime"), True)
            TabellenSpalte(sBody, ResString("HeadingEndtime"), True)
            TabellenSpalte(sBody, ResString("HeadingDuration"), True)
            TabellenSpalte(sBody, ResString("HeadingResult"), True)
            TabellenSpalte(sBody, ResString("HeadingDescription"), True)
            sBody.Append("</tr>")
            ' This filler row's empty cells become &nbsp; through Tabelleneintrag.
            sBody.Append("<tr>")
            For nTDCounter = 1 To nTDCounterMaximum - 1
                TabellenSpalte(sBody, "")
            Next
            sBody.Append("</tr>")

            Dim sEndeZeit As String
            Dim sErgebnis As String
            For Each oBackupStatus In oBackupStatusListe
                sBody.Append("<tr>")
                ' And binds tighter than Or. For example, a finished job with result 0 stays
                ' black, while one with result 2, a failed job or a cancelled job is shown in
                ' #000080.
                If (oBackupStatus.Zustand = JobStatusZustand.Beendet And Not oBackupStatus.iErgebnis = 0) Or oBackupStatus.Zustand = JobStatusZustand.Fehlgeschlagen Or oBackupStatus.Zustand = JobStatusZustand.Abgebrochen Then
                    sTextFarbe = "#000080"
                Else
                    sTextFarbe = "#000000"
                End If
                TabellenSpalte(sBody, oBackupStatus.sName, , , sTextFarbe)
                TabellenSpalte(sBody, oBackupStatus.sStartZeit, , , sTextFarbe)
                ' Failed and cancelled jobs show a localized text in place of an end time.
                If oBackupStatus.Zustand = JobStatusZustand.Fehlgeschlagen Then
                    sEndeZeit = ResString("JobFailed")
                ElseIf oBackupStatus.Zustand = JobStatusZustand.Abgebrochen Then
                    sEndeZeit = ResString("JobCanceled")
                Else
                    sEndeZeit = oBackupStatus.sEndeZeit
                End If
                TabellenSpalte(sBody, sEndeZeit, , , sTextFarbe)
                TabellenSpalte(sBody, oBackupStatus.sDauer, , , sTextFarbe)
                ' A result code is shown only for finished jobs. Other states leave the cell
                ' empty, which renders as &nbsp;.
                If oBackupStatus.Zustand = JobStatusZustand.Beendet Then
                    sErgebnis = oBackupStatus.iErgebnis.ToString
                Else
                    sErgebnis = ""
                End If
                TabellenSpalte(sBody, sErgebnis, , , sTextFarbe)
                TabellenSpalte(sBody, oBackupStatus.sBeschreibung, , , sTextFarbe)
                sBody.Append("</tr>")
            Next
            sBody.Append("</table>")
            sBody.Append("<br>")
            sBody.Append(sCRLF)

            ' mirrors
            sBody.Append("<a name=""Mirrors"">")
            sBody.AppendFormat("<h3>{0}</h3>", ResString("StatusServerMirror"))
            Dim oSpiegelOrdnerListe As SpiegelOrdnerListe
            Dim oSpiegelOrdner As SpiegelOrdner

            oSpiegelOrdnerListe = New SpiegelOrdnerListe
            ' Mirror status is also read fresh for each request.
            m_oController.SpiegelungenStatusDateiLesen(oSpiegelOrdnerListe)

            sBody.Append("<table bgcolor=""#ffffc0"" border=""2"" cellpadding=""0"" cellspacing=""1"" width=""100%"" id=""MirrorStatus"">")
            sBody.Append("<tr>")
            TabellenSpalte(sBody, ResString("HeadMirStatusSource"), True)
            TabellenSpalte(sBody, ResString("HeadMirStatusDest"), True)
            TabellenSpalte(sBody, ResString("HeadMirStatusLastSuccess"), True)
            TabellenSpalte(sBody, ResString("HeadMirStatusLastAccess"), True)
            TabellenSpalte(sBody, ResString("HeadMirStatusDescription"), True)
            sBody.Append("</tr>")
            sBody.Append("<tr>")
            For nTDCounter = 1 To nTDCounterMaximum - 2
                TabellenSpalte(sBody, "")
            Next
            sBody.Append("</tr>")

            For Each oSpiegelOrdner In oSpiegelOrdnerListe
                sBody.Append("<tr>")
                TabellenSpalte(sBody, oSpiegelOrdner.sQuellverzeichnis)
                TabellenSpalte(sBody, oSpiegelOrdner.sVerzeichnis)
                TabellenSpalte(sBody, oSpiegelOrdner.sZuletztErfolgreich)
                TabellenSpalte(sBody, oSpiegelOrdner.sLetzterVersuch)
                TabellenSpalte(sBody, oSpiegelOrdner.sBeschreibung)
                sBody.Append("</tr>")
            Next
            sBody.Append("</table>")
            sBody.Append("<br>")
            sBody.Append(sCRLF)

            ' log
            sBody.Append("<a name=""Log"">")
            sBody.AppendFormat("<h3>{0}</h3>", ResString("StatusServerLog"))
            sBody.Append("<table bgcolor=""#ffffc0"" border=""2"" cellpadding=""0"" cellspacing=""1"" width=""100%"" id=""MirrorStatus"">")

            ' These widths override TabellenSpalte's default of 16% for the two-column log table.
            Dim sNameWidth As String = "20%"
            Dim sDescriptionWidth As String = "80%"
            sBody.Append("<tr>")
            TabellenSpalte(sBody, ResString("HeadingLogDate"), True, sNameWidth)
            TabellenSpalte(sBody, ResString("HeadingLogDescription"), True, sDescriptionWidth)
            sBody.Append("</tr>")
            sBody.Append("<tr>")
            TabellenSpalte(sBody, "", False, sNameWidth)
            TabellenSpalte(sBody, "", False, sDescriptionWidth)
            sBody.Append("</tr>")

            Try
                ' FileShare.ReadWrite allows the trace file to be opened while another writer
                ' still has it open.
                Dim fs As New FileStream(m_oController.sTracedatei, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
                Dim oReader As New StreamReader(fs)
                ' Skips leading characters whose code is 0. Peek returns -1 at the end of the
                ' file, which also stops this loop.
                While oReader.Peek = 0
                    oReader.Read()
                End While

                Dim sLine As String
                Dim sSplit() As String
                Dim sText As String
                Dim sTime As String

                sLine = oReader.ReadLine()
                ' In VB, Nothing = "" is True, so the loop stops at the end of the file and also
                ' at the first blank line. Lines after a blank line are not shown.
                While Not sLine = ""
                    sBody.Append("<tr>")
                    sTextFarbe = "#000000"
                    ' Expected format is time|text|type, with fields after the third ignored. For
                    ' example, "10:00|Done|1" is shown highlighted and "10:00|Done|0" in black. A
                    ' line with fewer than three fields becomes the text with an empty time.
                    sSplit = sLine.Split("|"c)
                    ' support for earlier BakBot Version
                    If sSplit.Length >= 3 Then
                        sTime = sSplit(0)
                        sText = sSplit(1)
                        If Not sSplit(2) = "0" Then
                            sTextFarbe = "#000080"
                        End If
                    Else
                        sTime = ""
                        sText = sLine
                    End If
                    TabellenSpalte(sBody, sTime, , sNameWidth, sTextFarbe)
                    TabellenSpalte(sBody, sText, , sDescriptionWidth, sTextFarbe)
                    sBody.Append("</tr>")
                    sLine = oReader.ReadLine()
                End While
                oReader.Close()
                fs.Close()

            Catch ex As IOException
            End Try

            sBody.Append("</table>")

            ' closing
            sBody.Append("</body>" & sCRLF & "</html>" & sCRLF)
            sBody.Append(sCRLF)

            ' The length is measured with Encoding.Default, the same encoding used for sending, so
            ' it matches the number of body bytes written.
            sHeader.Append("Content-Length: " & Encoding.Default.GetByteCount(sBody.ToString) & sCRLF)
            ' This empty line ends the header section before the body is appended.
            sHeader.Append(sCRLF)
            sHeader.Append(sBody)

            Dim oBytesSend() As Byte

            oBytesSend = System.Text.Encoding.Default.GetBytes(sHeader.ToString)
            oStream.Write(oBytesSend, 0, oBytesSend.Length)
            oStream.Flush()

        End While

    End Sub

    ''' <summary>
    ''' An empty or Nothing entry becomes &amp;nbsp; so the cell still renders. Otherwise the text
    ''' is HTML-escaped with &amp; replaced first, so entities added afterward are not escaped
    ''' again. For example, "a&lt;b" becomes "a&amp;lt;b".
    ''' </summary>
    Private Function Tabelleneintrag(ByVal sEintrag As String) As String
        If sEintrag = "" Then
            Return "&nbsp;"
        Else
            Return sEintrag.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&#39;")
        End If
    End Function

    ''' <summary>
    ''' Writes one cell: {0} is the escaped text, {1} the width and {2} the colour. The width and
    ''' colour are inserted without escaping.
    ''' </summary>
    Private Sub TabellenSpalte(ByRef sBody As StringBuilder, ByVal sText As String, Optional ByVal bFett As Boolean = False, Optional ByVal sWidth As String = "16%", Optional ByVal sFarbe As String = "#000000")
        If bFett Then
            sBody.AppendFormat("<td width=""{1}""><font color=""{2}""><b>{0}</b></font></td>", Tabelleneintrag(sText), sWidth, sFarbe)
        Else
            sBody.AppendFormat("<td width=""{1}""><font color=""{2}"">{0}</font></td>", Tabelleneintrag(sText), sWidth, sFarbe)
        End If
        sBody.Append(vbCrLf)
    End Sub

End Class
