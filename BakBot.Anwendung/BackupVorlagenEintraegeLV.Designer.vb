Partial Class BackupVorlagenEintraegeLV
	Inherits System.Windows.Forms.ListView

#Region " Windows Form Designer generated code "

	'UserControl overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer


	Friend WithEvents oImageList As System.Windows.Forms.ImageList
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BackupVorlagenEintraegeLV))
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
