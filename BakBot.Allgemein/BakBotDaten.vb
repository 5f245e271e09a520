''' <summary>
''' Holds the saved backup templates, the program settings, sortable template entries and a
''' password-based file encryption component. Backupvorlagen is a typed list of BackupVorlage
''' objects. It writes itself to an XML file with a Templates root holding one element per template,
''' built by each template's NachXML, and reads it back through VonXML. BakBotConfig only carries
''' settings, with defaults set in its constructor. BakBotCrypt needs Init with a password before
''' its file methods run; it then encrypts or decrypts single files, file lists and folder trees,
''' either inline or on a worker thread. It reports every file and the end of each batch through the
''' callback given to Init, and BakBotException carries the messages it reports as warnings.
''' </summary>
Public Class Backupvorlagen
  Inherits CollectionBase

  ''' <summary>
  ''' Returns the instance it was given. Duplicates are not checked, so adding one object twice
  ''' stores it twice.
  ''' </summary>
  Public Function Add(ByVal Value As BackupVorlage) As BackupVorlage

    Add = Value
    InnerList.Add(Value)            ' Adds the value to the collection

  End Function

  ''' <summary>
  ''' Returns -1 when the template is not in the list.
  ''' </summary>
  Public Function IndexOf(ByVal oBackupVorlage As BackupVorlage) As Integer

    IndexOf = InnerList.IndexOf(oBackupVorlage)

  End Function
  Public Function Item(ByVal nIndex As Integer) As BackupVorlage

    Item = CType(InnerList.Item(nIndex), BackupVorlage)

  End Function
  ''' <summary>
  ''' Removes only the first match; a template that is not in the list is ignored.
  ''' </summary>
  Public Sub Remove(ByVal oBackupVorlage As BackupVorlage)

    InnerList.Remove(oBackupVorlage)

  End Sub
  Public Sub RemoveAt(ByVal nIndex As Integer)

    ' An index out of range throws here, before anything is removed. Removal then goes by object,
    ' so if the same instance also sits at a lower index, that earlier occurrence is the one
    ' removed.
    Dim oBackupVorlage As BackupVorlage = CType(InnerList.Item(nIndex), BackupVorlage)

    If (Not (oBackupVorlage Is Nothing)) Then InnerList.Remove(oBackupVorlage)

  End Sub

  ''' <summary>
  ''' Overwrites sDatei with an XML declaration, a comment, and a Templates root whose children
  ''' follow the list order.
  ''' </summary>
  Public Sub Speichern(ByVal sDatei As String)

    Dim oXMLDocument As New Xml.XmlDocument
    Dim oXMLProcessingInstruction As Xml.XmlProcessingInstruction
    Dim oXMLBackupVorlagen As Xml.XmlElement
    Dim oBackupVorlage As BackupVorlage

    oXMLProcessingInstruction = oXMLDocument.CreateProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8""")
    oXMLDocument.AppendChild(oXMLProcessingInstruction)
    oXMLDocument.AppendChild(oXMLDocument.CreateWhitespace(vbNewLine))

    ' Kommentar und ein wenig Struktur

    oXMLDocument.AppendChild(oXMLDocument.CreateComment("BakBot backup templates file"))
    oXMLDocument.AppendChild(oXMLDocument.CreateWhitespace(vbNewLine))

    ' Jetzt kommen die Backupvorlagen

    oXMLBackupVorlagen = oXMLDocument.CreateElement("Templates")
    oXMLDocument.AppendChild(oXMLBackupVorlagen)

    For Each oBackupVorlage In Me.InnerList

      ' Each template builds its element with this document, because XmlDocument only accepts
      ' nodes created by the same document.
      oXMLBackupVorlagen.AppendChild(oBackupVorlage.NachXML(oXMLDocument))

    Next

    oXMLDocument.Save(sDatei)

  End Sub
  ''' <summary>
  ''' With bAnfuegen True the file's templates are appended to the current ones; with False they
  ''' replace them. A missing file is not an error, and other load or parse errors propagate to the
  ''' caller.
  ''' </summary>
  Public Sub Laden(ByVal sDatei As String, ByVal bAnfuegen As Boolean)

    Try

      ' Clearing happens before the file is read, so with bAnfuegen False a missing or unreadable
      ' file still leaves the list empty.
      If Not bAnfuegen Then InnerList.Clear()

      Dim oXMLDocument As New Xml.XmlDocument
      oXMLDocument.Load(sDatei)

      Dim oXMLBackupVorlagenListe As Xml.XmlElement = oXMLDocument.DocumentElement

      ' A file whose root element is not Templates is silently ignored.
      If Not (oXMLBackupVorlagenListe Is Nothing) AndAlso oXMLBackupVorlagenListe.Name = "Templates" Then

        Dim oXMLBakBotVorlage As Xml.XmlElement
        Dim oBakBotVorlage As BackupVorlage

        For Each oXMLBakBotVorlage In oXMLBackupVorlagenListe

          ' Only Template children become entries; elements with other names are skipped.
          If oXMLBakBotVorlage.Name = "Template" Then

            oBakBotVorlage = New BackupVorlage
            oBakBotVorlage.VonXML(oXMLBakBotVorlage)
            Me.Add(oBakBotVorlage)

          End If

        Next

      End If

    Catch oFileNotFound As IO.FileNotFoundException
      ' Nothing

    End Try

  End Sub

End Class

Public Class BakBotConfig

  Public oFTPServer As New FTPServer
  Public bStatusServerStarten As Boolean
  Public nStatusServerPort As Integer
  Public nAktualisierungsIntervall As Integer
  Public sBenachrichtigungServer As String
  Public sBenachrichtigungKonto As String
  Public sBenachrichtigungPasswort As String
  Public sBenachrichtigungAbsender As String
  Public sBenachrichtigungEmpfaenger As String
  Public nBenachrichtigungPort As Integer
  Public nBenachrichtigungVersuche As Integer
  Public nBenachrichtigungPause As Integer
  Public bBenachrichtigungLogfiles As Boolean
  Public bExternesProgrammStarten As Boolean
  Public bExternesProgrammVorTransferStarten As Boolean
  Public sExternesProgrammName As String
  Public sExternesProgrammParameter As String
  Public bExternesProgrammStartenVor As Boolean
  Public sExternesProgrammNameVor As String
  Public sExternesProgrammParameterVor As String
  Public bCryptDateienLoeschen As Boolean

  ''' <summary>
  ''' Starts as an empty array with upper bound -1 rather than Nothing, so callers can read Length
  ''' or loop over it without a null check.
  ''' </summary>
  Public sFilterAusschluss(-1) As String

  Public Sub New()
    ' Defaults: refresh every 60, status server off on port 80, FTP on port 21 in passive mode
    ' with 10 attempts and a pause of 30, mail on port 25 with 10 attempts and a pause of 30. The
    ' mail server, sender and recipient stay Nothing, while account and password start as "".
    nAktualisierungsIntervall = 60
    bStatusServerStarten = False
    nStatusServerPort = 80

    oFTPServer.sAdresse = ""
    oFTPServer.nPort = 21
    oFTPServer.sBenutzer = ""
    oFTPServer.sPasswort = ""
    oFTPServer.sStartVerzeichnis = ""
    oFTPServer.nVersuche = 10
    oFTPServer.nPause = 30
    oFTPServer.bPassiv = True

    sBenachrichtigungKonto = ""
    sBenachrichtigungPasswort = ""
    nBenachrichtigungPort = 25
    nBenachrichtigungVersuche = 10
    nBenachrichtigungPause = 30
    bBenachrichtigungLogfiles = True
    bExternesProgrammStarten = False
    bExternesProgrammVorTransferStarten = False
    sExternesProgrammName = ""
    ' Default argument strings for the program run after the transfer and for the one run before
    ' it.
    sExternesProgrammParameter = "BB_JOB_NAME BB_JOB_STATUS BB_JOB_RESULT"
    bExternesProgrammStartenVor = False
    sExternesProgrammNameVor = ""
    sExternesProgrammParameterVor = "BB_JOB_NAME BB_FILES"
    bCryptDateienLoeschen = False

  End Sub

End Class

Public Class BackupVorlageEintrag
  Implements IComparable

  ''' <summary>
  ''' Only three distinct values exist; every other name is an alias. A Select Case on EintragTyp
  ''' therefore cannot tell Ordner from DateiAusschluss, or SQL from Datei.
  ''' </summary>
  Enum BackupVorlageEintragTyp
    Datei
    DateiAusschluss
    Registry
    ' Weitere Namen der Anwendung; gespeichert werden nur 0, 1 und 2
    eBackup = Datei
    VorlageDatei = Datei
    Ausschluss = DateiAusschluss
    eAusschluss = DateiAusschluss
    Filter = DateiAusschluss
    eRegistry = Registry
    ' Symbolplätze der Listen in der Reihenfolge der Typen
    Ordner = DateiAusschluss
    Befehl = Registry
    SQL = Datei
    Script = DateiAusschluss
    Vorlage = Registry
  End Enum

  Private m_EintragTyp As BackupVorlageEintragTyp
  Private m_sWert As String

  Public ReadOnly Property EintragTyp() As BackupVorlageEintragTyp
    ' Eintrag-Typ
    Get
      EintragTyp = m_EintragTyp
    End Get
  End Property
  Public Property sWert() As String
    ' Dateiname, Verzeichnis oder Name des Registry-Eintrags
    Get
      sWert = m_sWert
    End Get
    Set(ByVal Value As String)
      m_sWert = Value
    End Set
  End Property

  ''' <summary>
  ''' The type is fixed at construction. The value starts as "" rather than Nothing, so CompareTo
  ''' does not meet a null value unless one is set later.
  ''' </summary>
  Public Sub New(ByVal EintragTyp As BackupVorlageEintragTyp)

    m_EintragTyp = EintragTyp
    m_sWert = ""

  End Sub
  ''' <summary>
  ''' Copies the type and the value into a new entry that can then be edited independently.
  ''' </summary>
  Public Function Clone() As BackupVorlageEintrag

    Clone = New BackupVorlageEintrag(EintragTyp)
    Clone.m_sWert = m_sWert

  End Function
  ''' <summary>
  ''' Orders by type first, Datei before DateiAusschluss before Registry, and within one type by
  ''' sWert using culture-aware String.CompareTo. For example, Registry "A" against Datei "Z" gives
  ''' 1, so the registry entry sorts after the file. obj must be a BackupVorlageEintrag, otherwise
  ''' CType throws.
  ''' </summary>
  Public Function CompareTo(ByVal obj As Object) As Integer _
    Implements IComparable.CompareTo

    Dim oTemplateEintrag As BackupVorlageEintrag = CType(obj, BackupVorlageEintrag)

    Select Case Me.EintragTyp
      Case BackupVorlageEintragTyp.Datei
        If oTemplateEintrag.EintragTyp = BackupVorlageEintragTyp.Datei Then
          CompareTo = Me.sWert.CompareTo(oTemplateEintrag.sWert)
        Else
          CompareTo = -1
        End If

      Case BackupVorlageEintragTyp.DateiAusschluss
        Select Case oTemplateEintrag.EintragTyp
          Case BackupVorlageEintragTyp.Datei
            CompareTo = 1

          Case BackupVorlageEintragTyp.DateiAusschluss
            CompareTo = Me.sWert.CompareTo(oTemplateEintrag.sWert)

          Case BackupVorlageEintragTyp.Registry
            CompareTo = -1

        End Select

      Case BackupVorlageEintragTyp.Registry
        Select Case oTemplateEintrag.EintragTyp
          Case BackupVorlageEintragTyp.Datei
            CompareTo = 1

          Case BackupVorlageEintragTyp.DateiAusschluss
            CompareTo = 1

          Case BackupVorlageEintragTyp.Registry
            CompareTo = Me.sWert.CompareTo(oTemplateEintrag.sWert)

        End Select

    End Select

  End Function

End Class

''' <summary>
''' BakBot Verschlüsselungskomponente
''' </summary>
Public Class BakBotCrypt

  ''' <summary>
  ''' Info is sent for each successful file, Warnung for BakBot and application errors, Fehler for
  ''' other errors and for cancellation, and Ende once with empty text when a batch finishes.
  ''' </summary>
  Public Enum BakBotCryptCode
    Info
    Warnung
    Fehler
    Abbruch
    Ende = 5
  End Enum

  ''' <summary>
  ''' Called on whichever thread does the work. With the Async methods this is the worker thread, so
  ''' UI handlers must marshal calls themselves.
  ''' </summary>
  Public Delegate Sub BakBotCryptCallback(ByVal Code As BakBotCryptCode, ByVal sText As String)

  ''' <summary>
  ''' Size of an encrypted empty file with 128-bit blocks and the default PKCS7 padding: 16 checksum
  ''' bytes, 16 header bytes, 16 bytes of encrypted marker and one 16-byte padding block, 64 in
  ''' total.
  ''' </summary>
  Const FILE_SIZE_MIN As Integer = 64

  Private m_sKey As String
  Private m_sIV As String
  Private m_bKey() As Byte
  Private m_bIV() As Byte
  ''' <summary>
  ''' MD5 over everything after the first 16 bytes of an encrypted file; it is stored in those first
  ''' 16 bytes.
  ''' </summary>
  Private m_bChecksum() As Byte
  Private m_bHeader() As Byte
  ''' <summary>
  ''' Plain header written at offset 16 of every encrypted file. IstBakBotDatei compares only its
  ''' first eight bytes.
  ''' </summary>
  Private m_bHeaderBytes() As Byte = {&H4E, &H49, &H4E, &H41, &H32, &H30, &H30, &H31, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
  Private m_bTextKey() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
  ''' <summary>
  ''' Besides serving as the text IV, this array is the marker encrypted first in every file;
  ''' DecryptFile compares the first decrypted block with it to detect a wrong password.
  ''' </summary>
  Private m_bTextIV() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
  ''' <summary>
  ''' One algorithm instance is shared by the text and file methods, and the text methods change its
  ''' KeySize and BlockSize.
  ''' </summary>
  Private oAlgorithm As New Security.Cryptography.RijndaelManaged
  ''' <summary>
  ''' Copy buffer shared by both file loops; the VB upper bound of 65536 gives 65537 bytes.
  ''' </summary>
  Private bBuffer(65536) As Byte
  Private m_sDateien() As String
  Private m_sOrdner() As String
  Private m_oThread As Threading.Thread
  Private m_oCallback As BakBotCryptCallback
  ''' <summary>
  ''' Manual-reset event, so a cancellation stays visible to every later poll until AsyncVorbereiten
  ''' resets it for the next batch.
  ''' </summary>
  Private m_oEndeEvent As New Threading.ManualResetEvent(False)
  ''' <summary>
  ''' Last polled cancellation state; the folder loops read it between folders without polling the
  ''' event again.
  ''' </summary>
  Private m_bAbbruch As Boolean
  Private m_bDateienLoeschen As Boolean = True
  Private m_nPasswordIndex As Integer
  Private m_bAdder As Byte
  Private m_bPasswordBytes() As Byte

  ''' <summary>
  ''' Restarts the sequence produced by GetNextPasswordByte from the beginning.
  ''' </summary>
  Private Sub InitPassword()
    m_nPasswordIndex = 0
    m_bAdder = 0
  End Sub
  ''' <summary>
  ''' Cycles through the password bytes and XORs each one with the previous output. With bytes
  ''' &amp;H41, &amp;H42 the outputs are &amp;H41 Xor 0 = &amp;H41, then &amp;H42 Xor &amp;H41 =
  ''' &amp;H03, then wrapping around, &amp;H41 Xor &amp;H03 = &amp;H42.
  ''' </summary>
  Private Function GetNextPasswordByte() As Byte

    If m_nPasswordIndex > UBound(m_bPasswordBytes) Then m_nPasswordIndex = 0

    GetNextPasswordByte = m_bPasswordBytes(m_nPasswordIndex)
    GetNextPasswordByte = GetNextPasswordByte Xor m_bAdder
    m_bAdder = GetNextPasswordByte
    m_nPasswordIndex = m_nPasswordIndex + 1

  End Function

  ''' <summary>
  ''' Must run before any file method. It stores the callback and the delete option and derives the
  ''' file key and IV from the password.
  ''' </summary>
  Public Sub Init(ByVal sKey As String, _
                  ByVal sIV As String, _
                  ByVal oCallback As BakBotCryptCallback, _
                  ByVal bDateienLoeschen As Boolean, _
                  Optional ByVal nKeySize As Integer = 256, _
                  Optional ByVal nBlockSize As Integer = 128)

    oAlgorithm.KeySize = nKeySize
    oAlgorithm.BlockSize = nBlockSize
    m_oCallback = oCallback
    m_bDateienLoeschen = bDateienLoeschen

    ReDim m_bKey(CInt(nKeySize / 8) - 1)
    ReDim m_bIV(CInt(nBlockSize / 8) - 1)

    m_sKey = sKey
    m_sIV = sIV

    ' UTF-8 makes the same password produce the same bytes, and so the same key, on every machine.
    m_bPasswordBytes = System.Text.Encoding.UTF8.GetBytes(sKey)
    InitPassword()

    ' SHA-256 yields 32 bytes (256 bits) and MD5 yields 16 bytes (128 bits), which match the
    ' default nKeySize and nBlockSize; these arrays take the place of the ones sized by ReDim
    ' above.
    m_bKey = New Security.Cryptography.SHA256Managed().ComputeHash(m_bPasswordBytes)
    m_bIV = New Security.Cryptography.MD5CryptoServiceProvider().ComputeHash(m_bPasswordBytes)

  End Sub

  ''' <summary>
  ''' Encrypts with the fixed text key and IV, writes the text in the StreamWriter's default UTF-8
  ''' and returns Base64. An empty input returns "", which DecryptText maps back to "".
  ''' </summary>
  Public Function EncryptText(ByVal sText As String) As String

    If sText.Length = 0 Then Return ""

    ' Resets the sizes, because Init may have set different values on the shared instance.
    oAlgorithm.KeySize = 128
    oAlgorithm.BlockSize = 128

    Dim oTransform As Security.Cryptography.ICryptoTransform = _
          oAlgorithm.CreateEncryptor(m_bTextKey, m_bTextIV)

    Dim oMemoryStream As New IO.MemoryStream

    Dim oCryptoStream As New Security.Cryptography.CryptoStream(oMemoryStream, _
                             oTransform, _
                             Security.Cryptography.CryptoStreamMode.Write)

    Dim oStreamWriter As New IO.StreamWriter(oCryptoStream)
    oStreamWriter.Write(sText)
    oStreamWriter.Flush()
    ' FlushFinalBlock writes the padded last block; without it the MemoryStream would lack the
    ' final ciphertext bytes.
    oCryptoStream.FlushFinalBlock()

    Return Convert.ToBase64String(oMemoryStream.ToArray)

  End Function

  ''' <summary>
  ''' Reverses EncryptText. Any failure, such as bad Base64 or bad padding, returns "" instead of
  ''' throwing, so a failure looks the same as an empty text.
  ''' </summary>
  Public Function DecryptText(ByVal sText As String) As String

    If sText.Length = 0 Then Return ""

    DecryptText = ""

    Try

      oAlgorithm.KeySize = 128
      oAlgorithm.BlockSize = 128

      Dim oTransform As Security.Cryptography.ICryptoTransform = _
            oAlgorithm.CreateDecryptor(m_bTextKey, m_bTextIV)

      Dim oMemoryStream As New IO.MemoryStream(Convert.FromBase64String(sText))
      oMemoryStream.Position = 0

      Dim oCryptoStream As New Security.Cryptography.CryptoStream(oMemoryStream, _
                               oTransform, _
                               Security.Cryptography.CryptoStreamMode.Read)

      Dim oStreamReader As New IO.StreamReader(oCryptoStream)
      DecryptText = oStreamReader.ReadToEnd

    Catch

    End Try

  End Function

  ''' <summary>
  ''' True only when the file has at least 64 bytes and bytes 16 to 23 equal the first eight header
  ''' bytes. The checksum and the password are not checked here.
  ''' </summary>
  Private Function IstBakBotDatei(ByVal sDatei As String) As Boolean

    IstBakBotDatei = False
    Dim oStream As New IO.FileStream(sDatei, IO.FileMode.Open, IO.FileAccess.ReadWrite)

    If oStream.Length >= FILE_SIZE_MIN Then

      Dim bBuffer(100) As Byte
      Dim nAnzahl As Integer

      ' A Read may deliver fewer bytes than requested; the file then counts as not encrypted.
      nAnzahl = oStream.Read(bBuffer, 0, FILE_SIZE_MIN)

      If nAnzahl = FILE_SIZE_MIN Then

        IstBakBotDatei = True

        Dim n As Integer
        For n = 0 To 7

          If bBuffer(16 + n) <> m_bHeaderBytes(n) Then
            IstBakBotDatei = False
            Exit For
          End If

        Next n

      End If

    End If

    oStream.Close()

  End Function
  ''' <summary>
  ''' Writes to sToFile, replacing it: bytes 0 to 15 hold the MD5, bytes 16 to 31 the plain header,
  ''' and the rest the ciphertext of the marker followed by the source data.
  ''' </summary>
  Public Sub EncryptFile(ByVal sFromFile As String, _
                             ByVal sToFile As String)

    Dim oEncryptor As Security.Cryptography.ICryptoTransform = _
          oAlgorithm.CreateEncryptor(m_bKey, m_bIV)

    Dim oToStream As New IO.FileStream(sToFile, IO.FileMode.Create)
    ' Placeholder so that the header lands at offset 16; it is overwritten once the hash is known.
    m_bChecksum = New Byte(15) {}
    oToStream.Write(m_bChecksum, 0, m_bChecksum.Length)
    oToStream.Write(m_bHeaderBytes, 0, m_bHeaderBytes.Length)

    Dim oFromStream As New IO.FileStream(sFromFile, IO.FileMode.Open)

    Dim oCryptoStream As New Security.Cryptography.CryptoStream( _
                             oToStream, _
                             oEncryptor, _
                             Security.Cryptography.CryptoStreamMode.Write)

    oCryptoStream.Write(m_bTextIV, 0, m_bTextIV.Length)

    Dim nAnzahl As Integer
    nAnzahl = oFromStream.Read(bBuffer, 0, bBuffer.Length)
    Do While nAnzahl > 0
      oCryptoStream.Write(bBuffer, 0, nAnzahl)
      nAnzahl = oFromStream.Read(bBuffer, 0, bBuffer.Length)
    Loop

    ' The ciphertext has to be complete before hashing, otherwise the padded last block would be
    ' missing from the hash.
    oCryptoStream.FlushFinalBlock()

    ' The hash covers offset 16 to the end, the same range that DecryptFile hashes after reading
    ' the stored checksum.
    oToStream.Position = 16
    Dim oMD5 As New Security.Cryptography.MD5CryptoServiceProvider()
    m_bChecksum = oMD5.ComputeHash(oToStream)
    oToStream.Position = 0
    oToStream.Write(m_bChecksum, 0, 16)
    oToStream.Close()

    oFromStream.Close()
    oCryptoStream.Close()

  End Sub
  ''' <summary>
  ''' Byte-by-byte comparison that returns False for different lengths; neither array may be
  ''' Nothing.
  ''' </summary>
  Private Function IstArrayGleich(ByRef bArray1() As Byte, ByRef bArray2() As Byte) As Boolean

    If bArray1.Length <> bArray2.Length Then
      IstArrayGleich = False

    Else

      IstArrayGleich = True

      Dim n As Integer
      For n = 0 To bArray1.GetUpperBound(0)
        If bArray1(n) <> bArray2(n) Then
          IstArrayGleich = False
          Exit For
        End If
      Next

    End If

  End Function
  ''' <summary>
  ''' Checks the format, then the checksum, then decrypts the marker to test the password, then
  ''' copies the plain data. sToFile is created, and so emptied, before these checks, which is why
  ''' callers pass a temp file.
  ''' </summary>
  Public Sub DecryptFile(ByVal sFromFile As String, _
                         ByVal sToFile As String)

    If Not IstBakBotDatei(sFromFile) Then
      Throw New BakBotException(ResString("CryptErrFormat"))
    End If

    Dim oDecryptor As Security.Cryptography.ICryptoTransform = _
          oAlgorithm.CreateDecryptor(m_bKey, m_bIV)

    Dim oToStream As New IO.FileStream(sToFile, IO.FileMode.Create)
    Dim oFromStream As New IO.FileStream(sFromFile, IO.FileMode.Open)
    Try

    m_bChecksum = New Byte(15) {}
    ' Reading the stored checksum leaves the position at 16, so ComputeHash covers the rest of the
    ' file.
    oFromStream.Read(m_bChecksum, 0, m_bChecksum.Length)

    Dim oMD5 As New Security.Cryptography.MD5CryptoServiceProvider()
    Dim bMD5 As Byte()
    bMD5 = oMD5.ComputeHash(oFromStream)
    ' Skips the plain header; the ciphertext starts at offset 32.
    oFromStream.Position = 32

    ' Checksumme prüfen. Damit wird sichergestellt, dass die Datei nicht manipuliert wurde.
    If Not IstArrayGleich(bMD5, m_bChecksum) Then
      Throw New BakBotException(ResString("CryptErrFormat"))
    End If

    Dim oCryptoStream As New Security.Cryptography.CryptoStream( _
                             oFromStream, _
                             oDecryptor, _
                             Security.Cryptography.CryptoStreamMode.Read)

    Dim nAnzahl As Integer

    m_bHeader = New Byte(15) {}

    Try
      ' An error while decrypting the marker and a marker that does not match are both reported as
      ' a wrong password.
      nAnzahl = oCryptoStream.Read(m_bHeader, 0, m_bHeader.Length)
    Catch
      Throw New BakBotException(ResString("CryptErrPwd"))
    End Try

    ' Für das falsche Passwort, bzw. für den falschen Algorithmus testen.
    If Not IstArrayGleich(m_bTextIV, m_bHeader) Then
      Throw New BakBotException(ResString("CryptErrPwd"))
    End If

    nAnzahl = oCryptoStream.Read(bBuffer, 0, bBuffer.Length)
    Do While nAnzahl > 0
      oToStream.Write(bBuffer, 0, nAnzahl)
      nAnzahl = oCryptoStream.Read(bBuffer, 0, bBuffer.Length)
    Loop

    oToStream.Flush()
    oToStream.Close()
    oFromStream.Close()
    oCryptoStream.Close()
    Finally
      ' Auch bei falschem Passwort schließen, sonst bleibt die Datei bis zur Garbage Collection gesperrt
      oToStream.Close()
      oFromStream.Close()
    End Try

  End Sub
  ''' <summary>
  ''' Stores the lists, clears any cancellation, starts a new thread and returns at once; the Ende
  ''' callback signals completion. Run one batch at a time per instance, because the file lists, the
  ''' copy buffer and the cancel state are shared fields.
  ''' </summary>
  Public Sub OrdnerUndDateienVerschluesselnAsync(ByVal sOrdner() As String, _
                                                 ByVal sDateien() As String)

    m_sDateien = sDateien
    m_sOrdner = sOrdner

    AsyncVorbereiten()

    m_oThread = New Threading.Thread(AddressOf OrdnerUndDateienVerschluesselnIntern)
    m_oThread.Start()

  End Sub
  ''' <summary>
  ''' Decryption counterpart of OrdnerUndDateienVerschluesselnAsync, with the same
  ''' one-batch-at-a-time rule.
  ''' </summary>
  Public Sub OrdnerUndDateienEntschluesselnAsync(ByVal sOrdner() As String, _
                                                 ByVal sDateien() As String)

    m_sDateien = sDateien
    m_sOrdner = sOrdner

    AsyncVorbereiten()

    m_oThread = New Threading.Thread(AddressOf OrdnerUndDateienEntschluesselnIntern)
    m_oThread.Start()

  End Sub
  ''' <summary>
  ''' Blanks matching entries instead of shrinking the array; the per-file loops skip "" entries.
  ''' ToUpper makes the match case-insensitive, but the path must otherwise be identical.
  ''' </summary>
  Private Sub DateiInArrayEntfernen(ByRef sDateien() As String, _
                                    ByVal sDatei As String)

    Dim n As Integer

    For n = 0 To UBound(sDateien)
      If sDateien(n).ToUpper = sDatei.ToUpper Then
        sDateien(n) = ""
      End If
    Next

  End Sub
  ''' <summary>
  ''' Encrypts this folder's files first and then recurses into each subfolder, checking for
  ''' cancellation before each one. Files that are already encrypted produce a CryptErrAlready
  ''' warning.
  ''' </summary>
  Public Sub OrdnerVerschluesselnIntern(ByVal sOrdner As String)

    Dim sDateien(), sUnterordner(), sOrdnerActual As String

    sDateien = System.IO.Directory.GetFiles(sOrdner, "*.*")
    If sDateien.Length > 0 Then DateienVerschluesselnIntern(sDateien)

    sUnterordner = IO.Directory.GetDirectories(sOrdner)
    For Each sOrdnerActual In sUnterordner
      If m_bAbbruch Then Exit Sub
      OrdnerVerschluesselnIntern(sOrdnerActual)
    Next

  End Sub
  ''' <summary>
  ''' Same traversal for decryption; every file that is not encrypted produces a CryptErrFormat
  ''' warning.
  ''' </summary>
  Public Sub OrdnerEntschluesselnIntern(ByVal sOrdner As String)

    Dim sDateien(), sUnterordner(), sOrdnerActual As String

    sDateien = System.IO.Directory.GetFiles(sOrdner, "*.*")
    If sDateien.Length > 0 Then DateienEntschluesselnIntern(sDateien)

    sUnterordner = IO.Directory.GetDirectories(sOrdner)
    For Each sOrdnerActual In sUnterordner
      If m_bAbbruch Then Exit Sub
      OrdnerEntschluesselnIntern(sOrdnerActual)
    Next

  End Sub
  ''' <summary>
  ''' Runs synchronously. For sArchiv D:\Sich\Job.zip, which is not a folder, the pattern Job*.* in
  ''' D:\Sich matches Job.zip and Job.log but also Jobs.txt; with bLogdateien False, Job.log is
  ''' blanked. If nothing matches, no callback is sent, not even Ende.
  ''' </summary>
  Public Sub ArchivVerschluesseln(ByVal sArchiv As String, ByVal bLogdateien As Boolean)

    ' über den angegeben Archivnamen fehlende Dateiendung suchen.

    Dim sDateien(-1) As String
    Dim sOrdner(-1) As String

    If System.IO.Directory.Exists(sArchiv) Then

      ' kompletten Ordner verschlüsseln

      Tool.StringHinzufuegen(sOrdner, sArchiv)
      OrdnerUndDateienVerschluesseln(sOrdner, sDateien)

    Else

      ' Einzelne Dateien verschlüsseln

      sDateien = System.IO.Directory.GetFiles(IO.Path.GetDirectoryName(sArchiv), _
                                              IO.Path.GetFileNameWithoutExtension(sArchiv) & "*.*")

      If sDateien.Length > 0 Then

        If Not bLogdateien Then
          Dim sLogdatei As String = System.IO.Path.ChangeExtension(sArchiv, ".log")
          DateiInArrayEntfernen(sDateien, sLogdatei)
        End If

        OrdnerUndDateienVerschluesseln(sOrdner, sDateien)

      End If

    End If

  End Sub
  ''' <summary>
  ''' Each file's error is reported through the callback and the loop moves on to the next file.
  ''' </summary>
  Private Sub DateienVerschluesselnIntern(ByVal sDateien() As String)

    Dim sDatei, sDateiActual, sLog As String
    Dim sTempDatei As String = ""

    For Each sDateiActual In sDateien

      ' Checked before each file; on cancellation the current file is reported as Fehler and the
      ' remaining ones are skipped.
      If AbbruchAngefordert() Then

        m_oCallback.Invoke(BakBotCryptCode.Fehler, String.Format(ResString("OperationCanceled"), sDateiActual))
        Exit Sub

      End If

      If sDateiActual <> "" Then

        Try

          If Not System.IO.File.Exists(sDateiActual) Then
            Throw New BakBotException(ResString("FileNotExist"))
          End If

          If IstBakBotDatei(sDateiActual) Then
            Throw New BakBotException(ResString("CryptErrAlready"))
          End If

          ' Encrypting into a temp file means a failure never leaves a half-written .bbt file or
          ' touches the source.
          sTempDatei = System.IO.Path.GetTempFileName
          sDatei = sDateiActual & ".bbt"
          EncryptFile(sDateiActual, sTempDatei)

          If System.IO.File.Exists(sDatei) Then System.IO.File.Delete(sDatei)
          ' The source is deleted only after encryption has succeeded.
          If m_bDateienLoeschen Then System.IO.File.Delete(sDateiActual)

          System.IO.File.Move(sTempDatei, sDatei)

          m_oCallback.Invoke(BakBotCryptCode.Info, _
                             LogEintrag(sDateiActual) & ResString("CryptOk"))

        Catch oBakBotError As BakBotException

          ' BakBotException and ApplicationException messages are reported as Warnung; any other
          ' exception below is reported as Fehler with a short description.
          sLog = LogEintrag(sDateiActual) & oBakBotError.Message
          m_oCallback.Invoke(BakBotCryptCode.Warnung, sLog)

        Catch oAppError As ApplicationException

          sLog = LogEintrag(sDateiActual) & oAppError.Message
          m_oCallback.Invoke(BakBotCryptCode.Warnung, sLog)

        Catch oError As Exception

          sLog = LogEintrag(sDateiActual) & Controller.ExceptionInKurzBeschreibung(oError)
          m_oCallback.Invoke(BakBotCryptCode.Fehler, sLog)

        Finally

          ' After a successful Move the temp path no longer exists; after a failure this removes
          ' the leftover temp file.
          Controller.DateiOderOrdnerEntfernen(sTempDatei)

        End Try

      End If

    Next

  End Sub
  ''' <summary>
  ''' Output naming: a.txt.bbt becomes a.txt. A name without .bbt keeps its name, so the decrypted
  ''' data replaces the encrypted file.
  ''' </summary>
  Private Sub DateienEntschluesselnIntern(ByVal sDateien() As String)

    Dim sDatei, sDateiActual, sLog As String
    Dim sTempDatei As String = ""

    For Each sDateiActual In sDateien

      If AbbruchAngefordert() Then

        m_oCallback.Invoke(BakBotCryptCode.Fehler, String.Format(ResString("OperationCanceled"), sDateiActual))
        ' Leaving the loop has the same effect as Exit Sub in the encryption loop.
        Exit For

      End If

      If sDateiActual <> "" Then

        Try

          If Not System.IO.File.Exists(sDateiActual) Then
            Throw New BakBotException(ResString("FileNotExist"))
          End If

          sTempDatei = System.IO.Path.GetTempFileName
          sDatei = sDateiActual
          If System.IO.Path.GetExtension(sDatei).ToUpper = ".BBT" Then sDatei = System.IO.Path.ChangeExtension(sDatei, Nothing)

          DecryptFile(sDateiActual, sTempDatei)

          If System.IO.File.Exists(sDatei) Then System.IO.File.Delete(sDatei)
          If m_bDateienLoeschen Then System.IO.File.Delete(sDateiActual)

          System.IO.File.Move(sTempDatei, sDatei)

          m_oCallback.Invoke(BakBotCryptCode.Info, _
                             LogEintrag(sDateiActual) & ResString("DecryptOk"))

        Catch oBakBotError As BakBotException

          sLog = LogEintrag(sDateiActual) & oBakBotError.Message
          m_oCallback.Invoke(BakBotCryptCode.Warnung, sLog)

        Catch oAppError As ApplicationException

          sLog = LogEintrag(sDateiActual) & oAppError.Message
          m_oCallback.Invoke(BakBotCryptCode.Warnung, sLog)

        Catch oError As Exception

          sLog = LogEintrag(sDateiActual) & Controller.ExceptionInKurzBeschreibung(oError)
          m_oCallback.Invoke(BakBotCryptCode.Fehler, sLog)

        Finally

          Controller.DateiOderOrdnerEntfernen(sTempDatei)

        End Try

      End If

    Next

  End Sub
  ''' <summary>
  ''' Polls without blocking and stores the result, so the folder loops stop without polling again.
  ''' </summary>
  Private Function AbbruchAngefordert() As Boolean

    m_bAbbruch = m_oEndeEvent.WaitOne(0, False)
    Return m_bAbbruch

  End Function
  ''' <summary>
  ''' May be called from any thread. It takes effect at the next file boundary, so the file in
  ''' progress is finished.
  ''' </summary>
  Public Sub Abbruch()

    m_oEndeEvent.Set()

  End Sub
  ''' <summary>
  ''' Clears the previous cancellation so that a new batch can run.
  ''' </summary>
  Private Sub AsyncVorbereiten()

    m_oEndeEvent.Reset()
    m_bAbbruch = False

  End Sub
  ''' <summary>
  ''' Synchronous variant that runs on the caller's thread and returns after the Ende callback.
  ''' </summary>
  Public Sub OrdnerUndDateienVerschluesseln(ByVal sOrdner() As String, _
                                            ByVal sDateien() As String)

    m_sDateien = sDateien
    m_sOrdner = sOrdner
    AsyncVorbereiten()

    OrdnerUndDateienVerschluesselnIntern()

  End Sub
  Public Sub OrdnerUndDateienEntschluesseln(ByVal sOrdner() As String, _
                                            ByVal sDateien() As String)

    m_sDateien = sDateien
    m_sOrdner = sOrdner
    AsyncVorbereiten()

    OrdnerUndDateienEntschluesselnIntern()

  End Sub
  ''' <summary>
  ''' Loose files come first and folders after them; Ende is sent even when the batch was cancelled.
  ''' </summary>
  Private Sub OrdnerUndDateienVerschluesselnIntern()

    Dim sOrdnerActual As String

    DateienVerschluesselnIntern(m_sDateien)

    For Each sOrdnerActual In m_sOrdner
      If m_bAbbruch Then Exit For
      OrdnerVerschluesselnIntern(sOrdnerActual)
    Next

    m_oCallback.Invoke(BakBotCryptCode.Ende, "")

  End Sub
  Private Sub OrdnerUndDateienEntschluesselnIntern()

    Dim sOrdnerActual As String

    DateienEntschluesselnIntern(m_sDateien)

    For Each sOrdnerActual In m_sOrdner
      If m_bAbbruch Then Exit For
      OrdnerEntschluesselnIntern(sOrdnerActual)
    Next

    m_oCallback.Invoke(BakBotCryptCode.Ende, "")

  End Sub
  ''' <summary>
  ''' Prefix "path: " for callback messages.
  ''' </summary>
  Private Function LogEintrag(ByVal sDatei As String) As String
    Return String.Format("{0}: ", sDatei)
  End Function

End Class

''' <summary>
''' Exception für BakBot
''' </summary>
Public Class BakBotException
  Inherits ApplicationException

  Public Sub New()
    MyBase.New()
  End Sub
  Public Sub New(ByVal sMeldung As String)
    MyBase.New(sMeldung)
  End Sub
  Public Sub New(ByVal oInnerException As Exception)
    ' Uses an empty message and keeps only the inner exception.
    MyBase.New("", oInnerException)
  End Sub
  Public Sub New(ByVal sMeldung As String, _
                 ByVal oInnerException As Exception)
    MyBase.New(sMeldung, oInnerException)
  End Sub


End Class
