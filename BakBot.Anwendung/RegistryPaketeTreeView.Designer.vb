Partial Public Class RegistryPaketeTreeView
    Inherits TreeView

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents oImageListRegistryPakete As System.Windows.Forms.ImageList
    Friend WithEvents oContextMenu As System.Windows.Forms.ContextMenu

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RegistryPaketeTreeView))
        Me.oImageListRegistryPakete = New System.Windows.Forms.ImageList(Me.components)
        Me.oContextMenu = New System.Windows.Forms.ContextMenu()
        '
        'oImageListRegistryPakete
        '
        Me.oImageListRegistryPakete.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.oImageListRegistryPakete.ImageSize = New System.Drawing.Size(16, 16)
        Me.oImageListRegistryPakete.ImageStream = CType(resources.GetObject("oImageListRegistryPakete.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.oImageListRegistryPakete.TransparentColor = System.Drawing.Color.Transparent
        '
        'RegistryPaketeTreeView
        '
        Me.AllowDrop = True
        Me.ContextMenu = Me.oContextMenu
        Me.HideSelection = False
        Me.LabelEdit = True

    End Sub

End Class
