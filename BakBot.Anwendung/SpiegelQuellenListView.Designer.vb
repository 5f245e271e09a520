Partial Class SpiegelQuellenListView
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

    Friend WithEvents imgListSpiegelQuellen As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SpiegelQuellenListView))
        Me.imgListSpiegelQuellen = New System.Windows.Forms.ImageList(Me.components)
        '
        'imgListSpiegelQuellen
        '
        Me.imgListSpiegelQuellen.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgListSpiegelQuellen.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgListSpiegelQuellen.ImageStream = CType(resources.GetObject("imgListSpiegelQuellen.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListSpiegelQuellen.TransparentColor = System.Drawing.Color.Transparent

    End Sub

End Class
