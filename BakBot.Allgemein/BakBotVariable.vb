Option Strict On
Option Explicit On
Option Compare Binary

Imports System.Environment
Imports Microsoft.Win32

''' <summary>
''' Eine BakBot-Variable, dient zur Definition von Platzhaltern, zB. Während des Backups
''' </summary>
Public Class BakBotVariable
    Public Enum BakBotVariableTyp
        Variable
        SystemOrdner
        RegistryWert
    End Enum

    Private m_sName As String           ' Variablenname
    Private m_sBezeichnung As String    ' Variablenbezeichnung
    Private m_VariableTyp As BakBotVariableTyp   ' Typ der Variable
    Private m_SystemOrdner As SpecialFolder ' Zugewiesener Systemordner, nur bei Typ "SystemOrdner"
    Private m_sWert As String           ' Inhalt der Variablen, nur bei Typ "Variable"
    Private m_sRegistrySchluessel As String ' Registry-Schlüssel
    Private m_sRegistryWertName As String   ' Name des Registry-Wertes

#Region "Eigenschaften"
    ''' <summary>
    ''' Eigenschaft des Variablennamen
    ''' </summary>
    ''' <returns>Der Name als Text</returns>
    ''' <remarks>Der Name ist der Text zwischen [ ]</remarks>
    Public ReadOnly Property sName() As String
        Get
            Return (m_sName)
        End Get
    End Property

    Public ReadOnly Property sNameAlsVariable() As String
        Get
            Return (NameAlsVariable(m_sName))
        End Get
    End Property

    ''' <summary>
    ''' Eigenschaft der Variablenbezeichnung
    ''' </summary>
    ''' <returns>Die Bezeichnung als Text</returns>
    ''' <remarks>Bezeichnung ist ein Begleittext der erklärt, für welche Systemumgebung der Inhalt gültig ist.
    ''' Die Bezeichnung wird zB. im Einrichten-Assistent angezeigt</remarks>
    Public ReadOnly Property sBezeichnung() As String
        Get
            Return (m_sBezeichnung)
        End Get
    End Property
#End Region

#Region "Konstruktoren"

    ''' <summary>
    ''' Konstruiert einen leeren Basiskonstruktor, wird von den Hauptkonstruktoren benötigt
    ''' </summary>
    ''' <param name="VariableTyp">Der Variablen-Typ</param>
    ''' <param name="sName">Der Variablenname</param>
    ''' <param name="sBezeichnung">Eine Begleitspalte für den Benutzer</param>
    ''' <remarks>Wird nicht direkt verwendet</remarks>
    Private Sub New(ByVal VariableTyp As BakBotVariableTyp, ByVal sName As String, ByVal sBezeichnung As String)
        m_sName = sName
        m_sBezeichnung = sBezeichnung
        m_VariableTyp = VariableTyp
        m_sWert = ""
        ' ProgramFiles is only a default; it is read only for the SystemOrdner type.
        m_SystemOrdner = SpecialFolder.ProgramFiles
    End Sub

    ''' <summary>
    ''' Konstruiert bei den Typen Variable und RegistryWert ein neues BakBotVariable-Objekt
    ''' </summary>
    ''' <param name="VariableTyp">Der Variablen-Typ</param>
    ''' <param name="sName">Der Variablenname</param>
    ''' <param name="sBezeichnung">Eine Begleitspalte für den Benutzer</param>
    ''' <param name="sWert">Der Variableninhalt</param>
    ''' <remarks>Für die Typen Variable und RegistryWert</remarks>
    Public Sub New(ByVal VariableTyp As BakBotVariableTyp, ByVal sName As String, ByVal sBezeichnung As String, ByVal sWert As String)
        Me.New(VariableTyp, sName, sBezeichnung)

        ' A SystemOrdner entry needs a SpecialFolder, which only the other constructor takes.
        If (VariableTyp = BakBotVariableTyp.SystemOrdner) Then
            Throw New ArgumentException   ' Bei diesem Konstruktor darf die Variable kein Systemordner sein
        End If
        If (VariableTyp = BakBotVariableTyp.RegistryWert) Then
            ' Variablentyp ist ein Registry-Wert
            ' Der Wert entspricht dem vollen Schlüsselpfad
            m_sRegistrySchluessel = sWert.Substring(0, Math.Max(sWert.LastIndexOf("\"c), 0))
            m_sRegistryWertName = sWert.Substring(sWert.LastIndexOf("\"c) + 1)
        Else
            m_sWert = sWert
        End If
    End Sub

    ''' <summary>
    ''' Konstruiert bei den Typen SystemOrdner ein neues BakBotVariable-Objekt
    ''' </summary>
    ''' <param name="sName">Der Variablenname</param>
    ''' <param name="sBezeichnung">Eine Begleitspalte für den Benutzer</param>
    ''' <param name="SystemOrdner">Der entsprechende Systemordner</param>
    ''' <remarks>Für die Typen SystemOrdner</remarks>
    Public Sub New(ByVal sName As String, ByVal sBezeichnung As String, _
    ByVal SystemOrdner As System.Environment.SpecialFolder)
        Me.New(BakBotVariableTyp.SystemOrdner, sName, sBezeichnung)
        m_SystemOrdner = SystemOrdner
    End Sub
#End Region


#Region "Methoden"
    ''' <summary>
    ''' Löst eine Variable auf
    ''' </summary>
    ''' <returns>Der Wert der Variable</returns>
    ''' <remarks>Wert der Variable ergibt sich je nach Typ</remarks>
    Public Function Aufloesen() As String
        Dim sWert As String

        sWert = ""
        Select Case m_VariableTyp
            Case BakBotVariableTyp.Variable
                ' ist eine normale Variable, Wert ist bekannt
                sWert = m_sWert
            Case BakBotVariableTyp.SystemOrdner
                ' Wert entspricht Systemordnerpfad
                sWert = System.Environment.GetFolderPath(m_SystemOrdner)
            Case BakBotVariableTyp.RegistryWert
                ' Any exception here gives an empty result, including access errors and values
                ' that CStr cannot convert. Placeholder resolution therefore never fails on a
                ' registry entry.
                Try
                    sWert = ""
                    Dim regkey As RegistryKey
                    regkey = RegistryPaket.GetRegistryKeyFromPath(m_sRegistrySchluessel)
                    If Not regkey Is Nothing Then
                        sWert = CStr(regkey.GetValue(m_sRegistryWertName))
                    End If
                Catch
                    ' Versuch fehlgeschlagen
                End Try
        End Select
        Aufloesen = sWert
    End Function
#End Region

#Region "Funktionen"
    ' Name der Variable wird durch [ ] eingeschlossen
    Public Shared Function NameAlsVariable(ByVal sName As String) As String
        ' For example, "Personal" becomes "[Personal]".
        Return (String.Format("[{0}]", sName))
    End Function

#End Region

#Region "Systemordner-Variablen"
    ''' <summary>
    ''' Alle Systemordner-Variablen
    ''' </summary>
    ''' <remarks>Zugriff über Eigenschaft</remarks>
    Private Shared m_oSystemOrdner() As BakBotVariable = New BakBotVariable() {}

    ''' <summary>
    ''' Fügt eine Variable der Variablen-Liste hinzu
    ''' </summary>
    ''' <param name="oVariablen">Array aller Variablen</param>
    ''' <param name="oVariable">Die hinzuzufügende Variable</param>
    Private Shared Sub VariableHinzufuegen(ByRef oVariablen() As BakBotVariable, ByRef oVariable As BakBotVariable)
        Dim iZaehler As Integer

        ' GetUpperBound of an empty array is -1, so the first variable lands at index 0. Every
        ' call copies the whole array.
        iZaehler = oVariablen.GetUpperBound(0) + 1
        ReDim Preserve oVariablen(iZaehler)
        oVariablen(iZaehler) = oVariable
    End Sub
    ''' <summary>
    ''' Generiert aus den Angaben eine entsprechende Variable und fügt sie zu Variablenliste hinzu
    ''' </summary>
    ''' <param name="SystemOrdner">Der System-Ordner</param>
    ''' <param name="sName">Der Name der Var.</param>
    ''' <param name="oVariablen">Die Liste aller Var.</param>
    ''' <remarks>Dient als Erleichterung</remarks>
    Private Shared Sub SystemOrdnerHinzufuegen(ByVal SystemOrdner As System.Environment.SpecialFolder, ByVal sName As String, ByRef oVariablen() As BakBotVariable)
        Dim oVariable As BakBotVariable
        Dim sBezeichnung As String

        ' The description comes from the resource string "SF_" plus the name, for example
        ' "SF_Personal".
        sBezeichnung = ResString("SF_" + sName)
        oVariable = New BakBotVariable(sName, sBezeichnung, SystemOrdner)
        VariableHinzufuegen(oVariablen, oVariable)
    End Sub

    ''' <summary>
    ''' Alle Systemordner-Variablen
    ''' </summary>
    ''' <returns>Das Array an Variablen</returns>
    ''' <remarks>Anstelle direkt der Variablen</remarks>
    Public Shared Function AlleSystemOrdner() As BakBotVariable()
        ' The list is filled once, on first use, and the same array is returned afterwards.
        ' Callers share it, so changing an element changes it for all of them.
        If m_oSystemOrdner.GetLength(0) = 0 Then
            ' Each name here must be unique, because the lookup stops at the first match.
            SystemOrdnerHinzufuegen(SpecialFolder.Personal, "Personal", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.ProgramFiles, "ProgramFiles", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.ApplicationData, "ApplicationData", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.LocalApplicationData, "LocalApplicationData", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.Startup, "Startup", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.DesktopDirectory, "DesktopDirectory", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.StartMenu, "StartMenu", m_oSystemOrdner)

            SystemOrdnerHinzufuegen(SpecialFolder.Programs, "Programs", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.System, "System", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.MyMusic, "MyMusic", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.MyPictures, "MyPictures", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.CommonApplicationData, "CommonApplicationData", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.CommonProgramFiles, "CommonProgramFiles", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.Cookies, "Cookies", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.Favorites, "Favorites", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.History, "History", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.Templates, "Templates", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.SendTo, "SendTo", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.Recent, "Recent", m_oSystemOrdner)
            SystemOrdnerHinzufuegen(SpecialFolder.InternetCache, "InternetCache", m_oSystemOrdner)
        End If
        Return (m_oSystemOrdner)
    End Function
#End Region

#Region "Funktionen"

    ''' <summary>
    ''' Prüft, ob der Eintrag aus einem Registry-Key-Pfad besteht
    ''' </summary>
    ''' <param name="sEintrag">Der Eintrag</param>
    ''' <returns>Ein Boolean, True, wenn Eintrag aus einem Registry-Key-Pfad besteht</returns>
    Private Shared Function IstRegistryKey(ByVal sEintrag As String) As Boolean
        ' The prefix check is case-sensitive and accepts only the full hive names, not
        ' abbreviations.
        If sEintrag.StartsWith("HKEY_LOCAL_MACHINE") Or _
            sEintrag.StartsWith("HKEY_CLASSES_ROOT") Or _
            sEintrag.StartsWith("HKEY_CURRENT_USER") Or _
            sEintrag.StartsWith("HKEY_USERS") Or _
            sEintrag.StartsWith("HKEY_CURRENT_CONFIG") Then
            Return (True)
        Else
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' Prüft, ob der Eintrag auf einen Systemordner passt und liefert die entsprechende Variable zurück
    ''' </summary>
    ''' <param name="sEintrag">Der Eintrag</param>
    ''' <returns>Eine BakBot-Variable</returns>
    Public Shared Function VariableAusEintrag(ByVal sEintrag As String) As BakBot.Allgemein.BakBotVariable
        Dim oVariable As BakBotVariable
        Dim oResultVariable As BakBotVariable
        Dim i As Integer
        Dim oSystemOrdner() As BakBotVariable

        oResultVariable = Nothing
        ' Prüfung, ob der Eintrag einem Systemordner entspricht
        oSystemOrdner = AlleSystemOrdner()
        For i = 0 To oSystemOrdner.Length - 1
            oVariable = oSystemOrdner(i)
            ' Option Compare Binary makes this match case-sensitive: "personal" does not find the
            ' Personal folder.
            If (oVariable.sName = sEintrag) Then
                oResultVariable = oVariable
                Exit For
            End If
        Next

        ' Prüfung, ob der Eintrag einem Registry-Key entspricht
        If (oResultVariable Is Nothing) Then
            If IstRegistryKey(sEintrag) = True Then
                ' Eintrag ist ein Registry-Key
                oResultVariable = New BakBotVariable(BakBotVariableTyp.RegistryWert, sEintrag, sEintrag, sEintrag)
            End If
        End If
        Return (oResultVariable)
    End Function

    ''' <summary>
    ''' Löst den Eintrag auf, indem alle [ ... ] Teile der Zeichenkette durch den aktuellen Wert der Variablen ersetzt werden
    ''' </summary>
    ''' <param name="sEintrag">Der Eintrag mit allen Variablennamen</param>
    ''' <returns>Das aufgelöste Ergebnis</returns>
    ''' <remarks>Variablen müssen durch [ ] beeinhaltet sein</remarks>
    Public Shared Function EintragAufloesen(ByVal sEintrag As String) As String
        Dim bKlammeroeffnen As Boolean, bKopieren As Boolean
        ' Variablen für das Schreiben des aufgelösten Eintrages
        Dim c, c2 As Char ' aktuelle zu untersuchende Zeichen
        Dim i As Integer ' Index für Schleife
        Dim iLen As Integer ' Hilfsvariable
        Dim sVariable As String
        Dim sErgebnis As String
        Dim oVariable As BakBotVariable

        sErgebnis = ""
        ' sEintrag must not be Nothing; an empty entry returns "".
        iLen = sEintrag.Length
        sVariable = ""

        bKlammeroeffnen = False ' Es wurde noch keine geöffnete Klammer gefunden
        ' Doubled brackets give one literal bracket: "a[[b" becomes "a[b". Raising i skips the
        ' second bracket, and the first is still copied, into the name if one is being read. For
        ' example, "[[[Personal]" gives "[" followed by the Personal folder path.
        For i = 0 To iLen - 1
            c = sEintrag.Chars(i)
            ' Prüfung, ob es ein Doppelzeichen gibt (Zeichen [[ entspricht [)
            If (i + 1 < iLen) Then
                c2 = sEintrag.Chars(i + 1)
            Else
                ' A space stands in past the end, so a bracket in the last position is always
                ' treated as single.
                c2 = " "c
            End If
            bKopieren = True

            If (c = "["c) Then
                If (c2 = "["c) Then
                    i += 1 ' Zeichen überspringen
                Else
                    ' Variable wurde gefunden
                    If (Not bKlammeroeffnen) Then
                        sVariable = ""
                        bKlammeroeffnen = True
                        bKopieren = False ' Die Funktion, Variablenname zu lesen, wurde begonnen, Variablenname nicht kopieren
                    End If
                End If
            ElseIf (c = "]"c) Then
                If (c2 = "]"c) Then
                    i += 1 ' Zeichen überspringen
                Else
                    ' Schlussbedingung
                    If (bKlammeroeffnen) Then
                        ' Es gab eine Stelle, an der die Aktualisierung beginnen konnte
                        oVariable = VariableAusEintrag(sVariable)
                        If (Not oVariable Is Nothing) Then
                            ' Die Variable wurde im Text gefunden, Übernahme des Wertes
                            sErgebnis += oVariable.Aufloesen()
                        End If
                        bKlammeroeffnen = False
                        bKopieren = False
                    End If
                End If
            End If

            If bKopieren Then
                ' Variable wurde nicht entfernt, befindet sich im Text, muss kopiert werden
                If (bKlammeroeffnen) Then
                    sVariable = sVariable + c ' Zeichen übernehmen
                Else
                    sErgebnis = sErgebnis + c ' Zeichen übernehmen
                End If
            End If

        Next
        If (bKlammeroeffnen) Then
            ' Nicht geschlossene Klammer: Klammer und gelesenen Text unverändert übernehmen
            sErgebnis = sErgebnis + "[" + sVariable
        End If
        Return (sErgebnis)
    End Function
#End Region

End Class
