''' <summary>
''' Shows backup templates as a two-level tree: one root node per template and one child node per
''' entry of that template, each node holding its object in Tag and getting an icon chosen from that
''' object. Initialisieren must be called before the tree shows anything. It fills m_oVorlagen with
''' the Clone of every passed template and then builds or refreshes one root node per stored
''' template through VorlageAktualisieren. Root nodes are matched by name with case ignored, so a
''' template whose name equals an existing node's text reuses that node.
''' </summary>
Public Class BackupVorlagenTreeView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' oImageList must hold at least four images, because SetzeBild assigns image indices 0 to
        ' 3.
        Me.ImageList = oImageList

        'Add any initialization after the InitializeComponent() call

    End Sub

    '----------------------------------------------------------------------------------------------
    '- Gibt Allgemein.BackupVorlagen wieder (Kopie von der übergebenen Collection)
    '----------------------------------------------------------------------------------------------
    Private m_oVorlagen As Allgemein.BackupVorlagen
    '----------------------------------------------------------------------------------------------
    '- Einlesen der übergebenen Vorlagen (Kopie erzeugen von übergebener Collection)
    '----------------------------------------------------------------------------------------------
    Public Sub Initialisieren(ByVal oVorlagen As Allgemein.BackupVorlagen)
        Dim oVorlage As Allgemein.BackupVorlage

        ' A new collection is created on each call, so templates from an earlier call leave
        ' m_oVorlagen, although their root nodes are not removed from the tree here.
        m_oVorlagen = New Allgemein.BackupVorlagen

        For Each oVorlage In oVorlagen
            ' Stores the Clone result rather than the caller's object.
            m_oVorlagen.Add(oVorlage.Clone)
        Next
        ' The tree is built from m_oVorlagen only after all clones exist, so every template Tag
        ' set in VorlageAktualisieren refers to an object held in m_oVorlagen.
        For Each oVorlage In m_oVorlagen
            VorlageAktualisieren(oVorlage)
        Next
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Aktualisiert / Einträgt eine Vorlage
    '----------------------------------------------------------------------------------------------
    Private Sub VorlageAktualisieren(ByVal oVorlage As Allgemein.BackupVorlage)
        Dim oEintrag As Allgemein.BackupVorlageEintrag
        Dim oTNVorlage, tnNode As System.Windows.Forms.TreeNode

        ' Reuses an existing root node by name with case ignored; for example, a template "Daten"
        ' finds a node titled "DATEN", whose text is then replaced by "Daten".
        oTNVorlage = EintragHolen(Me.Nodes, oVorlage.sName)
        If oTNVorlage Is Nothing Then
            oTNVorlage = New System.Windows.Forms.TreeNode
            Me.Nodes.Add(oTNVorlage)
        End If
        ' Children are rebuilt from scratch, so entries no longer in the template disappear and
        ' the child order follows oEintraege.
        oTNVorlage.Nodes.Clear()
        oTNVorlage.Text = oVorlage.sName
        oTNVorlage.Tag = oVorlage
        SetzeBild(oTNVorlage)
        For Each oEintrag In oVorlage.oEintraege
            ' Nodes.Add with a string creates the child with the entry value as text and returns
            ' it, so its Tag and icon can be set next.
            tnNode = oTNVorlage.Nodes.Add(oEintrag.sWert)
            tnNode.Tag = oEintrag
            SetzeBild(tnNode)
        Next
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Setzt das näcstgelegene Symbol, vom Tag ausgehend
    '----------------------------------------------------------------------------------------------
    Private Sub SetzeBild(ByVal oTreeNode As TreeNode)
        ' Templates get image 0, and entries map by type: SQL to 1, Script to 2, Vorlage to 3. Any
        ' other entry type, or a Tag of another kind, leaves the node's image indices unchanged.
        If TypeOf oTreeNode.Tag Is Allgemein.BackupVorlage Then
            oTreeNode.ImageIndex = 0
            oTreeNode.SelectedImageIndex = 0
        ElseIf TypeOf oTreeNode.Tag Is Allgemein.BackupVorlageEintrag Then
            Select Case CType(oTreeNode.Tag, Allgemein.BackupVorlageEintrag).EintragTyp
                Case Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.SQL
                    oTreeNode.ImageIndex = 1
                    oTreeNode.SelectedImageIndex = 1
                Case Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.Script
                    oTreeNode.ImageIndex = 2
                    oTreeNode.SelectedImageIndex = 2
                Case Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.Vorlage
                    oTreeNode.ImageIndex = 3
                    oTreeNode.SelectedImageIndex = 3
            End Select
        End If
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Gibt TreeNode wieder, wenn vorhanden
    '----------------------------------------------------------------------------------------------
    Private Function EintragHolen(ByVal oNodes As TreeNodeCollection, ByVal sEintrag As String) As TreeNode
        Dim oTreeNode As TreeNode
        Dim sEintragGross As String

        ' Both sides are upper-cased so the match ignores case. The first match in collection
        ' order is returned, or Nothing when none matches, including for an empty collection.
        sEintragGross = sEintrag.ToUpper
        For Each oTreeNode In oNodes
            If oTreeNode.Text.ToUpper = sEintragGross Then
                Return oTreeNode
            End If
        Next
        Return Nothing
    End Function
    Private Function EintragVorhanden(ByVal oNodes As System.Windows.Forms.TreeNodeCollection, ByVal sEintrag As String) As Boolean
        ' True exactly when EintragHolen finds a node with that text, case ignored.
        Return Not EintragHolen(oNodes, sEintrag) Is Nothing
    End Function
    '----------------------------------------------------------------------------------------------
    '- Übergibt die Vorlage, die gerade angezeigt wird
    '----------------------------------------------------------------------------------------------
    Private Sub GewaehltenEintragHolen(ByRef oVorlage As Allgemein.BackupVorlage, ByRef oEintrag As Allgemein.BackupVorlageEintrag)
        ' Both outputs start as Nothing. When there is no selection, they stay Nothing; when a
        ' template node is selected, only oVorlage is set.
        oVorlage = Nothing
        oEintrag = Nothing
        If Me.SelectedNode Is Nothing Then
            Exit Sub
        End If
        If TypeOf Me.SelectedNode.Tag Is Allgemein.BackupVorlage Then
            oVorlage = CType(Me.SelectedNode.Tag, Allgemein.BackupVorlage)
            Exit Sub
        End If
        ' For an entry node, TryCast yields Nothing if the Tag is neither kind, and the template
        ' is read from the parent node's Tag. A root node whose Tag is not a template leaves both
        ' outputs Nothing.
        oEintrag = TryCast(Me.SelectedNode.Tag, Allgemein.BackupVorlageEintrag)
        If Not Me.SelectedNode.Parent Is Nothing Then
            oVorlage = TryCast(Me.SelectedNode.Parent.Tag, Allgemein.BackupVorlage)
        End If
    End Sub
End Class
