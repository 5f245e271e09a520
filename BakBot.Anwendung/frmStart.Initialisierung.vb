' Sets up the start form: the constructor runs the designer setup, then fixes the window size,
' clears the password-encryption field and hands the packages tree view to a new
' FTPPaketeController, while Dispose frees the designer components before the base form.
Imports System.IO
Imports BakBotUtil
Imports System.ServiceProcess
Imports System.Threading.Thread

Partial Public Class frmStart
	Inherits System.Windows.Forms.Form

	Private WithEvents m_oAppController As AppController

	Private m_oBakBotLogFileSystemWatcher As New System.IO.FileSystemWatcher
	Private m_oJobsStatusFileSystemWatcher As New System.IO.FileSystemWatcher
	Private m_oMirrorLogFileSystemWatcher As New System.IO.FileSystemWatcher
	Private m_oMirrorStatusFileSystemWatcher As New System.IO.FileSystemWatcher

#Region " Initialisierung "

	Public Sub New()
		MyBase.New()

		InitializeComponent()

		Me.Width = 720
		Me.Height = 520

		m_sPasswortVerschluesselung = ""

		m_oFTPPaketeController = New FTPPaketeController(oFTPPaketeTreeView)
	End Sub

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' The components container is released only on an explicit dispose, but the base call
		' below runs in both cases.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

#End Region

End Class
