''' <summary>
''' Paket mit Dateien und zu packende Registrywerte zur Komprimierung
''' </summary>
''' <remarks>Die Controller speicher die Daten aus den Backupvorlagen zwischen und stellen sie dab als Paket zur Verfügung</remarks>
Public Class BackupPaket
	''' <summary>
	''' Sollen lauter Dateien in dat Archiv gepackt werden
	''' </summary>
	Public sDateien(-1) As String
	''' <summary>
	''' All three arrays start empty with upper bound -1.
	''' </summary>
	Public sAusschlussDateien(-1) As String
	Public oRegistryPakete(-1) As RegistryPaket
	Public oFTPPakete As New FTPPakete()

	''' <summary>
	''' Fügt eine Datei in die Liste der zu packenden Dateien ein
	''' </summary>
	Public Sub DateiHinzufuegen(ByVal sDatei As String)
		Dim nIndex As Integer
		' On an empty array the upper bound is -1, so the first entry goes to index 0. Each
		' add copies the array.
		nIndex = sDateien.GetUpperBound(0) + 1
		ReDim Preserve sDateien(nIndex)
		sDateien(nIndex) = sDatei
	End Sub


	''' <summary>
	''' Fügt einen Ausschluss-Datei ein
	''' </summary>
	Public Sub AusschlussDateiHinzufuegen(ByVal sDatei As String)
		Dim nIndex As Integer
		nIndex = sAusschlussDateien.GetUpperBound(0) + 1
		ReDim Preserve sAusschlussDateien(nIndex)
		sAusschlussDateien(nIndex) = sDatei
	End Sub

	''' <summary>
	''' Fügt ein Registrypaket hinzu
	''' </summary>
	Public Sub RegistryPaketHinzufuegen(ByVal oRegistryPaket As RegistryPaket)
		Dim nIndex As Integer
		nIndex = oRegistryPakete.GetUpperBound(0) + 1
		ReDim Preserve oRegistryPakete(nIndex)
		oRegistryPakete(nIndex) = oRegistryPaket
	End Sub

	''' <summary>
	''' Removes only the first entry that is the same instance. Nothing happens if none matches.
	''' </summary>
	Public Sub RegistryPaketEntfernen(ByVal oRegistryPaket As RegistryPaket)
		Dim i As Integer, j As Integer
		For i = 0 To oRegistryPakete.GetUpperBound(0)
			If oRegistryPakete(i) Is oRegistryPaket Then
				For j = i To oRegistryPakete.GetUpperBound(0) - 1
					oRegistryPakete(j) = oRegistryPakete(j + 1)
				Next j
				' Removing the last remaining entry leaves an empty array with upper bound -1.
				ReDim Preserve oRegistryPakete(oRegistryPakete.GetUpperBound(0) - 1)
				Exit Sub
			End If
		Next i
	End Sub

	''' <summary>
	''' True only when the FTP packages report files.
	''' </summary>
	Public ReadOnly Property FtpSicherung() As Boolean
		Get
			Return oFTPPakete.EnthaeltDateien
		End Get
	End Property
End Class
