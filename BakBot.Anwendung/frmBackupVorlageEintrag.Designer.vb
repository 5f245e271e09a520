Partial Class frmBackupVorlageEintrag
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnAbbruch As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtEintrag As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptBearbeiten As System.Windows.Forms.Label
    Friend WithEvents lblCaptNeu As System.Windows.Forms.Label
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents lblDatei As System.Windows.Forms.Label
    Friend WithEvents lblAusschluss As System.Windows.Forms.Label
    Friend WithEvents lblRegistry As System.Windows.Forms.Label
    Friend WithEvents oStatusbar As System.Windows.Forms.StatusBar
    Friend WithEvents pnlDatei As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlAusschluss As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlRegistry As System.Windows.Forms.StatusBarPanel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBackupVorlageEintrag))
        Me.btnAbbruch = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.txtEintrag = New System.Windows.Forms.TextBox
        Me.lblCaptBearbeiten = New System.Windows.Forms.Label
        Me.lblCaptNeu = New System.Windows.Forms.Label
        Me.lblPrompt = New System.Windows.Forms.Label
        Me.lblDatei = New System.Windows.Forms.Label
        Me.lblAusschluss = New System.Windows.Forms.Label
        Me.lblRegistry = New System.Windows.Forms.Label
        Me.oStatusbar = New System.Windows.Forms.StatusBar
        Me.pnlDatei = New System.Windows.Forms.StatusBarPanel
        Me.pnlAusschluss = New System.Windows.Forms.StatusBarPanel
        Me.pnlRegistry = New System.Windows.Forms.StatusBarPanel
        CType(Me.pnlDatei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlAusschluss, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlRegistry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAbbruch
        '
        Me.btnAbbruch.AccessibleDescription = resources.GetString("btnAbbruch.AccessibleDescription")
        Me.btnAbbruch.AccessibleName = resources.GetString("btnAbbruch.AccessibleName")
        Me.btnAbbruch.Anchor = CType(resources.GetObject("btnAbbruch.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnAbbruch.BackgroundImage = CType(resources.GetObject("btnAbbruch.BackgroundImage"), System.Drawing.Image)
        Me.btnAbbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbbruch.Dock = CType(resources.GetObject("btnAbbruch.Dock"), System.Windows.Forms.DockStyle)
        Me.btnAbbruch.Enabled = CType(resources.GetObject("btnAbbruch.Enabled"), Boolean)
        Me.btnAbbruch.FlatStyle = CType(resources.GetObject("btnAbbruch.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnAbbruch.Font = CType(resources.GetObject("btnAbbruch.Font"), System.Drawing.Font)
        Me.btnAbbruch.Image = CType(resources.GetObject("btnAbbruch.Image"), System.Drawing.Image)
        Me.btnAbbruch.ImageAlign = CType(resources.GetObject("btnAbbruch.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnAbbruch.ImageIndex = CType(resources.GetObject("btnAbbruch.ImageIndex"), Integer)
        Me.btnAbbruch.ImeMode = CType(resources.GetObject("btnAbbruch.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnAbbruch.Location = CType(resources.GetObject("btnAbbruch.Location"), System.Drawing.Point)
        Me.btnAbbruch.Name = "btnAbbruch"
        Me.btnAbbruch.RightToLeft = CType(resources.GetObject("btnAbbruch.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnAbbruch.Size = CType(resources.GetObject("btnAbbruch.Size"), System.Drawing.Size)
        Me.btnAbbruch.TabIndex = CType(resources.GetObject("btnAbbruch.TabIndex"), Integer)
        Me.btnAbbruch.Text = resources.GetString("btnAbbruch.Text")
        Me.btnAbbruch.TextAlign = CType(resources.GetObject("btnAbbruch.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnAbbruch.Visible = CType(resources.GetObject("btnAbbruch.Visible"), Boolean)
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
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = CType(resources.GetObject("btnOk.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnOk.ImageIndex = CType(resources.GetObject("btnOk.ImageIndex"), Integer)
        Me.btnOk.ImeMode = CType(resources.GetObject("btnOk.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnOk.Location = CType(resources.GetObject("btnOk.Location"), System.Drawing.Point)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.RightToLeft = CType(resources.GetObject("btnOk.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnOk.Size = CType(resources.GetObject("btnOk.Size"), System.Drawing.Size)
        Me.btnOk.TabIndex = CType(resources.GetObject("btnOk.TabIndex"), Integer)
        Me.btnOk.Text = resources.GetString("btnOk.Text")
        Me.btnOk.TextAlign = CType(resources.GetObject("btnOk.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnOk.Visible = CType(resources.GetObject("btnOk.Visible"), Boolean)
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
        Me.txtEintrag.ImeMode = CType(resources.GetObject("txtEintrag.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtEintrag.Location = CType(resources.GetObject("txtEintrag.Location"), System.Drawing.Point)
        Me.txtEintrag.MaxLength = CType(resources.GetObject("txtEintrag.MaxLength"), Integer)
        Me.txtEintrag.Multiline = CType(resources.GetObject("txtEintrag.Multiline"), Boolean)
        Me.txtEintrag.Name = "txtEintrag"
        Me.txtEintrag.PasswordChar = CType(resources.GetObject("txtEintrag.PasswordChar"), Char)
        Me.txtEintrag.RightToLeft = CType(resources.GetObject("txtEintrag.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtEintrag.ScrollBars = CType(resources.GetObject("txtEintrag.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtEintrag.Size = CType(resources.GetObject("txtEintrag.Size"), System.Drawing.Size)
        Me.txtEintrag.TabIndex = CType(resources.GetObject("txtEintrag.TabIndex"), Integer)
        Me.txtEintrag.Text = resources.GetString("txtEintrag.Text")
        Me.txtEintrag.TextAlign = CType(resources.GetObject("txtEintrag.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtEintrag.Visible = CType(resources.GetObject("txtEintrag.Visible"), Boolean)
        Me.txtEintrag.WordWrap = CType(resources.GetObject("txtEintrag.WordWrap"), Boolean)
        '
        'lblCaptBearbeiten
        '
        Me.lblCaptBearbeiten.AccessibleDescription = resources.GetString("lblCaptBearbeiten.AccessibleDescription")
        Me.lblCaptBearbeiten.AccessibleName = resources.GetString("lblCaptBearbeiten.AccessibleName")
        Me.lblCaptBearbeiten.Anchor = CType(resources.GetObject("lblCaptBearbeiten.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblCaptBearbeiten.AutoSize = CType(resources.GetObject("lblCaptBearbeiten.AutoSize"), Boolean)
        Me.lblCaptBearbeiten.Dock = CType(resources.GetObject("lblCaptBearbeiten.Dock"), System.Windows.Forms.DockStyle)
        Me.lblCaptBearbeiten.Enabled = CType(resources.GetObject("lblCaptBearbeiten.Enabled"), Boolean)
        Me.lblCaptBearbeiten.Font = CType(resources.GetObject("lblCaptBearbeiten.Font"), System.Drawing.Font)
        Me.lblCaptBearbeiten.Image = CType(resources.GetObject("lblCaptBearbeiten.Image"), System.Drawing.Image)
        Me.lblCaptBearbeiten.ImageAlign = CType(resources.GetObject("lblCaptBearbeiten.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblCaptBearbeiten.ImageIndex = CType(resources.GetObject("lblCaptBearbeiten.ImageIndex"), Integer)
        Me.lblCaptBearbeiten.ImeMode = CType(resources.GetObject("lblCaptBearbeiten.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblCaptBearbeiten.Location = CType(resources.GetObject("lblCaptBearbeiten.Location"), System.Drawing.Point)
        Me.lblCaptBearbeiten.Name = "lblCaptBearbeiten"
        Me.lblCaptBearbeiten.RightToLeft = CType(resources.GetObject("lblCaptBearbeiten.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblCaptBearbeiten.Size = CType(resources.GetObject("lblCaptBearbeiten.Size"), System.Drawing.Size)
        Me.lblCaptBearbeiten.TabIndex = CType(resources.GetObject("lblCaptBearbeiten.TabIndex"), Integer)
        Me.lblCaptBearbeiten.Text = resources.GetString("lblCaptBearbeiten.Text")
        Me.lblCaptBearbeiten.TextAlign = CType(resources.GetObject("lblCaptBearbeiten.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblCaptBearbeiten.Visible = CType(resources.GetObject("lblCaptBearbeiten.Visible"), Boolean)
        '
        'lblCaptNeu
        '
        Me.lblCaptNeu.AccessibleDescription = resources.GetString("lblCaptNeu.AccessibleDescription")
        Me.lblCaptNeu.AccessibleName = resources.GetString("lblCaptNeu.AccessibleName")
        Me.lblCaptNeu.Anchor = CType(resources.GetObject("lblCaptNeu.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblCaptNeu.AutoSize = CType(resources.GetObject("lblCaptNeu.AutoSize"), Boolean)
        Me.lblCaptNeu.Dock = CType(resources.GetObject("lblCaptNeu.Dock"), System.Windows.Forms.DockStyle)
        Me.lblCaptNeu.Enabled = CType(resources.GetObject("lblCaptNeu.Enabled"), Boolean)
        Me.lblCaptNeu.Font = CType(resources.GetObject("lblCaptNeu.Font"), System.Drawing.Font)
        Me.lblCaptNeu.Image = CType(resources.GetObject("lblCaptNeu.Image"), System.Drawing.Image)
        Me.lblCaptNeu.ImageAlign = CType(resources.GetObject("lblCaptNeu.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblCaptNeu.ImageIndex = CType(resources.GetObject("lblCaptNeu.ImageIndex"), Integer)
        Me.lblCaptNeu.ImeMode = CType(resources.GetObject("lblCaptNeu.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblCaptNeu.Location = CType(resources.GetObject("lblCaptNeu.Location"), System.Drawing.Point)
        Me.lblCaptNeu.Name = "lblCaptNeu"
        Me.lblCaptNeu.RightToLeft = CType(resources.GetObject("lblCaptNeu.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblCaptNeu.Size = CType(resources.GetObject("lblCaptNeu.Size"), System.Drawing.Size)
        Me.lblCaptNeu.TabIndex = CType(resources.GetObject("lblCaptNeu.TabIndex"), Integer)
        Me.lblCaptNeu.Text = resources.GetString("lblCaptNeu.Text")
        Me.lblCaptNeu.TextAlign = CType(resources.GetObject("lblCaptNeu.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblCaptNeu.Visible = CType(resources.GetObject("lblCaptNeu.Visible"), Boolean)
        '
        'lblPrompt
        '
        Me.lblPrompt.AccessibleDescription = resources.GetString("lblPrompt.AccessibleDescription")
        Me.lblPrompt.AccessibleName = resources.GetString("lblPrompt.AccessibleName")
        Me.lblPrompt.Anchor = CType(resources.GetObject("lblPrompt.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblPrompt.AutoSize = CType(resources.GetObject("lblPrompt.AutoSize"), Boolean)
        Me.lblPrompt.Dock = CType(resources.GetObject("lblPrompt.Dock"), System.Windows.Forms.DockStyle)
        Me.lblPrompt.Enabled = CType(resources.GetObject("lblPrompt.Enabled"), Boolean)
        Me.lblPrompt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPrompt.Font = CType(resources.GetObject("lblPrompt.Font"), System.Drawing.Font)
        Me.lblPrompt.Image = CType(resources.GetObject("lblPrompt.Image"), System.Drawing.Image)
        Me.lblPrompt.ImageAlign = CType(resources.GetObject("lblPrompt.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblPrompt.ImageIndex = CType(resources.GetObject("lblPrompt.ImageIndex"), Integer)
        Me.lblPrompt.ImeMode = CType(resources.GetObject("lblPrompt.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblPrompt.Location = CType(resources.GetObject("lblPrompt.Location"), System.Drawing.Point)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.RightToLeft = CType(resources.GetObject("lblPrompt.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblPrompt.Size = CType(resources.GetObject("lblPrompt.Size"), System.Drawing.Size)
        Me.lblPrompt.TabIndex = CType(resources.GetObject("lblPrompt.TabIndex"), Integer)
        Me.lblPrompt.Text = resources.GetString("lblPrompt.Text")
        Me.lblPrompt.TextAlign = CType(resources.GetObject("lblPrompt.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblPrompt.Visible = CType(resources.GetObject("lblPrompt.Visible"), Boolean)
        '
        'lblDatei
        '
        Me.lblDatei.AccessibleDescription = resources.GetString("lblDatei.AccessibleDescription")
        Me.lblDatei.AccessibleName = resources.GetString("lblDatei.AccessibleName")
        Me.lblDatei.Anchor = CType(resources.GetObject("lblDatei.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblDatei.AutoSize = CType(resources.GetObject("lblDatei.AutoSize"), Boolean)
        Me.lblDatei.Dock = CType(resources.GetObject("lblDatei.Dock"), System.Windows.Forms.DockStyle)
        Me.lblDatei.Enabled = CType(resources.GetObject("lblDatei.Enabled"), Boolean)
        Me.lblDatei.Font = CType(resources.GetObject("lblDatei.Font"), System.Drawing.Font)
        Me.lblDatei.Image = CType(resources.GetObject("lblDatei.Image"), System.Drawing.Image)
        Me.lblDatei.ImageAlign = CType(resources.GetObject("lblDatei.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblDatei.ImageIndex = CType(resources.GetObject("lblDatei.ImageIndex"), Integer)
        Me.lblDatei.ImeMode = CType(resources.GetObject("lblDatei.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblDatei.Location = CType(resources.GetObject("lblDatei.Location"), System.Drawing.Point)
        Me.lblDatei.Name = "lblDatei"
        Me.lblDatei.RightToLeft = CType(resources.GetObject("lblDatei.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblDatei.Size = CType(resources.GetObject("lblDatei.Size"), System.Drawing.Size)
        Me.lblDatei.TabIndex = CType(resources.GetObject("lblDatei.TabIndex"), Integer)
        Me.lblDatei.Text = resources.GetString("lblDatei.Text")
        Me.lblDatei.TextAlign = CType(resources.GetObject("lblDatei.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblDatei.Visible = CType(resources.GetObject("lblDatei.Visible"), Boolean)
        '
        'lblAusschluss
        '
        Me.lblAusschluss.AccessibleDescription = resources.GetString("lblAusschluss.AccessibleDescription")
        Me.lblAusschluss.AccessibleName = resources.GetString("lblAusschluss.AccessibleName")
        Me.lblAusschluss.Anchor = CType(resources.GetObject("lblAusschluss.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblAusschluss.AutoSize = CType(resources.GetObject("lblAusschluss.AutoSize"), Boolean)
        Me.lblAusschluss.Dock = CType(resources.GetObject("lblAusschluss.Dock"), System.Windows.Forms.DockStyle)
        Me.lblAusschluss.Enabled = CType(resources.GetObject("lblAusschluss.Enabled"), Boolean)
        Me.lblAusschluss.Font = CType(resources.GetObject("lblAusschluss.Font"), System.Drawing.Font)
        Me.lblAusschluss.Image = CType(resources.GetObject("lblAusschluss.Image"), System.Drawing.Image)
        Me.lblAusschluss.ImageAlign = CType(resources.GetObject("lblAusschluss.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblAusschluss.ImageIndex = CType(resources.GetObject("lblAusschluss.ImageIndex"), Integer)
        Me.lblAusschluss.ImeMode = CType(resources.GetObject("lblAusschluss.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblAusschluss.Location = CType(resources.GetObject("lblAusschluss.Location"), System.Drawing.Point)
        Me.lblAusschluss.Name = "lblAusschluss"
        Me.lblAusschluss.RightToLeft = CType(resources.GetObject("lblAusschluss.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblAusschluss.Size = CType(resources.GetObject("lblAusschluss.Size"), System.Drawing.Size)
        Me.lblAusschluss.TabIndex = CType(resources.GetObject("lblAusschluss.TabIndex"), Integer)
        Me.lblAusschluss.Text = resources.GetString("lblAusschluss.Text")
        Me.lblAusschluss.TextAlign = CType(resources.GetObject("lblAusschluss.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblAusschluss.Visible = CType(resources.GetObject("lblAusschluss.Visible"), Boolean)
        '
        'lblRegistry
        '
        Me.lblRegistry.AccessibleDescription = resources.GetString("lblRegistry.AccessibleDescription")
        Me.lblRegistry.AccessibleName = resources.GetString("lblRegistry.AccessibleName")
        Me.lblRegistry.Anchor = CType(resources.GetObject("lblRegistry.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblRegistry.AutoSize = CType(resources.GetObject("lblRegistry.AutoSize"), Boolean)
        Me.lblRegistry.Dock = CType(resources.GetObject("lblRegistry.Dock"), System.Windows.Forms.DockStyle)
        Me.lblRegistry.Enabled = CType(resources.GetObject("lblRegistry.Enabled"), Boolean)
        Me.lblRegistry.Font = CType(resources.GetObject("lblRegistry.Font"), System.Drawing.Font)
        Me.lblRegistry.Image = CType(resources.GetObject("lblRegistry.Image"), System.Drawing.Image)
        Me.lblRegistry.ImageAlign = CType(resources.GetObject("lblRegistry.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblRegistry.ImageIndex = CType(resources.GetObject("lblRegistry.ImageIndex"), Integer)
        Me.lblRegistry.ImeMode = CType(resources.GetObject("lblRegistry.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblRegistry.Location = CType(resources.GetObject("lblRegistry.Location"), System.Drawing.Point)
        Me.lblRegistry.Name = "lblRegistry"
        Me.lblRegistry.RightToLeft = CType(resources.GetObject("lblRegistry.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblRegistry.Size = CType(resources.GetObject("lblRegistry.Size"), System.Drawing.Size)
        Me.lblRegistry.TabIndex = CType(resources.GetObject("lblRegistry.TabIndex"), Integer)
        Me.lblRegistry.Text = resources.GetString("lblRegistry.Text")
        Me.lblRegistry.TextAlign = CType(resources.GetObject("lblRegistry.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblRegistry.Visible = CType(resources.GetObject("lblRegistry.Visible"), Boolean)
        '
        'oStatusbar
        '
        Me.oStatusbar.AccessibleDescription = resources.GetString("oStatusbar.AccessibleDescription")
        Me.oStatusbar.AccessibleName = resources.GetString("oStatusbar.AccessibleName")
        Me.oStatusbar.Anchor = CType(resources.GetObject("oStatusbar.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.oStatusbar.BackgroundImage = CType(resources.GetObject("oStatusbar.BackgroundImage"), System.Drawing.Image)
        Me.oStatusbar.Dock = CType(resources.GetObject("oStatusbar.Dock"), System.Windows.Forms.DockStyle)
        Me.oStatusbar.Enabled = CType(resources.GetObject("oStatusbar.Enabled"), Boolean)
        Me.oStatusbar.Font = CType(resources.GetObject("oStatusbar.Font"), System.Drawing.Font)
        Me.oStatusbar.ImeMode = CType(resources.GetObject("oStatusbar.ImeMode"), System.Windows.Forms.ImeMode)
        Me.oStatusbar.Location = CType(resources.GetObject("oStatusbar.Location"), System.Drawing.Point)
        Me.oStatusbar.Name = "oStatusbar"
        Me.oStatusbar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlDatei, Me.pnlAusschluss, Me.pnlRegistry})
        Me.oStatusbar.RightToLeft = CType(resources.GetObject("oStatusbar.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.oStatusbar.Size = CType(resources.GetObject("oStatusbar.Size"), System.Drawing.Size)
        Me.oStatusbar.TabIndex = CType(resources.GetObject("oStatusbar.TabIndex"), Integer)
        Me.oStatusbar.Text = resources.GetString("oStatusbar.Text")
        Me.oStatusbar.Visible = CType(resources.GetObject("oStatusbar.Visible"), Boolean)
        '
        'pnlDatei
        '
        Me.pnlDatei.Alignment = CType(resources.GetObject("pnlDatei.Alignment"), System.Windows.Forms.HorizontalAlignment)
        Me.pnlDatei.Icon = CType(resources.GetObject("pnlDatei.Icon"), System.Drawing.Icon)
        Me.pnlDatei.MinWidth = CType(resources.GetObject("pnlDatei.MinWidth"), Integer)
        Me.pnlDatei.Text = resources.GetString("pnlDatei.Text")
        Me.pnlDatei.ToolTipText = resources.GetString("pnlDatei.ToolTipText")
        Me.pnlDatei.Width = CType(resources.GetObject("pnlDatei.Width"), Integer)
        '
        'pnlAusschluss
        '
        Me.pnlAusschluss.Alignment = CType(resources.GetObject("pnlAusschluss.Alignment"), System.Windows.Forms.HorizontalAlignment)
        Me.pnlAusschluss.Icon = CType(resources.GetObject("pnlAusschluss.Icon"), System.Drawing.Icon)
        Me.pnlAusschluss.MinWidth = CType(resources.GetObject("pnlAusschluss.MinWidth"), Integer)
        Me.pnlAusschluss.Text = resources.GetString("pnlAusschluss.Text")
        Me.pnlAusschluss.ToolTipText = resources.GetString("pnlAusschluss.ToolTipText")
        Me.pnlAusschluss.Width = CType(resources.GetObject("pnlAusschluss.Width"), Integer)
        '
        'pnlRegistry
        '
        Me.pnlRegistry.Alignment = CType(resources.GetObject("pnlRegistry.Alignment"), System.Windows.Forms.HorizontalAlignment)
        Me.pnlRegistry.Icon = CType(resources.GetObject("pnlRegistry.Icon"), System.Drawing.Icon)
        Me.pnlRegistry.MinWidth = CType(resources.GetObject("pnlRegistry.MinWidth"), Integer)
        Me.pnlRegistry.Text = resources.GetString("pnlRegistry.Text")
        Me.pnlRegistry.ToolTipText = resources.GetString("pnlRegistry.ToolTipText")
        Me.pnlRegistry.Width = CType(resources.GetObject("pnlRegistry.Width"), Integer)
        '
        'frmBackupVorlageEintrag
        '
        Me.AcceptButton = Me.btnOk
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.btnAbbruch
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.oStatusbar)
        Me.Controls.Add(Me.lblRegistry)
        Me.Controls.Add(Me.lblAusschluss)
        Me.Controls.Add(Me.lblDatei)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.lblCaptNeu)
        Me.Controls.Add(Me.lblCaptBearbeiten)
        Me.Controls.Add(Me.txtEintrag)
        Me.Controls.Add(Me.btnAbbruch)
        Me.Controls.Add(Me.btnOk)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "frmBackupVorlageEintrag"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        CType(Me.pnlDatei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlAusschluss, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlRegistry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
