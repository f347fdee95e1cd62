<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class selmelorComboBoxContainer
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
        Me.btnDropDown = New System.Windows.Forms.Button()
        Me.lbData = New System.Windows.Forms.ListBox()
        Me.tbcCtrl = New APE4TraktorPro.selmelorTextBoxContainer()
        Me.SuspendLayout()
        '
        'btnDropDown
        '
        Me.btnDropDown.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnDropDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDropDown.Image = My.Resources.Resources.down_arrow
        Me.btnDropDown.Location = New System.Drawing.Point(276, 0)
        Me.btnDropDown.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDropDown.Name = "btnDropDown"
        Me.btnDropDown.Size = New System.Drawing.Size(17, 15)
        Me.btnDropDown.TabIndex = 23
        Me.btnDropDown.UseVisualStyleBackColor = True
        '
        'lbData
        '
        Me.lbData.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lbData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbData.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lbData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lbData.FormattingEnabled = True
        Me.lbData.Location = New System.Drawing.Point(94, 34)
        Me.lbData.Name = "lbData"
        Me.lbData.Size = New System.Drawing.Size(120, 78)
        Me.lbData.TabIndex = 27
        '
        'tbcCtrl
        '
        Me.tbcCtrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tbcCtrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tbcCtrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.tbcCtrl.Location = New System.Drawing.Point(0, 0)
        Me.tbcCtrl.Margin = New System.Windows.Forms.Padding(0)
        Me.tbcCtrl.MaximumSize = New System.Drawing.Size(1680, 16)
        Me.tbcCtrl.Name = "tbcCtrl"
        Me.tbcCtrl.Size = New System.Drawing.Size(272, 15)
        Me.tbcCtrl.TabIndex = 0
        '
        'selmelorComboBoxContainer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Controls.Add(Me.lbData)
        Me.Controls.Add(Me.btnDropDown)
        Me.Controls.Add(Me.tbcCtrl)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "selmelorComboBoxContainer"
        Me.Size = New System.Drawing.Size(293, 131)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcCtrl As APE4TraktorPro.selmelorTextBoxContainer
    Friend WithEvents btnDropDown As System.Windows.Forms.Button
    Friend WithEvents lbData As System.Windows.Forms.ListBox

End Class
