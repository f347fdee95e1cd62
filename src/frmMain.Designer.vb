<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackupRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlaylists = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewSmartPlaylist = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRelocate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTracks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditTags = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddToPlaylist = New APE4TraktorPro.selmelorToolStripMenuItem()
        Me.mnuAddFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsTracks = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsEditTags = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsAddToPlaylist = New APE4TraktorPro.selmelorToolStripMenuItem()
        Me.cmsAddFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsNodes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsEditSmartPlaylist = New System.Windows.Forms.ToolStripMenuItem()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.tvNodes = New APE4TraktorPro.selmelorTreeView()
        Me.lvTracks = New APE4TraktorPro.selmelorListView()
        Me.msMain.SuspendLayout()
        Me.cmsTracks.SuspendLayout()
        Me.cmsNodes.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.msMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuPlaylists, Me.mnuTracks})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(984, 24)
        Me.msMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuImport, Me.mnuBackupRestore})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Text = "&Save"
        '
        'mnuImport
        '
        Me.mnuImport.Name = "mnuImport"
        Me.mnuImport.Text = "&Import Collection..."
        '
        'mnuBackupRestore
        '
        Me.mnuBackupRestore.Name = "mnuBackupRestore"
        Me.mnuBackupRestore.Text = "&Backup && Restore..."
        '
        'mnuPlaylists
        '
        Me.mnuPlaylists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewSmartPlaylist, Me.mnuExport, Me.mnuRelocate})
        Me.mnuPlaylists.Name = "mnuPlaylists"
        Me.mnuPlaylists.Text = "&Playlists"
        '
        'mnuNewSmartPlaylist
        '
        Me.mnuNewSmartPlaylist.Name = "mnuNewSmartPlaylist"
        Me.mnuNewSmartPlaylist.Text = "&New Smart Playlist..."
        '
        'mnuExport
        '
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Text = "&Export Playlists..."
        '
        'mnuRelocate
        '
        Me.mnuRelocate.Name = "mnuRelocate"
        Me.mnuRelocate.Text = "&Relocate Missing Tracks..."
        '
        'mnuTracks
        '
        Me.mnuTracks.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditTags, Me.mnuAddToPlaylist, Me.mnuAddFiles, Me.mnuRemove})
        Me.mnuTracks.Name = "mnuTracks"
        Me.mnuTracks.Text = "&Tracks"
        '
        'mnuEditTags
        '
        Me.mnuEditTags.Name = "mnuEditTags"
        Me.mnuEditTags.Text = "&Edit Tags..."
        '
        'mnuAddToPlaylist
        '
        Me.mnuAddToPlaylist.Name = "mnuAddToPlaylist"
        Me.mnuAddToPlaylist.Text = "Add to &Playlist"
        '
        'mnuAddFiles
        '
        Me.mnuAddFiles.Name = "mnuAddFiles"
        Me.mnuAddFiles.Text = "Add &Files..."
        '
        'mnuRemove
        '
        Me.mnuRemove.Name = "mnuRemove"
        Me.mnuRemove.Text = "&Remove"
        '
        'cmsTracks
        '
        Me.cmsTracks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsEditTags, Me.cmsAddToPlaylist, Me.cmsAddFiles, Me.cmsRemove})
        Me.cmsTracks.Name = "cmsTracks"
        '
        'cmsEditTags
        '
        Me.cmsEditTags.Name = "cmsEditTags"
        Me.cmsEditTags.Text = "&Edit Tags..."
        '
        'cmsAddToPlaylist
        '
        Me.cmsAddToPlaylist.Name = "cmsAddToPlaylist"
        Me.cmsAddToPlaylist.Text = "Add to &Playlist"
        '
        'cmsAddFiles
        '
        Me.cmsAddFiles.Name = "cmsAddFiles"
        Me.cmsAddFiles.Text = "Add &Files..."
        '
        'cmsRemove
        '
        Me.cmsRemove.Name = "cmsRemove"
        Me.cmsRemove.Text = "&Remove"
        '
        'cmsNodes
        '
        Me.cmsNodes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsEditSmartPlaylist})
        Me.cmsNodes.Name = "cmsNodes"
        '
        'cmsEditSmartPlaylist
        '
        Me.cmsEditSmartPlaylist.Name = "cmsEditSmartPlaylist"
        Me.cmsEditSmartPlaylist.Text = "&Edit Smart Playlist..."
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 24)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.tvNodes)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.lvTracks)
        Me.scMain.Size = New System.Drawing.Size(984, 537)
        Me.scMain.SplitterDistance = 240
        Me.scMain.TabIndex = 1
        '
        'tvNodes
        '
        Me.tvNodes.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.tvNodes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvNodes.ContextMenuStrip = Me.cmsNodes
        Me.tvNodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvNodes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tvNodes.FullRowSelect = True
        Me.tvNodes.HideSelection = True
        Me.tvNodes.Location = New System.Drawing.Point(0, 0)
        Me.tvNodes.Name = "tvNodes"
        Me.tvNodes.Size = New System.Drawing.Size(240, 537)
        Me.tvNodes.TabIndex = 0
        '
        'lvTracks
        '
        Me.lvTracks.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.lvTracks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvTracks.ContextMenuStrip = Me.cmsTracks
        Me.lvTracks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTracks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lvTracks.FullRowSelect = True
        Me.lvTracks.GridLines = True
        Me.lvTracks.HideSelection = False
        Me.lvTracks.Location = New System.Drawing.Point(0, 0)
        Me.lvTracks.Name = "lvTracks"
        Me.lvTracks.OwnerDraw = True
        Me.lvTracks.Size = New System.Drawing.Size(740, 537)
        Me.lvTracks.TabIndex = 0
        Me.lvTracks.UseCompatibleStateImageBehavior = False
        Me.lvTracks.View = System.Windows.Forms.View.Details
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.scMain)
        Me.Controls.Add(Me.msMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.MainMenuStrip = Me.msMain
        Me.Name = "frmMain"
        Me.Text = "APE4TraktorPro"
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.cmsTracks.ResumeLayout(False)
        Me.cmsNodes.ResumeLayout(False)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBackupRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlaylists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewSmartPlaylist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRelocate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTracks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditTags As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddToPlaylist As APE4TraktorPro.selmelorToolStripMenuItem
    Friend WithEvents mnuAddFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsTracks As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsEditTags As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsAddToPlaylist As APE4TraktorPro.selmelorToolStripMenuItem
    Friend WithEvents cmsAddFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsNodes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsEditSmartPlaylist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents tvNodes As APE4TraktorPro.selmelorTreeView
    Friend WithEvents lvTracks As APE4TraktorPro.selmelorListView
End Class
