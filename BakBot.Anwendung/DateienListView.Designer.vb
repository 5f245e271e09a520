Partial Public Class DateienListView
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
    Friend WithEvents imgListDateien As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources. _
            ResourceManager(GetType(BakBot.Anwendung.DateienListView))
        Me.imgListDateien = New System.Windows.Forms.ImageList(Me.components)
        '
        'imgListDateien
        '
        Me.imgListDateien.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgListDateien.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgListDateien.ImageStream = CType(resources.GetObject("imgListDateien.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListDateien.TransparentColor = System.Drawing.Color.Transparent

    End Sub

#End Region

End Class
