Partial Class FTPPaketeTreeView
    Inherits System.Windows.Forms.TreeView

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
    Friend WithEvents oImageListFTPPakete As System.Windows.Forms.ImageList
    Friend WithEvents oContextMenu As System.Windows.Forms.ContextMenu
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FTPPaketeTreeView))
        Me.oImageListFTPPakete = New System.Windows.Forms.ImageList(Me.components)
        Me.oContextMenu = New System.Windows.Forms.ContextMenu()
        '
        'oImageListFTPPakete
        '
        Me.oImageListFTPPakete.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.oImageListFTPPakete.ImageSize = New System.Drawing.Size(16, 16)
        Me.oImageListFTPPakete.ImageStream = CType(resources.GetObject("oImageListFTPPakete.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.oImageListFTPPakete.TransparentColor = System.Drawing.Color.Transparent
        '
        'oContextMenu
        '
        Me.ContextMenu = Me.oContextMenu

    End Sub

End Class
