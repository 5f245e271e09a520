Partial Class SpiegelungenStatusListView
    Inherits System.Windows.Forms.ListView

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows-Formular-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents imgListSpiegelungenStatus As System.Windows.Forms.ImageList

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SpiegelungenStatusListView))
        Me.imgListSpiegelungenStatus = New System.Windows.Forms.ImageList(Me.components)
        '
        'imgListSpiegelungenStatus
        '
        Me.imgListSpiegelungenStatus.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgListSpiegelungenStatus.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgListSpiegelungenStatus.ImageStream = CType(resources.GetObject("imgListSpiegelungenStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListSpiegelungenStatus.TransparentColor = System.Drawing.Color.Transparent

    End Sub

End Class
