Partial Class frmBackupVorlagen
    Inherits System.Windows.Forms.Form
#Region " Vom Windows Form Designer generierter Code "

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
    Friend WithEvents btnDateiDatei As System.Windows.Forms.Button
    Friend WithEvents btnDateiOrdner As System.Windows.Forms.Button
    Friend WithEvents grpSicherung As System.Windows.Forms.GroupBox
    Friend WithEvents oVorlagenListView As BackupVorlagenLV
    Friend WithEvents oEintraegeListView As BackupVorlagenEintraegeLV
    Friend WithEvents btnNeueVorlage As System.Windows.Forms.Button
    Friend WithEvents grpAusschluss As System.Windows.Forms.GroupBox
    Friend WithEvents cbxAusschlussmaske As System.Windows.Forms.ComboBox
    Friend WithEvents btnMaske As System.Windows.Forms.Button
    Friend WithEvents btnAusschlussDatei As System.Windows.Forms.Button
    Friend WithEvents btnAusschlussOrdner As System.Windows.Forms.Button
    Friend WithEvents btnRegHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents grpRegistry As System.Windows.Forms.GroupBox
    Friend WithEvents txtEintrag As System.Windows.Forms.TextBox
    Friend WithEvents btnAendern As System.Windows.Forms.Button
    Friend WithEvents btnSystemOrdner As System.Windows.Forms.Button
    Friend WithEvents txtEintragAufgeloest As System.Windows.Forms.TextBox
    Friend WithEvents btnRegistryWert As System.Windows.Forms.Button
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents grpEintraege As System.Windows.Forms.GroupBox
    Friend WithEvents grpVorlagen As System.Windows.Forms.GroupBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents grpEintrag As System.Windows.Forms.GroupBox
    Friend WithEvents lblVariable As System.Windows.Forms.Label
    Friend WithEvents lblWert As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents oHelpProvider As System.Windows.Forms.HelpProvider
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBackupVorlagen))
        Me.btnDateiDatei = New System.Windows.Forms.Button
        Me.btnDateiOrdner = New System.Windows.Forms.Button
        Me.grpSicherung = New System.Windows.Forms.GroupBox
        Me.oVorlagenListView = New BackupVorlagenLV
        Me.oEintraegeListView = New BackupVorlagenEintraegeLV
        Me.btnNeueVorlage = New System.Windows.Forms.Button
        Me.grpAusschluss = New System.Windows.Forms.GroupBox
        Me.cbxAusschlussmaske = New System.Windows.Forms.ComboBox
        Me.btnMaske = New System.Windows.Forms.Button
        Me.btnAusschlussDatei = New System.Windows.Forms.Button
        Me.btnAusschlussOrdner = New System.Windows.Forms.Button
        Me.btnRegHinzufuegen = New System.Windows.Forms.Button
        Me.grpRegistry = New System.Windows.Forms.GroupBox
        Me.txtEintrag = New System.Windows.Forms.TextBox
        Me.btnAendern = New System.Windows.Forms.Button
        Me.btnSystemOrdner = New System.Windows.Forms.Button
        Me.txtEintragAufgeloest = New System.Windows.Forms.TextBox
        Me.btnRegistryWert = New System.Windows.Forms.Button
        Me.btnTest = New System.Windows.Forms.Button
        Me.grpEintraege = New System.Windows.Forms.GroupBox
        Me.grpVorlagen = New System.Windows.Forms.GroupBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.grpEintrag = New System.Windows.Forms.GroupBox
        Me.lblWert = New System.Windows.Forms.Label
        Me.lblVariable = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.oHelpProvider = New System.Windows.Forms.HelpProvider
        Me.grpSicherung.SuspendLayout()
        Me.grpAusschluss.SuspendLayout()
        Me.grpRegistry.SuspendLayout()
        Me.grpEintraege.SuspendLayout()
        Me.grpVorlagen.SuspendLayout()
        Me.grpEintrag.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDateiDatei
        '
        Me.btnDateiDatei.AccessibleDescription = resources.GetString("btnDateiDatei.AccessibleDescription")
        Me.btnDateiDatei.AccessibleName = resources.GetString("btnDateiDatei.AccessibleName")
        Me.btnDateiDatei.Anchor = CType(resources.GetObject("btnDateiDatei.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnDateiDatei.BackgroundImage = CType(resources.GetObject("btnDateiDatei.BackgroundImage"), System.Drawing.Image)
        Me.btnDateiDatei.Dock = CType(resources.GetObject("btnDateiDatei.Dock"), System.Windows.Forms.DockStyle)
        Me.btnDateiDatei.Enabled = CType(resources.GetObject("btnDateiDatei.Enabled"), Boolean)
        Me.btnDateiDatei.FlatStyle = CType(resources.GetObject("btnDateiDatei.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnDateiDatei.Font = CType(resources.GetObject("btnDateiDatei.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnDateiDatei, resources.GetString("btnDateiDatei.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnDateiDatei, CType(resources.GetObject("btnDateiDatei.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnDateiDatei, resources.GetString("btnDateiDatei.HelpString"))
        Me.btnDateiDatei.Image = CType(resources.GetObject("btnDateiDatei.Image"), System.Drawing.Image)
        Me.btnDateiDatei.ImageAlign = CType(resources.GetObject("btnDateiDatei.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnDateiDatei.ImageIndex = CType(resources.GetObject("btnDateiDatei.ImageIndex"), Integer)
        Me.btnDateiDatei.ImeMode = CType(resources.GetObject("btnDateiDatei.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnDateiDatei.Location = CType(resources.GetObject("btnDateiDatei.Location"), System.Drawing.Point)
        Me.btnDateiDatei.Name = "btnDateiDatei"
        Me.btnDateiDatei.RightToLeft = CType(resources.GetObject("btnDateiDatei.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnDateiDatei, CType(resources.GetObject("btnDateiDatei.ShowHelp"), Boolean))
        Me.btnDateiDatei.Size = CType(resources.GetObject("btnDateiDatei.Size"), System.Drawing.Size)
        Me.btnDateiDatei.TabIndex = CType(resources.GetObject("btnDateiDatei.TabIndex"), Integer)
        Me.btnDateiDatei.Text = resources.GetString("btnDateiDatei.Text")
        Me.btnDateiDatei.TextAlign = CType(resources.GetObject("btnDateiDatei.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnDateiDatei.Visible = CType(resources.GetObject("btnDateiDatei.Visible"), Boolean)
        '
        'btnDateiOrdner
        '
        Me.btnDateiOrdner.AccessibleDescription = resources.GetString("btnDateiOrdner.AccessibleDescription")
        Me.btnDateiOrdner.AccessibleName = resources.GetString("btnDateiOrdner.AccessibleName")
        Me.btnDateiOrdner.Anchor = CType(resources.GetObject("btnDateiOrdner.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnDateiOrdner.BackgroundImage = CType(resources.GetObject("btnDateiOrdner.BackgroundImage"), System.Drawing.Image)
        Me.btnDateiOrdner.Dock = CType(resources.GetObject("btnDateiOrdner.Dock"), System.Windows.Forms.DockStyle)
        Me.btnDateiOrdner.Enabled = CType(resources.GetObject("btnDateiOrdner.Enabled"), Boolean)
        Me.btnDateiOrdner.FlatStyle = CType(resources.GetObject("btnDateiOrdner.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnDateiOrdner.Font = CType(resources.GetObject("btnDateiOrdner.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnDateiOrdner, resources.GetString("btnDateiOrdner.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnDateiOrdner, CType(resources.GetObject("btnDateiOrdner.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnDateiOrdner, resources.GetString("btnDateiOrdner.HelpString"))
        Me.btnDateiOrdner.Image = CType(resources.GetObject("btnDateiOrdner.Image"), System.Drawing.Image)
        Me.btnDateiOrdner.ImageAlign = CType(resources.GetObject("btnDateiOrdner.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnDateiOrdner.ImageIndex = CType(resources.GetObject("btnDateiOrdner.ImageIndex"), Integer)
        Me.btnDateiOrdner.ImeMode = CType(resources.GetObject("btnDateiOrdner.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnDateiOrdner.Location = CType(resources.GetObject("btnDateiOrdner.Location"), System.Drawing.Point)
        Me.btnDateiOrdner.Name = "btnDateiOrdner"
        Me.btnDateiOrdner.RightToLeft = CType(resources.GetObject("btnDateiOrdner.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnDateiOrdner, CType(resources.GetObject("btnDateiOrdner.ShowHelp"), Boolean))
        Me.btnDateiOrdner.Size = CType(resources.GetObject("btnDateiOrdner.Size"), System.Drawing.Size)
        Me.btnDateiOrdner.TabIndex = CType(resources.GetObject("btnDateiOrdner.TabIndex"), Integer)
        Me.btnDateiOrdner.Text = resources.GetString("btnDateiOrdner.Text")
        Me.btnDateiOrdner.TextAlign = CType(resources.GetObject("btnDateiOrdner.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnDateiOrdner.Visible = CType(resources.GetObject("btnDateiOrdner.Visible"), Boolean)
        '
        'grpSicherung
        '
        Me.grpSicherung.AccessibleDescription = resources.GetString("grpSicherung.AccessibleDescription")
        Me.grpSicherung.AccessibleName = resources.GetString("grpSicherung.AccessibleName")
        Me.grpSicherung.Anchor = CType(resources.GetObject("grpSicherung.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpSicherung.BackgroundImage = CType(resources.GetObject("grpSicherung.BackgroundImage"), System.Drawing.Image)
        Me.grpSicherung.Controls.Add(Me.btnDateiDatei)
        Me.grpSicherung.Controls.Add(Me.btnDateiOrdner)
        Me.grpSicherung.Dock = CType(resources.GetObject("grpSicherung.Dock"), System.Windows.Forms.DockStyle)
        Me.grpSicherung.Enabled = CType(resources.GetObject("grpSicherung.Enabled"), Boolean)
        Me.grpSicherung.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpSicherung.Font = CType(resources.GetObject("grpSicherung.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.grpSicherung, resources.GetString("grpSicherung.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.grpSicherung, CType(resources.GetObject("grpSicherung.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.grpSicherung, resources.GetString("grpSicherung.HelpString"))
        Me.grpSicherung.ImeMode = CType(resources.GetObject("grpSicherung.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpSicherung.Location = CType(resources.GetObject("grpSicherung.Location"), System.Drawing.Point)
        Me.grpSicherung.Name = "grpSicherung"
        Me.grpSicherung.RightToLeft = CType(resources.GetObject("grpSicherung.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.grpSicherung, CType(resources.GetObject("grpSicherung.ShowHelp"), Boolean))
        Me.grpSicherung.Size = CType(resources.GetObject("grpSicherung.Size"), System.Drawing.Size)
        Me.grpSicherung.TabIndex = CType(resources.GetObject("grpSicherung.TabIndex"), Integer)
        Me.grpSicherung.TabStop = False
        Me.grpSicherung.Text = resources.GetString("grpSicherung.Text")
        Me.grpSicherung.Visible = CType(resources.GetObject("grpSicherung.Visible"), Boolean)
        '
        'oVorlagenListView
        '
        Me.oVorlagenListView.AccessibleDescription = resources.GetString("oVorlagenListView.AccessibleDescription")
        Me.oVorlagenListView.AccessibleName = resources.GetString("oVorlagenListView.AccessibleName")
        Me.oVorlagenListView.Alignment = CType(resources.GetObject("oVorlagenListView.Alignment"), System.Windows.Forms.ListViewAlignment)
        Me.oVorlagenListView.Anchor = CType(resources.GetObject("oVorlagenListView.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.oVorlagenListView.BackgroundImage = CType(resources.GetObject("oVorlagenListView.BackgroundImage"), System.Drawing.Image)
        Me.oVorlagenListView.Dock = CType(resources.GetObject("oVorlagenListView.Dock"), System.Windows.Forms.DockStyle)
        Me.oVorlagenListView.Enabled = CType(resources.GetObject("oVorlagenListView.Enabled"), Boolean)
        Me.oVorlagenListView.Font = CType(resources.GetObject("oVorlagenListView.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.oVorlagenListView, resources.GetString("oVorlagenListView.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.oVorlagenListView, CType(resources.GetObject("oVorlagenListView.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.oVorlagenListView, resources.GetString("oVorlagenListView.HelpString"))
        Me.oVorlagenListView.ImeMode = CType(resources.GetObject("oVorlagenListView.ImeMode"), System.Windows.Forms.ImeMode)
        Me.oVorlagenListView.LabelWrap = CType(resources.GetObject("oVorlagenListView.LabelWrap"), Boolean)
        Me.oVorlagenListView.Location = CType(resources.GetObject("oVorlagenListView.Location"), System.Drawing.Point)
        Me.oVorlagenListView.Name = "oVorlagenListView"
        Me.oVorlagenListView.RightToLeft = CType(resources.GetObject("oVorlagenListView.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.oVorlagenListView, CType(resources.GetObject("oVorlagenListView.ShowHelp"), Boolean))
        Me.oVorlagenListView.Size = CType(resources.GetObject("oVorlagenListView.Size"), System.Drawing.Size)
        Me.oVorlagenListView.TabIndex = CType(resources.GetObject("oVorlagenListView.TabIndex"), Integer)
        Me.oVorlagenListView.Text = resources.GetString("oVorlagenListView.Text")
        Me.oVorlagenListView.Visible = CType(resources.GetObject("oVorlagenListView.Visible"), Boolean)
        '
        'oEintraegeListView
        '
        Me.oEintraegeListView.AccessibleDescription = resources.GetString("oEintraegeListView.AccessibleDescription")
        Me.oEintraegeListView.AccessibleName = resources.GetString("oEintraegeListView.AccessibleName")
        Me.oEintraegeListView.Alignment = CType(resources.GetObject("oEintraegeListView.Alignment"), System.Windows.Forms.ListViewAlignment)
        Me.oEintraegeListView.Anchor = CType(resources.GetObject("oEintraegeListView.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.oEintraegeListView.BackgroundImage = CType(resources.GetObject("oEintraegeListView.BackgroundImage"), System.Drawing.Image)
        Me.oEintraegeListView.Dock = CType(resources.GetObject("oEintraegeListView.Dock"), System.Windows.Forms.DockStyle)
        Me.oEintraegeListView.Enabled = CType(resources.GetObject("oEintraegeListView.Enabled"), Boolean)
        Me.oEintraegeListView.Font = CType(resources.GetObject("oEintraegeListView.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.oEintraegeListView, resources.GetString("oEintraegeListView.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.oEintraegeListView, CType(resources.GetObject("oEintraegeListView.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.oEintraegeListView, resources.GetString("oEintraegeListView.HelpString"))
        Me.oEintraegeListView.ImeMode = CType(resources.GetObject("oEintraegeListView.ImeMode"), System.Windows.Forms.ImeMode)
        Me.oEintraegeListView.LabelWrap = CType(resources.GetObject("oEintraegeListView.LabelWrap"), Boolean)
        Me.oEintraegeListView.Location = CType(resources.GetObject("oEintraegeListView.Location"), System.Drawing.Point)
        Me.oEintraegeListView.Name = "oEintraegeListView"
        Me.oEintraegeListView.RightToLeft = CType(resources.GetObject("oEintraegeListView.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.oEintraegeListView, CType(resources.GetObject("oEintraegeListView.ShowHelp"), Boolean))
        Me.oEintraegeListView.Size = CType(resources.GetObject("oEintraegeListView.Size"), System.Drawing.Size)
        Me.oEintraegeListView.TabIndex = CType(resources.GetObject("oEintraegeListView.TabIndex"), Integer)
        Me.oEintraegeListView.Text = resources.GetString("oEintraegeListView.Text")
        Me.oEintraegeListView.Visible = CType(resources.GetObject("oEintraegeListView.Visible"), Boolean)
        '
        'btnNeueVorlage
        '
        Me.btnNeueVorlage.AccessibleDescription = resources.GetString("btnNeueVorlage.AccessibleDescription")
        Me.btnNeueVorlage.AccessibleName = resources.GetString("btnNeueVorlage.AccessibleName")
        Me.btnNeueVorlage.Anchor = CType(resources.GetObject("btnNeueVorlage.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnNeueVorlage.BackgroundImage = CType(resources.GetObject("btnNeueVorlage.BackgroundImage"), System.Drawing.Image)
        Me.btnNeueVorlage.Dock = CType(resources.GetObject("btnNeueVorlage.Dock"), System.Windows.Forms.DockStyle)
        Me.btnNeueVorlage.Enabled = CType(resources.GetObject("btnNeueVorlage.Enabled"), Boolean)
        Me.btnNeueVorlage.FlatStyle = CType(resources.GetObject("btnNeueVorlage.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnNeueVorlage.Font = CType(resources.GetObject("btnNeueVorlage.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnNeueVorlage, resources.GetString("btnNeueVorlage.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnNeueVorlage, CType(resources.GetObject("btnNeueVorlage.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnNeueVorlage, resources.GetString("btnNeueVorlage.HelpString"))
        Me.btnNeueVorlage.Image = CType(resources.GetObject("btnNeueVorlage.Image"), System.Drawing.Image)
        Me.btnNeueVorlage.ImageAlign = CType(resources.GetObject("btnNeueVorlage.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnNeueVorlage.ImageIndex = CType(resources.GetObject("btnNeueVorlage.ImageIndex"), Integer)
        Me.btnNeueVorlage.ImeMode = CType(resources.GetObject("btnNeueVorlage.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnNeueVorlage.Location = CType(resources.GetObject("btnNeueVorlage.Location"), System.Drawing.Point)
        Me.btnNeueVorlage.Name = "btnNeueVorlage"
        Me.btnNeueVorlage.RightToLeft = CType(resources.GetObject("btnNeueVorlage.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnNeueVorlage, CType(resources.GetObject("btnNeueVorlage.ShowHelp"), Boolean))
        Me.btnNeueVorlage.Size = CType(resources.GetObject("btnNeueVorlage.Size"), System.Drawing.Size)
        Me.btnNeueVorlage.TabIndex = CType(resources.GetObject("btnNeueVorlage.TabIndex"), Integer)
        Me.btnNeueVorlage.Text = resources.GetString("btnNeueVorlage.Text")
        Me.btnNeueVorlage.TextAlign = CType(resources.GetObject("btnNeueVorlage.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnNeueVorlage.Visible = CType(resources.GetObject("btnNeueVorlage.Visible"), Boolean)
        '
        'grpAusschluss
        '
        Me.grpAusschluss.AccessibleDescription = resources.GetString("grpAusschluss.AccessibleDescription")
        Me.grpAusschluss.AccessibleName = resources.GetString("grpAusschluss.AccessibleName")
        Me.grpAusschluss.Anchor = CType(resources.GetObject("grpAusschluss.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpAusschluss.BackgroundImage = CType(resources.GetObject("grpAusschluss.BackgroundImage"), System.Drawing.Image)
        Me.grpAusschluss.Controls.Add(Me.cbxAusschlussmaske)
        Me.grpAusschluss.Controls.Add(Me.btnMaske)
        Me.grpAusschluss.Controls.Add(Me.btnAusschlussDatei)
        Me.grpAusschluss.Controls.Add(Me.btnAusschlussOrdner)
        Me.grpAusschluss.Dock = CType(resources.GetObject("grpAusschluss.Dock"), System.Windows.Forms.DockStyle)
        Me.grpAusschluss.Enabled = CType(resources.GetObject("grpAusschluss.Enabled"), Boolean)
        Me.grpAusschluss.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpAusschluss.Font = CType(resources.GetObject("grpAusschluss.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.grpAusschluss, resources.GetString("grpAusschluss.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.grpAusschluss, CType(resources.GetObject("grpAusschluss.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.grpAusschluss, resources.GetString("grpAusschluss.HelpString"))
        Me.grpAusschluss.ImeMode = CType(resources.GetObject("grpAusschluss.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpAusschluss.Location = CType(resources.GetObject("grpAusschluss.Location"), System.Drawing.Point)
        Me.grpAusschluss.Name = "grpAusschluss"
        Me.grpAusschluss.RightToLeft = CType(resources.GetObject("grpAusschluss.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.grpAusschluss, CType(resources.GetObject("grpAusschluss.ShowHelp"), Boolean))
        Me.grpAusschluss.Size = CType(resources.GetObject("grpAusschluss.Size"), System.Drawing.Size)
        Me.grpAusschluss.TabIndex = CType(resources.GetObject("grpAusschluss.TabIndex"), Integer)
        Me.grpAusschluss.TabStop = False
        Me.grpAusschluss.Text = resources.GetString("grpAusschluss.Text")
        Me.grpAusschluss.Visible = CType(resources.GetObject("grpAusschluss.Visible"), Boolean)
        '
        'cbxAusschlussmaske
        '
        Me.cbxAusschlussmaske.AccessibleDescription = resources.GetString("cbxAusschlussmaske.AccessibleDescription")
        Me.cbxAusschlussmaske.AccessibleName = resources.GetString("cbxAusschlussmaske.AccessibleName")
        Me.cbxAusschlussmaske.Anchor = CType(resources.GetObject("cbxAusschlussmaske.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cbxAusschlussmaske.BackgroundImage = CType(resources.GetObject("cbxAusschlussmaske.BackgroundImage"), System.Drawing.Image)
        Me.cbxAusschlussmaske.Dock = CType(resources.GetObject("cbxAusschlussmaske.Dock"), System.Windows.Forms.DockStyle)
        Me.cbxAusschlussmaske.Enabled = CType(resources.GetObject("cbxAusschlussmaske.Enabled"), Boolean)
        Me.cbxAusschlussmaske.Font = CType(resources.GetObject("cbxAusschlussmaske.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.cbxAusschlussmaske, resources.GetString("cbxAusschlussmaske.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.cbxAusschlussmaske, CType(resources.GetObject("cbxAusschlussmaske.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.cbxAusschlussmaske, resources.GetString("cbxAusschlussmaske.HelpString"))
        Me.cbxAusschlussmaske.ImeMode = CType(resources.GetObject("cbxAusschlussmaske.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cbxAusschlussmaske.IntegralHeight = CType(resources.GetObject("cbxAusschlussmaske.IntegralHeight"), Boolean)
        Me.cbxAusschlussmaske.ItemHeight = CType(resources.GetObject("cbxAusschlussmaske.ItemHeight"), Integer)
        Me.cbxAusschlussmaske.Location = CType(resources.GetObject("cbxAusschlussmaske.Location"), System.Drawing.Point)
        Me.cbxAusschlussmaske.MaxDropDownItems = CType(resources.GetObject("cbxAusschlussmaske.MaxDropDownItems"), Integer)
        Me.cbxAusschlussmaske.MaxLength = CType(resources.GetObject("cbxAusschlussmaske.MaxLength"), Integer)
        Me.cbxAusschlussmaske.Name = "cbxAusschlussmaske"
        Me.cbxAusschlussmaske.RightToLeft = CType(resources.GetObject("cbxAusschlussmaske.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.cbxAusschlussmaske, CType(resources.GetObject("cbxAusschlussmaske.ShowHelp"), Boolean))
        Me.cbxAusschlussmaske.Size = CType(resources.GetObject("cbxAusschlussmaske.Size"), System.Drawing.Size)
        Me.cbxAusschlussmaske.TabIndex = CType(resources.GetObject("cbxAusschlussmaske.TabIndex"), Integer)
        Me.cbxAusschlussmaske.Text = resources.GetString("cbxAusschlussmaske.Text")
        Me.cbxAusschlussmaske.Visible = CType(resources.GetObject("cbxAusschlussmaske.Visible"), Boolean)
        '
        'btnMaske
        '
        Me.btnMaske.AccessibleDescription = resources.GetString("btnMaske.AccessibleDescription")
        Me.btnMaske.AccessibleName = resources.GetString("btnMaske.AccessibleName")
        Me.btnMaske.Anchor = CType(resources.GetObject("btnMaske.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnMaske.BackgroundImage = CType(resources.GetObject("btnMaske.BackgroundImage"), System.Drawing.Image)
        Me.btnMaske.Dock = CType(resources.GetObject("btnMaske.Dock"), System.Windows.Forms.DockStyle)
        Me.btnMaske.Enabled = CType(resources.GetObject("btnMaske.Enabled"), Boolean)
        Me.btnMaske.FlatStyle = CType(resources.GetObject("btnMaske.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnMaske.Font = CType(resources.GetObject("btnMaske.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnMaske, resources.GetString("btnMaske.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnMaske, CType(resources.GetObject("btnMaske.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnMaske, resources.GetString("btnMaske.HelpString"))
        Me.btnMaske.Image = CType(resources.GetObject("btnMaske.Image"), System.Drawing.Image)
        Me.btnMaske.ImageAlign = CType(resources.GetObject("btnMaske.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnMaske.ImageIndex = CType(resources.GetObject("btnMaske.ImageIndex"), Integer)
        Me.btnMaske.ImeMode = CType(resources.GetObject("btnMaske.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnMaske.Location = CType(resources.GetObject("btnMaske.Location"), System.Drawing.Point)
        Me.btnMaske.Name = "btnMaske"
        Me.btnMaske.RightToLeft = CType(resources.GetObject("btnMaske.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnMaske, CType(resources.GetObject("btnMaske.ShowHelp"), Boolean))
        Me.btnMaske.Size = CType(resources.GetObject("btnMaske.Size"), System.Drawing.Size)
        Me.btnMaske.TabIndex = CType(resources.GetObject("btnMaske.TabIndex"), Integer)
        Me.btnMaske.Text = resources.GetString("btnMaske.Text")
        Me.btnMaske.TextAlign = CType(resources.GetObject("btnMaske.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnMaske.Visible = CType(resources.GetObject("btnMaske.Visible"), Boolean)
        '
        'btnAusschlussDatei
        '
        Me.btnAusschlussDatei.AccessibleDescription = resources.GetString("btnAusschlussDatei.AccessibleDescription")
        Me.btnAusschlussDatei.AccessibleName = resources.GetString("btnAusschlussDatei.AccessibleName")
        Me.btnAusschlussDatei.Anchor = CType(resources.GetObject("btnAusschlussDatei.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnAusschlussDatei.BackgroundImage = CType(resources.GetObject("btnAusschlussDatei.BackgroundImage"), System.Drawing.Image)
        Me.btnAusschlussDatei.Dock = CType(resources.GetObject("btnAusschlussDatei.Dock"), System.Windows.Forms.DockStyle)
        Me.btnAusschlussDatei.Enabled = CType(resources.GetObject("btnAusschlussDatei.Enabled"), Boolean)
        Me.btnAusschlussDatei.FlatStyle = CType(resources.GetObject("btnAusschlussDatei.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnAusschlussDatei.Font = CType(resources.GetObject("btnAusschlussDatei.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnAusschlussDatei, resources.GetString("btnAusschlussDatei.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnAusschlussDatei, CType(resources.GetObject("btnAusschlussDatei.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnAusschlussDatei, resources.GetString("btnAusschlussDatei.HelpString"))
        Me.btnAusschlussDatei.Image = CType(resources.GetObject("btnAusschlussDatei.Image"), System.Drawing.Image)
        Me.btnAusschlussDatei.ImageAlign = CType(resources.GetObject("btnAusschlussDatei.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnAusschlussDatei.ImageIndex = CType(resources.GetObject("btnAusschlussDatei.ImageIndex"), Integer)
        Me.btnAusschlussDatei.ImeMode = CType(resources.GetObject("btnAusschlussDatei.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnAusschlussDatei.Location = CType(resources.GetObject("btnAusschlussDatei.Location"), System.Drawing.Point)
        Me.btnAusschlussDatei.Name = "btnAusschlussDatei"
        Me.btnAusschlussDatei.RightToLeft = CType(resources.GetObject("btnAusschlussDatei.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnAusschlussDatei, CType(resources.GetObject("btnAusschlussDatei.ShowHelp"), Boolean))
        Me.btnAusschlussDatei.Size = CType(resources.GetObject("btnAusschlussDatei.Size"), System.Drawing.Size)
        Me.btnAusschlussDatei.TabIndex = CType(resources.GetObject("btnAusschlussDatei.TabIndex"), Integer)
        Me.btnAusschlussDatei.Text = resources.GetString("btnAusschlussDatei.Text")
        Me.btnAusschlussDatei.TextAlign = CType(resources.GetObject("btnAusschlussDatei.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnAusschlussDatei.Visible = CType(resources.GetObject("btnAusschlussDatei.Visible"), Boolean)
        '
        'btnAusschlussOrdner
        '
        Me.btnAusschlussOrdner.AccessibleDescription = resources.GetString("btnAusschlussOrdner.AccessibleDescription")
        Me.btnAusschlussOrdner.AccessibleName = resources.GetString("btnAusschlussOrdner.AccessibleName")
        Me.btnAusschlussOrdner.Anchor = CType(resources.GetObject("btnAusschlussOrdner.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnAusschlussOrdner.BackgroundImage = CType(resources.GetObject("btnAusschlussOrdner.BackgroundImage"), System.Drawing.Image)
        Me.btnAusschlussOrdner.Dock = CType(resources.GetObject("btnAusschlussOrdner.Dock"), System.Windows.Forms.DockStyle)
        Me.btnAusschlussOrdner.Enabled = CType(resources.GetObject("btnAusschlussOrdner.Enabled"), Boolean)
        Me.btnAusschlussOrdner.FlatStyle = CType(resources.GetObject("btnAusschlussOrdner.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnAusschlussOrdner.Font = CType(resources.GetObject("btnAusschlussOrdner.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnAusschlussOrdner, resources.GetString("btnAusschlussOrdner.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnAusschlussOrdner, CType(resources.GetObject("btnAusschlussOrdner.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnAusschlussOrdner, resources.GetString("btnAusschlussOrdner.HelpString"))
        Me.btnAusschlussOrdner.Image = CType(resources.GetObject("btnAusschlussOrdner.Image"), System.Drawing.Image)
        Me.btnAusschlussOrdner.ImageAlign = CType(resources.GetObject("btnAusschlussOrdner.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnAusschlussOrdner.ImageIndex = CType(resources.GetObject("btnAusschlussOrdner.ImageIndex"), Integer)
        Me.btnAusschlussOrdner.ImeMode = CType(resources.GetObject("btnAusschlussOrdner.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnAusschlussOrdner.Location = CType(resources.GetObject("btnAusschlussOrdner.Location"), System.Drawing.Point)
        Me.btnAusschlussOrdner.Name = "btnAusschlussOrdner"
        Me.btnAusschlussOrdner.RightToLeft = CType(resources.GetObject("btnAusschlussOrdner.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnAusschlussOrdner, CType(resources.GetObject("btnAusschlussOrdner.ShowHelp"), Boolean))
        Me.btnAusschlussOrdner.Size = CType(resources.GetObject("btnAusschlussOrdner.Size"), System.Drawing.Size)
        Me.btnAusschlussOrdner.TabIndex = CType(resources.GetObject("btnAusschlussOrdner.TabIndex"), Integer)
        Me.btnAusschlussOrdner.Text = resources.GetString("btnAusschlussOrdner.Text")
        Me.btnAusschlussOrdner.TextAlign = CType(resources.GetObject("btnAusschlussOrdner.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnAusschlussOrdner.Visible = CType(resources.GetObject("btnAusschlussOrdner.Visible"), Boolean)
        '
        'btnRegHinzufuegen
        '
        Me.btnRegHinzufuegen.AccessibleDescription = resources.GetString("btnRegHinzufuegen.AccessibleDescription")
        Me.btnRegHinzufuegen.AccessibleName = resources.GetString("btnRegHinzufuegen.AccessibleName")
        Me.btnRegHinzufuegen.Anchor = CType(resources.GetObject("btnRegHinzufuegen.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnRegHinzufuegen.BackgroundImage = CType(resources.GetObject("btnRegHinzufuegen.BackgroundImage"), System.Drawing.Image)
        Me.btnRegHinzufuegen.Dock = CType(resources.GetObject("btnRegHinzufuegen.Dock"), System.Windows.Forms.DockStyle)
        Me.btnRegHinzufuegen.Enabled = CType(resources.GetObject("btnRegHinzufuegen.Enabled"), Boolean)
        Me.btnRegHinzufuegen.FlatStyle = CType(resources.GetObject("btnRegHinzufuegen.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnRegHinzufuegen.Font = CType(resources.GetObject("btnRegHinzufuegen.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnRegHinzufuegen, resources.GetString("btnRegHinzufuegen.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnRegHinzufuegen, CType(resources.GetObject("btnRegHinzufuegen.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnRegHinzufuegen, resources.GetString("btnRegHinzufuegen.HelpString"))
        Me.btnRegHinzufuegen.Image = CType(resources.GetObject("btnRegHinzufuegen.Image"), System.Drawing.Image)
        Me.btnRegHinzufuegen.ImageAlign = CType(resources.GetObject("btnRegHinzufuegen.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnRegHinzufuegen.ImageIndex = CType(resources.GetObject("btnRegHinzufuegen.ImageIndex"), Integer)
        Me.btnRegHinzufuegen.ImeMode = CType(resources.GetObject("btnRegHinzufuegen.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnRegHinzufuegen.Location = CType(resources.GetObject("btnRegHinzufuegen.Location"), System.Drawing.Point)
        Me.btnRegHinzufuegen.Name = "btnRegHinzufuegen"
        Me.btnRegHinzufuegen.RightToLeft = CType(resources.GetObject("btnRegHinzufuegen.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnRegHinzufuegen, CType(resources.GetObject("btnRegHinzufuegen.ShowHelp"), Boolean))
        Me.btnRegHinzufuegen.Size = CType(resources.GetObject("btnRegHinzufuegen.Size"), System.Drawing.Size)
        Me.btnRegHinzufuegen.TabIndex = CType(resources.GetObject("btnRegHinzufuegen.TabIndex"), Integer)
        Me.btnRegHinzufuegen.Text = resources.GetString("btnRegHinzufuegen.Text")
        Me.btnRegHinzufuegen.TextAlign = CType(resources.GetObject("btnRegHinzufuegen.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnRegHinzufuegen.Visible = CType(resources.GetObject("btnRegHinzufuegen.Visible"), Boolean)
        '
        'grpRegistry
        '
        Me.grpRegistry.AccessibleDescription = resources.GetString("grpRegistry.AccessibleDescription")
        Me.grpRegistry.AccessibleName = resources.GetString("grpRegistry.AccessibleName")
        Me.grpRegistry.Anchor = CType(resources.GetObject("grpRegistry.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpRegistry.BackgroundImage = CType(resources.GetObject("grpRegistry.BackgroundImage"), System.Drawing.Image)
        Me.grpRegistry.Controls.Add(Me.btnRegHinzufuegen)
        Me.grpRegistry.Dock = CType(resources.GetObject("grpRegistry.Dock"), System.Windows.Forms.DockStyle)
        Me.grpRegistry.Enabled = CType(resources.GetObject("grpRegistry.Enabled"), Boolean)
        Me.grpRegistry.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpRegistry.Font = CType(resources.GetObject("grpRegistry.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.grpRegistry, resources.GetString("grpRegistry.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.grpRegistry, CType(resources.GetObject("grpRegistry.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.grpRegistry, resources.GetString("grpRegistry.HelpString"))
        Me.grpRegistry.ImeMode = CType(resources.GetObject("grpRegistry.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpRegistry.Location = CType(resources.GetObject("grpRegistry.Location"), System.Drawing.Point)
        Me.grpRegistry.Name = "grpRegistry"
        Me.grpRegistry.RightToLeft = CType(resources.GetObject("grpRegistry.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.grpRegistry, CType(resources.GetObject("grpRegistry.ShowHelp"), Boolean))
        Me.grpRegistry.Size = CType(resources.GetObject("grpRegistry.Size"), System.Drawing.Size)
        Me.grpRegistry.TabIndex = CType(resources.GetObject("grpRegistry.TabIndex"), Integer)
        Me.grpRegistry.TabStop = False
        Me.grpRegistry.Text = resources.GetString("grpRegistry.Text")
        Me.grpRegistry.Visible = CType(resources.GetObject("grpRegistry.Visible"), Boolean)
        '
        'txtEintrag
        '
        Me.txtEintrag.AccessibleDescription = resources.GetString("txtEintrag.AccessibleDescription")
        Me.txtEintrag.AccessibleName = resources.GetString("txtEintrag.AccessibleName")
        Me.txtEintrag.Anchor = CType(resources.GetObject("txtEintrag.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtEintrag.AutoSize = CType(resources.GetObject("txtEintrag.AutoSize"), Boolean)
        Me.txtEintrag.BackgroundImage = CType(resources.GetObject("txtEintrag.BackgroundImage"), System.Drawing.Image)
        Me.txtEintrag.Dock = CType(resources.GetObject("txtEintrag.Dock"), System.Windows.Forms.DockStyle)
        Me.txtEintrag.Enabled = CType(resources.GetObject("txtEintrag.Enabled"), Boolean)
        Me.txtEintrag.Font = CType(resources.GetObject("txtEintrag.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.txtEintrag, resources.GetString("txtEintrag.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.txtEintrag, CType(resources.GetObject("txtEintrag.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.txtEintrag, resources.GetString("txtEintrag.HelpString"))
        Me.txtEintrag.ImeMode = CType(resources.GetObject("txtEintrag.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtEintrag.Location = CType(resources.GetObject("txtEintrag.Location"), System.Drawing.Point)
        Me.txtEintrag.MaxLength = CType(resources.GetObject("txtEintrag.MaxLength"), Integer)
        Me.txtEintrag.Multiline = CType(resources.GetObject("txtEintrag.Multiline"), Boolean)
        Me.txtEintrag.Name = "txtEintrag"
        Me.txtEintrag.PasswordChar = CType(resources.GetObject("txtEintrag.PasswordChar"), Char)
        Me.txtEintrag.RightToLeft = CType(resources.GetObject("txtEintrag.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtEintrag.ScrollBars = CType(resources.GetObject("txtEintrag.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.oHelpProvider.SetShowHelp(Me.txtEintrag, CType(resources.GetObject("txtEintrag.ShowHelp"), Boolean))
        Me.txtEintrag.Size = CType(resources.GetObject("txtEintrag.Size"), System.Drawing.Size)
        Me.txtEintrag.TabIndex = CType(resources.GetObject("txtEintrag.TabIndex"), Integer)
        Me.txtEintrag.Text = resources.GetString("txtEintrag.Text")
        Me.txtEintrag.TextAlign = CType(resources.GetObject("txtEintrag.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtEintrag.Visible = CType(resources.GetObject("txtEintrag.Visible"), Boolean)
        Me.txtEintrag.WordWrap = CType(resources.GetObject("txtEintrag.WordWrap"), Boolean)
        '
        'btnAendern
        '
        Me.btnAendern.AccessibleDescription = resources.GetString("btnAendern.AccessibleDescription")
        Me.btnAendern.AccessibleName = resources.GetString("btnAendern.AccessibleName")
        Me.btnAendern.Anchor = CType(resources.GetObject("btnAendern.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnAendern.BackgroundImage = CType(resources.GetObject("btnAendern.BackgroundImage"), System.Drawing.Image)
        Me.btnAendern.Dock = CType(resources.GetObject("btnAendern.Dock"), System.Windows.Forms.DockStyle)
        Me.btnAendern.Enabled = CType(resources.GetObject("btnAendern.Enabled"), Boolean)
        Me.btnAendern.FlatStyle = CType(resources.GetObject("btnAendern.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnAendern.Font = CType(resources.GetObject("btnAendern.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnAendern, resources.GetString("btnAendern.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnAendern, CType(resources.GetObject("btnAendern.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnAendern, resources.GetString("btnAendern.HelpString"))
        Me.btnAendern.Image = CType(resources.GetObject("btnAendern.Image"), System.Drawing.Image)
        Me.btnAendern.ImageAlign = CType(resources.GetObject("btnAendern.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnAendern.ImageIndex = CType(resources.GetObject("btnAendern.ImageIndex"), Integer)
        Me.btnAendern.ImeMode = CType(resources.GetObject("btnAendern.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnAendern.Location = CType(resources.GetObject("btnAendern.Location"), System.Drawing.Point)
        Me.btnAendern.Name = "btnAendern"
        Me.btnAendern.RightToLeft = CType(resources.GetObject("btnAendern.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnAendern, CType(resources.GetObject("btnAendern.ShowHelp"), Boolean))
        Me.btnAendern.Size = CType(resources.GetObject("btnAendern.Size"), System.Drawing.Size)
        Me.btnAendern.TabIndex = CType(resources.GetObject("btnAendern.TabIndex"), Integer)
        Me.btnAendern.Text = resources.GetString("btnAendern.Text")
        Me.btnAendern.TextAlign = CType(resources.GetObject("btnAendern.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnAendern.Visible = CType(resources.GetObject("btnAendern.Visible"), Boolean)
        '
        'btnSystemOrdner
        '
        Me.btnSystemOrdner.AccessibleDescription = resources.GetString("btnSystemOrdner.AccessibleDescription")
        Me.btnSystemOrdner.AccessibleName = resources.GetString("btnSystemOrdner.AccessibleName")
        Me.btnSystemOrdner.Anchor = CType(resources.GetObject("btnSystemOrdner.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnSystemOrdner.BackgroundImage = CType(resources.GetObject("btnSystemOrdner.BackgroundImage"), System.Drawing.Image)
        Me.btnSystemOrdner.Dock = CType(resources.GetObject("btnSystemOrdner.Dock"), System.Windows.Forms.DockStyle)
        Me.btnSystemOrdner.Enabled = CType(resources.GetObject("btnSystemOrdner.Enabled"), Boolean)
        Me.btnSystemOrdner.FlatStyle = CType(resources.GetObject("btnSystemOrdner.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnSystemOrdner.Font = CType(resources.GetObject("btnSystemOrdner.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnSystemOrdner, resources.GetString("btnSystemOrdner.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnSystemOrdner, CType(resources.GetObject("btnSystemOrdner.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnSystemOrdner, resources.GetString("btnSystemOrdner.HelpString"))
        Me.btnSystemOrdner.Image = CType(resources.GetObject("btnSystemOrdner.Image"), System.Drawing.Image)
        Me.btnSystemOrdner.ImageAlign = CType(resources.GetObject("btnSystemOrdner.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnSystemOrdner.ImageIndex = CType(resources.GetObject("btnSystemOrdner.ImageIndex"), Integer)
        Me.btnSystemOrdner.ImeMode = CType(resources.GetObject("btnSystemOrdner.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnSystemOrdner.Location = CType(resources.GetObject("btnSystemOrdner.Location"), System.Drawing.Point)
        Me.btnSystemOrdner.Name = "btnSystemOrdner"
        Me.btnSystemOrdner.RightToLeft = CType(resources.GetObject("btnSystemOrdner.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnSystemOrdner, CType(resources.GetObject("btnSystemOrdner.ShowHelp"), Boolean))
        Me.btnSystemOrdner.Size = CType(resources.GetObject("btnSystemOrdner.Size"), System.Drawing.Size)
        Me.btnSystemOrdner.TabIndex = CType(resources.GetObject("btnSystemOrdner.TabIndex"), Integer)
        Me.btnSystemOrdner.Text = resources.GetString("btnSystemOrdner.Text")
        Me.btnSystemOrdner.TextAlign = CType(resources.GetObject("btnSystemOrdner.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnSystemOrdner.Visible = CType(resources.GetObject("btnSystemOrdner.Visible"), Boolean)
        '
        'txtEintragAufgeloest
        '
        Me.txtEintragAufgeloest.AccessibleDescription = resources.GetString("txtEintragAufgeloest.AccessibleDescription")
        Me.txtEintragAufgeloest.AccessibleName = resources.GetString("txtEintragAufgeloest.AccessibleName")
        Me.txtEintragAufgeloest.Anchor = CType(resources.GetObject("txtEintragAufgeloest.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtEintragAufgeloest.AutoSize = CType(resources.GetObject("txtEintragAufgeloest.AutoSize"), Boolean)
        Me.txtEintragAufgeloest.BackgroundImage = CType(resources.GetObject("txtEintragAufgeloest.BackgroundImage"), System.Drawing.Image)
        Me.txtEintragAufgeloest.Dock = CType(resources.GetObject("txtEintragAufgeloest.Dock"), System.Windows.Forms.DockStyle)
        Me.txtEintragAufgeloest.Enabled = CType(resources.GetObject("txtEintragAufgeloest.Enabled"), Boolean)
        Me.txtEintragAufgeloest.Font = CType(resources.GetObject("txtEintragAufgeloest.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.txtEintragAufgeloest, resources.GetString("txtEintragAufgeloest.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.txtEintragAufgeloest, CType(resources.GetObject("txtEintragAufgeloest.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.txtEintragAufgeloest, resources.GetString("txtEintragAufgeloest.HelpString"))
        Me.txtEintragAufgeloest.ImeMode = CType(resources.GetObject("txtEintragAufgeloest.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtEintragAufgeloest.Location = CType(resources.GetObject("txtEintragAufgeloest.Location"), System.Drawing.Point)
        Me.txtEintragAufgeloest.MaxLength = CType(resources.GetObject("txtEintragAufgeloest.MaxLength"), Integer)
        Me.txtEintragAufgeloest.Multiline = CType(resources.GetObject("txtEintragAufgeloest.Multiline"), Boolean)
        Me.txtEintragAufgeloest.Name = "txtEintragAufgeloest"
        Me.txtEintragAufgeloest.PasswordChar = CType(resources.GetObject("txtEintragAufgeloest.PasswordChar"), Char)
        Me.txtEintragAufgeloest.ReadOnly = True
        Me.txtEintragAufgeloest.RightToLeft = CType(resources.GetObject("txtEintragAufgeloest.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtEintragAufgeloest.ScrollBars = CType(resources.GetObject("txtEintragAufgeloest.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.oHelpProvider.SetShowHelp(Me.txtEintragAufgeloest, CType(resources.GetObject("txtEintragAufgeloest.ShowHelp"), Boolean))
        Me.txtEintragAufgeloest.Size = CType(resources.GetObject("txtEintragAufgeloest.Size"), System.Drawing.Size)
        Me.txtEintragAufgeloest.TabIndex = CType(resources.GetObject("txtEintragAufgeloest.TabIndex"), Integer)
        Me.txtEintragAufgeloest.Text = resources.GetString("txtEintragAufgeloest.Text")
        Me.txtEintragAufgeloest.TextAlign = CType(resources.GetObject("txtEintragAufgeloest.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtEintragAufgeloest.Visible = CType(resources.GetObject("txtEintragAufgeloest.Visible"), Boolean)
        Me.txtEintragAufgeloest.WordWrap = CType(resources.GetObject("txtEintragAufgeloest.WordWrap"), Boolean)
        '
        'btnRegistryWert
        '
        Me.btnRegistryWert.AccessibleDescription = resources.GetString("btnRegistryWert.AccessibleDescription")
        Me.btnRegistryWert.AccessibleName = resources.GetString("btnRegistryWert.AccessibleName")
        Me.btnRegistryWert.Anchor = CType(resources.GetObject("btnRegistryWert.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnRegistryWert.BackgroundImage = CType(resources.GetObject("btnRegistryWert.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistryWert.Dock = CType(resources.GetObject("btnRegistryWert.Dock"), System.Windows.Forms.DockStyle)
        Me.btnRegistryWert.Enabled = CType(resources.GetObject("btnRegistryWert.Enabled"), Boolean)
        Me.btnRegistryWert.FlatStyle = CType(resources.GetObject("btnRegistryWert.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnRegistryWert.Font = CType(resources.GetObject("btnRegistryWert.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnRegistryWert, resources.GetString("btnRegistryWert.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnRegistryWert, CType(resources.GetObject("btnRegistryWert.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnRegistryWert, resources.GetString("btnRegistryWert.HelpString"))
        Me.btnRegistryWert.Image = CType(resources.GetObject("btnRegistryWert.Image"), System.Drawing.Image)
        Me.btnRegistryWert.ImageAlign = CType(resources.GetObject("btnRegistryWert.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnRegistryWert.ImageIndex = CType(resources.GetObject("btnRegistryWert.ImageIndex"), Integer)
        Me.btnRegistryWert.ImeMode = CType(resources.GetObject("btnRegistryWert.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnRegistryWert.Location = CType(resources.GetObject("btnRegistryWert.Location"), System.Drawing.Point)
        Me.btnRegistryWert.Name = "btnRegistryWert"
        Me.btnRegistryWert.RightToLeft = CType(resources.GetObject("btnRegistryWert.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnRegistryWert, CType(resources.GetObject("btnRegistryWert.ShowHelp"), Boolean))
        Me.btnRegistryWert.Size = CType(resources.GetObject("btnRegistryWert.Size"), System.Drawing.Size)
        Me.btnRegistryWert.TabIndex = CType(resources.GetObject("btnRegistryWert.TabIndex"), Integer)
        Me.btnRegistryWert.Text = resources.GetString("btnRegistryWert.Text")
        Me.btnRegistryWert.TextAlign = CType(resources.GetObject("btnRegistryWert.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnRegistryWert.Visible = CType(resources.GetObject("btnRegistryWert.Visible"), Boolean)
        '
        'btnTest
        '
        Me.btnTest.AccessibleDescription = resources.GetString("btnTest.AccessibleDescription")
        Me.btnTest.AccessibleName = resources.GetString("btnTest.AccessibleName")
        Me.btnTest.Anchor = CType(resources.GetObject("btnTest.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnTest.BackgroundImage = CType(resources.GetObject("btnTest.BackgroundImage"), System.Drawing.Image)
        Me.btnTest.Dock = CType(resources.GetObject("btnTest.Dock"), System.Windows.Forms.DockStyle)
        Me.btnTest.Enabled = CType(resources.GetObject("btnTest.Enabled"), Boolean)
        Me.btnTest.FlatStyle = CType(resources.GetObject("btnTest.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnTest.Font = CType(resources.GetObject("btnTest.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnTest, resources.GetString("btnTest.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnTest, CType(resources.GetObject("btnTest.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnTest, resources.GetString("btnTest.HelpString"))
        Me.btnTest.Image = CType(resources.GetObject("btnTest.Image"), System.Drawing.Image)
        Me.btnTest.ImageAlign = CType(resources.GetObject("btnTest.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnTest.ImageIndex = CType(resources.GetObject("btnTest.ImageIndex"), Integer)
        Me.btnTest.ImeMode = CType(resources.GetObject("btnTest.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnTest.Location = CType(resources.GetObject("btnTest.Location"), System.Drawing.Point)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.RightToLeft = CType(resources.GetObject("btnTest.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnTest, CType(resources.GetObject("btnTest.ShowHelp"), Boolean))
        Me.btnTest.Size = CType(resources.GetObject("btnTest.Size"), System.Drawing.Size)
        Me.btnTest.TabIndex = CType(resources.GetObject("btnTest.TabIndex"), Integer)
        Me.btnTest.Text = resources.GetString("btnTest.Text")
        Me.btnTest.TextAlign = CType(resources.GetObject("btnTest.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnTest.Visible = CType(resources.GetObject("btnTest.Visible"), Boolean)
        '
        'grpEintraege
        '
        Me.grpEintraege.AccessibleDescription = resources.GetString("grpEintraege.AccessibleDescription")
        Me.grpEintraege.AccessibleName = resources.GetString("grpEintraege.AccessibleName")
        Me.grpEintraege.Anchor = CType(resources.GetObject("grpEintraege.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpEintraege.BackgroundImage = CType(resources.GetObject("grpEintraege.BackgroundImage"), System.Drawing.Image)
        Me.grpEintraege.Controls.Add(Me.grpSicherung)
        Me.grpEintraege.Controls.Add(Me.grpAusschluss)
        Me.grpEintraege.Controls.Add(Me.grpRegistry)
        Me.grpEintraege.Dock = CType(resources.GetObject("grpEintraege.Dock"), System.Windows.Forms.DockStyle)
        Me.grpEintraege.Enabled = CType(resources.GetObject("grpEintraege.Enabled"), Boolean)
        Me.grpEintraege.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpEintraege.Font = CType(resources.GetObject("grpEintraege.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.grpEintraege, resources.GetString("grpEintraege.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.grpEintraege, CType(resources.GetObject("grpEintraege.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.grpEintraege, resources.GetString("grpEintraege.HelpString"))
        Me.grpEintraege.ImeMode = CType(resources.GetObject("grpEintraege.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpEintraege.Location = CType(resources.GetObject("grpEintraege.Location"), System.Drawing.Point)
        Me.grpEintraege.Name = "grpEintraege"
        Me.grpEintraege.RightToLeft = CType(resources.GetObject("grpEintraege.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.grpEintraege, CType(resources.GetObject("grpEintraege.ShowHelp"), Boolean))
        Me.grpEintraege.Size = CType(resources.GetObject("grpEintraege.Size"), System.Drawing.Size)
        Me.grpEintraege.TabIndex = CType(resources.GetObject("grpEintraege.TabIndex"), Integer)
        Me.grpEintraege.TabStop = False
        Me.grpEintraege.Text = resources.GetString("grpEintraege.Text")
        Me.grpEintraege.Visible = CType(resources.GetObject("grpEintraege.Visible"), Boolean)
        '
        'grpVorlagen
        '
        Me.grpVorlagen.AccessibleDescription = resources.GetString("grpVorlagen.AccessibleDescription")
        Me.grpVorlagen.AccessibleName = resources.GetString("grpVorlagen.AccessibleName")
        Me.grpVorlagen.Anchor = CType(resources.GetObject("grpVorlagen.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpVorlagen.BackgroundImage = CType(resources.GetObject("grpVorlagen.BackgroundImage"), System.Drawing.Image)
        Me.grpVorlagen.Controls.Add(Me.btnImport)
        Me.grpVorlagen.Controls.Add(Me.btnNeueVorlage)
        Me.grpVorlagen.Controls.Add(Me.btnExport)
        Me.grpVorlagen.Dock = CType(resources.GetObject("grpVorlagen.Dock"), System.Windows.Forms.DockStyle)
        Me.grpVorlagen.Enabled = CType(resources.GetObject("grpVorlagen.Enabled"), Boolean)
        Me.grpVorlagen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpVorlagen.Font = CType(resources.GetObject("grpVorlagen.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.grpVorlagen, resources.GetString("grpVorlagen.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.grpVorlagen, CType(resources.GetObject("grpVorlagen.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.grpVorlagen, resources.GetString("grpVorlagen.HelpString"))
        Me.grpVorlagen.ImeMode = CType(resources.GetObject("grpVorlagen.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpVorlagen.Location = CType(resources.GetObject("grpVorlagen.Location"), System.Drawing.Point)
        Me.grpVorlagen.Name = "grpVorlagen"
        Me.grpVorlagen.RightToLeft = CType(resources.GetObject("grpVorlagen.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.grpVorlagen, CType(resources.GetObject("grpVorlagen.ShowHelp"), Boolean))
        Me.grpVorlagen.Size = CType(resources.GetObject("grpVorlagen.Size"), System.Drawing.Size)
        Me.grpVorlagen.TabIndex = CType(resources.GetObject("grpVorlagen.TabIndex"), Integer)
        Me.grpVorlagen.TabStop = False
        Me.grpVorlagen.Text = resources.GetString("grpVorlagen.Text")
        Me.grpVorlagen.Visible = CType(resources.GetObject("grpVorlagen.Visible"), Boolean)
        '
        'btnImport
        '
        Me.btnImport.AccessibleDescription = resources.GetString("btnImport.AccessibleDescription")
        Me.btnImport.AccessibleName = resources.GetString("btnImport.AccessibleName")
        Me.btnImport.Anchor = CType(resources.GetObject("btnImport.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnImport.BackgroundImage = CType(resources.GetObject("btnImport.BackgroundImage"), System.Drawing.Image)
        Me.btnImport.Dock = CType(resources.GetObject("btnImport.Dock"), System.Windows.Forms.DockStyle)
        Me.btnImport.Enabled = CType(resources.GetObject("btnImport.Enabled"), Boolean)
        Me.btnImport.FlatStyle = CType(resources.GetObject("btnImport.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnImport.Font = CType(resources.GetObject("btnImport.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnImport, resources.GetString("btnImport.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnImport, CType(resources.GetObject("btnImport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnImport, resources.GetString("btnImport.HelpString"))
        Me.btnImport.Image = CType(resources.GetObject("btnImport.Image"), System.Drawing.Image)
        Me.btnImport.ImageAlign = CType(resources.GetObject("btnImport.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnImport.ImageIndex = CType(resources.GetObject("btnImport.ImageIndex"), Integer)
        Me.btnImport.ImeMode = CType(resources.GetObject("btnImport.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnImport.Location = CType(resources.GetObject("btnImport.Location"), System.Drawing.Point)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.RightToLeft = CType(resources.GetObject("btnImport.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnImport, CType(resources.GetObject("btnImport.ShowHelp"), Boolean))
        Me.btnImport.Size = CType(resources.GetObject("btnImport.Size"), System.Drawing.Size)
        Me.btnImport.TabIndex = CType(resources.GetObject("btnImport.TabIndex"), Integer)
        Me.btnImport.Text = resources.GetString("btnImport.Text")
        Me.btnImport.TextAlign = CType(resources.GetObject("btnImport.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnImport.Visible = CType(resources.GetObject("btnImport.Visible"), Boolean)
        '
        'btnExport
        '
        Me.btnExport.AccessibleDescription = resources.GetString("btnExport.AccessibleDescription")
        Me.btnExport.AccessibleName = resources.GetString("btnExport.AccessibleName")
        Me.btnExport.Anchor = CType(resources.GetObject("btnExport.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnExport.BackgroundImage = CType(resources.GetObject("btnExport.BackgroundImage"), System.Drawing.Image)
        Me.btnExport.Dock = CType(resources.GetObject("btnExport.Dock"), System.Windows.Forms.DockStyle)
        Me.btnExport.Enabled = CType(resources.GetObject("btnExport.Enabled"), Boolean)
        Me.btnExport.FlatStyle = CType(resources.GetObject("btnExport.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnExport.Font = CType(resources.GetObject("btnExport.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnExport, resources.GetString("btnExport.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnExport, CType(resources.GetObject("btnExport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnExport, resources.GetString("btnExport.HelpString"))
        Me.btnExport.Image = CType(resources.GetObject("btnExport.Image"), System.Drawing.Image)
        Me.btnExport.ImageAlign = CType(resources.GetObject("btnExport.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnExport.ImageIndex = CType(resources.GetObject("btnExport.ImageIndex"), Integer)
        Me.btnExport.ImeMode = CType(resources.GetObject("btnExport.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnExport.Location = CType(resources.GetObject("btnExport.Location"), System.Drawing.Point)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.RightToLeft = CType(resources.GetObject("btnExport.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnExport, CType(resources.GetObject("btnExport.ShowHelp"), Boolean))
        Me.btnExport.Size = CType(resources.GetObject("btnExport.Size"), System.Drawing.Size)
        Me.btnExport.TabIndex = CType(resources.GetObject("btnExport.TabIndex"), Integer)
        Me.btnExport.Text = resources.GetString("btnExport.Text")
        Me.btnExport.TextAlign = CType(resources.GetObject("btnExport.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnExport.Visible = CType(resources.GetObject("btnExport.Visible"), Boolean)
        '
        'grpEintrag
        '
        Me.grpEintrag.AccessibleDescription = resources.GetString("grpEintrag.AccessibleDescription")
        Me.grpEintrag.AccessibleName = resources.GetString("grpEintrag.AccessibleName")
        Me.grpEintrag.Anchor = CType(resources.GetObject("grpEintrag.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpEintrag.BackgroundImage = CType(resources.GetObject("grpEintrag.BackgroundImage"), System.Drawing.Image)
        Me.grpEintrag.Controls.Add(Me.lblWert)
        Me.grpEintrag.Controls.Add(Me.lblVariable)
        Me.grpEintrag.Controls.Add(Me.txtEintrag)
        Me.grpEintrag.Controls.Add(Me.txtEintragAufgeloest)
        Me.grpEintrag.Controls.Add(Me.btnAendern)
        Me.grpEintrag.Controls.Add(Me.btnSystemOrdner)
        Me.grpEintrag.Controls.Add(Me.btnRegistryWert)
        Me.grpEintrag.Dock = CType(resources.GetObject("grpEintrag.Dock"), System.Windows.Forms.DockStyle)
        Me.grpEintrag.Enabled = CType(resources.GetObject("grpEintrag.Enabled"), Boolean)
        Me.grpEintrag.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpEintrag.Font = CType(resources.GetObject("grpEintrag.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.grpEintrag, resources.GetString("grpEintrag.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.grpEintrag, CType(resources.GetObject("grpEintrag.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.grpEintrag, resources.GetString("grpEintrag.HelpString"))
        Me.grpEintrag.ImeMode = CType(resources.GetObject("grpEintrag.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpEintrag.Location = CType(resources.GetObject("grpEintrag.Location"), System.Drawing.Point)
        Me.grpEintrag.Name = "grpEintrag"
        Me.grpEintrag.RightToLeft = CType(resources.GetObject("grpEintrag.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.grpEintrag, CType(resources.GetObject("grpEintrag.ShowHelp"), Boolean))
        Me.grpEintrag.Size = CType(resources.GetObject("grpEintrag.Size"), System.Drawing.Size)
        Me.grpEintrag.TabIndex = CType(resources.GetObject("grpEintrag.TabIndex"), Integer)
        Me.grpEintrag.TabStop = False
        Me.grpEintrag.Text = resources.GetString("grpEintrag.Text")
        Me.grpEintrag.Visible = CType(resources.GetObject("grpEintrag.Visible"), Boolean)
        '
        'lblWert
        '
        Me.lblWert.AccessibleDescription = resources.GetString("lblWert.AccessibleDescription")
        Me.lblWert.AccessibleName = resources.GetString("lblWert.AccessibleName")
        Me.lblWert.Anchor = CType(resources.GetObject("lblWert.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblWert.AutoSize = CType(resources.GetObject("lblWert.AutoSize"), Boolean)
        Me.lblWert.Dock = CType(resources.GetObject("lblWert.Dock"), System.Windows.Forms.DockStyle)
        Me.lblWert.Enabled = CType(resources.GetObject("lblWert.Enabled"), Boolean)
        Me.lblWert.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblWert.Font = CType(resources.GetObject("lblWert.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.lblWert, resources.GetString("lblWert.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.lblWert, CType(resources.GetObject("lblWert.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.lblWert, resources.GetString("lblWert.HelpString"))
        Me.lblWert.Image = CType(resources.GetObject("lblWert.Image"), System.Drawing.Image)
        Me.lblWert.ImageAlign = CType(resources.GetObject("lblWert.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblWert.ImageIndex = CType(resources.GetObject("lblWert.ImageIndex"), Integer)
        Me.lblWert.ImeMode = CType(resources.GetObject("lblWert.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblWert.Location = CType(resources.GetObject("lblWert.Location"), System.Drawing.Point)
        Me.lblWert.Name = "lblWert"
        Me.lblWert.RightToLeft = CType(resources.GetObject("lblWert.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.lblWert, CType(resources.GetObject("lblWert.ShowHelp"), Boolean))
        Me.lblWert.Size = CType(resources.GetObject("lblWert.Size"), System.Drawing.Size)
        Me.lblWert.TabIndex = CType(resources.GetObject("lblWert.TabIndex"), Integer)
        Me.lblWert.Text = resources.GetString("lblWert.Text")
        Me.lblWert.TextAlign = CType(resources.GetObject("lblWert.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblWert.Visible = CType(resources.GetObject("lblWert.Visible"), Boolean)
        '
        'lblVariable
        '
        Me.lblVariable.AccessibleDescription = resources.GetString("lblVariable.AccessibleDescription")
        Me.lblVariable.AccessibleName = resources.GetString("lblVariable.AccessibleName")
        Me.lblVariable.Anchor = CType(resources.GetObject("lblVariable.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblVariable.AutoSize = CType(resources.GetObject("lblVariable.AutoSize"), Boolean)
        Me.lblVariable.Dock = CType(resources.GetObject("lblVariable.Dock"), System.Windows.Forms.DockStyle)
        Me.lblVariable.Enabled = CType(resources.GetObject("lblVariable.Enabled"), Boolean)
        Me.lblVariable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblVariable.Font = CType(resources.GetObject("lblVariable.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.lblVariable, resources.GetString("lblVariable.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.lblVariable, CType(resources.GetObject("lblVariable.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.lblVariable, resources.GetString("lblVariable.HelpString"))
        Me.lblVariable.Image = CType(resources.GetObject("lblVariable.Image"), System.Drawing.Image)
        Me.lblVariable.ImageAlign = CType(resources.GetObject("lblVariable.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblVariable.ImageIndex = CType(resources.GetObject("lblVariable.ImageIndex"), Integer)
        Me.lblVariable.ImeMode = CType(resources.GetObject("lblVariable.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblVariable.Location = CType(resources.GetObject("lblVariable.Location"), System.Drawing.Point)
        Me.lblVariable.Name = "lblVariable"
        Me.lblVariable.RightToLeft = CType(resources.GetObject("lblVariable.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.lblVariable, CType(resources.GetObject("lblVariable.ShowHelp"), Boolean))
        Me.lblVariable.Size = CType(resources.GetObject("lblVariable.Size"), System.Drawing.Size)
        Me.lblVariable.TabIndex = CType(resources.GetObject("lblVariable.TabIndex"), Integer)
        Me.lblVariable.Text = resources.GetString("lblVariable.Text")
        Me.lblVariable.TextAlign = CType(resources.GetObject("lblVariable.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblVariable.Visible = CType(resources.GetObject("lblVariable.Visible"), Boolean)
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = resources.GetString("btnCancel.AccessibleDescription")
        Me.btnCancel.AccessibleName = resources.GetString("btnCancel.AccessibleName")
        Me.btnCancel.Anchor = CType(resources.GetObject("btnCancel.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = CType(resources.GetObject("btnCancel.Dock"), System.Windows.Forms.DockStyle)
        Me.btnCancel.Enabled = CType(resources.GetObject("btnCancel.Enabled"), Boolean)
        Me.btnCancel.FlatStyle = CType(resources.GetObject("btnCancel.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnCancel.Font = CType(resources.GetObject("btnCancel.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnCancel, resources.GetString("btnCancel.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnCancel, CType(resources.GetObject("btnCancel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnCancel, resources.GetString("btnCancel.HelpString"))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = CType(resources.GetObject("btnCancel.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnCancel.ImageIndex = CType(resources.GetObject("btnCancel.ImageIndex"), Integer)
        Me.btnCancel.ImeMode = CType(resources.GetObject("btnCancel.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnCancel.Location = CType(resources.GetObject("btnCancel.Location"), System.Drawing.Point)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = CType(resources.GetObject("btnCancel.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnCancel, CType(resources.GetObject("btnCancel.ShowHelp"), Boolean))
        Me.btnCancel.Size = CType(resources.GetObject("btnCancel.Size"), System.Drawing.Size)
        Me.btnCancel.TabIndex = CType(resources.GetObject("btnCancel.TabIndex"), Integer)
        Me.btnCancel.Text = resources.GetString("btnCancel.Text")
        Me.btnCancel.TextAlign = CType(resources.GetObject("btnCancel.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnCancel.Visible = CType(resources.GetObject("btnCancel.Visible"), Boolean)
        '
        'btnOk
        '
        Me.btnOk.AccessibleDescription = resources.GetString("btnOk.AccessibleDescription")
        Me.btnOk.AccessibleName = resources.GetString("btnOk.AccessibleName")
        Me.btnOk.Anchor = CType(resources.GetObject("btnOk.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnOk.BackgroundImage = CType(resources.GetObject("btnOk.BackgroundImage"), System.Drawing.Image)
        Me.btnOk.Dock = CType(resources.GetObject("btnOk.Dock"), System.Windows.Forms.DockStyle)
        Me.btnOk.Enabled = CType(resources.GetObject("btnOk.Enabled"), Boolean)
        Me.btnOk.FlatStyle = CType(resources.GetObject("btnOk.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnOk.Font = CType(resources.GetObject("btnOk.Font"), System.Drawing.Font)
        Me.oHelpProvider.SetHelpKeyword(Me.btnOk, resources.GetString("btnOk.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me.btnOk, CType(resources.GetObject("btnOk.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me.btnOk, resources.GetString("btnOk.HelpString"))
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = CType(resources.GetObject("btnOk.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnOk.ImageIndex = CType(resources.GetObject("btnOk.ImageIndex"), Integer)
        Me.btnOk.ImeMode = CType(resources.GetObject("btnOk.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnOk.Location = CType(resources.GetObject("btnOk.Location"), System.Drawing.Point)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.RightToLeft = CType(resources.GetObject("btnOk.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me.btnOk, CType(resources.GetObject("btnOk.ShowHelp"), Boolean))
        Me.btnOk.Size = CType(resources.GetObject("btnOk.Size"), System.Drawing.Size)
        Me.btnOk.TabIndex = CType(resources.GetObject("btnOk.TabIndex"), Integer)
        Me.btnOk.Text = resources.GetString("btnOk.Text")
        Me.btnOk.TextAlign = CType(resources.GetObject("btnOk.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnOk.Visible = CType(resources.GetObject("btnOk.Visible"), Boolean)
        '
        'oHelpProvider
        '
        Me.oHelpProvider.HelpNamespace = resources.GetString("oHelpProvider.HelpNamespace")
        '
        'frmBackupVorlagen
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.grpEintrag)
        Me.Controls.Add(Me.grpVorlagen)
        Me.Controls.Add(Me.grpEintraege)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.oEintraegeListView)
        Me.Controls.Add(Me.oVorlagenListView)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.oHelpProvider.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.oHelpProvider.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.oHelpProvider.SetHelpString(Me, resources.GetString("$this.HelpString"))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "frmBackupVorlagen"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oHelpProvider.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.grpSicherung.ResumeLayout(False)
        Me.grpAusschluss.ResumeLayout(False)
        Me.grpRegistry.ResumeLayout(False)
        Me.grpEintraege.ResumeLayout(False)
        Me.grpVorlagen.ResumeLayout(False)
        Me.grpEintrag.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
