''' <summary>
''' Holds the settings of one backup job (files, exclusions, registry packages, archive location and
''' format, passwords, notification and FTP options, and a schedule) and converts them to and from
''' an XML element. NachXML writes most settings as child elements and five flags as attributes,
''' then lets the FTP server, the FTP packages and the schedule write their own child elements.
''' VonXML reads the attributes first, then dispatches on each child element's name, and also
''' accepts a per-weekday "Days" layout. Speichern only raises Geaendert, so persisting is left to
''' whoever handles that event. Relative paths for the program are resolved against the directory of
''' the executing assembly, which the constructor captures.
''' </summary>
Public Class Job
    Public oBackupPaket As New BackupPaket
    ''' <summary>
    ''' Written as MaxArchives and read back through Val, so text that is not a number loads as 0.
    ''' </summary>
    Public nAnzahlArchive As Integer = 1

    ''' <summary>
    ''' Raised only by Speichern in this class.
    ''' </summary>
    Public Event Geaendert()

    Private m_sName As String
    ''' <summary>
    ''' Not written by NachXML; only the constructor and KopiereVon set it.
    ''' </summary>
    Private m_JobId As Long
    ''' <summary>
    ''' GUID string written as the "Id" attribute; VonXML overwrites it from that attribute, so a
    ''' loaded job keeps its stored identity instead of the one made in the constructor.
    ''' </summary>
    Private m_sId As String
    ''' <summary>
    ''' An empty value means "use the application directory", as sArchivPfadAbsolut shows.
    ''' </summary>
    Private m_sArchivPfad As String = ""
    Public oAusfuehrung As New Ausfuehrung
    Private m_sApplikationsverzeichnis As String
    Private m_sProgramm As String = ""
    Public sProgrammParameter As String = ""
    Public EnvironmentVariablen As New System.Collections.Specialized.StringDictionary

    Public Property sArchivPfad() As String
        Get
            Return m_sArchivPfad
        End Get
        Set(ByVal sArchivPfadInit As String)
            m_sArchivPfad = sArchivPfadInit
        End Set
    End Property

    Public ReadOnly Property sArchivPfadAbsolut() As String
        Get
            ' An empty path falls back to the application directory. Any other value goes through
            ' GetFullPath, which resolves a relative path against the process's current directory,
            ' not the application directory; for example "Archiv" becomes "<current dir>\Archiv".
            If m_sArchivPfad = "" Then
                Return m_sApplikationsverzeichnis
            Else
                Return System.IO.Path.GetFullPath(m_sArchivPfad)
            End If
        End Get
    End Property

    Public ReadOnly Property bTaeglich() As Boolean
        Get
            ' The non-short-circuit And evaluates both operands; the result is True only for a
            ' cyclic schedule of type Taeglich.
            Return (oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.Taeglich) And oAusfuehrung.bZyklisch
        End Get
    End Property

    Public Property sName() As String
        Get
            Return m_sName
        End Get
        Set(ByVal sNameInit As String)
            m_sName = sNameInit
        End Set
    End Property

    Public Property sProgramm() As String
        Get
            Return m_sProgramm
        End Get
        Set(ByVal Value As String)
            m_sProgramm = Value
        End Set
    End Property

    Public ReadOnly Property sProgrammMitPfad() As String
        Get
            ' A rooted program path is returned unchanged, whether or not the file exists.
            If System.IO.Path.IsPathRooted(m_sProgramm) Then
                Return m_sProgramm
            End If

            ' A relative name is tried under the application directory first. "tool.exe" yields
            ' "<appdir>\tool.exe" if that file exists, otherwise the bare "tool.exe" is returned
            ' unchanged.
            Dim sProgramm As String = System.IO.Path.Combine(m_sApplikationsverzeichnis, m_sProgramm)
            If Not System.IO.File.Exists(sProgramm) Then
                sProgramm = m_sProgramm
            End If
            Return sProgramm
        End Get
    End Property

    ''' <summary>
    ''' Each new job gets a fresh GUID as Id and records the executing assembly's directory, which
    ''' sProgrammMitPfad and sArchivPfadAbsolut use as their base.
    ''' </summary>
    Public Sub New(ByVal sName As String)
        m_sName = sName
        m_sId = System.Guid.NewGuid().ToString()
        m_JobId = GeneriereId()
        'MOD START
        m_sApplikationsverzeichnis = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        'MOD ENDE
    End Sub

    Public Function NaechsteAusfuehrungErmitteln() As DateTime
        Return oAusfuehrung.NaechsteAusfuehrungErmitteln()
    End Function

    Public Sub DateiHinzufuegen(ByVal sDatei As String)
        oBackupPaket.DateiHinzufuegen(sDatei)
    End Sub

    Public Sub AusschlussDateiHinzufuegen(ByVal sDatei As String)
        oBackupPaket.AusschlussDateiHinzufuegen(sDatei)
    End Sub

    Public sPasswortVerschluesselung As String = ""
    Public bLogdateienVerschluesseln As Boolean = False
    Public FormatArchiv As ArchivFormat = ArchivFormat.Extern
    Public TypSicherung As SicherungsTyp = SicherungsTyp.Vollstaendig
    Public bMitUnterverzeichnissen As Boolean = True
    Public sPasswort As String = ""
    Public bVerschluesselung As Boolean = False
    Public bBenachrichtigungBeiErfolg As Boolean = False
    Public bBenachrichtigungBeiFehler As Boolean = False
    Public bBenachrichtigungMitArchiv As Boolean = False
    Public bArchivAnFTPServerUebertragen As Boolean = False
    Public bStandardFTPServerBenutzen As Boolean = True
    Public bLogdateiSchreiben As Boolean = True
    Public bGesperrteDateienUeberspringen As Boolean = True
    Public bDateienExklusivOeffnen As Boolean = True
    Public bArchivBitLoeschen As Boolean = False
    Public oOptionenZip As New Allgemein.OptionenZip
    Public oOptionen7Zip As New Allgemein.Optionen7Zip
    Public bErsteAusfuehrung As Boolean = True

    Public oFTPServer As New FTPServer

    ''' <summary>
    ''' Builds a plain-text listing of the name, the included files and the exclusions, one per
    ''' line. Registry keys, options and schedule are not included.
    ''' </summary>
    Public Function Dump() As String
        Dim sJob As String
        sJob = "Job: " & sName & vbNewLine

        sJob = sJob & "Files: " & vbNewLine

        Dim sDatei As String
        For Each sDatei In oBackupPaket.sDateien
            sJob = sJob & sDatei & vbNewLine
        Next

        sJob = sJob & "Excludes: " & vbNewLine

        For Each sDatei In oBackupPaket.sAusschlussDateien
            sJob = sJob & sDatei & vbNewLine
        Next

        Return sJob
    End Function

    Public ReadOnly Property JobId() As Long
        Get
            Return m_JobId
        End Get
    End Property

    Public ReadOnly Property Id() As String
        Get
            Return m_sId
        End Get
    End Property

    ''' <summary>
    ''' Saves nothing itself. Handlers of Geaendert must do the actual persisting.
    ''' </summary>
    Public Sub Speichern()
        RaiseEvent Geaendert()
    End Sub

    ''' <summary>
    ''' Creates the element in the given document but does not attach it; the caller must append the
    ''' returned element. The result is the input format VonXML expects.
    ''' </summary>
    Public Function NachXML(ByVal oXMLDocument As System.Xml.XmlDocument) As System.Xml.XmlElement
        Dim oJobXMLNode As System.Xml.XmlElement
        oJobXMLNode = oXMLDocument.CreateElement("Job")
        Tool.XMLAttributSetzen(oJobXMLNode, "Id", Id)

        Dim oJobDetailXMLNode As System.Xml.XmlElement
        Dim oJobPaketEinzelXMLNode As System.Xml.XmlElement
        Dim oJobPaketXMLNode As System.Xml.XmlElement
        Dim oEigenschaftXMLNode As System.Xml.XmlElement

        'Job-Eigenschaften speichern
        oEigenschaftXMLNode = oXMLDocument.CreateElement("Name")
        oEigenschaftXMLNode.InnerText = sName
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("ArchivePath")
        oEigenschaftXMLNode.InnerText = sArchivPfad
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("MaxArchives")
        ' The Integer is converted implicitly to its decimal text.
        oEigenschaftXMLNode.InnerText = nAnzahlArchive
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("ArchiveFormat")
        ' The enum is stored as its underlying number. VonXML reads it back with Val and assigns
        ' the number to the enum.
        oEigenschaftXMLNode.InnerText = FormatArchiv
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("BackupType")
        oEigenschaftXMLNode.InnerText = TypSicherung
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        'MOD START
        oEigenschaftXMLNode = oXMLDocument.CreateElement("Program")
        oEigenschaftXMLNode.InnerText = sProgramm
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)
        'MOD ENDE

        oEigenschaftXMLNode = oXMLDocument.CreateElement("ProgramArguments")
        oEigenschaftXMLNode.InnerText = sProgrammParameter
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("Recurse")
        ' Booleans are stored as "1" or "0". VonXML compares Val of the text with 1, so any other
        ' text reads back as False.
        oEigenschaftXMLNode.InnerText = IIf(bMitUnterverzeichnissen, "1", "0")
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        Dim oBakBotCrypt As New BakBotCrypt

        oEigenschaftXMLNode = oXMLDocument.CreateElement("PasswordE")
        ' Passwords are stored encrypted by BakBotCrypt under PasswordE. VonXML also accepts an
        ' unencrypted "Password" element.
        oEigenschaftXMLNode.InnerText = oBakBotCrypt.EncryptText(sPasswort)
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("PasswordEncryption")
        oEigenschaftXMLNode.InnerText = oBakBotCrypt.EncryptText(sPasswortVerschluesselung)
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("ResetArchiveBit")
        oEigenschaftXMLNode.InnerText = IIf(bArchivBitLoeschen, "1", "0")
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("NotifyErrors")
        oEigenschaftXMLNode.InnerText = IIf(bBenachrichtigungBeiFehler, "1", "0")
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("NotifySuccess")
        oEigenschaftXMLNode.InnerText = IIf(bBenachrichtigungBeiErfolg, "1", "0")
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("AttachArchive")
        oEigenschaftXMLNode.InnerText = IIf(bBenachrichtigungMitArchiv, "1", "0")
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("TransferToFTP")
        oEigenschaftXMLNode.InnerText = IIf(bArchivAnFTPServerUebertragen, "1", "0")
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("ZipCompressionLevel")
        ' The compression level is written in its string form and assigned back directly from
        ' InnerText in VonXML.
        oEigenschaftXMLNode.InnerText = oOptionenZip.KompressionsLevel
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("ZipDeflate64")
        oEigenschaftXMLNode.InnerText = IIf(oOptionenZip.bDeflate64, "1", "0")
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("ZipSplitSize")
        oEigenschaftXMLNode.InnerText = oOptionenZip.nSplitSize
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        oEigenschaftXMLNode = oXMLDocument.CreateElement("SevenZipCompressionLevel")
        oEigenschaftXMLNode.InnerText = oOptionen7Zip.KompressionsLevel
        oJobXMLNode.AppendChild(oEigenschaftXMLNode)

        ' These flags become attributes of the Job element, not child elements. VonXML reads them
        ' with Tool.XMLAttributLesen before it walks the children.
        oJobXMLNode.SetAttribute("Encryption", IIf(bVerschluesselung, "1", "0"))
        oJobXMLNode.SetAttribute("EncryptLogfiles", IIf(bLogdateienVerschluesseln, "1", "0"))
        oJobXMLNode.SetAttribute("SkipLocked", IIf(bGesperrteDateienUeberspringen, "1", "0"))
        oJobXMLNode.SetAttribute("OpenExclusively", IIf(bDateienExklusivOeffnen, "1", "0"))
        oJobXMLNode.SetAttribute("CreateLog", IIf(bLogdateiSchreiben, "1", "0"))
        ' The format of this value is up to Tool.XMLAttributSetzen, and it is read back by the
        ' matching Tool.XMLAttributLesen.
        Tool.XMLAttributSetzen(oJobXMLNode, "UseStandardFTPServer", bStandardFTPServerBenutzen)

        oJobXMLNode.AppendChild(oFTPServer.NachXML(oXMLDocument))

        Dim sDatei As String

        'Dateien der Sicherung speichern
        oJobDetailXMLNode = oXMLDocument.CreateElement("Files")
        oJobXMLNode.AppendChild(oJobDetailXMLNode)
        For Each sDatei In oBackupPaket.sDateien
            oEigenschaftXMLNode = oXMLDocument.CreateElement("File")
            oEigenschaftXMLNode.InnerText = sDatei
            oJobDetailXMLNode.AppendChild(oEigenschaftXMLNode)
        Next

        'Ausschlussdateien der Sicherung speichern
        oJobDetailXMLNode = oXMLDocument.CreateElement("Excludes")
        oJobXMLNode.AppendChild(oJobDetailXMLNode)
        For Each sDatei In oBackupPaket.sAusschlussDateien
            oEigenschaftXMLNode = oXMLDocument.CreateElement("File")
            oEigenschaftXMLNode.InnerText = sDatei
            oJobDetailXMLNode.AppendChild(oEigenschaftXMLNode)
        Next

        'Registryschlüssel der Sicherung speichern
        oJobDetailXMLNode = oXMLDocument.CreateElement("Registry")
        oJobXMLNode.AppendChild(oJobDetailXMLNode)

        Dim sSchluessel As String
        Dim oRegistryPaket As RegistryPaket
        ' A package with bEinfach set writes its keys straight under Registry; any other package
        ' gets its own Package element carrying its name. On reading, each Key found directly
        ' under Registry becomes a separate RegistryPaket, so a simple package with three keys
        ' reads back as three packages.
        For Each oRegistryPaket In oBackupPaket.oRegistryPakete

            If oRegistryPaket.bEinfach Then
                oJobPaketXMLNode = oJobDetailXMLNode
            Else
                oJobPaketXMLNode = oXMLDocument.CreateElement("Package")
                oJobPaketXMLNode.SetAttribute("Name", oRegistryPaket.sName)
                oJobDetailXMLNode.AppendChild(oJobPaketXMLNode)
            End If

            For Each sSchluessel In oRegistryPaket.oSchluessel
                oJobPaketEinzelXMLNode = oXMLDocument.CreateElement("Key")
                oJobPaketEinzelXMLNode.InnerText = sSchluessel
                oJobPaketXMLNode.AppendChild(oJobPaketEinzelXMLNode)
            Next
        Next

        ' The FTP packages and the schedule serialize themselves and are appended last.
        oJobXMLNode.AppendChild(oBackupPaket.oFTPPakete.NachXML(oXMLDocument))
        oJobXMLNode.AppendChild(oAusfuehrung.NachXML(oXMLDocument))

        Return oJobXMLNode
    End Function

    ''' <summary>
    ''' Fills this existing instance rather than creating a new one. Files, excludes and registry
    ''' entries are passed to oBackupPaket's add methods without clearing it first, and child names
    ''' with no Case are ignored.
    ''' </summary>
    Public Sub VonXML(ByVal oJobXMLNode As System.Xml.XmlElement)
        Dim oXMLNode As System.Xml.XmlNode
        Dim oJobDetailXMLNode As System.Xml.XmlElement
        Dim oJobPaket, oJobPaketEinzel As System.Xml.XmlNode
        Dim oRegistryPaket As RegistryPaket

        ' Replaces the GUID from the constructor. m_JobId is not read from the XML.
        Tool.XMLAttributLesen(oJobXMLNode, "Id", m_sId)
        Tool.XMLAttributLesen(oJobXMLNode, "Encryption", bVerschluesselung)
        Tool.XMLAttributLesen(oJobXMLNode, "EncryptLogfiles", bLogdateienVerschluesseln)
        Tool.XMLAttributLesen(oJobXMLNode, "SkipLocked", bGesperrteDateienUeberspringen)
        Tool.XMLAttributLesen(oJobXMLNode, "OpenExclusively", bDateienExklusivOeffnen)
        Tool.XMLAttributLesen(oJobXMLNode, "CreateLog", bLogdateiSchreiben)
        Tool.XMLAttributLesen(oJobXMLNode, "UseStandardFTPServer", bStandardFTPServerBenutzen)

        'Jobs verarbeiten
        Dim oBakBotCrypt As New BakBotCrypt

        ' The loop variable is typed XmlElement, so each child node is converted to XmlElement.
        ' The Job element is therefore expected to hold only element children.
        For Each oJobDetailXMLNode In oJobXMLNode

            Select Case oJobDetailXMLNode.Name
                Case "Name"
                    sName = oJobDetailXMLNode.InnerText

                Case "Files"
                    'Dateien einlesen und Job-Objekt hinzufügen
                    For Each oXMLNode In oJobDetailXMLNode
                        ' IstNodeName ignores case, so "file" and "FILE" are accepted too.
                        If IstNodeName(oXMLNode, "File") Then
                            DateiHinzufuegen(oXMLNode.InnerText)
                        End If
                    Next

                Case "Excludes"
                    'Dateien einlesen und Job-Objekt hinzufügen
                    For Each oXMLNode In oJobDetailXMLNode
                        If IstNodeName(oXMLNode, "File") Then
                            AusschlussDateiHinzufuegen(oXMLNode.InnerText)
                        End If
                    Next

                Case "Registry"
                    'Registry Pakete verarbeiten
                    For Each oJobPaket In oJobDetailXMLNode

                        If oJobPaket.Name = "Package" Then
                            oRegistryPaket = New RegistryPaket()
                            oRegistryPaket.sName = CType(oJobPaket, System.Xml.XmlElement).GetAttribute("Name")

                            For Each oJobPaketEinzel In oJobPaket
                                If IstNodeName(oJobPaketEinzel, "Key") Then
                                    oRegistryPaket.SchluesselHinzufuegen(oJobPaketEinzel.InnerText)
                                End If
                            Next

                            oBackupPaket.RegistryPaketHinzufuegen(oRegistryPaket)

                        ElseIf oJobPaket.Name = "Key" Then
                            oBackupPaket.RegistryPaketHinzufuegen(New RegistryPaket(oJobPaket.InnerText))
                        End If

                    Next

                Case "FTP"
                    'FTP Pakete einlesen und Job-Objekt hinzufügen
                    oBackupPaket.oFTPPakete.VonXML(oJobDetailXMLNode)

                Case "FTPServer"
                    oFTPServer.VonXML(oJobDetailXMLNode)

                Case "ArchivePath"
                    sArchivPfad = oJobDetailXMLNode.InnerText

                Case "MaxArchives"
                    ' Val reads the leading number: "5" gives 5, and "" or "abc" gives 0.
                    nAnzahlArchive = Val(oJobDetailXMLNode.InnerText)

                Case "ArchiveFormat"
                    FormatArchiv = Val(oJobDetailXMLNode.InnerText)

                Case "BackupType"
                    TypSicherung = Val(oJobDetailXMLNode.InnerText)

                Case "Program"
                    sProgramm = oJobDetailXMLNode.InnerText

                Case "ProgramArguments"
                    sProgrammParameter = oJobDetailXMLNode.InnerText

                Case "Recurse"
                    ' Only text whose Val is 1 enables recursion; "0", "" and "yes" all disable
                    ' it.
                    bMitUnterverzeichnissen = Val(oJobDetailXMLNode.InnerText) = 1

                Case "PasswordE"
                    sPasswort = oBakBotCrypt.DecryptText(oJobDetailXMLNode.InnerText)

                ' Accepted without decryption. If both Password and PasswordE are present, the one
                ' that appears later wins.
                Case "Password"
                    sPasswort = oJobDetailXMLNode.InnerText

                Case "PasswordEncryption"
                    sPasswortVerschluesselung = oBakBotCrypt.DecryptText(oJobDetailXMLNode.InnerText)

                Case "ResetArchiveBit"
                    bArchivBitLoeschen = (Val(oJobDetailXMLNode.InnerText) = 1)

                Case "NotifyErrors"
                    bBenachrichtigungBeiFehler = (Val(oJobDetailXMLNode.InnerText) = 1)

                Case "NotifySuccess"
                    bBenachrichtigungBeiErfolg = (Val(oJobDetailXMLNode.InnerText) = 1)

                Case "AttachArchive"
                    bBenachrichtigungMitArchiv = (Val(oJobDetailXMLNode.InnerText) = 1)

                Case "TransferToFTP"
                    bArchivAnFTPServerUebertragen = (Val(oJobDetailXMLNode.InnerText) = 1)

                Case "ZipCompressionLevel"
                    oOptionenZip.KompressionsLevel = oJobDetailXMLNode.InnerText

                Case "ZipDeflate64"
                    oOptionenZip.bDeflate64 = (Val(oJobDetailXMLNode.InnerText) = 1)

                Case "ZipSplitSize"
                    oOptionenZip.nSplitSize = oJobDetailXMLNode.InnerText

                Case "SevenZipCompressionLevel"
                    oOptionen7Zip.KompressionsLevel = oJobDetailXMLNode.InnerText

                    'Altes Schedulersystem
                Case "Schedule"
                    ' Replaces the whole schedule object. Any "Days" entries applied before this
                    ' element are lost, so element order matters.
                    oAusfuehrung = New Ausfuehrung()
                    oAusfuehrung.VonXML(oJobDetailXMLNode)

                ' Each child is named after a weekday or DAILY (compared in upper case) and holds
                ' a time text or "NOW".
                Case "Days"
                    For Each oXMLNode In oJobDetailXMLNode
                        Dim sTag As String = oXMLNode.Name.ToUpper
                        Dim oAusfuehrungsZeit As System.TimeSpan = ZeitNachTimespan(oXMLNode.InnerText)
                        Dim bSofort As Boolean = IstZeitSofort(oXMLNode.InnerText)
                        Dim oAusfuehrungsTag As AusfuehrungsTag = Nothing

                        Select Case sTag
                            Case "MONDAY"
                                oAusfuehrungsTag = oAusfuehrung.oTage(Tage.Montag)
                            Case "TUESDAY"
                                oAusfuehrungsTag = oAusfuehrung.oTage(Tage.Dienstag)
                            Case "WEDNESDAY"
                                oAusfuehrungsTag = oAusfuehrung.oTage(Tage.Mittwoch)
                            Case "THURSDAY"
                                oAusfuehrungsTag = oAusfuehrung.oTage(Tage.Donnerstag)
                            Case "FRIDAY"
                                oAusfuehrungsTag = oAusfuehrung.oTage(Tage.Freitag)
                            Case "SATURDAY"
                                oAusfuehrungsTag = oAusfuehrung.oTage(Tage.Samstag)
                            Case "SUNDAY"
                                oAusfuehrungsTag = oAusfuehrung.oTage(Tage.Sonntag)

                                '"DAILY" entspricht dem alten DAYS ALL
                            Case "DAILY"
                                ' DAILY switches the schedule to daily and cyclic at the given
                                ' time. For example, <Daily>08:30</Daily> sets ZeitTaeglich to
                                ' 08:30:00. oAusfuehrungsTag stays Nothing, so the weekly block
                                ' below is skipped.
                                oAusfuehrung.bZyklisch = True
                                oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.Taeglich
                                oAusfuehrung.bBeimStarten = False
                                oAusfuehrung.ZeitTaeglich = oAusfuehrungsZeit

                                oAusfuehrungsTag = Nothing
                        End Select

                        ' Any weekday entry switches the schedule to weekly, even if DAILY came
                        ' earlier. For example, DAILY followed by MONDAY leaves a weekly schedule
                        ' with only Monday enabled, plus the stored daily time.
                        If oAusfuehrungsTag IsNot Nothing Then
                            oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.Woechentlich
                            oAusfuehrung.bZyklisch = True
                            oAusfuehrung.bBeimStarten = False
                            oAusfuehrungsTag.bAusfuehren = True
                            oAusfuehrungsTag.AusfuehrungsZeit = oAusfuehrungsZeit
                        End If
                    Next
            End Select
        Next
    End Sub

    ''' <summary>
    ''' "NOW" becomes the current time of day plus one minute, so 14:05:30 gives 14:06:30. At
    ''' 23:59:30 this gives 1.00:00:30, which is past one day. Text that TimeSpan.Parse rejects
    ''' yields TimeSpan.Zero, so it runs at midnight.
    ''' </summary>
    Private Function ZeitNachTimespan(ByVal sZeit As String) As TimeSpan

        If IstZeitSofort(sZeit) Then
            Return Now.TimeOfDay.Add(New TimeSpan(0, 1, 0))
        End If

        Try
            ' For example, "8:30" parses to 08:30:00.
            Return TimeSpan.Parse(sZeit)
        Catch oEx As Exception
            Return TimeSpan.Zero
        End Try
    End Function

    Private Function IstZeitSofort(ByVal sZeit As String) As Boolean
        ' Comparison is in upper case, so "now" and "Now" also count.
        Return (sZeit.ToUpper() = "NOW")
    End Function

    Private Function IstNodeName(ByRef oXmlNode As System.Xml.XmlNode, ByVal sName As String) As Boolean
        Return (oXmlNode.Name.ToUpper = sName.ToUpper)
    End Function

    Public ReadOnly Property bAusfuehrbar() As Boolean
        Get
            Return oAusfuehrung.bAusfuehrbar
        End Get
    End Property

    Public ReadOnly Property sApplikationsverzeichnis() As String
        Get
            Return m_sApplikationsverzeichnis
        End Get
    End Property

    ''' <summary>
    ''' Copies only the identity, the name, the archive count, the archive path, the program and its
    ''' parameters, and the application directory. File lists, options, passwords, FTP settings and
    ''' schedule keep this instance's own values. Because Id and JobId are copied as well, both
    ''' objects then share one identity.
    ''' </summary>
    Public Sub KopiereVon(ByVal oJob As Job)
        m_sName = oJob.m_sName
        sProgrammParameter = oJob.sProgrammParameter
        nAnzahlArchive = oJob.nAnzahlArchive
        'MOD START
        m_JobId = oJob.m_JobId
        m_sId = oJob.m_sId
        'MOD ENDE
        m_sArchivPfad = oJob.m_sArchivPfad
        m_sApplikationsverzeichnis = oJob.m_sApplikationsverzeichnis
        m_sProgramm = oJob.m_sProgramm
    End Sub
End Class
