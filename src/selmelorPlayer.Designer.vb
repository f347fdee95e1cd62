<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class selmelorPlayer
    Inherits System.Windows.Forms.UserControl

    ' UserControl overrides dispose to clean up the component list.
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

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPlayPause = New APE4TraktorPro.selmelorLightButton()
        Me.SuspendLayout()
        '
        'btnPlayPause
        '
        Me.btnPlayPause.ForeColor = System.Drawing.Color.Black
        Me.btnPlayPause.Image = My.Resources.Resources.play_pause
        Me.btnPlayPause.Location = New System.Drawing.Point(37, 34)
        Me.btnPlayPause.Name = "btnPlayPause"
        Me.btnPlayPause.Size = New System.Drawing.Size(41, 22)
        Me.btnPlayPause.TabIndex = 2
        Me.btnPlayPause.UseVisualStyleBackColor = True
        '
        'selmelorPlayer
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnPlayPause)
        Me.DoubleBuffered = True
        Me.Name = "selmelorPlayer"
        Me.Size = New System.Drawing.Size(256, 150)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnPlayPause As APE4TraktorPro.selmelorLightButton

End Class
