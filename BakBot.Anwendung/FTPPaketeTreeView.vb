''' <summary>
''' Shows FTP packages as a tree that is always expanded. Each package has one root node for its
''' server, with child nodes for its file entries first and its filter entries after them, and every
''' node's Tag holds the model object it shows. Nodes are found again by reference identity of that
''' Tag, which lets the controller address nodes by passing model objects. The view changes nothing
''' in the model itself: deleting, renaming, editing and adding are raised as events for a handler
''' to carry out. Initialisieren must be given the package collection before Aktualisieren or
''' PaketNeuAnzeigen are used.
''' </summary>
Public Class FTPPaketeTreeView

    Public Event EintragLoeschen(ByVal oEintrag As Object)
    Public Event NeueBezeichnung(ByVal oBackupVorlageEintrag As Allgemein.BackupVorlageEintrag, ByVal sBezeichnung As String)
    Public Event ServerHinzufuegen()
    Public Event ServerBearbeiten(ByVal oFTPServer As Allgemein.FTPServer)
    Public Event EintragBearbeiten(ByVal oBackupVorlageEintrag As Allgemein.BackupVorlageEintrag)
    Public Event AktuellenServerDurchsuchen()
    Public Event AktuellerEintragGeaendert()

    ''' <summary>
    ''' These values are positions in ContextMenu.MenuItems, so they must stay in the same order as
    ''' the Add calls in the constructor.
    ''' </summary>
    Private Enum ContextMenuIndex
        ServerDurchsuchen = 0
        Bearbeiten = 1
        Loeschen = 2
        ServerHinzufuegen = 3
    End Enum

    Private m_oFTPPakete As Allgemein.FTPPakete

    Public Sub New()
        MyBase.new()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ShowPlusMinus = False
        ' Collapsing is also blocked in BeforeCollapse, so neither root lines nor plus/minus signs
        ' are needed.
        ShowRootLines = False
        FullRowSelect = True
        HideSelection = False
        ' Label editing is turned on for file and filter nodes only: BeforeLabelEdit cancels it on
        ' server nodes.
        LabelEdit = True
        ImageList = oImageListFTPPakete
        ContextMenu.MenuItems.Add(New MenuItem(Allgemein.modAllgemein.ResString("CM_FTPBrowseServer"), AddressOf ContextServerDurchsuchen_Click))
        ContextMenu.MenuItems.Add(New MenuItem(Allgemein.modAllgemein.ResString("CM_FTPEdit"), AddressOf ContextBearbeiten_Click))
        ContextMenu.MenuItems.Add(New MenuItem(Allgemein.modAllgemein.ResString("CM_FTPDelete"), AddressOf ContextLoeschen_Click))
        ContextMenu.MenuItems.Add(New MenuItem(Allgemein.modAllgemein.ResString("CM_FTPAddServer"), AddressOf ContextServerHinzufuegen_Click))
    End Sub

    Public Sub Initialisieren(ByVal oFTPPakete As Allgemein.FTPPakete)
        m_oFTPPakete = oFTPPakete
        Aktualisieren()
    End Sub

    ''' <summary>
    ''' The node's text, image and Tag are set before it is added to Nodes, and its children are
    ''' built only after that.
    ''' </summary>
    Private Sub PaketHinzufuegen(ByVal oPaket As Allgemein.FTPPaket)
        Dim oNode As New Windows.Forms.TreeNode

        EintragAktualisieren(oNode, oPaket.oFTPServer)
        Nodes.Add(oNode)

        PaketAufbauen(oNode, oPaket)
    End Sub

    ''' <summary>
    ''' Two passes over the collection put all file entries before all filters, whatever their order
    ''' in oDateien. For example, [Filter A, File B] gives the children B, then A. Entries of any
    ''' other type get no node.
    ''' </summary>
    Private Sub PaketAufbauen(ByVal oServer As Windows.Forms.TreeNode, ByVal oFTPPaket As Allgemein.FTPPaket)
        Dim oEintrag As Allgemein.BackupVorlageEintrag
        Dim oNode As Windows.Forms.TreeNode

        For Each oEintrag In oFTPPaket.oDateien
            If oEintrag.EintragTyp = Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.VorlageDatei Then
                oNode = New Windows.Forms.TreeNode
                EintragAktualisieren(oNode, oEintrag)
                oServer.Nodes.Add(oNode)
            End If
        Next

        For Each oEintrag In oFTPPaket.oDateien
            If oEintrag.EintragTyp = Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.Filter Then
                oNode = New Windows.Forms.TreeNode
                EintragAktualisieren(oNode, oEintrag)
                oServer.Nodes.Add(oNode)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A depth-first search that returns the first node whose Tag is the same object as oEintrag,
    ''' or Nothing. A root node that does not match is searched through its children before the next
    ''' root is tried.
    ''' </summary>
    Private Function EintragSuchenRek(ByVal oNodes As Windows.Forms.TreeNodeCollection, ByVal oEintrag As Object) As Windows.Forms.TreeNode
        Dim oSubNode As Windows.Forms.TreeNode
        Dim oNode As Windows.Forms.TreeNode

        oNode = Nothing
        For Each oSubNode In oNodes
            If oSubNode.Tag Is oEintrag Then
                oNode = oSubNode
            Else
                oNode = EintragSuchenRek(oSubNode.Nodes, oEintrag)
            End If

            If Not oNode Is Nothing Then
                Exit For
            End If
        Next
        Return oNode
    End Function

    Private Function EintragSuchen(ByVal oEintrag As Object) As Windows.Forms.TreeNode
        Dim oNode As Windows.Forms.TreeNode

        oNode = EintragSuchenRek(Nodes, oEintrag)
        Return oNode
    End Function

    Public Sub EintragAuswaehlen(ByVal oEintrag As Object)
        Dim oNode As Windows.Forms.TreeNode

        oNode = EintragSuchen(oEintrag)
        If Not oNode Is Nothing Then
            SelectedNode = oNode
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every node from m_oFTPPakete, which clears the current selection. BeginUpdate and
    ''' EndUpdate stop the control from redrawing for each node while it is rebuilt.
    ''' </summary>
    Public Sub Aktualisieren()
        Dim oPaket As Allgemein.FTPPaket

        BeginUpdate()
        Nodes.Clear()
        For Each oPaket In m_oFTPPakete
            PaketHinzufuegen(oPaket)
        Next
        ExpandAll()
        EndUpdate()
    End Sub

    Public Sub EintragEntfernen(ByVal oEintrag As Object)
        Dim oNode As Windows.Forms.TreeNode

        oNode = EintragSuchen(oEintrag)
        If Not oNode Is Nothing Then
            oNode.Remove()
        End If
    End Sub

    Public Sub EintragAktualisieren(ByVal oEintrag As Object)
        Dim oNode As Windows.Forms.TreeNode

        oNode = EintragSuchen(oEintrag)

        If Not oNode Is Nothing Then
            EintragAktualisieren(oNode, oEintrag)
        End If
    End Sub

    ''' <summary>
    ''' Sets the text and image for servers (image 0), files (1) and filters (2). The Tag is set
    ''' last for any object, and EintragSuchen depends on it, so a node missing its Tag could never
    ''' be found again.
    ''' </summary>
    Private Sub EintragAktualisieren(ByVal oNode As Windows.Forms.TreeNode, ByVal oEintrag As Object)
        Dim oFTPServer As Allgemein.FTPServer
        Dim oVorlageEintrag As Allgemein.BackupVorlageEintrag

        If TypeOf oEintrag Is Allgemein.FTPServer Then
            oFTPServer = CType(oEintrag, Allgemein.FTPServer)
            oNode.Text = oFTPServer.Bezeichnung
            oNode.ImageIndex = 0
            oNode.SelectedImageIndex = 0
        ElseIf TypeOf oEintrag Is Allgemein.BackupVorlageEintrag Then
            oVorlageEintrag = CType(oEintrag, Allgemein.BackupVorlageEintrag)
            oNode.Text = oVorlageEintrag.sWert
            Select Case oVorlageEintrag.EintragTyp
                Case Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.VorlageDatei
                    oNode.ImageIndex = 1
                    oNode.SelectedImageIndex = 1
                Case Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.Filter
                    oNode.ImageIndex = 2
                    oNode.SelectedImageIndex = 2
            End Select
        End If

        oNode.Tag = oEintrag
    End Sub

    ''' <summary>
    ''' Passes the Tag object to the handler. The node stays in the tree until the handler calls
    ''' EintragEntfernen.
    ''' </summary>
    Private Sub AktuellenEintragLoeschen()
        If Not SelectedNode Is Nothing Then
            RaiseEvent EintragLoeschen(SelectedNode.Tag)
        End If
    End Sub

    Private Function IstServer(ByVal oEintrag As Object) As Boolean
        Return (TypeOf oEintrag Is Allgemein.FTPServer)
    End Function

    Private Function IstDatei(ByVal oEintrag As Object) As Boolean
        Return (TypeOf oEintrag Is Allgemein.BackupVorlageEintrag)
    End Function

    Private Sub AktuellenEintragBearbeiten()
        Dim oFTPServer As Allgemein.FTPServer

        If Not SelectedNode Is Nothing Then
            If IstServer(SelectedNode.Tag) Then
                oFTPServer = CType(SelectedNode.Tag, Allgemein.FTPServer)
                RaiseEvent ServerBearbeiten(oFTPServer)
            Else
                ' Any other node, a file or filter entry, goes into inline label editing instead
                ' of a dialog.
                SelectedNode.BeginEdit()
            End If
        End If
    End Sub

    Private Sub FTPPaketeTreeView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            AktuellenEintragLoeschen()
        ElseIf e.KeyCode = Windows.Forms.Keys.F2 Then
            AktuellenEintragBearbeiten()
        End If
    End Sub

    Private Sub FTPPaketeTreeView_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles MyBase.BeforeLabelEdit
        If Not e.Node Is Nothing Then
            If IstServer(e.Node.Tag) Then
                ' Server names are changed only through the server dialog, so inline editing is
                ' refused for server nodes.
                e.CancelEdit = True
            End If
        End If
    End Sub

    Private Sub FTPPaketeTreeView_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles MyBase.AfterLabelEdit
        Dim oEintrag As Allgemein.BackupVorlageEintrag

        ' The edit is always cancelled, so the control never changes the label itself. The handler
        ' decides on the new name and updates the node's text through EintragAktualisieren.
        ' e.Label is Nothing when the user aborts the edit.
        e.CancelEdit = True
        If Not e.Node Is Nothing Then
            If TypeOf e.Node.Tag Is Allgemein.BackupVorlageEintrag Then
                oEintrag = CType(e.Node.Tag, Allgemein.BackupVorlageEintrag)
                RaiseEvent NeueBezeichnung(oEintrag, e.Label)
            End If
        End If
    End Sub

    Private Sub FTPPaketeTreeView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        Dim oPoint As Drawing.Point
        Dim oNode As Windows.Forms.TreeNode
        Dim oFTPServer As Allgemein.FTPServer
        Dim oEintrag As Allgemein.BackupVorlageEintrag

        ' The node is found from the mouse position and selected before the event is raised, so
        ' AktuellerEintrag refers to the node that was double-clicked.
        oPoint = PointToClient(MousePosition)
        oNode = GetNodeAt(oPoint)
        If Not oNode Is Nothing Then
            If IstServer(oNode.Tag) Then
                SelectedNode = oNode
                oFTPServer = CType(oNode.Tag, Allgemein.FTPServer)
                RaiseEvent ServerBearbeiten(oFTPServer)
            ElseIf IstDatei(oNode.Tag) Then
                SelectedNode = oNode
                oEintrag = CType(oNode.Tag, Allgemein.BackupVorlageEintrag)
                RaiseEvent EintragBearbeiten(oEintrag)
            End If
        End If
    End Sub

    Private Sub FTPPaketeTreeView_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles MyBase.BeforeCollapse
        ' Cancelling every collapse keeps the whole tree expanded.
        e.Cancel = True
    End Sub

    Public Sub EintragHinzufuegen(ByVal oFTPServer As Allgemein.FTPServer, ByVal oEintrag As Allgemein.BackupVorlageEintrag)
        Dim oServerNode As Windows.Forms.TreeNode
        Dim oNode As Windows.Forms.TreeNode

        oServerNode = EintragSuchen(oFTPServer)
        If Not oServerNode Is Nothing Then
            oNode = New Windows.Forms.TreeNode
            EintragAktualisieren(oNode, oEintrag)
            ' The new node is added as the last child of the server node.
            oServerNode.Nodes.Add(oNode)
        End If
    End Sub

    ''' <summary>
    ''' Only this server's subtree is rebuilt, so other packages keep their nodes. Nothing happens
    ''' if the server has no node.
    ''' </summary>
    Public Sub PaketNeuAnzeigen(ByVal oFTPPaket As Allgemein.FTPPaket)
        Dim oServerNode As Windows.Forms.TreeNode

        oServerNode = EintragSuchen(oFTPPaket.oFTPServer)
        If Not oServerNode Is Nothing Then
            BeginUpdate()
            oServerNode.Nodes.Clear()
            PaketAufbauen(oServerNode, oFTPPaket)
            ExpandAll()
            EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Returns the model object of the selected node, or Nothing when no node is selected.
    ''' </summary>
    Public ReadOnly Property AktuellerEintrag() As Object
        Get
            Dim oEintrag As Object

            oEintrag = Nothing
            If Not SelectedNode Is Nothing Then
                oEintrag = SelectedNode.Tag
            End If

            Return oEintrag
        End Get
    End Property

    Private Sub ContextServerHinzufuegen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ServerHinzufuegen()
    End Sub

    Private Sub ContextLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AktuellenEintragLoeschen()
    End Sub

    Private Sub ContextBearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AktuellenEintragBearbeiten()
    End Sub

    Private Sub ContextServerDurchsuchen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent AktuellenServerDurchsuchen()
    End Sub

    ''' <summary>
    ''' Every item is hidden first and only the wanted ones are shown again. Over empty space only
    ''' the add-server item is visible, and the previous selection stays as it was.
    ''' </summary>
    Private Sub oContextMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles oContextMenu.Popup
        Dim oPoint As Drawing.Point
        Dim oNode As Windows.Forms.TreeNode

        oPoint = PointToClient(MousePosition)
        oNode = GetNodeAt(oPoint)

        ContextMenu.MenuItems(ContextMenuIndex.ServerDurchsuchen).Visible = False
        ContextMenu.MenuItems(ContextMenuIndex.Bearbeiten).Visible = False
        ContextMenu.MenuItems(ContextMenuIndex.Loeschen).Visible = False
        ContextMenu.MenuItems(ContextMenuIndex.ServerHinzufuegen).Visible = True

        If Not oNode Is Nothing Then
            ' Right-clicking selects the node, so the command chosen next works on the node under
            ' the mouse.
            SelectedNode = oNode

            ContextMenu.MenuItems(ContextMenuIndex.ServerDurchsuchen).Visible = True
            ContextMenu.MenuItems(ContextMenuIndex.Bearbeiten).Visible = True
            ContextMenu.MenuItems(ContextMenuIndex.Loeschen).Visible = True
        End If
    End Sub

    Private Sub FTPPaketeTreeView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles MyBase.AfterSelect
        RaiseEvent AktuellerEintragGeaendert()
    End Sub

End Class
