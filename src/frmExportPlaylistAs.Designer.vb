<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportPlaylistAs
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
        Me.chkM3U = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.chkPLS = New System.Windows.Forms.CheckBox
        Me.chkCopyTracks = New System.Windows.Forms.CheckBox
        Me.chkRelativePaths = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.lvData = New APE4TraktorPro.selmelorListView
        Me.tbcDstFolder = New APE4TraktorPro.selmelorTextBoxContainer
        Me.SuspendLayout()
        '
        'chkM3U
        '
        Me.chkM3U.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkM3U.AutoSize = True
        Me.chkM3U.Location = New System.Drawing.Point(210, 12)
        Me.chkM3U.Name = "chkM3U"
        Me.chkM3U.Size = New System.Drawing.Size(107, 19)
        Me.chkM3U.TabIndex = 3
        Me.chkM3U.Text = "Export as M3U"
        Me.chkM3U.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(429, 290)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 27)
        Me.btnCancel.TabIndex = 59
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(514, 290)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(79, 27)
        Me.btnOK.TabIndex = 58
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'chkPLS
        '
        Me.chkPLS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPLS.AutoSize = True
        Me.chkPLS.Location = New System.Drawing.Point(210, 37)
        Me.chkPLS.Name = "chkPLS"
        Me.chkPLS.Size = New System.Drawing.Size(100, 19)
        Me.chkPLS.TabIndex = 60
        Me.chkPLS.Text = "Export as PLS"
        Me.chkPLS.UseVisualStyleBackColor = True
        '
        'chkCopyTracks
        '
        Me.chkCopyTracks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCopyTracks.AutoSize = True
        Me.chkCopyTracks.Location = New System.Drawing.Point(210, 91)
        Me.chkCopyTracks.Name = "chkCopyTracks"
        Me.chkCopyTracks.Size = New System.Drawing.Size(92, 19)
        Me.chkCopyTracks.TabIndex = 61
        Me.chkCopyTracks.Text = "Copy Tracks"
        Me.chkCopyTracks.UseVisualStyleBackColor = True
        '
        'chkRelativePaths
        '
        Me.chkRelativePaths.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRelativePaths.AutoSize = True
        Me.chkRelativePaths.Enabled = False
        Me.chkRelativePaths.Location = New System.Drawing.Point(210, 116)
        Me.chkRelativePaths.Name = "chkRelativePaths"
        Me.chkRelativePaths.Size = New System.Drawing.Size(105, 19)
        Me.chkRelativePaths.TabIndex = 62
        Me.chkRelativePaths.Text = "Relative Paths"
        Me.chkRelativePaths.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Location = New System.Drawing.Point(210, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(391, 1)
        Me.Panel1.TabIndex = 63
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Location = New System.Drawing.Point(210, 157)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(391, 1)
        Me.Panel2.TabIndex = 65
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(210, 183)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 15)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Destination Folder"
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Location = New System.Drawing.Point(551, 199)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(26, 22)
        Me.btnBrowse.TabIndex = 67
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowse.UseMnemonic = False
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lvData
        '
        Me.lvData.AllowColumnReorder = True
        Me.lvData.AllowDrop = True
        Me.lvData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvData.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.lvData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvData.CheckBoxes = True
        Me.lvData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lvData.FullRowSelect = True
        Me.lvData.GridLines = True
        Me.lvData.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.lvData.GridLineStyle = APE4TraktorPro.selmelorListView.GridLinesStyles.Both
        Me.lvData.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.lvData.HideSelection = False
        Me.lvData.IconsColumn = -1
        Me.lvData.InsertAfter = Nothing
        Me.lvData.InsertAfterIndicator = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lvData.InsetList = False
        Me.lvData.isBusy = False
        Me.lvData.Location = New System.Drawing.Point(12, 13)
        Me.lvData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lvData.Name = "lvData"
        Me.lvData.OwnerDraw = True
        Me.lvData.RatingColumn = -1
        Me.lvData.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.lvData.Size = New System.Drawing.Size(181, 270)
        Me.lvData.TabIndex = 68
        Me.lvData.UseCompatibleStateImageBehavior = False
        Me.lvData.View = System.Windows.Forms.View.Details
        '
        'tbcDstFolder
        '
        Me.tbcDstFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcDstFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcDstFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcDstFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcDstFolder.Location = New System.Drawing.Point(210, 201)
        Me.tbcDstFolder.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcDstFolder.Name = "tbcDstFolder"
        Me.tbcDstFolder.Size = New System.Drawing.Size(338, 18)
        Me.tbcDstFolder.TabIndex = 64
        '
        'frmExportPlaylistAs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(605, 329)
        Me.ControlBox = False
        Me.Controls.Add(Me.lvData)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.tbcDstFolder)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkRelativePaths)
        Me.Controls.Add(Me.chkCopyTracks)
        Me.Controls.Add(Me.chkPLS)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkM3U)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportPlaylistAs"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Export Playlist As"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkM3U As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkPLS As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyTracks As System.Windows.Forms.CheckBox
    Friend WithEvents chkRelativePaths As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbcDstFolder As selmelorTextBoxContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lvData As selmelorListView
End Class
