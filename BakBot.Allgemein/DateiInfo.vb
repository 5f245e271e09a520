Option Strict On
Option Explicit On

''' <summary>
''' Klasse zur Verwaltung von Dateiinformationen</summary>
Public Class DateiInfo
    ' Name der Datei oder des Ordners
    Public sName As String
    ' Dateiattribute
    Public Attribute As IO.FileAttributes
    ' Erstelldatum
    Public Erstelldatum As Date
    ' Dateigröße
    Public Groesse As Long

    '########################################################################################
    ' Konstruktor
    Public Sub New()
        Me.sName = ""
        ' MinValue marks a date that is not known.
        Me.Erstelldatum = Date.MinValue
        ' No attributes are set here. FTPBrowser ORs in Directory or Normal.
        Me.Attribute = CType(0, IO.FileAttributes)
        Me.Groesse = 0
    End Sub

End Class
