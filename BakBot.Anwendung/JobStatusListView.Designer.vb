Partial Class JobStatusListView
    Inherits System.Windows.Forms.ListView

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents imgListJobStatus As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(JobStatusListView))
        Me.imgListJobStatus = New System.Windows.Forms.ImageList(Me.components)
        '
        'imgListJobStatus
        '
        Me.imgListJobStatus.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgListJobStatus.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgListJobStatus.ImageStream = CType(resources.GetObject("imgListJobStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListJobStatus.TransparentColor = System.Drawing.Color.Transparent

    End Sub

End Class
