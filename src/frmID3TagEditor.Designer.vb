<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmID3TagEditor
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
        Me.chkTitle = New System.Windows.Forms.CheckBox()
        Me.chkRelease = New System.Windows.Forms.CheckBox()
        Me.chkArtist = New System.Windows.Forms.CheckBox()
        Me.chkRemixer = New System.Windows.Forms.CheckBox()
        Me.chkProducer = New System.Windows.Forms.CheckBox()
        Me.chkComment = New System.Windows.Forms.CheckBox()
        Me.chkRating = New System.Windows.Forms.CheckBox()
        Me.chkMix = New System.Windows.Forms.CheckBox()
        Me.chkLabel = New System.Windows.Forms.CheckBox()
        Me.chkTrackNumber = New System.Windows.Forms.CheckBox()
        Me.chkCatalogNumber = New System.Windows.Forms.CheckBox()
        Me.chkReleased = New System.Windows.Forms.CheckBox()
        Me.lblDateSep01 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkGenre = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnReadTags = New System.Windows.Forms.Button()
        Me.btnWriteTags = New System.Windows.Forms.Button()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.chkPlaycount = New System.Windows.Forms.CheckBox()
        Me.chkLastPlayed = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkBPM = New System.Windows.Forms.CheckBox()
        Me.chkKey = New System.Windows.Forms.CheckBox()
        Me.chkComment2 = New System.Windows.Forms.CheckBox()
        Me.chkImported = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbcFileExtension = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcFileName = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcFilePath = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcImported = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcLastPlayed = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcImportedDay = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcImportedMonth = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcImportedYear = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcComment2 = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.cbcKey = New APE4TraktorPro.selmelorComboBoxContainer()
        Me.tbcBPM = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcLastPlayedDay = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcLastPlayedMonth = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcLastPlayedYear = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcPlaycount = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcReleased = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.rtgRating = New APE4TraktorPro.selmelorRating()
        Me.cbcArtists = New APE4TraktorPro.selmelorComboBoxContainer()
        Me.cbcGenres = New APE4TraktorPro.selmelorComboBoxContainer()
        Me.tbcReleasedDay = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcReleasedMonth = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcReleasedYear = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcCatalogNumber = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.cbcLabels = New APE4TraktorPro.selmelorComboBoxContainer()
        Me.tbcTrackNumber = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcMix = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcComment = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcProducer = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.tbcRemixer = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.cbcReleases = New APE4TraktorPro.selmelorComboBoxContainer()
        Me.tbcTitle = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.chkUpdateTags = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'chkTitle
        '
        Me.chkTitle.AutoSize = True
        Me.chkTitle.Location = New System.Drawing.Point(12, 12)
        Me.chkTitle.Name = "chkTitle"
        Me.chkTitle.Size = New System.Drawing.Size(51, 19)
        Me.chkTitle.TabIndex = 2
        Me.chkTitle.Text = "Title"
        Me.chkTitle.UseVisualStyleBackColor = True
        '
        'chkRelease
        '
        Me.chkRelease.AutoSize = True
        Me.chkRelease.Location = New System.Drawing.Point(12, 37)
        Me.chkRelease.Name = "chkRelease"
        Me.chkRelease.Size = New System.Drawing.Size(69, 19)
        Me.chkRelease.TabIndex = 4
        Me.chkRelease.Text = "Release"
        Me.chkRelease.UseVisualStyleBackColor = True
        '
        'chkArtist
        '
        Me.chkArtist.AutoSize = True
        Me.chkArtist.Location = New System.Drawing.Point(12, 62)
        Me.chkArtist.Name = "chkArtist"
        Me.chkArtist.Size = New System.Drawing.Size(57, 19)
        Me.chkArtist.TabIndex = 6
        Me.chkArtist.Text = "Artist"
        Me.chkArtist.UseVisualStyleBackColor = True
        '
        'chkRemixer
        '
        Me.chkRemixer.AutoSize = True
        Me.chkRemixer.Location = New System.Drawing.Point(12, 87)
        Me.chkRemixer.Name = "chkRemixer"
        Me.chkRemixer.Size = New System.Drawing.Size(74, 19)
        Me.chkRemixer.TabIndex = 8
        Me.chkRemixer.Text = "Remixer"
        Me.chkRemixer.UseVisualStyleBackColor = True
        '
        'chkProducer
        '
        Me.chkProducer.AutoSize = True
        Me.chkProducer.Location = New System.Drawing.Point(12, 112)
        Me.chkProducer.Name = "chkProducer"
        Me.chkProducer.Size = New System.Drawing.Size(77, 19)
        Me.chkProducer.TabIndex = 10
        Me.chkProducer.Text = "Producer"
        Me.chkProducer.UseVisualStyleBackColor = True
        '
        'chkComment
        '
        Me.chkComment.AutoSize = True
        Me.chkComment.Location = New System.Drawing.Point(12, 137)
        Me.chkComment.Name = "chkComment"
        Me.chkComment.Size = New System.Drawing.Size(81, 19)
        Me.chkComment.TabIndex = 12
        Me.chkComment.Text = "Comment"
        Me.chkComment.UseVisualStyleBackColor = True
        '
        'chkRating
        '
        Me.chkRating.AutoSize = True
        Me.chkRating.Location = New System.Drawing.Point(12, 162)
        Me.chkRating.Name = "chkRating"
        Me.chkRating.Size = New System.Drawing.Size(62, 19)
        Me.chkRating.TabIndex = 14
        Me.chkRating.Text = "Rating"
        Me.chkRating.UseVisualStyleBackColor = True
        '
        'chkMix
        '
        Me.chkMix.AutoSize = True
        Me.chkMix.Location = New System.Drawing.Point(410, 12)
        Me.chkMix.Name = "chkMix"
        Me.chkMix.Size = New System.Drawing.Size(47, 19)
        Me.chkMix.TabIndex = 37
        Me.chkMix.Text = "Mix"
        Me.chkMix.UseVisualStyleBackColor = True
        '
        'chkLabel
        '
        Me.chkLabel.AutoSize = True
        Me.chkLabel.Location = New System.Drawing.Point(410, 37)
        Me.chkLabel.Name = "chkLabel"
        Me.chkLabel.Size = New System.Drawing.Size(55, 19)
        Me.chkLabel.TabIndex = 39
        Me.chkLabel.Text = "Label"
        Me.chkLabel.UseVisualStyleBackColor = True
        '
        'chkTrackNumber
        '
        Me.chkTrackNumber.AutoSize = True
        Me.chkTrackNumber.Location = New System.Drawing.Point(410, 62)
        Me.chkTrackNumber.Name = "chkTrackNumber"
        Me.chkTrackNumber.Size = New System.Drawing.Size(79, 19)
        Me.chkTrackNumber.TabIndex = 41
        Me.chkTrackNumber.Text = "Track No."
        Me.chkTrackNumber.UseVisualStyleBackColor = True
        '
        'chkCatalogNumber
        '
        Me.chkCatalogNumber.AutoSize = True
        Me.chkCatalogNumber.Location = New System.Drawing.Point(524, 62)
        Me.chkCatalogNumber.Name = "chkCatalogNumber"
        Me.chkCatalogNumber.Size = New System.Drawing.Size(69, 19)
        Me.chkCatalogNumber.TabIndex = 43
        Me.chkCatalogNumber.Text = "Cat. No."
        Me.chkCatalogNumber.UseVisualStyleBackColor = True
        '
        'chkReleased
        '
        Me.chkReleased.AutoSize = True
        Me.chkReleased.Location = New System.Drawing.Point(524, 87)
        Me.chkReleased.Name = "chkReleased"
        Me.chkReleased.Size = New System.Drawing.Size(76, 19)
        Me.chkReleased.TabIndex = 47
        Me.chkReleased.Text = "Released"
        Me.chkReleased.UseVisualStyleBackColor = True
        '
        'lblDateSep01
        '
        Me.lblDateSep01.AutoSize = True
        Me.lblDateSep01.Location = New System.Drawing.Point(641, 89)
        Me.lblDateSep01.Name = "lblDateSep01"
        Me.lblDateSep01.Size = New System.Drawing.Size(12, 15)
        Me.lblDateSep01.TabIndex = 49
        Me.lblDateSep01.Text = "/"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(675, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 15)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "/"
        '
        'chkGenre
        '
        Me.chkGenre.AutoSize = True
        Me.chkGenre.Location = New System.Drawing.Point(410, 112)
        Me.chkGenre.Name = "chkGenre"
        Me.chkGenre.Size = New System.Drawing.Size(61, 19)
        Me.chkGenre.TabIndex = 53
        Me.chkGenre.Text = "Genre"
        Me.chkGenre.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(630, 311)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(79, 27)
        Me.btnOK.TabIndex = 56
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(545, 311)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 27)
        Me.btnCancel.TabIndex = 57
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnReadTags
        '
        Me.btnReadTags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReadTags.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnReadTags.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReadTags.Location = New System.Drawing.Point(369, 311)
        Me.btnReadTags.Name = "btnReadTags"
        Me.btnReadTags.Size = New System.Drawing.Size(79, 27)
        Me.btnReadTags.TabIndex = 59
        Me.btnReadTags.Text = "Read Tags"
        Me.btnReadTags.UseVisualStyleBackColor = True
        '
        'btnWriteTags
        '
        Me.btnWriteTags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWriteTags.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnWriteTags.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWriteTags.Location = New System.Drawing.Point(454, 311)
        Me.btnWriteTags.Name = "btnWriteTags"
        Me.btnWriteTags.Size = New System.Drawing.Size(79, 27)
        Me.btnWriteTags.TabIndex = 58
        Me.btnWriteTags.Text = "Write Tags"
        Me.btnWriteTags.UseVisualStyleBackColor = True
        '
        'btnRestore
        '
        Me.btnRestore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestore.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestore.Location = New System.Drawing.Point(278, 311)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(79, 27)
        Me.btnRestore.TabIndex = 61
        Me.btnRestore.Text = "Restore"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'chkPlaycount
        '
        Me.chkPlaycount.AutoSize = True
        Me.chkPlaycount.Location = New System.Drawing.Point(193, 162)
        Me.chkPlaycount.Name = "chkPlaycount"
        Me.chkPlaycount.Size = New System.Drawing.Size(80, 19)
        Me.chkPlaycount.TabIndex = 63
        Me.chkPlaycount.Text = "Playcount"
        Me.chkPlaycount.UseVisualStyleBackColor = True
        '
        'chkLastPlayed
        '
        Me.chkLastPlayed.AutoSize = True
        Me.chkLastPlayed.Location = New System.Drawing.Point(193, 187)
        Me.chkLastPlayed.Name = "chkLastPlayed"
        Me.chkLastPlayed.Size = New System.Drawing.Size(87, 19)
        Me.chkLastPlayed.TabIndex = 65
        Me.chkLastPlayed.Text = "Last Played"
        Me.chkLastPlayed.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(317, 189)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 15)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "/"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(355, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 15)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "/"
        '
        'chkBPM
        '
        Me.chkBPM.AutoSize = True
        Me.chkBPM.Location = New System.Drawing.Point(410, 162)
        Me.chkBPM.Name = "chkBPM"
        Me.chkBPM.Size = New System.Drawing.Size(52, 19)
        Me.chkBPM.TabIndex = 71
        Me.chkBPM.Text = "BPM"
        Me.chkBPM.UseVisualStyleBackColor = True
        '
        'chkKey
        '
        Me.chkKey.AutoSize = True
        Me.chkKey.Location = New System.Drawing.Point(410, 187)
        Me.chkKey.Name = "chkKey"
        Me.chkKey.Size = New System.Drawing.Size(47, 19)
        Me.chkKey.TabIndex = 73
        Me.chkKey.Text = "Key"
        Me.chkKey.UseVisualStyleBackColor = True
        '
        'chkComment2
        '
        Me.chkComment2.AutoSize = True
        Me.chkComment2.Location = New System.Drawing.Point(12, 212)
        Me.chkComment2.Name = "chkComment2"
        Me.chkComment2.Size = New System.Drawing.Size(91, 19)
        Me.chkComment2.TabIndex = 75
        Me.chkComment2.Text = "Comment 2"
        Me.chkComment2.UseVisualStyleBackColor = True
        '
        'chkImported
        '
        Me.chkImported.AutoSize = True
        Me.chkImported.Location = New System.Drawing.Point(410, 211)
        Me.chkImported.Name = "chkImported"
        Me.chkImported.Size = New System.Drawing.Size(79, 19)
        Me.chkImported.TabIndex = 77
        Me.chkImported.Text = "Imported"
        Me.chkImported.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(543, 213)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 15)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "/"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(585, 213)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 15)
        Me.Label5.TabIndex = 81
        Me.Label5.Text = "/"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "File Path"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(28, 276)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 15)
        Me.Label7.TabIndex = 87
        Me.Label7.Text = "File Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(648, 277)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 15)
        Me.Label8.TabIndex = 90
        Me.Label8.Text = "."
        '
        'tbcFileExtension
        '
        Me.tbcFileExtension.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcFileExtension.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcFileExtension.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcFileExtension.Location = New System.Drawing.Point(664, 274)
        Me.tbcFileExtension.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcFileExtension.Name = "tbcFileExtension"
        Me.tbcFileExtension.Size = New System.Drawing.Size(45, 18)
        Me.tbcFileExtension.TabIndex = 89
        '
        'tbcFileName
        '
        Me.tbcFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcFileName.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcFileName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcFileName.Location = New System.Drawing.Point(103, 274)
        Me.tbcFileName.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcFileName.Name = "tbcFileName"
        Me.tbcFileName.Size = New System.Drawing.Size(539, 18)
        Me.tbcFileName.TabIndex = 88
        '
        'tbcFilePath
        '
        Me.tbcFilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcFilePath.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcFilePath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcFilePath.Location = New System.Drawing.Point(103, 250)
        Me.tbcFilePath.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcFilePath.Name = "tbcFilePath"
        Me.tbcFilePath.Size = New System.Drawing.Size(606, 18)
        Me.tbcFilePath.TabIndex = 86
        '
        'tbcImported
        '
        Me.tbcImported.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcImported.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcImported.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcImported.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcImported.Location = New System.Drawing.Point(624, 177)
        Me.tbcImported.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcImported.Name = "tbcImported"
        Me.tbcImported.Size = New System.Drawing.Size(18, 18)
        Me.tbcImported.TabIndex = 84
        Me.tbcImported.Visible = False
        '
        'tbcLastPlayed
        '
        Me.tbcLastPlayed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcLastPlayed.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcLastPlayed.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcLastPlayed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcLastPlayed.Location = New System.Drawing.Point(654, 177)
        Me.tbcLastPlayed.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcLastPlayed.Name = "tbcLastPlayed"
        Me.tbcLastPlayed.Size = New System.Drawing.Size(18, 18)
        Me.tbcLastPlayed.TabIndex = 83
        Me.tbcLastPlayed.Visible = False
        '
        'tbcImportedDay
        '
        Me.tbcImportedDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcImportedDay.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcImportedDay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcImportedDay.Location = New System.Drawing.Point(596, 212)
        Me.tbcImportedDay.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcImportedDay.Name = "tbcImportedDay"
        Me.tbcImportedDay.Size = New System.Drawing.Size(31, 18)
        Me.tbcImportedDay.TabIndex = 82
        '
        'tbcImportedMonth
        '
        Me.tbcImportedMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcImportedMonth.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcImportedMonth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcImportedMonth.Location = New System.Drawing.Point(554, 212)
        Me.tbcImportedMonth.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcImportedMonth.Name = "tbcImportedMonth"
        Me.tbcImportedMonth.Size = New System.Drawing.Size(31, 18)
        Me.tbcImportedMonth.TabIndex = 80
        '
        'tbcImportedYear
        '
        Me.tbcImportedYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcImportedYear.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcImportedYear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcImportedYear.Location = New System.Drawing.Point(495, 212)
        Me.tbcImportedYear.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcImportedYear.Name = "tbcImportedYear"
        Me.tbcImportedYear.Size = New System.Drawing.Size(48, 18)
        Me.tbcImportedYear.TabIndex = 78
        '
        'tbcComment2
        '
        Me.tbcComment2.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcComment2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcComment2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcComment2.Location = New System.Drawing.Point(103, 212)
        Me.tbcComment2.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcComment2.Name = "tbcComment2"
        Me.tbcComment2.Size = New System.Drawing.Size(290, 18)
        Me.tbcComment2.TabIndex = 76
        '
        'cbcKey
        '
        Me.cbcKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.cbcKey.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cbcKey.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.cbcKey.Location = New System.Drawing.Point(495, 187)
        Me.cbcKey.Margin = New System.Windows.Forms.Padding(0)
        Me.cbcKey.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.cbcKey.Name = "cbcKey"
        Me.cbcKey.Size = New System.Drawing.Size(90, 18)
        Me.cbcKey.Status = APE4TraktorPro.selmelorComboBoxContainer.DropDownStatus.Collapsed
        Me.cbcKey.TabIndex = 74
        Me.cbcKey.VisibleItemsCount = 8
        '
        'tbcBPM
        '
        Me.tbcBPM.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcBPM.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcBPM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcBPM.Location = New System.Drawing.Point(495, 162)
        Me.tbcBPM.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcBPM.Name = "tbcBPM"
        Me.tbcBPM.Size = New System.Drawing.Size(90, 18)
        Me.tbcBPM.TabIndex = 72
        '
        'tbcLastPlayedDay
        '
        Me.tbcLastPlayedDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcLastPlayedDay.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcLastPlayedDay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcLastPlayedDay.Location = New System.Drawing.Point(366, 187)
        Me.tbcLastPlayedDay.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcLastPlayedDay.Name = "tbcLastPlayedDay"
        Me.tbcLastPlayedDay.Size = New System.Drawing.Size(27, 18)
        Me.tbcLastPlayedDay.TabIndex = 70
        '
        'tbcLastPlayedMonth
        '
        Me.tbcLastPlayedMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcLastPlayedMonth.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcLastPlayedMonth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcLastPlayedMonth.Location = New System.Drawing.Point(328, 187)
        Me.tbcLastPlayedMonth.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcLastPlayedMonth.Name = "tbcLastPlayedMonth"
        Me.tbcLastPlayedMonth.Size = New System.Drawing.Size(27, 18)
        Me.tbcLastPlayedMonth.TabIndex = 68
        '
        'tbcLastPlayedYear
        '
        Me.tbcLastPlayedYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcLastPlayedYear.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcLastPlayedYear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcLastPlayedYear.Location = New System.Drawing.Point(276, 187)
        Me.tbcLastPlayedYear.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcLastPlayedYear.Name = "tbcLastPlayedYear"
        Me.tbcLastPlayedYear.Size = New System.Drawing.Size(41, 18)
        Me.tbcLastPlayedYear.TabIndex = 66
        '
        'tbcPlaycount
        '
        Me.tbcPlaycount.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcPlaycount.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcPlaycount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcPlaycount.Location = New System.Drawing.Point(276, 162)
        Me.tbcPlaycount.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcPlaycount.Name = "tbcPlaycount"
        Me.tbcPlaycount.Size = New System.Drawing.Size(32, 18)
        Me.tbcPlaycount.TabIndex = 64
        '
        'tbcReleased
        '
        Me.tbcReleased.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcReleased.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcReleased.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcReleased.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcReleased.Location = New System.Drawing.Point(681, 177)
        Me.tbcReleased.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcReleased.Name = "tbcReleased"
        Me.tbcReleased.Size = New System.Drawing.Size(18, 18)
        Me.tbcReleased.TabIndex = 62
        Me.tbcReleased.Visible = False
        '
        'rtgRating
        '
        Me.rtgRating.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.rtgRating.ColorOff = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.rtgRating.ColorOn = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.rtgRating.ColorOver = System.Drawing.Color.Yellow
        Me.rtgRating.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.rtgRating.Location = New System.Drawing.Point(103, 162)
        Me.rtgRating.Margin = New System.Windows.Forms.Padding(0)
        Me.rtgRating.Name = "rtgRating"
        Me.rtgRating.NumStars = 5
        Me.rtgRating.Size = New System.Drawing.Size(79, 18)
        Me.rtgRating.TabIndex = 55
        Me.rtgRating.Value = 0
        '
        'cbcArtists
        '
        Me.cbcArtists.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.cbcArtists.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cbcArtists.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.cbcArtists.Location = New System.Drawing.Point(103, 62)
        Me.cbcArtists.Margin = New System.Windows.Forms.Padding(0)
        Me.cbcArtists.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.cbcArtists.Name = "cbcArtists"
        Me.cbcArtists.Size = New System.Drawing.Size(290, 18)
        Me.cbcArtists.Status = APE4TraktorPro.selmelorComboBoxContainer.DropDownStatus.Collapsed
        Me.cbcArtists.TabIndex = 33
        Me.cbcArtists.VisibleItemsCount = 5
        '
        'cbcGenres
        '
        Me.cbcGenres.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.cbcGenres.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cbcGenres.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.cbcGenres.Location = New System.Drawing.Point(495, 112)
        Me.cbcGenres.Margin = New System.Windows.Forms.Padding(0)
        Me.cbcGenres.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.cbcGenres.Name = "cbcGenres"
        Me.cbcGenres.Size = New System.Drawing.Size(214, 18)
        Me.cbcGenres.Status = APE4TraktorPro.selmelorComboBoxContainer.DropDownStatus.Collapsed
        Me.cbcGenres.TabIndex = 54
        Me.cbcGenres.VisibleItemsCount = 5
        '
        'tbcReleasedDay
        '
        Me.tbcReleasedDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcReleasedDay.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcReleasedDay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcReleasedDay.Location = New System.Drawing.Point(686, 87)
        Me.tbcReleasedDay.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcReleasedDay.Name = "tbcReleasedDay"
        Me.tbcReleasedDay.Size = New System.Drawing.Size(23, 18)
        Me.tbcReleasedDay.TabIndex = 52
        '
        'tbcReleasedMonth
        '
        Me.tbcReleasedMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcReleasedMonth.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcReleasedMonth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcReleasedMonth.Location = New System.Drawing.Point(652, 87)
        Me.tbcReleasedMonth.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcReleasedMonth.Name = "tbcReleasedMonth"
        Me.tbcReleasedMonth.Size = New System.Drawing.Size(23, 18)
        Me.tbcReleasedMonth.TabIndex = 50
        '
        'tbcReleasedYear
        '
        Me.tbcReleasedYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcReleasedYear.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcReleasedYear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcReleasedYear.Location = New System.Drawing.Point(606, 87)
        Me.tbcReleasedYear.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcReleasedYear.Name = "tbcReleasedYear"
        Me.tbcReleasedYear.Size = New System.Drawing.Size(35, 18)
        Me.tbcReleasedYear.TabIndex = 48
        '
        'tbcCatalogNumber
        '
        Me.tbcCatalogNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcCatalogNumber.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcCatalogNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcCatalogNumber.Location = New System.Drawing.Point(606, 62)
        Me.tbcCatalogNumber.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcCatalogNumber.Name = "tbcCatalogNumber"
        Me.tbcCatalogNumber.Size = New System.Drawing.Size(103, 18)
        Me.tbcCatalogNumber.TabIndex = 46
        '
        'cbcLabels
        '
        Me.cbcLabels.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.cbcLabels.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cbcLabels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.cbcLabels.Location = New System.Drawing.Point(495, 37)
        Me.cbcLabels.Margin = New System.Windows.Forms.Padding(0)
        Me.cbcLabels.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.cbcLabels.Name = "cbcLabels"
        Me.cbcLabels.Size = New System.Drawing.Size(214, 18)
        Me.cbcLabels.Status = APE4TraktorPro.selmelorComboBoxContainer.DropDownStatus.Collapsed
        Me.cbcLabels.TabIndex = 45
        Me.cbcLabels.VisibleItemsCount = 5
        '
        'tbcTrackNumber
        '
        Me.tbcTrackNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcTrackNumber.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcTrackNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcTrackNumber.Location = New System.Drawing.Point(495, 62)
        Me.tbcTrackNumber.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcTrackNumber.Name = "tbcTrackNumber"
        Me.tbcTrackNumber.Size = New System.Drawing.Size(23, 18)
        Me.tbcTrackNumber.TabIndex = 42
        '
        'tbcMix
        '
        Me.tbcMix.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcMix.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcMix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcMix.Location = New System.Drawing.Point(495, 12)
        Me.tbcMix.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcMix.Name = "tbcMix"
        Me.tbcMix.Size = New System.Drawing.Size(214, 18)
        Me.tbcMix.TabIndex = 38
        '
        'tbcComment
        '
        Me.tbcComment.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcComment.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcComment.Location = New System.Drawing.Point(103, 137)
        Me.tbcComment.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcComment.Name = "tbcComment"
        Me.tbcComment.Size = New System.Drawing.Size(606, 18)
        Me.tbcComment.TabIndex = 36
        '
        'tbcProducer
        '
        Me.tbcProducer.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcProducer.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcProducer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcProducer.Location = New System.Drawing.Point(103, 112)
        Me.tbcProducer.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcProducer.Name = "tbcProducer"
        Me.tbcProducer.Size = New System.Drawing.Size(290, 18)
        Me.tbcProducer.TabIndex = 35
        '
        'tbcRemixer
        '
        Me.tbcRemixer.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcRemixer.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcRemixer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcRemixer.Location = New System.Drawing.Point(103, 87)
        Me.tbcRemixer.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcRemixer.Name = "tbcRemixer"
        Me.tbcRemixer.Size = New System.Drawing.Size(290, 18)
        Me.tbcRemixer.TabIndex = 34
        '
        'cbcReleases
        '
        Me.cbcReleases.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.cbcReleases.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cbcReleases.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.cbcReleases.Location = New System.Drawing.Point(103, 37)
        Me.cbcReleases.Margin = New System.Windows.Forms.Padding(0)
        Me.cbcReleases.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.cbcReleases.Name = "cbcReleases"
        Me.cbcReleases.Size = New System.Drawing.Size(290, 18)
        Me.cbcReleases.Status = APE4TraktorPro.selmelorComboBoxContainer.DropDownStatus.Collapsed
        Me.cbcReleases.TabIndex = 32
        Me.cbcReleases.VisibleItemsCount = 5
        '
        'tbcTitle
        '
        Me.tbcTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcTitle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcTitle.Location = New System.Drawing.Point(103, 12)
        Me.tbcTitle.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcTitle.Name = "tbcTitle"
        Me.tbcTitle.Size = New System.Drawing.Size(290, 18)
        Me.tbcTitle.TabIndex = 31
        '
        'chkUpdateTags
        '
        Me.chkUpdateTags.AutoSize = True
        Me.chkUpdateTags.Checked = True
        Me.chkUpdateTags.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateTags.Location = New System.Drawing.Point(12, 316)
        Me.chkUpdateTags.Name = "chkUpdateTags"
        Me.chkUpdateTags.Size = New System.Drawing.Size(95, 19)
        Me.chkUpdateTags.TabIndex = 91
        Me.chkUpdateTags.Text = "Update Tags"
        Me.chkUpdateTags.UseVisualStyleBackColor = True
        '
        'frmID3TagEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(724, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkUpdateTags)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbcFileExtension)
        Me.Controls.Add(Me.tbcFileName)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbcFilePath)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbcImported)
        Me.Controls.Add(Me.tbcLastPlayed)
        Me.Controls.Add(Me.tbcImportedDay)
        Me.Controls.Add(Me.tbcImportedMonth)
        Me.Controls.Add(Me.tbcImportedYear)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkImported)
        Me.Controls.Add(Me.tbcComment2)
        Me.Controls.Add(Me.cbcKey)
        Me.Controls.Add(Me.chkKey)
        Me.Controls.Add(Me.tbcBPM)
        Me.Controls.Add(Me.chkBPM)
        Me.Controls.Add(Me.tbcLastPlayedDay)
        Me.Controls.Add(Me.tbcLastPlayedMonth)
        Me.Controls.Add(Me.tbcLastPlayedYear)
        Me.Controls.Add(Me.chkLastPlayed)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbcPlaycount)
        Me.Controls.Add(Me.chkPlaycount)
        Me.Controls.Add(Me.tbcReleased)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.btnReadTags)
        Me.Controls.Add(Me.btnWriteTags)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rtgRating)
        Me.Controls.Add(Me.cbcArtists)
        Me.Controls.Add(Me.cbcGenres)
        Me.Controls.Add(Me.chkGenre)
        Me.Controls.Add(Me.tbcReleasedDay)
        Me.Controls.Add(Me.tbcReleasedMonth)
        Me.Controls.Add(Me.tbcReleasedYear)
        Me.Controls.Add(Me.chkReleased)
        Me.Controls.Add(Me.tbcCatalogNumber)
        Me.Controls.Add(Me.cbcLabels)
        Me.Controls.Add(Me.tbcTrackNumber)
        Me.Controls.Add(Me.chkTrackNumber)
        Me.Controls.Add(Me.chkLabel)
        Me.Controls.Add(Me.tbcMix)
        Me.Controls.Add(Me.chkMix)
        Me.Controls.Add(Me.tbcComment)
        Me.Controls.Add(Me.tbcProducer)
        Me.Controls.Add(Me.tbcRemixer)
        Me.Controls.Add(Me.cbcReleases)
        Me.Controls.Add(Me.tbcTitle)
        Me.Controls.Add(Me.chkRating)
        Me.Controls.Add(Me.chkComment)
        Me.Controls.Add(Me.chkProducer)
        Me.Controls.Add(Me.chkRemixer)
        Me.Controls.Add(Me.chkArtist)
        Me.Controls.Add(Me.chkRelease)
        Me.Controls.Add(Me.chkTitle)
        Me.Controls.Add(Me.chkCatalogNumber)
        Me.Controls.Add(Me.lblDateSep01)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkComment2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmID3TagEditor"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Track Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkTitle As System.Windows.Forms.CheckBox
    Friend WithEvents chkRelease As System.Windows.Forms.CheckBox
    Friend WithEvents chkArtist As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemixer As System.Windows.Forms.CheckBox
    Friend WithEvents chkProducer As System.Windows.Forms.CheckBox
    Friend WithEvents chkComment As System.Windows.Forms.CheckBox
    Friend WithEvents chkRating As System.Windows.Forms.CheckBox
    Friend WithEvents tbcTitle As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents cbcReleases As APE4TraktorPro.selmelorComboBoxContainer
    Friend WithEvents cbcArtists As APE4TraktorPro.selmelorComboBoxContainer
    Friend WithEvents tbcRemixer As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcProducer As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcComment As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcMix As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents chkMix As System.Windows.Forms.CheckBox
    Friend WithEvents chkLabel As System.Windows.Forms.CheckBox
    Friend WithEvents tbcTrackNumber As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents chkTrackNumber As System.Windows.Forms.CheckBox
    Friend WithEvents chkCatalogNumber As System.Windows.Forms.CheckBox
    Friend WithEvents cbcLabels As APE4TraktorPro.selmelorComboBoxContainer
    Friend WithEvents tbcCatalogNumber As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents chkReleased As System.Windows.Forms.CheckBox
    Friend WithEvents tbcReleasedYear As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents lblDateSep01 As System.Windows.Forms.Label
    Friend WithEvents tbcReleasedMonth As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbcReleasedDay As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents cbcGenres As APE4TraktorPro.selmelorComboBoxContainer
    Friend WithEvents chkGenre As System.Windows.Forms.CheckBox
    Friend WithEvents rtgRating As APE4TraktorPro.selmelorRating
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnReadTags As System.Windows.Forms.Button
    Friend WithEvents btnWriteTags As System.Windows.Forms.Button
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents tbcReleased As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents chkPlaycount As System.Windows.Forms.CheckBox
    Friend WithEvents tbcPlaycount As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcLastPlayedDay As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcLastPlayedMonth As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcLastPlayedYear As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents chkLastPlayed As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbcBPM As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents chkBPM As System.Windows.Forms.CheckBox
    Friend WithEvents chkKey As System.Windows.Forms.CheckBox
    Friend WithEvents cbcKey As APE4TraktorPro.selmelorComboBoxContainer
    Friend WithEvents tbcComment2 As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents chkComment2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkImported As System.Windows.Forms.CheckBox
    Friend WithEvents tbcImportedDay As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcImportedMonth As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcImportedYear As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbcLastPlayed As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcImported As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbcFilePath As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents tbcFileName As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbcFileExtension As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkUpdateTags As System.Windows.Forms.CheckBox
End Class
