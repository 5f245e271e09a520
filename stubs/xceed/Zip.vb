' Stand-in for Xceed.Zip and Xceed.Compression: ZipArchive built on DotNetZip; Deflated64 falls back to Deflate (no served package writes Deflate64)
Imports Xceed.FileSystem

Namespace Xceed.Compression

    Public Enum CompressionMethod
        Deflated
        Deflated64
    End Enum

    Public Enum CompressionLevel
        None
        Lowest
        Normal
        Highest
    End Enum

End Namespace

Namespace Xceed.Zip

    Public Enum SplitNameFormat
        None
        Numeric
    End Enum

    ''' <summary>
    ''' Sammelt Ordner und Dateien zwischen BeginUpdate und EndUpdate (Dateiinhalte in einem
    ''' temporären Ordner) und schreibt das Archiv bei EndUpdate mit DotNetZip.
    ''' </summary>
    Public Class ZipArchive
        Inherits AbstractFolder

        Public Property DefaultCompressionMethod As Xceed.Compression.CompressionMethod
        Public Property DefaultCompressionLevel As Xceed.Compression.CompressionLevel = Xceed.Compression.CompressionLevel.Normal
        Public Property AllowSpanning As Boolean
        Public Property SplitNameFormat As SplitNameFormat
        Public Property SplitSize As Long
        Public Property DefaultEncryptionPassword As String = ""

        Private ReadOnly m_sArchiv As String
        Private m_sTempOrdner As String
        Private m_nTempDateien As Integer
        Friend ReadOnly m_oOrdner As New Dictionary(Of String, ZipOrdner)(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly m_oDateien As New Dictionary(Of String, ZipDatei)(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal oDatei As AbstractFile)
            m_sArchiv = CType(oDatei, DiskFile).m_sPfad
        End Sub

        Public Sub BeginUpdate()
            m_sTempOrdner = Path.Combine(Path.GetTempPath(), "xceed-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(m_sTempOrdner)
        End Sub

        Public Sub EndUpdate()
            Try
                Using oZip As New Ionic.Zip.ZipFile()
                    oZip.UseZip64WhenSaving = Ionic.Zip.Zip64Option.AsNecessary
                    oZip.CompressionMethod = Ionic.Zip.CompressionMethod.Deflate   ' auch für Deflated64
                    Select Case DefaultCompressionLevel
                        Case Xceed.Compression.CompressionLevel.None : oZip.CompressionLevel = Ionic.Zlib.CompressionLevel.None
                        Case Xceed.Compression.CompressionLevel.Lowest : oZip.CompressionLevel = Ionic.Zlib.CompressionLevel.BestSpeed
                        Case Xceed.Compression.CompressionLevel.Highest : oZip.CompressionLevel = Ionic.Zlib.CompressionLevel.BestCompression
                        Case Else : oZip.CompressionLevel = Ionic.Zlib.CompressionLevel.Default
                    End Select
                    If Not String.IsNullOrEmpty(DefaultEncryptionPassword) Then oZip.Password = DefaultEncryptionPassword
                    ' Geteilt in nummerierte Teile: name.z01, name.z02, ..., letzter Teil name.zip
                    If SplitSize > 0 Then oZip.MaxOutputSegmentSize64 = SplitSize
                    For Each oOrdner As ZipOrdner In m_oOrdner.Values
                        Dim oEintrag As Ionic.Zip.ZipEntry = oZip.AddDirectoryByName(oOrdner.m_sPfad)
                        oEintrag.Attributes = oOrdner.Attribute Or FileAttributes.Directory
                        oEintrag.LastModified = oOrdner.Geaendert
                    Next
                    For Each oDatei As ZipDatei In m_oDateien.Values
                        Dim sTemp As String = oDatei.m_sTemp
                        Dim oEintrag As Ionic.Zip.ZipEntry = oZip.AddEntry(oDatei.m_sPfad,
                            Function(sName As String) If(File.Exists(sTemp), File.OpenRead(sTemp), CType(New MemoryStream(), Stream)),
                            Sub(sName As String, oStream As Stream) oStream.Close())
                        oEintrag.Attributes = oDatei.Attributes
                        oEintrag.LastModified = oDatei.Geaendert
                    Next
                    ' This writes a new archive holding only the entries added through this
                    ' object, and it replaces any file already at the path. Xceed's ZipArchive
                    ' opens an existing zip and keeps its entries.
                    oZip.Save(m_sArchiv)
                End Using
            Finally
                If m_sTempOrdner IsNot Nothing Then Directory.Delete(m_sTempOrdner, True)
                m_sTempOrdner = Nothing
            End Try
        End Sub

        Public Overrides ReadOnly Property Exists As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides Function GetFolder(ByVal sName As String) As AbstractFolder
            Return Ordner(sName)
        End Function

        Public Overrides Function CreateFolder(ByVal sName As String) As AbstractFolder
            Return OrdnerAnlegen(sName)
        End Function

        Public Overrides Function CreateFile(ByVal sName As String, ByVal bUeberschreiben As Boolean) As AbstractFile
            Return DateiAnlegen(sName, bUeberschreiben)
        End Function

        ' Pfad im Archiv mit "/" und ohne führende oder doppelte Trenner
        Friend Shared Function Kombinieren(ByVal sPfad As String, ByVal sName As String) As String
            Return String.Join("/", (sPfad & "/" & sName).Split(New Char() {"/"c, "\"c}, StringSplitOptions.RemoveEmptyEntries))
        End Function

        Friend Function Ordner(ByVal sPfad As String) As ZipOrdner
            sPfad = Kombinieren("", sPfad)
            If m_oOrdner.ContainsKey(sPfad) Then Return m_oOrdner(sPfad)
            Return New ZipOrdner(Me, sPfad)
        End Function

        ' Legt den Ordner und fehlende übergeordnete Ordner an
        Friend Function OrdnerAnlegen(ByVal sPfad As String) As ZipOrdner
            Dim sTeil As String = ""
            For Each sName As String In Kombinieren("", sPfad).Split("/"c)
                sTeil = Kombinieren(sTeil, sName)
                If Not m_oOrdner.ContainsKey(sTeil) Then m_oOrdner(sTeil) = New ZipOrdner(Me, sTeil)
            Next
            Return m_oOrdner(sTeil)
        End Function

        Friend Function DateiAnlegen(ByVal sPfad As String, ByVal bUeberschreiben As Boolean) As ZipDatei
            sPfad = Kombinieren("", sPfad)
            If m_oDateien.ContainsKey(sPfad) AndAlso Not bUeberschreiben Then
                Throw New IOException("Die Datei existiert bereits im Archiv: " & sPfad)
            End If
            ' BeginUpdate must be called first. Without it, m_sTempOrdner is Nothing and
            ' Path.Combine throws. Xceed's ZipArchive also accepts changes outside
            ' BeginUpdate/EndUpdate and writes each one immediately.
            Dim oDatei As New ZipDatei(sPfad, Path.Combine(m_sTempOrdner, m_nTempDateien.ToString()))
            m_nTempDateien += 1
            m_oDateien(sPfad) = oDatei
            Return oDatei
        End Function
    End Class

    Friend Class ZipOrdner
        Inherits AbstractFolder
        Private ReadOnly m_oArchiv As ZipArchive
        Friend ReadOnly m_sPfad As String

        Friend Sub New(ByVal oArchiv As ZipArchive, ByVal sPfad As String)
            m_oArchiv = oArchiv
            m_sPfad = sPfad
            Geaendert = Date.Now
        End Sub

        Public Overrides ReadOnly Property Exists As Boolean
            Get
                Return m_oArchiv.m_oOrdner.ContainsKey(m_sPfad)
            End Get
        End Property

        Public Overrides Function GetFolder(ByVal sName As String) As AbstractFolder
            Return m_oArchiv.Ordner(ZipArchive.Kombinieren(m_sPfad, sName))
        End Function

        Public Overrides Function CreateFolder(ByVal sName As String) As AbstractFolder
            Return m_oArchiv.OrdnerAnlegen(ZipArchive.Kombinieren(m_sPfad, sName))
        End Function

        Public Overrides Function CreateFile(ByVal sName As String, ByVal bUeberschreiben As Boolean) As AbstractFile
            Return m_oArchiv.DateiAnlegen(ZipArchive.Kombinieren(m_sPfad, sName), bUeberschreiben)
        End Function
    End Class

    Friend Class ZipDatei
        Inherits AbstractFile
        Friend ReadOnly m_sPfad As String
        Friend ReadOnly m_sTemp As String

        Friend Sub New(ByVal sPfad As String, ByVal sTemp As String)
            m_sPfad = sPfad
            m_sTemp = sTemp
            Geaendert = Date.Now
        End Sub

        Public Overrides Function OpenWrite(ByVal bUeberschreiben As Boolean) As Stream
            Return New FileStream(m_sTemp, If(bUeberschreiben, FileMode.Create, FileMode.CreateNew))
        End Function
    End Class

End Namespace
