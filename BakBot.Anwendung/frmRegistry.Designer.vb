Partial Public Class frmRegistry

#Region "Windows Form Designer generated code"

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents btnOk As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents trvRegistry As System.Windows.Forms.TreeView
	Friend WithEvents oRegistryImageList As System.Windows.Forms.ImageList
	Friend WithEvents lblDauer As System.Windows.Forms.Label
	Friend WithEvents btnExport As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRegistry))
		Me.btnOk = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.trvRegistry = New System.Windows.Forms.TreeView()
		Me.oRegistryImageList = New System.Windows.Forms.ImageList(Me.components)
		Me.lblDauer = New System.Windows.Forms.Label()
		Me.btnExport = New System.Windows.Forms.Button()
		Me.SuspendLayout()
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
		'btnCancel
		'
		Me.btnCancel.AccessibleDescription = resources.GetString("btnCancel.AccessibleDescription")
		Me.btnCancel.AccessibleName = resources.GetString("btnCancel.AccessibleName")
		Me.btnCancel.Anchor = CType(resources.GetObject("btnCancel.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
		Me.btnCancel.Dock = CType(resources.GetObject("btnCancel.Dock"), System.Windows.Forms.DockStyle)
		Me.btnCancel.Enabled = CType(resources.GetObject("btnCancel.Enabled"), Boolean)
		Me.btnCancel.FlatStyle = CType(resources.GetObject("btnCancel.FlatStyle"), System.Windows.Forms.FlatStyle)
		Me.btnCancel.Font = CType(resources.GetObject("btnCancel.Font"), System.Drawing.Font)
		Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
		Me.btnCancel.ImageAlign = CType(resources.GetObject("btnCancel.ImageAlign"), System.Drawing.ContentAlignment)
		Me.btnCancel.ImageIndex = CType(resources.GetObject("btnCancel.ImageIndex"), Integer)
		Me.btnCancel.ImeMode = CType(resources.GetObject("btnCancel.ImeMode"), System.Windows.Forms.ImeMode)
		Me.btnCancel.Location = CType(resources.GetObject("btnCancel.Location"), System.Drawing.Point)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.RightToLeft = CType(resources.GetObject("btnCancel.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.btnCancel.Size = CType(resources.GetObject("btnCancel.Size"), System.Drawing.Size)
		Me.btnCancel.TabIndex = CType(resources.GetObject("btnCancel.TabIndex"), Integer)
		Me.btnCancel.Text = resources.GetString("btnCancel.Text")
		Me.btnCancel.TextAlign = CType(resources.GetObject("btnCancel.TextAlign"), System.Drawing.ContentAlignment)
		Me.btnCancel.Visible = CType(resources.GetObject("btnCancel.Visible"), Boolean)
		'
		'trvRegistry
		'
		Me.trvRegistry.AccessibleDescription = resources.GetString("trvRegistry.AccessibleDescription")
		Me.trvRegistry.AccessibleName = resources.GetString("trvRegistry.AccessibleName")
		Me.trvRegistry.Anchor = CType(resources.GetObject("trvRegistry.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.trvRegistry.BackgroundImage = CType(resources.GetObject("trvRegistry.BackgroundImage"), System.Drawing.Image)
		Me.trvRegistry.Dock = CType(resources.GetObject("trvRegistry.Dock"), System.Windows.Forms.DockStyle)
		Me.trvRegistry.Enabled = CType(resources.GetObject("trvRegistry.Enabled"), Boolean)
		Me.trvRegistry.Font = CType(resources.GetObject("trvRegistry.Font"), System.Drawing.Font)
		Me.trvRegistry.FullRowSelect = True
		Me.trvRegistry.HideSelection = False
		Me.trvRegistry.ImageIndex = CType(resources.GetObject("trvRegistry.ImageIndex"), Integer)
		Me.trvRegistry.ImageList = Me.oRegistryImageList
		Me.trvRegistry.ImeMode = CType(resources.GetObject("trvRegistry.ImeMode"), System.Windows.Forms.ImeMode)
		Me.trvRegistry.Indent = CType(resources.GetObject("trvRegistry.Indent"), Integer)
		Me.trvRegistry.ItemHeight = CType(resources.GetObject("trvRegistry.ItemHeight"), Integer)
		Me.trvRegistry.Location = CType(resources.GetObject("trvRegistry.Location"), System.Drawing.Point)
		Me.trvRegistry.Name = "trvRegistry"
		Me.trvRegistry.RightToLeft = CType(resources.GetObject("trvRegistry.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.trvRegistry.SelectedImageIndex = CType(resources.GetObject("trvRegistry.SelectedImageIndex"), Integer)
		Me.trvRegistry.Size = CType(resources.GetObject("trvRegistry.Size"), System.Drawing.Size)
		Me.trvRegistry.TabIndex = CType(resources.GetObject("trvRegistry.TabIndex"), Integer)
		Me.trvRegistry.Text = resources.GetString("trvRegistry.Text")
		Me.trvRegistry.Visible = CType(resources.GetObject("trvRegistry.Visible"), Boolean)
		'
		'oRegistryImageList
		'
		Me.oRegistryImageList.ImageSize = CType(resources.GetObject("oRegistryImageList.ImageSize"), System.Drawing.Size)
		Me.oRegistryImageList.ImageStream = CType(resources.GetObject("oRegistryImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.oRegistryImageList.TransparentColor = System.Drawing.Color.Transparent
		'
		'lblDauer
		'
		Me.lblDauer.AccessibleDescription = resources.GetString("lblDauer.AccessibleDescription")
		Me.lblDauer.AccessibleName = resources.GetString("lblDauer.AccessibleName")
		Me.lblDauer.Anchor = CType(resources.GetObject("lblDauer.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblDauer.AutoSize = CType(resources.GetObject("lblDauer.AutoSize"), Boolean)
		Me.lblDauer.Dock = CType(resources.GetObject("lblDauer.Dock"), System.Windows.Forms.DockStyle)
		Me.lblDauer.Enabled = CType(resources.GetObject("lblDauer.Enabled"), Boolean)
		Me.lblDauer.Font = CType(resources.GetObject("lblDauer.Font"), System.Drawing.Font)
		Me.lblDauer.Image = CType(resources.GetObject("lblDauer.Image"), System.Drawing.Image)
		Me.lblDauer.ImageAlign = CType(resources.GetObject("lblDauer.ImageAlign"), System.Drawing.ContentAlignment)
		Me.lblDauer.ImageIndex = CType(resources.GetObject("lblDauer.ImageIndex"), Integer)
		Me.lblDauer.ImeMode = CType(resources.GetObject("lblDauer.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblDauer.Location = CType(resources.GetObject("lblDauer.Location"), System.Drawing.Point)
		Me.lblDauer.Name = "lblDauer"
		Me.lblDauer.RightToLeft = CType(resources.GetObject("lblDauer.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblDauer.Size = CType(resources.GetObject("lblDauer.Size"), System.Drawing.Size)
		Me.lblDauer.TabIndex = CType(resources.GetObject("lblDauer.TabIndex"), Integer)
		Me.lblDauer.Text = resources.GetString("lblDauer.Text")
		Me.lblDauer.TextAlign = CType(resources.GetObject("lblDauer.TextAlign"), System.Drawing.ContentAlignment)
		Me.lblDauer.Visible = CType(resources.GetObject("lblDauer.Visible"), Boolean)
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
		Me.btnExport.Image = CType(resources.GetObject("btnExport.Image"), System.Drawing.Image)
		Me.btnExport.ImageAlign = CType(resources.GetObject("btnExport.ImageAlign"), System.Drawing.ContentAlignment)
		Me.btnExport.ImageIndex = CType(resources.GetObject("btnExport.ImageIndex"), Integer)
		Me.btnExport.ImeMode = CType(resources.GetObject("btnExport.ImeMode"), System.Windows.Forms.ImeMode)
		Me.btnExport.Location = CType(resources.GetObject("btnExport.Location"), System.Drawing.Point)
		Me.btnExport.Name = "btnExport"
		Me.btnExport.RightToLeft = CType(resources.GetObject("btnExport.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.btnExport.Size = CType(resources.GetObject("btnExport.Size"), System.Drawing.Size)
		Me.btnExport.TabIndex = CType(resources.GetObject("btnExport.TabIndex"), Integer)
		Me.btnExport.Text = resources.GetString("btnExport.Text")
		Me.btnExport.TextAlign = CType(resources.GetObject("btnExport.TextAlign"), System.Drawing.ContentAlignment)
		Me.btnExport.Visible = CType(resources.GetObject("btnExport.Visible"), Boolean)
		'
		'frmRegistry
		'
		Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
		Me.AccessibleName = resources.GetString("$this.AccessibleName")
		Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
		Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
		Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
		Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
		Me.Controls.Add(Me.btnExport)
		Me.Controls.Add(Me.lblDauer)
		Me.Controls.Add(Me.trvRegistry)
		Me.Controls.Add(Me.btnCancel)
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
		Me.Name = "frmRegistry"
		Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
		Me.Text = resources.GetString("$this.Text")
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
