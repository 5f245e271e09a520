' Stand-in for Xceed.FileSystem: DiskFile, DiskFolder, AbstractFile and AbstractFolder as ZipArchivierung uses them (the zip side lives in Zip.vb)
Namespace Xceed.FileSystem

    Public MustInherit Class AbstractFile
        Public Overridable Property Attributes As FileAttributes
        Friend Overridable Property Geaendert As Date

        Public MustOverride Function OpenWrite(ByVal bUeberschreiben As Boolean) As Stream

        ' Überträgt Attribute und Änderungsdatum
        Public Sub ApplyPropertiesTo(ByVal oZiel As AbstractFile)
            oZiel.Attributes = Attributes
            oZiel.Geaendert = Geaendert
        End Sub
    End Class

    Public MustInherit Class AbstractFolder
        Friend Overridable Property Attribute As FileAttributes
        Friend Overridable Property Geaendert As Date

        Public MustOverride ReadOnly Property Exists As Boolean
        Public MustOverride Function GetFolder(ByVal sName As String) As AbstractFolder
        Public MustOverride Function CreateFolder(ByVal sName As String) As AbstractFolder
        Public MustOverride Function CreateFile(ByVal sName As String, ByVal bUeberschreiben As Boolean) As AbstractFile

        ''' <summary>
        ''' Like the file version, this stub copies only the attributes and the last-write time;
        ''' Xceed's ApplyPropertiesTo also carries the creation and last-access times over to the
        ''' target.
        ''' </summary>
        Public Sub ApplyPropertiesTo(ByVal oZiel As AbstractFolder)
            oZiel.Attribute = Attribute
            oZiel.Geaendert = Geaendert
        End Sub
    End Class

    Public Class DiskFile
        Inherits AbstractFile
        Friend ReadOnly m_sPfad As String

        Public Sub New(ByVal sPfad As String)
            m_sPfad = sPfad
        End Sub

        Public Sub Create()
            File.Create(m_sPfad).Close()
        End Sub

        Public Function OpenRead(ByVal eFreigabe As FileShare) As Stream
            Return New FileStream(m_sPfad, FileMode.Open, FileAccess.Read, eFreigabe)
        End Function

        Public Overrides Function OpenWrite(ByVal bUeberschreiben As Boolean) As Stream
            Return New FileStream(m_sPfad, If(bUeberschreiben, FileMode.Create, FileMode.CreateNew))
        End Function

        Public Overrides Property Attributes As FileAttributes
            Get
                Return File.GetAttributes(m_sPfad)
            End Get
            Set(ByVal eWert As FileAttributes)
                File.SetAttributes(m_sPfad, eWert)
            End Set
        End Property

        Friend Overrides Property Geaendert As Date
            Get
                Return File.GetLastWriteTime(m_sPfad)
            End Get
            Set(ByVal dWert As Date)
                File.SetLastWriteTime(m_sPfad, dWert)
            End Set
        End Property
    End Class

    Public Class DiskFolder
        Inherits AbstractFolder
        Private ReadOnly m_sPfad As String

        Public Sub New(ByVal sPfad As String)
            m_sPfad = sPfad
        End Sub

        Public Overrides ReadOnly Property Exists As Boolean
            Get
                Return Directory.Exists(m_sPfad)
            End Get
        End Property

        Public Overrides Function GetFolder(ByVal sName As String) As AbstractFolder
            Return New DiskFolder(Path.Combine(m_sPfad, sName))
        End Function

        Public Overrides Function CreateFolder(ByVal sName As String) As AbstractFolder
            Return New DiskFolder(Directory.CreateDirectory(Path.Combine(m_sPfad, sName)).FullName)
        End Function

        Public Overrides Function CreateFile(ByVal sName As String, ByVal bUeberschreiben As Boolean) As AbstractFile
            Dim oDatei As New DiskFile(Path.Combine(m_sPfad, sName))
            oDatei.OpenWrite(bUeberschreiben).Close()
            Return oDatei
        End Function

        Friend Overrides Property Attribute As FileAttributes
            Get
                Return File.GetAttributes(m_sPfad)
            End Get
            Set(ByVal eWert As FileAttributes)
                File.SetAttributes(m_sPfad, eWert)
            End Set
        End Property

        Friend Overrides Property Geaendert As Date
            Get
                Return Directory.GetLastWriteTime(m_sPfad)
            End Get
            Set(ByVal dWert As Date)
                Directory.SetLastWriteTime(m_sPfad, dWert)
            End Set
        End Property
    End Class

End Namespace
