Namespace Weather_File_Convertor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIparent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIparent))
        Me.ssWC = New System.Windows.Forms.StatusStrip
        Me.tspbWC = New System.Windows.Forms.ToolStripProgressBar
        Me.tsslWC = New System.Windows.Forms.ToolStripStatusLabel
        Me.msWC = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AfricaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AsiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SouthAmericaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NorthAndCentralAmericaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.USAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CaliforniaClimateZonesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CanadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CentralAmericaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SouthwestPacificToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EuropeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EPWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.METToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ofdWC = New System.Windows.Forms.OpenFileDialog
        Me.sfdWC = New System.Windows.Forms.SaveFileDialog
        Me.tsWC = New System.Windows.Forms.ToolStrip
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.GridToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ConvertToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.My_BgWorker = New System.ComponentModel.BackgroundWorker
        Me.ssWC.SuspendLayout()
        Me.msWC.SuspendLayout()
        Me.tsWC.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssWC
        '
        Me.ssWC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspbWC, Me.tsslWC})
        Me.ssWC.Location = New System.Drawing.Point(0, 541)
        Me.ssWC.Name = "ssWC"
        Me.ssWC.Size = New System.Drawing.Size(868, 22)
        Me.ssWC.TabIndex = 0
        Me.ssWC.Text = "StatusStrip1"
        '
        'tspbWC
        '
        Me.tspbWC.Name = "tspbWC"
        Me.tspbWC.Size = New System.Drawing.Size(100, 16)
        '
        'tsslWC
        '
        Me.tsslWC.Name = "tsslWC"
        Me.tsslWC.Size = New System.Drawing.Size(0, 17)
        '
        'msWC
        '
        Me.msWC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.msWC.Location = New System.Drawing.Point(0, 0)
        Me.msWC.Name = "msWC"
        Me.msWC.Size = New System.Drawing.Size(868, 24)
        Me.msWC.TabIndex = 1
        Me.msWC.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.toolStripSeparator2, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.toolStripSeparator4, Me.CloseToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(137, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(137, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.toolStripSeparator5, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.toolStripSeparator6, Me.SelectAllToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(136, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(136, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadToolStripMenuItem, Me.PreferencesToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'DownloadToolStripMenuItem
        '
        Me.DownloadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AfricaToolStripMenuItem, Me.AsiaToolStripMenuItem, Me.SouthAmericaToolStripMenuItem, Me.NorthAndCentralAmericaToolStripMenuItem, Me.SouthwestPacificToolStripMenuItem, Me.EuropeToolStripMenuItem})
        Me.DownloadToolStripMenuItem.Name = "DownloadToolStripMenuItem"
        Me.DownloadToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.DownloadToolStripMenuItem.Text = "&Download Files"
        '
        'AfricaToolStripMenuItem
        '
        Me.AfricaToolStripMenuItem.Name = "AfricaToolStripMenuItem"
        Me.AfricaToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AfricaToolStripMenuItem.Text = "Africa"
        '
        'AsiaToolStripMenuItem
        '
        Me.AsiaToolStripMenuItem.Name = "AsiaToolStripMenuItem"
        Me.AsiaToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AsiaToolStripMenuItem.Text = "Asia"
        '
        'SouthAmericaToolStripMenuItem
        '
        Me.SouthAmericaToolStripMenuItem.Name = "SouthAmericaToolStripMenuItem"
        Me.SouthAmericaToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SouthAmericaToolStripMenuItem.Text = "South America"
        '
        'NorthAndCentralAmericaToolStripMenuItem
        '
        Me.NorthAndCentralAmericaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.USAToolStripMenuItem, Me.CaliforniaClimateZonesToolStripMenuItem, Me.CanadaToolStripMenuItem, Me.CentralAmericaToolStripMenuItem})
        Me.NorthAndCentralAmericaToolStripMenuItem.Name = "NorthAndCentralAmericaToolStripMenuItem"
        Me.NorthAndCentralAmericaToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.NorthAndCentralAmericaToolStripMenuItem.Text = "North and Central America"
        '
        'USAToolStripMenuItem
        '
        Me.USAToolStripMenuItem.Name = "USAToolStripMenuItem"
        Me.USAToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.USAToolStripMenuItem.Text = "USA"
        '
        'CaliforniaClimateZonesToolStripMenuItem
        '
        Me.CaliforniaClimateZonesToolStripMenuItem.Name = "CaliforniaClimateZonesToolStripMenuItem"
        Me.CaliforniaClimateZonesToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CaliforniaClimateZonesToolStripMenuItem.Text = "California Climate Zones"
        '
        'CanadaToolStripMenuItem
        '
        Me.CanadaToolStripMenuItem.Name = "CanadaToolStripMenuItem"
        Me.CanadaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CanadaToolStripMenuItem.Text = "Canada"
        '
        'CentralAmericaToolStripMenuItem
        '
        Me.CentralAmericaToolStripMenuItem.Name = "CentralAmericaToolStripMenuItem"
        Me.CentralAmericaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CentralAmericaToolStripMenuItem.Text = "Central America"
        '
        'SouthwestPacificToolStripMenuItem
        '
        Me.SouthwestPacificToolStripMenuItem.Name = "SouthwestPacificToolStripMenuItem"
        Me.SouthwestPacificToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SouthwestPacificToolStripMenuItem.Text = "Southwest Pacific"
        '
        'EuropeToolStripMenuItem
        '
        Me.EuropeToolStripMenuItem.Name = "EuropeToolStripMenuItem"
        Me.EuropeToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.EuropeToolStripMenuItem.Text = "Europe"
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences "
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpfileToolStripMenuItem, Me.EPWToolStripMenuItem, Me.METToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HelpfileToolStripMenuItem
        '
        Me.HelpfileToolStripMenuItem.Name = "HelpfileToolStripMenuItem"
        Me.HelpfileToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.HelpfileToolStripMenuItem.Text = "Quick guide"
        '
        'EPWToolStripMenuItem
        '
        Me.EPWToolStripMenuItem.Name = "EPWToolStripMenuItem"
        Me.EPWToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.EPWToolStripMenuItem.Text = "epw file format"
        '
        'METToolStripMenuItem
        '
        Me.METToolStripMenuItem.Name = "METToolStripMenuItem"
        Me.METToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.METToolStripMenuItem.Text = "met file format"
        '
        'sfdWC
        '
        Me.sfdWC.FileName = "Temp1"
        '
        'tsWC
        '
        Me.tsWC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripButton, Me.SaveToolStripButton, Me.toolStripSeparator, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.toolStripSeparator1, Me.GridToolStripButton1, Me.ConvertToolStripButton2, Me.HelpToolStripButton})
        Me.tsWC.Location = New System.Drawing.Point(0, 24)
        Me.tsWC.Name = "tsWC"
        Me.tsWC.Size = New System.Drawing.Size(868, 25)
        Me.tsWC.TabIndex = 2
        Me.tsWC.Text = "ToolStrip1"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "&Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "&Save"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.Image = CType(resources.GetObject("CutToolStripButton.Image"), System.Drawing.Image)
        Me.CutToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CutToolStripButton.Text = "C&ut"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.Image = CType(resources.GetObject("CopyToolStripButton.Image"), System.Drawing.Image)
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CopyToolStripButton.Text = "&Copy"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.Image = CType(resources.GetObject("PasteToolStripButton.Image"), System.Drawing.Image)
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PasteToolStripButton.Text = "&Paste"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'GridToolStripButton1
        '
        Me.GridToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GridToolStripButton1.Image = My.Resources.Resources.Disco
        Me.GridToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GridToolStripButton1.Name = "GridToolStripButton1"
        Me.GridToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.GridToolStripButton1.Text = "Grid"
        Me.GridToolStripButton1.Visible = False
        '
        'ConvertToolStripButton2
        '
        Me.ConvertToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ConvertToolStripButton2.Image = My.Resources.Resources.MessageQueuing
        Me.ConvertToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConvertToolStripButton2.Name = "ConvertToolStripButton2"
        Me.ConvertToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ConvertToolStripButton2.Text = "Convert"
        Me.ConvertToolStripButton2.Visible = False
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "He&lp"
        Me.HelpToolStripButton.Visible = False
        '
        'My_BgWorker
        '
        Me.My_BgWorker.WorkerReportsProgress = True
        Me.My_BgWorker.WorkerSupportsCancellation = True
        '
        'MDIparent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 563)
        Me.Controls.Add(Me.tsWC)
        Me.Controls.Add(Me.ssWC)
        Me.Controls.Add(Me.msWC)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.msWC
        Me.Name = "MDIparent"
        Me.Text = "HTB2 Weather file "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ssWC.ResumeLayout(False)
        Me.ssWC.PerformLayout()
        Me.msWC.ResumeLayout(False)
        Me.msWC.PerformLayout()
        Me.tsWC.ResumeLayout(False)
        Me.tsWC.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssWC As System.Windows.Forms.StatusStrip
    Friend WithEvents tspbWC As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents msWC As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofdWC As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdWC As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tsWC As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GridToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConvertToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfricaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SouthAmericaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SouthwestPacificToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EuropeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents My_BgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents tsslWC As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NorthAndCentralAmericaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaliforniaClimateZonesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CanadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentralAmericaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EPWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents METToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
