Imports System.IO
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Registry-Paket eines Jobs: entweder ein benanntes Paket mit mehreren Schlüsseln oder ein
''' einfacher Schlüssel (bEinfach). Export schreibt die Schlüssel samt Werten und Unterschlüsseln
''' als .reg-Datei.
''' </summary>
Public Class RegistryPaket

    Public sName As String = ""
    Public bEinfach As Boolean = False
    ''' <summary>
    ''' Key paths in the form "HKEY_...\Pfad". With the parameterless constructor the list starts
    ''' empty and is filled through SchluesselHinzufuegen.
    ''' </summary>
    Private m_oSchluessel As New List(Of String)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' A simple package holds exactly this one key and uses the key path as its name.
    ''' </summary>
    Public Sub New(ByVal sKey As String)
        bEinfach = True
        sName = sKey
        m_oSchluessel.Add(sKey)
    End Sub

    Public ReadOnly Property sSchluessel() As String
        Get
            ' Requires at least one key. On an empty list, index 0 throws
            ' ArgumentOutOfRangeException.
            Return m_oSchluessel(0)
        End Get
    End Property

    Public ReadOnly Property oSchluessel() As List(Of String)
        Get
            Return m_oSchluessel
        End Get
    End Property

    Public Sub SchluesselHinzufuegen(ByVal sKey As String)
        m_oSchluessel.Add(sKey)
    End Sub

    ''' <summary>
    ''' Schreibt alle vorhandenen Schlüssel in eine .reg-Datei in sTempDir und gibt ihren Pfad
    ''' zurück; "" wenn keiner der Schlüssel existiert.
    ''' </summary>
    Public Function Export(ByVal sTempDir As String) As String
        Dim oText As New StringBuilder
        For Each sKey As String In m_oSchluessel
            Dim oKey As RegistryKey = GetRegistryKeyFromPath(sKey)
            If oKey IsNot Nothing Then
                ' Keys that cannot be opened are skipped. A trailing backslash is removed so the
                ' section header reads "[HKEY_CURRENT_USER\Software]" and not "...Software\]".
                SchluesselExportieren(oKey, sKey.TrimEnd("\"c), oText)
            End If
        Next
        ' When no key exists, no file is written, and the caller gets "" instead of a path.
        If oText.Length = 0 Then Return ""

        ' Alle Exporte liegen in einem Ordner, daher ein eindeutiger Dateiname
        Dim sBasis As String = sName
        If sBasis = "" Then sBasis = "Registry"
        ' Replaces every character Windows forbids in file names, so a name like "A/B" becomes
        ' "A_B.reg".
        For Each c As Char In "\/:*?""<>|"
            sBasis = sBasis.Replace(c, "_"c)
        Next
        Dim sDatei As String = Path.Combine(sTempDir, sBasis & ".reg")
        Dim nNr As Integer = 1
        ' Numbering starts at 2: if "Registry.reg" exists, the next tries are "Registry_2.reg",
        ' "Registry_3.reg", and so on, until a name is free.
        While File.Exists(sDatei)
            nNr += 1
            sDatei = Path.Combine(sTempDir, sBasis & "_" & nNr & ".reg")
        End While
        Directory.CreateDirectory(sTempDir)
        ' The header line and the UTF-16 (Encoding.Unicode) text form the layout that version 5.00
        ' .reg files use.
        File.WriteAllText(sDatei, "Windows Registry Editor Version 5.00" & vbCrLf & vbCrLf & oText.ToString(), Encoding.Unicode)
        Return sDatei
    End Function

    Private Shared Sub SchluesselExportieren(ByVal oKey As RegistryKey, ByVal sPfad As String, ByVal oText As StringBuilder)
        ' The output is depth-first. A key's section header and values come first, then a blank
        ' line, then each readable subkey with its full path built by appending "\" and its name.
        oText.Append("[" & sPfad & "]" & vbCrLf)
        For Each sWert As String In oKey.GetValueNames()
            If sWert = "" Then
                ' An empty value name is the key's default value, which .reg files write as "@".
                oText.Append("@=")
            Else
                oText.Append("""" & Maskieren(sWert) & """=")
            End If
            oText.Append(WertText(oKey, sWert) & vbCrLf)
        Next
        oText.Append(vbCrLf)
        For Each sUnter As String In oKey.GetSubKeyNames()
            ' Nicht lesbare Unterschlüssel werden übersprungen
            Dim oUnter As RegistryKey = Nothing
            Try
                oUnter = oKey.OpenSubKey(sUnter)
            Catch
            End Try
            If oUnter IsNot Nothing Then
                SchluesselExportieren(oUnter, sPfad & "\" & sUnter, oText)
                oUnter.Close()
            End If
        Next
    End Sub

    Private Shared Function WertText(ByVal oKey As RegistryKey, ByVal sWert As String) As String
        ' DoNotExpandEnvironmentNames keeps "%VAR%" text unexpanded, so ExpandString values are
        ' exported exactly as stored.
        Dim oWert As Object = oKey.GetValue(sWert, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames)
        Select Case oKey.GetValueKind(sWert)
            Case RegistryValueKind.DWord
                ' "x8" gives eight hex digits; for example, 255 becomes "dword:000000ff" and -1
                ' becomes "dword:ffffffff".
                Return "dword:" & CInt(oWert).ToString("x8")
            Case RegistryValueKind.QWord
                ' The bytes come in BitConverter's machine order, which is little-endian on
                ' Windows; for example, 1 becomes "01,00,00,00,00,00,00,00".
                Return "hex(b):" & HexText(BitConverter.GetBytes(CLng(oWert)))
            Case RegistryValueKind.ExpandString
                ' UTF-16 bytes plus a closing null; for example, "A" becomes "41,00,00,00".
                Return "hex(2):" & HexText(Encoding.Unicode.GetBytes(CStr(oWert) & vbNullChar))
            Case RegistryValueKind.MultiString
                ' Entries are separated by one null and closed by two; for example, {"a","b"}
                ' becomes "61,00,00,00,62,00,00,00,00,00".
                Return "hex(7):" & HexText(Encoding.Unicode.GetBytes(String.Join(vbNullChar, CType(oWert, String())) & vbNullChar & vbNullChar))
            Case Else
                ' Binary and other byte-array values are written as plain "hex:"; everything else
                ' is written as a quoted, escaped string.
                If TypeOf oWert Is Byte() Then Return "hex:" & HexText(CType(oWert, Byte()))
                Return """" & Maskieren(CStr(oWert)) & """"
        End Select
    End Function

    Private Shared Function HexText(ByVal bDaten() As Byte) As String
        Return String.Join(",", bDaten.Select(Function(b) b.ToString("x2")))
    End Function

    Private Shared Function Maskieren(ByVal s As String) As String
        ' Backslashes are doubled before quotes are escaped. Otherwise the backslash added before
        ' a quote would be doubled too. For example, a"b\c becomes a\"b\\c.
        Return s.Replace("\", "\\").Replace("""", "\""")
    End Function

    ''' <summary>
    ''' Öffnet "HKEY_...\Pfad" lesend; Nothing, wenn der Schlüssel nicht existiert.
    ''' </summary>
    Public Shared Function GetRegistryKeyFromPath(ByVal sPfad As String) As RegistryKey
        ' A count of 2 splits only at the first backslash, so "HKEY_CURRENT_USER\Software\X" gives
        ' the hive and "Software\X".
        Dim sTeile() As String = sPfad.Split(New Char() {"\"c}, 2)
        Dim oBasis As RegistryKey
        ' Hive names match without regard to case. Only full names are recognized, so short forms
        ' such as "HKCU" return Nothing.
        Select Case sTeile(0).ToUpper()
            Case "HKEY_CLASSES_ROOT" : oBasis = Registry.ClassesRoot
            Case "HKEY_CURRENT_USER" : oBasis = Registry.CurrentUser
            Case "HKEY_LOCAL_MACHINE" : oBasis = Registry.LocalMachine
            Case "HKEY_USERS" : oBasis = Registry.Users
            Case "HKEY_CURRENT_CONFIG" : oBasis = Registry.CurrentConfig
            Case Else : Return Nothing
        End Select
        ' A bare hive, or a hive followed only by backslashes, returns the root key itself.
        If sTeile.Length = 1 OrElse sTeile(1).Trim("\"c) = "" Then Return oBasis
        ' Returns Nothing when the subkey does not exist. The key is opened read-only.
        Return oBasis.OpenSubKey(sTeile(1).Trim("\"c))
    End Function
End Class
