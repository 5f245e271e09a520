Imports System.Xml

''' <summary>
''' Die Einstellungsdatei: BakBotConfig mit FTP-Server und Filterliste, die Jobs und die
''' Spiegelungen mit ihren eigenen Einstellungen, in einem XML-Dokument.
''' </summary>
Public Class Config

    ''' <summary>
    ''' Jobs read from the Jobs section, in document order; Speichern writes them back in the same
    ''' order.
    ''' </summary>
    Public oJobs As Jobs
    ''' <summary>
    ''' Global settings: status server, mail notification, external programs, the FTP server and the
    ''' exclusion filter list.
    ''' </summary>
    Public oConfig As BakBotConfig
    ''' <summary>
    ''' Mirror collection; its own flags and interval are stored as attributes of the Mirrors
    ''' element.
    ''' </summary>
    Public oSpiegelungen As Spiegelungen

    ''' <summary>
    ''' Construction always assigns oJobs a new Jobs, so it starts non-Nothing.
    ''' </summary>
    Public Sub New()
        Initialisieren()
    End Sub

    ''' <summary>
    ''' Replaces all three objects rather than clearing them, so any caller still holding an earlier
    ''' oJobs, oConfig or oSpiegelungen reference keeps the old data.
    ''' </summary>
    Private Sub Initialisieren()
        oJobs = New Jobs
        oConfig = New BakBotConfig
        oSpiegelungen = New Spiegelungen
    End Sub

    Public Sub Lesen(sDatei As String)
        Dim oDokument As New XmlDocument
        Dim oKnoten As XmlNode

        ' Resetting before Load means a second Lesen call does not merge with earlier data, and if
        ' Load throws on a missing or malformed file the object is left at fresh defaults.
        Initialisieren()
        oDokument.Load(sDatei)
        ' Only direct children of the root element are visited and the root's own name is not
        ' checked, so section order in the file is irrelevant and unknown sections are skipped.
        For Each oElement As XmlElement In oDokument.DocumentElement.SelectNodes("*")
            Select Case oElement.Name
                Case "Config"
                    With oConfig
                        XMLAttributLesen(oElement, "StatusServer", .bStatusServerStarten)
                        XMLAttributLesen(oElement, "StatusServerPort", .nStatusServerPort)
                        XMLAttributLesen(oElement, "RefreshInterval", .nAktualisierungsIntervall)
                        .sBenachrichtigungServer = oElement.GetAttribute("MailServer")
                        .sBenachrichtigungKonto = oElement.GetAttribute("MailAccount")
                        ' The file holds the password in encrypted form; it is decrypted here and
                        ' kept in plain text in oConfig until Speichern encrypts it again.
                        .sBenachrichtigungPasswort = New BakBotCrypt().DecryptText(oElement.GetAttribute("MailPassword"))
                        .sBenachrichtigungAbsender = oElement.GetAttribute("MailSender")
                        .sBenachrichtigungEmpfaenger = oElement.GetAttribute("MailRecipients")
                        XMLAttributLesen(oElement, "MailPort", .nBenachrichtigungPort)
                        XMLAttributLesen(oElement, "MailAttempts", .nBenachrichtigungVersuche)
                        XMLAttributLesen(oElement, "MailDelay", .nBenachrichtigungPause)
                        XMLAttributLesen(oElement, "MailLogfiles", .bBenachrichtigungLogfiles)
                        XMLAttributLesen(oElement, "ExtProgram", .bExternesProgrammStarten)
                        XMLAttributLesen(oElement, "ExtProgramBeforeTransfer", .bExternesProgrammVorTransferStarten)
                        .sExternesProgrammName = oElement.GetAttribute("ExtProgramName")
                        .sExternesProgrammParameter = oElement.GetAttribute("ExtProgramParameters")
                        XMLAttributLesen(oElement, "ExtProgramBefore", .bExternesProgrammStartenVor)
                        .sExternesProgrammNameVor = oElement.GetAttribute("ExtProgramNameBefore")
                        .sExternesProgrammParameterVor = oElement.GetAttribute("ExtProgramParametersBefore")
                        XMLAttributLesen(oElement, "CryptDeleteFiles", .bCryptDateienLoeschen)
                        ' Every FTPServer node is passed to VonXML on the same single oFTPServer
                        ' object in turn, while Speichern always writes exactly one.
                        For Each oKnoten In oElement.SelectNodes("FTPServer")
                            .oFTPServer.VonXML(oKnoten)
                        Next
                        ' Each Filter element contributes its text to the exclusion list, so
                        ' filters keep their file order.
                        For Each oKnoten In oElement.SelectNodes("Filter")
                            StringHinzufuegen(.sFilterAusschluss, oKnoten.InnerText)
                        Next
                    End With
                Case "Jobs"
                    For Each oKnoten In oElement.SelectNodes("Job")
                        ' The job is created with an empty argument and then filled entirely from
                        ' its XML node.
                        Dim oJob As New Job("")
                        oJob.VonXML(oKnoten)
                        oJobs.Add(oJob)
                    Next
                Case "Mirrors"
                    ' These four settings sit on the Mirrors element itself, not on the individual
                    ' Mirror children.
                    XMLAttributLesen(oElement, "Cyclic", oSpiegelungen.bZyklisch)
                    XMLAttributLesen(oElement, "Interval", oSpiegelungen.nIntervall)
                    XMLAttributLesen(oElement, "KeepTargetFiles", oSpiegelungen.bZielDateienBelassen)
                    XMLAttributLesen(oElement, "Logfile", oSpiegelungen.bLogdateiSchreiben)
                    For Each oKnoten In oElement.SelectNodes("Mirror")
                        Dim oSpiegelung As New Spiegelung
                        oSpiegelung.VonXML(oKnoten)
                        oSpiegelungen.Add(oSpiegelung)
                    Next
            End Select
        Next
    End Sub

    Public Sub Speichern(sDatei As String)
        Dim oDokument As New XmlDocument
        Dim oWurzel, oElement As XmlElement

        ' The declaration must be appended before the root element, because an XML declaration has
        ' to be the first node of the document.
        oDokument.AppendChild(oDokument.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        oWurzel = oDokument.CreateElement("BakBot")
        oDokument.AppendChild(oWurzel)

        oElement = oDokument.CreateElement("Config")
        With oConfig
            XMLAttributSetzen(oElement, "StatusServer", .bStatusServerStarten)
            XMLAttributSetzen(oElement, "StatusServerPort", .nStatusServerPort)
            XMLAttributSetzen(oElement, "RefreshInterval", .nAktualisierungsIntervall)
            XMLAttributSetzen(oElement, "MailServer", .sBenachrichtigungServer)
            XMLAttributSetzen(oElement, "MailAccount", .sBenachrichtigungKonto)
            ' Encrypted counterpart of the decryption in Lesen; the two must use matching
            ' BakBotCrypt behaviour or the password will not survive a save and reload.
            XMLAttributSetzen(oElement, "MailPassword", New BakBotCrypt().EncryptText(.sBenachrichtigungPasswort))
            XMLAttributSetzen(oElement, "MailSender", .sBenachrichtigungAbsender)
            XMLAttributSetzen(oElement, "MailRecipients", .sBenachrichtigungEmpfaenger)
            XMLAttributSetzen(oElement, "MailPort", .nBenachrichtigungPort)
            XMLAttributSetzen(oElement, "MailAttempts", .nBenachrichtigungVersuche)
            XMLAttributSetzen(oElement, "MailDelay", .nBenachrichtigungPause)
            XMLAttributSetzen(oElement, "MailLogfiles", .bBenachrichtigungLogfiles)
            XMLAttributSetzen(oElement, "ExtProgram", .bExternesProgrammStarten)
            XMLAttributSetzen(oElement, "ExtProgramBeforeTransfer", .bExternesProgrammVorTransferStarten)
            XMLAttributSetzen(oElement, "ExtProgramName", .sExternesProgrammName)
            XMLAttributSetzen(oElement, "ExtProgramParameters", .sExternesProgrammParameter)
            XMLAttributSetzen(oElement, "ExtProgramBefore", .bExternesProgrammStartenVor)
            XMLAttributSetzen(oElement, "ExtProgramNameBefore", .sExternesProgrammNameVor)
            XMLAttributSetzen(oElement, "ExtProgramParametersBefore", .sExternesProgrammParameterVor)
            XMLAttributSetzen(oElement, "CryptDeleteFiles", .bCryptDateienLoeschen)
            ' The FTP server builds its own element from oDokument, since nodes must be created by
            ' the document they are appended to.
            oElement.AppendChild(.oFTPServer.NachXML(oDokument))
            For Each sFilter As String In .sFilterAusschluss
                ' AppendChild returns the new Filter element, so its text is set directly; one
                ' element is written per list entry, mirroring the loop in Lesen.
                oElement.AppendChild(oDokument.CreateElement("Filter")).InnerText = sFilter
            Next
        End With
        oWurzel.AppendChild(oElement)

        oElement = oDokument.CreateElement("Jobs")
        For Each oJob As Job In oJobs
            oElement.AppendChild(oJob.NachXML(oDokument))
        Next
        oWurzel.AppendChild(oElement)

        ' Sections are written as Config, Jobs, Mirrors; Lesen dispatches by element name, so this
        ' order is not required for reading.
        oElement = oDokument.CreateElement("Mirrors")
        XMLAttributSetzen(oElement, "Cyclic", oSpiegelungen.bZyklisch)
        XMLAttributSetzen(oElement, "Interval", oSpiegelungen.nIntervall)
        XMLAttributSetzen(oElement, "KeepTargetFiles", oSpiegelungen.bZielDateienBelassen)
        XMLAttributSetzen(oElement, "Logfile", oSpiegelungen.bLogdateiSchreiben)
        For Each oSpiegelung As Spiegelung In oSpiegelungen
            oElement.AppendChild(oSpiegelung.NachXML(oDokument))
        Next
        oWurzel.AppendChild(oElement)

        ' Writes the whole document to sDatei, replacing any existing file with that name.
        oDokument.Save(sDatei)
    End Sub

End Class
