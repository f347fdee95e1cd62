<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Condition
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.pnlSep = New System.Windows.Forms.Panel
        Me.btnRemove = New APE4TraktorPro.selmelorDarkButton
        Me.btnAdd = New APE4TraktorPro.selmelorDarkButton
        Me.lvData = New APE4TraktorPro.selmelorListView
        Me.rtgRating = New APE4TraktorPro.selmelorRating
        Me.tbcValue = New APE4TraktorPro.selmelorTextBoxContainer
        Me.cbcComparer = New APE4TraktorPro.selmelorComboBoxContainer
        Me.cbcField = New APE4TraktorPro.selmelorComboBoxContainer
        Me.SuspendLayout()
        '
        'pnlSep
        '
        Me.pnlSep.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSep.BackColor = System.Drawing.Color.DimGray
        Me.pnlSep.Location = New System.Drawing.Point(73, 95)
        Me.pnlSep.Name = "pnlSep"
        Me.pnlSep.Size = New System.Drawing.Size(287, 1)
        Me.pnlSep.TabIndex = 70
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(30, 3)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(24, 24)
        Me.btnRemove.TabIndex = 59
        Me.btnRemove.Text = "-"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(3, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(24, 24)
        Me.btnAdd.TabIndex = 58
        Me.btnAdd.Text = "+"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lvData
        '
        Me.lvData.AllowColumnReorder = True
        Me.lvData.AllowDrop = True
        Me.lvData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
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
        Me.lvData.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvData.HideSelection = False
        Me.lvData.IconsColumn = -1
        Me.lvData.InsertAfter = Nothing
        Me.lvData.InsertAfterIndicator = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lvData.InsetList = False
        Me.lvData.Location = New System.Drawing.Point(378, 45)
        Me.lvData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lvData.Name = "lvData"
        Me.lvData.OwnerDraw = True
        Me.lvData.RatingColumn = -1
        Me.lvData.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.lvData.Size = New System.Drawing.Size(204, 70)
        Me.lvData.TabIndex = 57
        Me.lvData.UseCompatibleStateImageBehavior = False
        Me.lvData.View = System.Windows.Forms.View.Details
        Me.lvData.Visible = False
        '
        'rtgRating
        '
        Me.rtgRating.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.rtgRating.ColorOff = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.rtgRating.ColorOn = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.rtgRating.ColorOver = System.Drawing.Color.Yellow
        Me.rtgRating.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.rtgRating.Location = New System.Drawing.Point(237, 54)
        Me.rtgRating.Margin = New System.Windows.Forms.Padding(0)
        Me.rtgRating.Name = "rtgRating"
        Me.rtgRating.NumStars = 5
        Me.rtgRating.Size = New System.Drawing.Size(89, 18)
        Me.rtgRating.TabIndex = 56
        Me.rtgRating.Value = 0
        Me.rtgRating.Visible = False
        '
        'tbcValue
        '
        Me.tbcValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcValue.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcValue.Location = New System.Drawing.Point(419, 6)
        Me.tbcValue.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.tbcValue.Name = "tbcValue"
        Me.tbcValue.Size = New System.Drawing.Size(203, 18)
        Me.tbcValue.TabIndex = 2
        '
        'cbcComparer
        '
        Me.cbcComparer.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.cbcComparer.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cbcComparer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.cbcComparer.Location = New System.Drawing.Point(226, 6)
        Me.cbcComparer.Margin = New System.Windows.Forms.Padding(0)
        Me.cbcComparer.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.cbcComparer.Name = "cbcComparer"
        Me.cbcComparer.Size = New System.Drawing.Size(187, 18)
        Me.cbcComparer.Status = APE4TraktorPro.selmelorComboBoxContainer.DropDownStatus.Collapsed
        Me.cbcComparer.TabIndex = 1
        Me.cbcComparer.VisibleItemsCount = 8
        '
        'cbcField
        '
        Me.cbcField.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.cbcField.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cbcField.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.cbcField.Location = New System.Drawing.Point(60, 6)
        Me.cbcField.Margin = New System.Windows.Forms.Padding(0)
        Me.cbcField.MaximumSize = New System.Drawing.Size(1680, 19)
        Me.cbcField.Name = "cbcField"
        Me.cbcField.Size = New System.Drawing.Size(160, 18)
        Me.cbcField.Status = APE4TraktorPro.selmelorComboBoxContainer.DropDownStatus.Collapsed
        Me.cbcField.TabIndex = 0
        Me.cbcField.VisibleItemsCount = 8
        '
        'Condition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.Controls.Add(Me.pnlSep)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lvData)
        Me.Controls.Add(Me.rtgRating)
        Me.Controls.Add(Me.tbcValue)
        Me.Controls.Add(Me.cbcComparer)
        Me.Controls.Add(Me.cbcField)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.Name = "Condition"
        Me.Size = New System.Drawing.Size(625, 149)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbcField As APE4TraktorPro.selmelorComboBoxContainer
    Friend WithEvents cbcComparer As APE4TraktorPro.selmelorComboBoxContainer
    Friend WithEvents tbcValue As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents rtgRating As APE4TraktorPro.selmelorRating
    Friend WithEvents lvData As APE4TraktorPro.selmelorListView
    Friend WithEvents btnAdd As APE4TraktorPro.selmelorDarkButton
    Friend WithEvents btnRemove As APE4TraktorPro.selmelorDarkButton
    Friend WithEvents pnlSep As System.Windows.Forms.Panel

End Class
