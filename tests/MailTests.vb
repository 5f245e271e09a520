''' <summary>
''' Benachrichtigungen über Controller an einen SMTP-Server (aiosmtpd) auf 127.0.0.1; die
''' Mail-Einstellungen kommen wie in BBAnwendung aus oConfig über MailServerInitialisieren.
''' </summary>
Public Class MailTests

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own folder, named with a
    ''' GUID.
    ''' </summary>
    Private ReadOnly m_sOrdner As String = Path.Combine(Path.GetTempPath, "bakbot-mail-" & Guid.NewGuid.ToString("N"))

    ''' <summary>
    ''' Writes the mail settings into the shared BBAnwendung instance, so each test restores them
    ''' with EinstellungenLaden in its Finally block.
    ''' </summary>
    Private Function Konfigurieren(ByVal nPort As Integer) As BBAnwendung
        Dim oAnwendung As BBAnwendung = BBAnwendung.GetInstance
        With oAnwendung.oConfig
            .sBenachrichtigungServer = "127.0.0.1"
            .nBenachrichtigungPort = nPort
            .sBenachrichtigungKonto = ""
            .sBenachrichtigungAbsender = "bakbot@example.org"
            ' Two recipients separated by "; " must appear as the two addresses "eins…, zwei…" in
            ' X-RcptTo.
            .sBenachrichtigungEmpfaenger = "eins@example.org; zwei@example.org"
            .nBenachrichtigungVersuche = 1
            .nBenachrichtigungPause = 0
            .bBenachrichtigungLogfiles = True
        End With
        ' The controller only takes on the changed oConfig values through this call, so it must
        ' come after the With block.
        oAnwendung.oController.MailServerInitialisieren(oAnwendung.oConfig)
        Return oAnwendung
    End Function

    <Fact>
    Public Sub TestmailUndBenachrichtigungMitAnhangKommenAn()
        Dim nPort As Integer = PythonServer.FreierPort
        Dim sPostfach As String = Path.Combine(m_sOrdner, "Postfach")
        Dim sArchiv As String = Path.Combine(m_sOrdner, "Job(2024_01_02-10_00).zip")
        Directory.CreateDirectory(m_sOrdner)
        File.WriteAllText(sArchiv, "ARCHIVINHALT")
        File.WriteAllText(Path.ChangeExtension(sArchiv, "log"), "LOGINHALT")
        Dim oAnwendung As BBAnwendung = Konfigurieren(nPort)
        Try
            ' The Mailbox handler stores each received message as a file in the maildir subfolder
            ' "new", and the Using block stops the server before that folder is read.
            Using New PythonServer(String.Format("-m aiosmtpd -n -l 127.0.0.1:{0} -c aiosmtpd.handlers.Mailbox {1}", nPort, sPostfach), nPort)
                oAnwendung.oController.BenachrichtigungstestDurchfuehren()
                Assert.True(oAnwendung.oController.BenachrichtigungDurchfuehren(sArchiv, "Job", "Betreff Job", "Text", sArchiv))
            End Using
            ' Exactly two files are expected: one for the test mail and one for the job
            ' notification.
            Dim sMails As List(Of String) = Directory.GetFiles(Path.Combine(sPostfach, "new")).Select(Function(s) File.ReadAllText(s)).ToList
            Assert.Equal(2, sMails.Count)
            Dim sTest As String = sMails.Single(Function(s) s.Contains("Subject: " & ResString("NotifyTestText")))
            Dim sMail As String = sMails.Single(Function(s) s.Contains("Subject: Betreff Job"))
            Assert.Contains("X-RcptTo: eins@example.org, zwei@example.org", sTest)
            Assert.Contains("X-RcptTo: eins@example.org, zwei@example.org", sMail)
            Assert.Contains("X-MailFrom: bakbot@example.org", sMail)
            Assert.Contains("Job(2024_01_02-10_00).zip", sMail)
            Assert.Contains("Job(2024_01_02-10_00).log", sMail)
            ' Attachments arrive base64-encoded, so their contents are searched for in that form.
            Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("ARCHIVINHALT")), sMail)
            Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("LOGINHALT")), sMail)
        Finally
            oAnwendung.EinstellungenLaden()
            Directory.Delete(m_sOrdner, True)
        End Try
    End Sub

    <Fact>
    Public Sub GeschlossenerPortGehtDenFehlerweg()
        ' No server is started on this port, so every connection attempt fails.
        Dim oAnwendung As BBAnwendung = Konfigurieren(PythonServer.FreierPort)
        Try
            ' On failure the test mail throws BakBotException, while the job notification below
            ' returns False instead of throwing.
            Assert.Throws(Of BakBotException)(Sub() oAnwendung.oController.BenachrichtigungstestDurchfuehren())
            Assert.False(oAnwendung.oController.BenachrichtigungDurchfuehren(Path.Combine(m_sOrdner, "X.zip"), "Job", "Betreff", "Text"))
        Finally
            oAnwendung.EinstellungenLaden()
        End Try
    End Sub

End Class
