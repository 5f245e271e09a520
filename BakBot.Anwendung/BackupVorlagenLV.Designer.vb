Partial Class BackupVorlagenLV
	Inherits System.Windows.Forms.ListView

#Region " Windows Form Designer generated code "

	'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.

	Friend WithEvents oImageList As System.Windows.Forms.ImageList
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BackupVorlagenLV))
		Me.oImageList = New System.Windows.Forms.ImageList(Me.components)
		'
		'oImageList
		'
		Me.oImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
		Me.oImageList.ImageSize = New System.Drawing.Size(16, 16)
		Me.oImageList.ImageStream = CType(resources.GetObject("oImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.oImageList.TransparentColor = System.Drawing.Color.Transparent

	End Sub

#End Region

End Class
