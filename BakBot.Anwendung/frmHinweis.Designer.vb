Partial Class frmHinweis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnSchliessen As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo3 As System.Windows.Forms.Label
    Friend WithEvents lblInfo4 As System.Windows.Forms.Label
    Friend WithEvents lblInfo5 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSprache As System.Windows.Forms.Label
    Friend WithEvents lblTage As System.Windows.Forms.Label
    Friend WithEvents btnRegistrieren As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHinweis))
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.lblInfo1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTage = New System.Windows.Forms.Label
        Me.lblInfo5 = New System.Windows.Forms.LinkLabel
        Me.lblInfo4 = New System.Windows.Forms.Label
        Me.lblInfo3 = New System.Windows.Forms.Label
        Me.lblInfo2 = New System.Windows.Forms.Label
        Me.lblSprache = New System.Windows.Forms.Label
        Me.btnRegistrieren = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSchliessen
        '
        Me.btnSchliessen.AccessibleDescription = resources.GetString("btnSchliessen.AccessibleDescription")
        Me.btnSchliessen.AccessibleName = resources.GetString("btnSchliessen.AccessibleName")
        Me.btnSchliessen.Anchor = CType(resources.GetObject("btnSchliessen.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnSchliessen.BackgroundImage = CType(resources.GetObject("btnSchliessen.BackgroundImage"), System.Drawing.Image)
        Me.btnSchliessen.Dock = CType(resources.GetObject("btnSchliessen.Dock"), System.Windows.Forms.DockStyle)
        Me.btnSchliessen.Enabled = CType(resources.GetObject("btnSchliessen.Enabled"), Boolean)
        Me.btnSchliessen.FlatStyle = CType(resources.GetObject("btnSchliessen.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnSchliessen.Font = CType(resources.GetObject("btnSchliessen.Font"), System.Drawing.Font)
        Me.btnSchliessen.Image = CType(resources.GetObject("btnSchliessen.Image"), System.Drawing.Image)
        Me.btnSchliessen.ImageAlign = CType(resources.GetObject("btnSchliessen.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnSchliessen.ImageIndex = CType(resources.GetObject("btnSchliessen.ImageIndex"), Integer)
        Me.btnSchliessen.ImeMode = CType(resources.GetObject("btnSchliessen.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnSchliessen.Location = CType(resources.GetObject("btnSchliessen.Location"), System.Drawing.Point)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.RightToLeft = CType(resources.GetObject("btnSchliessen.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnSchliessen.Size = CType(resources.GetObject("btnSchliessen.Size"), System.Drawing.Size)
        Me.btnSchliessen.TabIndex = CType(resources.GetObject("btnSchliessen.TabIndex"), Integer)
        Me.btnSchliessen.Text = resources.GetString("btnSchliessen.Text")
        Me.btnSchliessen.TextAlign = CType(resources.GetObject("btnSchliessen.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnSchliessen.Visible = CType(resources.GetObject("btnSchliessen.Visible"), Boolean)
        '
        'lblInfo1
        '
        Me.lblInfo1.AccessibleDescription = resources.GetString("lblInfo1.AccessibleDescription")
        Me.lblInfo1.AccessibleName = resources.GetString("lblInfo1.AccessibleName")
        Me.lblInfo1.Anchor = CType(resources.GetObject("lblInfo1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblInfo1.AutoSize = CType(resources.GetObject("lblInfo1.AutoSize"), Boolean)
        Me.lblInfo1.Dock = CType(resources.GetObject("lblInfo1.Dock"), System.Windows.Forms.DockStyle)
        Me.lblInfo1.Enabled = CType(resources.GetObject("lblInfo1.Enabled"), Boolean)
        Me.lblInfo1.Font = CType(resources.GetObject("lblInfo1.Font"), System.Drawing.Font)
        Me.lblInfo1.ForeColor = System.Drawing.Color.DarkRed
        Me.lblInfo1.Image = CType(resources.GetObject("lblInfo1.Image"), System.Drawing.Image)
        Me.lblInfo1.ImageAlign = CType(resources.GetObject("lblInfo1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo1.ImageIndex = CType(resources.GetObject("lblInfo1.ImageIndex"), Integer)
        Me.lblInfo1.ImeMode = CType(resources.GetObject("lblInfo1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblInfo1.Location = CType(resources.GetObject("lblInfo1.Location"), System.Drawing.Point)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.RightToLeft = CType(resources.GetObject("lblInfo1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblInfo1.Size = CType(resources.GetObject("lblInfo1.Size"), System.Drawing.Size)
        Me.lblInfo1.TabIndex = CType(resources.GetObject("lblInfo1.TabIndex"), Integer)
        Me.lblInfo1.Text = resources.GetString("lblInfo1.Text")
        Me.lblInfo1.TextAlign = CType(resources.GetObject("lblInfo1.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo1.Visible = CType(resources.GetObject("lblInfo1.Visible"), Boolean)
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = resources.GetString("Panel1.AccessibleDescription")
        Me.Panel1.AccessibleName = resources.GetString("Panel1.AccessibleName")
        Me.Panel1.Anchor = CType(resources.GetObject("Panel1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = CType(resources.GetObject("Panel1.AutoScroll"), Boolean)
        Me.Panel1.AutoScrollMargin = CType(resources.GetObject("Panel1.AutoScrollMargin"), System.Drawing.Size)
        Me.Panel1.AutoScrollMinSize = CType(resources.GetObject("Panel1.AutoScrollMinSize"), System.Drawing.Size)
        Me.Panel1.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTage)
        Me.Panel1.Controls.Add(Me.lblInfo5)
        Me.Panel1.Controls.Add(Me.lblInfo4)
        Me.Panel1.Controls.Add(Me.lblInfo3)
        Me.Panel1.Controls.Add(Me.lblInfo2)
        Me.Panel1.Controls.Add(Me.lblInfo1)
        Me.Panel1.Dock = CType(resources.GetObject("Panel1.Dock"), System.Windows.Forms.DockStyle)
        Me.Panel1.Enabled = CType(resources.GetObject("Panel1.Enabled"), Boolean)
        Me.Panel1.Font = CType(resources.GetObject("Panel1.Font"), System.Drawing.Font)
        Me.Panel1.ImeMode = CType(resources.GetObject("Panel1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Panel1.Location = CType(resources.GetObject("Panel1.Location"), System.Drawing.Point)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = CType(resources.GetObject("Panel1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Panel1.Size = CType(resources.GetObject("Panel1.Size"), System.Drawing.Size)
        Me.Panel1.TabIndex = CType(resources.GetObject("Panel1.TabIndex"), Integer)
        Me.Panel1.Text = resources.GetString("Panel1.Text")
        Me.Panel1.Visible = CType(resources.GetObject("Panel1.Visible"), Boolean)
        '
        'lblTage
        '
        Me.lblTage.AccessibleDescription = resources.GetString("lblTage.AccessibleDescription")
        Me.lblTage.AccessibleName = resources.GetString("lblTage.AccessibleName")
        Me.lblTage.Anchor = CType(resources.GetObject("lblTage.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblTage.AutoSize = CType(resources.GetObject("lblTage.AutoSize"), Boolean)
        Me.lblTage.Dock = CType(resources.GetObject("lblTage.Dock"), System.Windows.Forms.DockStyle)
        Me.lblTage.Enabled = CType(resources.GetObject("lblTage.Enabled"), Boolean)
        Me.lblTage.Font = CType(resources.GetObject("lblTage.Font"), System.Drawing.Font)
        Me.lblTage.ForeColor = System.Drawing.Color.Red
        Me.lblTage.Image = CType(resources.GetObject("lblTage.Image"), System.Drawing.Image)
        Me.lblTage.ImageAlign = CType(resources.GetObject("lblTage.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblTage.ImageIndex = CType(resources.GetObject("lblTage.ImageIndex"), Integer)
        Me.lblTage.ImeMode = CType(resources.GetObject("lblTage.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblTage.Location = CType(resources.GetObject("lblTage.Location"), System.Drawing.Point)
        Me.lblTage.Name = "lblTage"
        Me.lblTage.RightToLeft = CType(resources.GetObject("lblTage.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblTage.Size = CType(resources.GetObject("lblTage.Size"), System.Drawing.Size)
        Me.lblTage.TabIndex = CType(resources.GetObject("lblTage.TabIndex"), Integer)
        Me.lblTage.Text = resources.GetString("lblTage.Text")
        Me.lblTage.TextAlign = CType(resources.GetObject("lblTage.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblTage.Visible = CType(resources.GetObject("lblTage.Visible"), Boolean)
        '
        'lblInfo5
        '
        Me.lblInfo5.AccessibleDescription = resources.GetString("lblInfo5.AccessibleDescription")
        Me.lblInfo5.AccessibleName = resources.GetString("lblInfo5.AccessibleName")
        Me.lblInfo5.Anchor = CType(resources.GetObject("lblInfo5.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblInfo5.AutoSize = CType(resources.GetObject("lblInfo5.AutoSize"), Boolean)
        Me.lblInfo5.Dock = CType(resources.GetObject("lblInfo5.Dock"), System.Windows.Forms.DockStyle)
        Me.lblInfo5.Enabled = CType(resources.GetObject("lblInfo5.Enabled"), Boolean)
        Me.lblInfo5.Font = CType(resources.GetObject("lblInfo5.Font"), System.Drawing.Font)
        Me.lblInfo5.Image = CType(resources.GetObject("lblInfo5.Image"), System.Drawing.Image)
        Me.lblInfo5.ImageAlign = CType(resources.GetObject("lblInfo5.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo5.ImageIndex = CType(resources.GetObject("lblInfo5.ImageIndex"), Integer)
        Me.lblInfo5.ImeMode = CType(resources.GetObject("lblInfo5.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblInfo5.LinkArea = CType(resources.GetObject("lblInfo5.LinkArea"), System.Windows.Forms.LinkArea)
        Me.lblInfo5.Location = CType(resources.GetObject("lblInfo5.Location"), System.Drawing.Point)
        Me.lblInfo5.Name = "lblInfo5"
        Me.lblInfo5.RightToLeft = CType(resources.GetObject("lblInfo5.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblInfo5.Size = CType(resources.GetObject("lblInfo5.Size"), System.Drawing.Size)
        Me.lblInfo5.TabIndex = CType(resources.GetObject("lblInfo5.TabIndex"), Integer)
        Me.lblInfo5.TabStop = True
        Me.lblInfo5.Text = resources.GetString("lblInfo5.Text")
        Me.lblInfo5.TextAlign = CType(resources.GetObject("lblInfo5.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo5.Visible = CType(resources.GetObject("lblInfo5.Visible"), Boolean)
        '
        'lblInfo4
        '
        Me.lblInfo4.AccessibleDescription = resources.GetString("lblInfo4.AccessibleDescription")
        Me.lblInfo4.AccessibleName = resources.GetString("lblInfo4.AccessibleName")
        Me.lblInfo4.Anchor = CType(resources.GetObject("lblInfo4.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblInfo4.AutoSize = CType(resources.GetObject("lblInfo4.AutoSize"), Boolean)
        Me.lblInfo4.Dock = CType(resources.GetObject("lblInfo4.Dock"), System.Windows.Forms.DockStyle)
        Me.lblInfo4.Enabled = CType(resources.GetObject("lblInfo4.Enabled"), Boolean)
        Me.lblInfo4.Font = CType(resources.GetObject("lblInfo4.Font"), System.Drawing.Font)
        Me.lblInfo4.ForeColor = System.Drawing.Color.DarkRed
        Me.lblInfo4.Image = CType(resources.GetObject("lblInfo4.Image"), System.Drawing.Image)
        Me.lblInfo4.ImageAlign = CType(resources.GetObject("lblInfo4.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo4.ImageIndex = CType(resources.GetObject("lblInfo4.ImageIndex"), Integer)
        Me.lblInfo4.ImeMode = CType(resources.GetObject("lblInfo4.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblInfo4.Location = CType(resources.GetObject("lblInfo4.Location"), System.Drawing.Point)
        Me.lblInfo4.Name = "lblInfo4"
        Me.lblInfo4.RightToLeft = CType(resources.GetObject("lblInfo4.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblInfo4.Size = CType(resources.GetObject("lblInfo4.Size"), System.Drawing.Size)
        Me.lblInfo4.TabIndex = CType(resources.GetObject("lblInfo4.TabIndex"), Integer)
        Me.lblInfo4.Text = resources.GetString("lblInfo4.Text")
        Me.lblInfo4.TextAlign = CType(resources.GetObject("lblInfo4.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo4.Visible = CType(resources.GetObject("lblInfo4.Visible"), Boolean)
        '
        'lblInfo3
        '
        Me.lblInfo3.AccessibleDescription = resources.GetString("lblInfo3.AccessibleDescription")
        Me.lblInfo3.AccessibleName = resources.GetString("lblInfo3.AccessibleName")
        Me.lblInfo3.Anchor = CType(resources.GetObject("lblInfo3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblInfo3.AutoSize = CType(resources.GetObject("lblInfo3.AutoSize"), Boolean)
        Me.lblInfo3.Dock = CType(resources.GetObject("lblInfo3.Dock"), System.Windows.Forms.DockStyle)
        Me.lblInfo3.Enabled = CType(resources.GetObject("lblInfo3.Enabled"), Boolean)
        Me.lblInfo3.Font = CType(resources.GetObject("lblInfo3.Font"), System.Drawing.Font)
        Me.lblInfo3.ForeColor = System.Drawing.Color.Blue
        Me.lblInfo3.Image = CType(resources.GetObject("lblInfo3.Image"), System.Drawing.Image)
        Me.lblInfo3.ImageAlign = CType(resources.GetObject("lblInfo3.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo3.ImageIndex = CType(resources.GetObject("lblInfo3.ImageIndex"), Integer)
        Me.lblInfo3.ImeMode = CType(resources.GetObject("lblInfo3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblInfo3.Location = CType(resources.GetObject("lblInfo3.Location"), System.Drawing.Point)
        Me.lblInfo3.Name = "lblInfo3"
        Me.lblInfo3.RightToLeft = CType(resources.GetObject("lblInfo3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblInfo3.Size = CType(resources.GetObject("lblInfo3.Size"), System.Drawing.Size)
        Me.lblInfo3.TabIndex = CType(resources.GetObject("lblInfo3.TabIndex"), Integer)
        Me.lblInfo3.Text = resources.GetString("lblInfo3.Text")
        Me.lblInfo3.TextAlign = CType(resources.GetObject("lblInfo3.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo3.Visible = CType(resources.GetObject("lblInfo3.Visible"), Boolean)
        '
        'lblInfo2
        '
        Me.lblInfo2.AccessibleDescription = resources.GetString("lblInfo2.AccessibleDescription")
        Me.lblInfo2.AccessibleName = resources.GetString("lblInfo2.AccessibleName")
        Me.lblInfo2.Anchor = CType(resources.GetObject("lblInfo2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblInfo2.AutoSize = CType(resources.GetObject("lblInfo2.AutoSize"), Boolean)
        Me.lblInfo2.Dock = CType(resources.GetObject("lblInfo2.Dock"), System.Windows.Forms.DockStyle)
        Me.lblInfo2.Enabled = CType(resources.GetObject("lblInfo2.Enabled"), Boolean)
        Me.lblInfo2.Font = CType(resources.GetObject("lblInfo2.Font"), System.Drawing.Font)
        Me.lblInfo2.ForeColor = System.Drawing.Color.Blue
        Me.lblInfo2.Image = CType(resources.GetObject("lblInfo2.Image"), System.Drawing.Image)
        Me.lblInfo2.ImageAlign = CType(resources.GetObject("lblInfo2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo2.ImageIndex = CType(resources.GetObject("lblInfo2.ImageIndex"), Integer)
        Me.lblInfo2.ImeMode = CType(resources.GetObject("lblInfo2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblInfo2.Location = CType(resources.GetObject("lblInfo2.Location"), System.Drawing.Point)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.RightToLeft = CType(resources.GetObject("lblInfo2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblInfo2.Size = CType(resources.GetObject("lblInfo2.Size"), System.Drawing.Size)
        Me.lblInfo2.TabIndex = CType(resources.GetObject("lblInfo2.TabIndex"), Integer)
        Me.lblInfo2.Text = resources.GetString("lblInfo2.Text")
        Me.lblInfo2.TextAlign = CType(resources.GetObject("lblInfo2.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblInfo2.Visible = CType(resources.GetObject("lblInfo2.Visible"), Boolean)
        '
        'lblSprache
        '
        Me.lblSprache.AccessibleDescription = resources.GetString("lblSprache.AccessibleDescription")
        Me.lblSprache.AccessibleName = resources.GetString("lblSprache.AccessibleName")
        Me.lblSprache.Anchor = CType(resources.GetObject("lblSprache.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblSprache.AutoSize = CType(resources.GetObject("lblSprache.AutoSize"), Boolean)
        Me.lblSprache.Dock = CType(resources.GetObject("lblSprache.Dock"), System.Windows.Forms.DockStyle)
        Me.lblSprache.Enabled = CType(resources.GetObject("lblSprache.Enabled"), Boolean)
        Me.lblSprache.Font = CType(resources.GetObject("lblSprache.Font"), System.Drawing.Font)
        Me.lblSprache.Image = CType(resources.GetObject("lblSprache.Image"), System.Drawing.Image)
        Me.lblSprache.ImageAlign = CType(resources.GetObject("lblSprache.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblSprache.ImageIndex = CType(resources.GetObject("lblSprache.ImageIndex"), Integer)
        Me.lblSprache.ImeMode = CType(resources.GetObject("lblSprache.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblSprache.Location = CType(resources.GetObject("lblSprache.Location"), System.Drawing.Point)
        Me.lblSprache.Name = "lblSprache"
        Me.lblSprache.RightToLeft = CType(resources.GetObject("lblSprache.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblSprache.Size = CType(resources.GetObject("lblSprache.Size"), System.Drawing.Size)
        Me.lblSprache.TabIndex = CType(resources.GetObject("lblSprache.TabIndex"), Integer)
        Me.lblSprache.Text = resources.GetString("lblSprache.Text")
        Me.lblSprache.TextAlign = CType(resources.GetObject("lblSprache.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblSprache.Visible = CType(resources.GetObject("lblSprache.Visible"), Boolean)
        '
        'btnRegistrieren
        '
        Me.btnRegistrieren.AccessibleDescription = resources.GetString("btnRegistrieren.AccessibleDescription")
        Me.btnRegistrieren.AccessibleName = resources.GetString("btnRegistrieren.AccessibleName")
        Me.btnRegistrieren.Anchor = CType(resources.GetObject("btnRegistrieren.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrieren.BackgroundImage = CType(resources.GetObject("btnRegistrieren.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrieren.Dock = CType(resources.GetObject("btnRegistrieren.Dock"), System.Windows.Forms.DockStyle)
        Me.btnRegistrieren.Enabled = CType(resources.GetObject("btnRegistrieren.Enabled"), Boolean)
        Me.btnRegistrieren.FlatStyle = CType(resources.GetObject("btnRegistrieren.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnRegistrieren.Font = CType(resources.GetObject("btnRegistrieren.Font"), System.Drawing.Font)
        Me.btnRegistrieren.Image = CType(resources.GetObject("btnRegistrieren.Image"), System.Drawing.Image)
        Me.btnRegistrieren.ImageAlign = CType(resources.GetObject("btnRegistrieren.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnRegistrieren.ImageIndex = CType(resources.GetObject("btnRegistrieren.ImageIndex"), Integer)
        Me.btnRegistrieren.ImeMode = CType(resources.GetObject("btnRegistrieren.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnRegistrieren.Location = CType(resources.GetObject("btnRegistrieren.Location"), System.Drawing.Point)
        Me.btnRegistrieren.Name = "btnRegistrieren"
        Me.btnRegistrieren.RightToLeft = CType(resources.GetObject("btnRegistrieren.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnRegistrieren.Size = CType(resources.GetObject("btnRegistrieren.Size"), System.Drawing.Size)
        Me.btnRegistrieren.TabIndex = CType(resources.GetObject("btnRegistrieren.TabIndex"), Integer)
        Me.btnRegistrieren.Text = resources.GetString("btnRegistrieren.Text")
        Me.btnRegistrieren.TextAlign = CType(resources.GetObject("btnRegistrieren.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnRegistrieren.Visible = CType(resources.GetObject("btnRegistrieren.Visible"), Boolean)
        '
        'frmHinweis
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.btnRegistrieren)
        Me.Controls.Add(Me.lblSprache)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSchliessen)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "frmHinweis"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
