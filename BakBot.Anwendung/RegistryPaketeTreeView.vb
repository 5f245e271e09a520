' A TreeView subclass that edits the registry part of a backup package. Top-level nodes are either
' packages (Tag set) that hold key nodes, or loose keys (Tag Nothing). Initialisieren builds the
' tree from a BackupPaket, and BackupPaketHolen turns it back into one through PaketAusNode.
' Between those calls, the context menu, keyboard, drag-and-drop and label editing change the
' tree. SchluesselVorhanden rejects case-insensitive duplicate names among siblings, and SetzeBild
' picks each node's icon from its Tag and expanded state.
Imports BakBot.Allgemein

Public Class RegistryPaketeTreeView
    Inherits TreeView

    ''' <summary>
    ''' Holds the node under the mouse when the context menu opened, set in oContextMenu_Popup and
    ''' read by ContextSchluessel_Click; Nothing when the menu opened over empty space.
    ''' </summary>
    Private m_oClickedNode As TreeNode

    Public Sub New()
        InitializeComponent()

        ' Image indices follow SetzeBild: 0 is a collapsed package, 1 an expanded package, 2 a
        ' key.
        ImageList = oImageListRegistryPakete
        ImageIndex = 0

        ' The order of these items matters, because oContextMenu_Popup shows and hides items 1
        ' (edit) and 2 (delete) by index.
        ContextMenu.MenuItems.Add(New MenuItem(Allgemein.ResString("CM_RegKey"), AddressOf ContextSchluessel_Click))
        ContextMenu.MenuItems.Add(New MenuItem(Allgemein.ResString("CM_RegEdit"), AddressOf ContextBearbeiten_Click))
        ContextMenu.MenuItems.Add(New MenuItem(Allgemein.ResString("CM_RegDelete"), AddressOf ContextLoeschen_Click))
        ContextMenu.MenuItems.Add(New MenuItem(Allgemein.ResString("CM_RegNew"), AddressOf ContextNeuesPaket_Click))
    End Sub

    Public Sub Initialisieren(ByVal oBackupPaket As Allgemein.BackupPaket)
        Nodes.Clear()

        Dim oRegPaket As RegistryPaket
        Dim oTreeNodePaket As TreeNode
        Dim sSchluessel As String

        For Each oRegPaket In oBackupPaket.oRegistryPakete
            ' A simple package becomes a single top-level key node; any other package becomes a
            ' package node with one child per key, and duplicate keys are dropped by
            ' SchluesselHinzufuegen.
            If oRegPaket.bEinfach Then
                oTreeNodePaket = SchluesselHinzufuegen(Nodes, oRegPaket.sSchluessel)
            Else
                oTreeNodePaket = PaketHinzufuegen(oRegPaket.sName)
                For Each sSchluessel In oRegPaket.oSchluessel
                    SchluesselHinzufuegen(oTreeNodePaket.Nodes, sSchluessel)
                Next
            End If
        Next
    End Sub

    Public Function BackupPaketHolen() As BackupPaket
        Dim oBackupPaket As New BackupPaket
        Dim oTreeNodePaket As TreeNode

        ' Only top-level nodes are visited; PaketAusNode collects a package's children itself and
        ' turns each loose key into a single-key package.
        For Each oTreeNodePaket In Nodes
            oBackupPaket.RegistryPaketHinzufuegen(PaketAusNode(oTreeNodePaket))
        Next

        Return oBackupPaket
    End Function

    Protected Overrides Sub OnBeforeCollapse(ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
        MyBase.OnBeforeCollapse(e)
    End Sub

    Protected Overrides Sub OnBeforeExpand(ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
        MyBase.OnBeforeExpand(e)
    End Sub

    Private Function PaketHinzufuegen(ByVal sName As String) As TreeNode
        Dim oTreeNode As TreeNode
        Dim iIndex As Integer
        Dim oTreeNodeNew As TreeNode

        ' Finds the first loose key so that new packages stay ahead of loose keys: with [PkgA,
        ' KeyX, KeyY], iIndex is 1 and the new package lands between PkgA and KeyX; with no loose
        ' keys it stays -1 and the package is appended.
        iIndex = -1
        For Each oTreeNode In Nodes
            If Not IstPaket(oTreeNode) Then
                iIndex = Nodes.IndexOf(oTreeNode)
                Exit For
            End If
        Next

        oTreeNodeNew = New TreeNode(sName)
        If iIndex = -1 Then
            Nodes.Add(oTreeNodeNew)
        Else
            Nodes.Insert(iIndex, oTreeNodeNew)
        End If

        ' Any non-Nothing Tag marks a package for IstPaket; it must be set before SetzeBild, which
        ' reads it.
        oTreeNodeNew.Tag = "1"
        SetzeBild(oTreeNodeNew)

        Return oTreeNodeNew
    End Function

    ''' <summary>
    ''' Finds the target package by top-level text, ignoring case, and creates a package with that name
    ''' when none matches.
    ''' </summary>
    Public Sub SchluesselHinzufuegen(ByVal sPaket As String, ByVal sSchluessel As String)
        Dim oTreeNode As TreeNode
        Dim oTreeNodePaket As TreeNode = Nothing
        For Each oTreeNode In Nodes
            If IstPaket(oTreeNode) AndAlso oTreeNode.Text.ToUpper = sPaket.ToUpper Then
                oTreeNodePaket = oTreeNode
                Exit For
            End If
        Next

        If oTreeNodePaket Is Nothing Then
            oTreeNodePaket = PaketHinzufuegen(sPaket)
        End If

        ' The key is skipped if the package already has a child with that name in any case.
        SchluesselHinzufuegen(oTreeNodePaket.Nodes, sSchluessel)
    End Sub

    ''' <summary>
    ''' Returns the new node, or Nothing when a sibling already has the same text ignoring case.
    ''' </summary>
    Private Function SchluesselHinzufuegen(ByVal oNodes As TreeNodeCollection, ByVal sName As String) As TreeNode
        Dim oTreeNodeSchluessel As TreeNode = Nothing
        If Not SchluesselVorhanden(oNodes, sName) Then
            oTreeNodeSchluessel = oNodes.Add(sName)
            ' A Nothing Tag is what makes IstPaket treat this node as a key and SetzeBild give it
            ' image 2.
            oTreeNodeSchluessel.Tag = Nothing
            SetzeBild(oTreeNodeSchluessel)
        End If
        Return oTreeNodeSchluessel
    End Function

    ''' <summary>
    ''' Keys always get image 2; packages get 1 while expanded and 0 while collapsed, so this has to
    ''' run again after every expand or collapse.
    ''' </summary>
    Private Sub SetzeBild(ByVal oTreeNode As TreeNode)
        If oTreeNode.Tag Is Nothing Then
            oTreeNode.ImageIndex = 2
            oTreeNode.SelectedImageIndex = 2
        Else
            If oTreeNode.IsExpanded Then
                oTreeNode.ImageIndex = 1
                oTreeNode.SelectedImageIndex = 1
            Else
                oTreeNode.ImageIndex = 0
                oTreeNode.SelectedImageIndex = 0
            End If
        End If
    End Sub

#Region "Drag & Drop"

    Private Sub RegistryPaketeTreeView_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterCollapse
        SetzeBild(e.Node)
    End Sub

    Private Sub RegistryPaketeTreeView_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterExpand
        SetzeBild(e.Node)
    End Sub

    Private Sub RegistryPaketeTreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Accepts whatever the source allows; DragOver then narrows the effect to Copy or Move.
        e.Effect = e.AllowedEffect
    End Sub

    Private Sub RegistryPaketeTreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Cursorposition entsprechend Controlposition umändern
        Dim pt As Point
        ' e.X and e.Y are screen coordinates, so they are mapped to the control before the hit
        ' test.
        pt = Me.PointToClient(New Point(e.X, e.Y))
        ' Tree nach der DropPoint-Node durchsuchen
        Dim oNodeOver As TreeNode = Me.GetNodeAt(pt)
        ' Die Node, welche verschoben werden soll auslesen
        Dim DropNode As TreeNode = CType(e.Data.GetData(GetType(System.Windows.Forms.TreeNode)), TreeNode)
        ' Überprüfen ob die Node nicht auf sich selbst gezogen wird
        If DropNode IsNot Nothing AndAlso DropNode.Equals(oNodeOver) = False Then
            Dim oNodes As TreeNodeCollection
            ' Chooses the target list: empty space gives the top level, a package gives its
            ' children, a top-level key gives the top level, and a key inside a package gives that
            ' package's children.
            If oNodeOver Is Nothing Then
                oNodes = Nodes
            Else
                If IstPaket(oNodeOver) Then
                    oNodes = oNodeOver.Nodes
                ElseIf oNodeOver.Parent Is Nothing Then
                    oNodes = Nodes
                Else
                    oNodes = oNodeOver.Parent.Nodes
                End If
            End If

            ' A drop is ignored if the target already has that text, for example when a key is
            ' dropped on a sibling in its own package, because the target list is the one it
            ' already sits in.
            If SchluesselVorhanden(oNodes, DropNode.Text) = False Then
                ' Alte Node löschen und bei der neuen DropPoint einsetzen
                If e.Effect = DragDropEffects.Move Then
                    ' The parent is collapsed while it still has a child, so that AfterCollapse
                    ' resets its icon to the closed one.
                    If (DropNode.Parent IsNot Nothing AndAlso DropNode.Parent.GetNodeCount(False) = 1) Then
                        DropNode.Parent.Collapse()
                    End If
                    ' A TreeNode can sit in only one collection, so it has to be removed before it
                    ' is added elsewhere.
                    DropNode.Remove()
                    oNodes.Add(DropNode)
                ElseIf e.Effect = DragDropEffects.Copy Then
                    ' Clone copies the node's text, Tag and children, so the copy stays a key
                    ' node.
                    oNodes.Add(CType(DropNode.Clone(), TreeNode))
                End If
                If oNodeOver IsNot Nothing Then
                    oNodeOver.Expand()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks up node2's parents and returns True if node1 is one of its ancestors, or False on
    ''' reaching a root.
    ''' </summary>
    Private Function ContainsNode(ByVal node1 As TreeNode, ByVal node2 As TreeNode) As Boolean
        ' Überprüfen ob node2 auf node1 gezogen wird
        If node2.Parent Is Nothing Then
            Return False
        End If
        If (node2.Parent.Equals(node1)) Then
            Return True
        End If
        Return ContainsNode(node1, node2.Parent)
    End Function

    Private Function IstPaket(ByVal oTreeNode As TreeNode) As Boolean
        Return oTreeNode.Tag IsNot Nothing
    End Function

    Private Sub RegistryPaketeTreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles Me.ItemDrag
        If e.Button = MouseButtons.Left Then
            If e.Item.GetType() Is (GetType(TreeNode)) Then
                ' Überprüfen ob der UserNode der Gezogen wird nicht zu weit oben steht
                If (IstPaket(CType(e.Item, TreeNode)) = False) Then
                    ' Move Node bei DragDrop
                    DoDragDrop(e.Item, DragDropEffects.Move Or DragDropEffects.Copy)
                End If
            End If
        End If
    End Sub

    Private Sub RegistryPaketeTreeView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        ' Cursorposition entsprechend Controlposition umändern
        Dim pt As Point = Me.PointToClient(New Point(e.X, e.Y))
        ' Tree nach der DragOver-Node durchsuchen
        Me.SelectedNode = Me.GetNodeAt(pt)

        ' In DragEventArgs.KeyState, bit 8 is the Ctrl key, so holding Ctrl copies and anything
        ' else moves.
        If (e.KeyState And 8) = 8 Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.Move
        End If
    End Sub

#End Region

    Private Sub RegistryPaketeTreeView_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles Me.AfterLabelEdit
        Dim oNodes As TreeNodeCollection
        ' Label is Nothing when the edit was cancelled or left unchanged. The node itself is among
        ' the siblings checked, so renaming "Abc" to "ABC" is also cancelled.
        If e.Label IsNot Nothing Then
            If e.Node.Parent Is Nothing Then
                oNodes = Nodes
            Else
                oNodes = e.Node.Parent.Nodes
            End If
            ' Checken, dass der neue Name noch nicht existiert
            If SchluesselVorhanden(oNodes, e.Label) Then
                e.CancelEdit = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A linear, case-insensitive scan of the direct children only; nested keys are not searched.
    ''' </summary>
    Private Function SchluesselVorhanden(ByVal oNodes As TreeNodeCollection, ByVal sSchluessel As String) As Boolean
        Dim oTreeNode As TreeNode
        Dim sSchluesselGross As String = sSchluessel.ToUpper
        For Each oTreeNode In oNodes
            If oTreeNode.Text.ToUpper = sSchluesselGross Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub NeuesPaket(ByVal sName As String)
        Dim iIndex As Integer

        ' Names are checked against all top-level nodes, loose keys included.
        If SchluesselVorhanden(Nodes, sName) = False Then
            PaketHinzufuegen(sName)
        Else
            ' Numbering starts at 2: if "Neu" and "Neu (2)" exist, "Neu (2)" is found taken and
            ' "Neu (3)" is added.
            iIndex = 2
            Do
                Dim sSchluessel As String = String.Format("{0} ({1})", sName, iIndex)
                ' Checken, dass der neue Name noch nicht existiert
                If SchluesselVorhanden(Nodes, sSchluessel) = False Then
                    PaketHinzufuegen(sSchluessel)
                    Exit Do
                End If
                iIndex = iIndex + 1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Adds a loose top-level key; if the name already exists at top level, nothing happens.
    ''' </summary>
    Public Sub SchluesselHinzufuegen(ByVal sName As String)
        SchluesselHinzufuegen(Nodes, sName)
    End Sub

    ''' <summary>
    ''' Returns Nothing for Nothing. A selected key inside a package yields a single-key package,
    ''' not its parent package.
    ''' </summary>
    Private Function PaketAusNode(ByVal oTreeNode As TreeNode) As RegistryPaket
        Dim oPaket As RegistryPaket = Nothing
        Dim oTreeNodeSchluessel As TreeNode

        If oTreeNode IsNot Nothing Then
            If IstPaket(oTreeNode) = True Then
                oPaket = New RegistryPaket()
                oPaket.sName = oTreeNode.Text

                For Each oTreeNodeSchluessel In oTreeNode.Nodes
                    oPaket.SchluesselHinzufuegen(oTreeNodeSchluessel.Text)
                Next
            Else
                oPaket = New RegistryPaket(oTreeNode.Text)
            End If
        End If

        Return oPaket
    End Function

    Public Function AktuellesPaketHolen() As RegistryPaket
        Dim oPaket As RegistryPaket = Nothing
        If Me.SelectedNode IsNot Nothing Then
            oPaket = PaketAusNode(Me.SelectedNode)
        End If

        Return oPaket
    End Function

    Public Sub AktuellesPaketLoeschen()
        If Me.SelectedNode IsNot Nothing Then
            ' Removes the node together with its subtree, so deleting a package deletes all its
            ' keys.
            Me.SelectedNode.Remove()
        End If
    End Sub

    Public Sub AktuellesPaketBearbeiten()
        If Me.SelectedNode IsNot Nothing Then
            ' The new name is checked in RegistryPaketeTreeView_AfterLabelEdit, which cancels
            ' duplicates.
            Me.SelectedNode.BeginEdit()
        End If
    End Sub

    ''' <summary>
    ''' Selecting the node under the mouse matters because Edit and Delete act on SelectedNode, not
    ''' on m_oClickedNode.
    ''' </summary>
    Private Sub oContextMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles oContextMenu.Popup
        Dim pt As Point = Me.PointToClient(Control.MousePosition)
        Dim oTreeNode As TreeNode = Me.GetNodeAt(pt)
        m_oClickedNode = oTreeNode

        If oTreeNode Is Nothing Then
            ContextMenu.MenuItems(1).Visible = False
            ContextMenu.MenuItems(2).Visible = False
        Else
            Me.SelectedNode = oTreeNode
            ContextMenu.MenuItems(1).Visible = True
            ContextMenu.MenuItems(2).Visible = True
        End If
    End Sub

    Private Sub ContextLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AktuellesPaketLoeschen()
    End Sub

    Public Sub NeuesPaket()
        ' The default name comes from resources, and NeuesPaket(String) numbers it when it is
        ' already taken.
        NeuesPaket(Allgemein.ResString("RegNewPackageName"))
    End Sub

    Private Sub ContextNeuesPaket_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        NeuesPaket()
    End Sub

    Private Sub ContextSchluessel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Resolves the target: a clicked package is used as is, a key inside a package gives its
        ' parent, and a top-level key or empty space gives Nothing, which adds a loose top-level
        ' key.
        Dim oTreeNodePaket As TreeNode = m_oClickedNode
        If oTreeNodePaket IsNot Nothing AndAlso IstPaket(oTreeNodePaket) = False Then
            If oTreeNodePaket.Parent Is Nothing Then
                oTreeNodePaket = Nothing
            Else
                oTreeNodePaket = oTreeNodePaket.Parent
            End If
        End If

        Dim sSchluessel As String = frmRegistry.RegistryKeyHolen(Me.FindForm, False)
        ' A zero-length result from the dialog adds nothing.
        If sSchluessel.Length > 0 Then
            If oTreeNodePaket Is Nothing Then
                SchluesselHinzufuegen(sSchluessel)
            Else
                SchluesselHinzufuegen(oTreeNodePaket.Nodes, sSchluessel)
                ' Expanding shows the new key, and AfterExpand switches the package to its open
                ' icon.
                oTreeNodePaket.Expand()
            End If
        End If
    End Sub

    Private Sub ContextBearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AktuellesPaketBearbeiten()
    End Sub

    Private Sub RegistryPaketeTreeView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Delete and F2 match the Delete and Edit menu items and act on the selected node.
        If e.KeyCode = Keys.Delete Then
            AktuellesPaketLoeschen()
        ElseIf e.KeyCode = Keys.F2 Then
            AktuellesPaketBearbeiten()
        End If
    End Sub

End Class
