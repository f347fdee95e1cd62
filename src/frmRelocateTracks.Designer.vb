<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelocateTracks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelocateTracks))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lblMissingTracks = New System.Windows.Forms.Label()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.scPanel = New System.Windows.Forms.SplitContainer()
        Me.lvTracks = New APE4TraktorPro.selmelorListView()
        Me.lvFolders = New APE4TraktorPro.selmelorListView()
        Me.scPanel.Panel1.SuspendLayout()
        Me.scPanel.Panel2.SuspendLayout()
        Me.scPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Missing Tracks"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(761, 425)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 27)
        Me.btnCancel.TabIndex = 61
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(846, 425)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(79, 27)
        Me.btnOK.TabIndex = 60
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(-1, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 15)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Search Folders"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Location = New System.Drawing.Point(526, 19)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(79, 27)
        Me.btnAdd.TabIndex = 73
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Enabled = False
        Me.btnRemove.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Location = New System.Drawing.Point(526, 85)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(79, 27)
        Me.btnRemove.TabIndex = 74
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lblMissingTracks
        '
        Me.lblMissingTracks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMissingTracks.AutoSize = True
        Me.lblMissingTracks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.lblMissingTracks.Location = New System.Drawing.Point(0, 392)
        Me.lblMissingTracks.Name = "lblMissingTracks"
        Me.lblMissingTracks.Size = New System.Drawing.Size(100, 15)
        Me.lblMissingTracks.TabIndex = 75
        Me.lblMissingTracks.Text = "Missing Tracks: 0"
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Enabled = False
        Me.btnEdit.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Location = New System.Drawing.Point(526, 52)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(79, 27)
        Me.btnEdit.TabIndex = 76
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'scPanel
        '
        Me.scPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scPanel.Location = New System.Drawing.Point(12, 12)
        Me.scPanel.Name = "scPanel"
        '
        'scPanel.Panel1
        '
        Me.scPanel.Panel1.Controls.Add(Me.Label1)
        Me.scPanel.Panel1.Controls.Add(Me.lblMissingTracks)
        Me.scPanel.Panel1.Controls.Add(Me.lvTracks)
        '
        'scPanel.Panel2
        '
        Me.scPanel.Panel2.Controls.Add(Me.Label2)
        Me.scPanel.Panel2.Controls.Add(Me.btnEdit)
        Me.scPanel.Panel2.Controls.Add(Me.lvFolders)
        Me.scPanel.Panel2.Controls.Add(Me.btnAdd)
        Me.scPanel.Panel2.Controls.Add(Me.btnRemove)
        Me.scPanel.Size = New System.Drawing.Size(913, 407)
        Me.scPanel.SplitterDistance = 304
        Me.scPanel.TabIndex = 77
        '
        'lvTracks
        '
        Me.lvTracks.AllowColumnReorder = True
        Me.lvTracks.AllowDrop = True
        Me.lvTracks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTracks.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.lvTracks.BackgroundImage = CType(resources.GetObject("lvTracks.BackgroundImage"), System.Drawing.Image)
        Me.lvTracks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvTracks.EnableRendering = True
        Me.lvTracks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lvTracks.FullRowSelect = True
        Me.lvTracks.GridLines = True
        Me.lvTracks.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.lvTracks.GridLineStyle = selmelorListView.GridLinesStyles.Both
        Me.lvTracks.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.lvTracks.HideSelection = False
        Me.lvTracks.IconsColumn = -1
        Me.lvTracks.InsertAfter = Nothing
        Me.lvTracks.InsertAfterIndicator = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lvTracks.InsetList = False
        Me.lvTracks.isBusy = False
        Me.lvTracks.Location = New System.Drawing.Point(0, 19)
        Me.lvTracks.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lvTracks.Name = "lvTracks"
        Me.lvTracks.OwnerDraw = True
        Me.lvTracks.RatingColumn = -1
        Me.lvTracks.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.lvTracks.Size = New System.Drawing.Size(301, 369)
        Me.lvTracks.SortingColumnIndex = -1
        Me.lvTracks.TabIndex = 2
        Me.lvTracks.UseCompatibleStateImageBehavior = False
        Me.lvTracks.View = System.Windows.Forms.View.Details
        '
        'lvFolders
        '
        Me.lvFolders.AllowColumnReorder = True
        Me.lvFolders.AllowDrop = True
        Me.lvFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFolders.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.lvFolders.BackgroundImage = CType(resources.GetObject("lvFolders.BackgroundImage"), System.Drawing.Image)
        Me.lvFolders.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFolders.EnableRendering = True
        Me.lvFolders.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lvFolders.FullRowSelect = True
        Me.lvFolders.GridLines = True
        Me.lvFolders.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.lvFolders.GridLineStyle = selmelorListView.GridLinesStyles.Both
        Me.lvFolders.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.lvFolders.HideSelection = False
        Me.lvFolders.IconsColumn = -1
        Me.lvFolders.InsertAfter = Nothing
        Me.lvFolders.InsertAfterIndicator = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lvFolders.InsetList = False
        Me.lvFolders.isBusy = False
        Me.lvFolders.Location = New System.Drawing.Point(3, 19)
        Me.lvFolders.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lvFolders.Name = "lvFolders"
        Me.lvFolders.OwnerDraw = True
        Me.lvFolders.RatingColumn = -1
        Me.lvFolders.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.lvFolders.Size = New System.Drawing.Size(517, 369)
        Me.lvFolders.SortingColumnIndex = -1
        Me.lvFolders.TabIndex = 62
        Me.lvFolders.UseCompatibleStateImageBehavior = False
        Me.lvFolders.View = System.Windows.Forms.View.Details
        '
        'frmRelocateTracks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(937, 464)
        Me.ControlBox = False
        Me.Controls.Add(Me.scPanel)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.MinimizeBox = False
        Me.Name = "frmRelocateTracks"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Relocate Missing Tracks"
        Me.scPanel.Panel1.ResumeLayout(False)
        Me.scPanel.Panel1.PerformLayout()
        Me.scPanel.Panel2.ResumeLayout(False)
        Me.scPanel.Panel2.PerformLayout()
        Me.scPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvTracks As APE4TraktorPro.selmelorListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lvFolders As selmelorListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lblMissingTracks As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents scPanel As System.Windows.Forms.SplitContainer
End Class
