' Wraps the designer's TextBox tbCtrl in a user-painted control that draws a one-pixel border
' around it and re-raises its TextChanged event. ResetSize keeps the box one pixel inside each
' edge and sets the container's height from the box. It runs on load, on resize and size changes
' of either control, and when Multiline changes, so the border keeps tracking the box.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class selmelorTextBoxContainer

    Private mBorderColor As Color = Color.FromArgb(117, 121, 122)

    Public Event TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.Selectable, True)

    End Sub

    Public ReadOnly Property TextBox As TextBox
        Get
            Return tbCtrl
        End Get
    End Property

    Public Property BorderColor As Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal value As Color)
            mBorderColor = value
        End Set
    End Property

    Private Sub selmelorTextBoxContainer_Load(sender As Object, e As EventArgs) Handles Me.Load
        ResetSize()
    End Sub

    Private Sub selmelorTextBoxContainer_Paint(sender As Object, e As Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        Dim bounds As Rectangle = Me.DisplayRectangle
        g.SmoothingMode = SmoothingMode.AntiAlias
        ' DrawRectangle covers Width+1 by Height+1 pixels, so shrinking by one keeps the right and
        ' bottom edges inside the control.
        bounds.Width -= 1
        bounds.Height -= 1
        Using borderPen As New Pen(mBorderColor)
            g.DrawRectangle(borderPen, bounds)
        End Using
    End Sub

    Private Sub ResetSize()
        tbCtrl.Location = New Point(1, 1)
        tbCtrl.Width = Me.Width - 2
        ' The two extra pixels of height, with the box placed at (1,1), leave a one-pixel strip on
        ' each side for the painted border.
        Me.Height = tbCtrl.Height + 2

        ' Outside Mono, a single-line box caps the container's height at its own height plus one
        ' and its width at the screen working area. A multiline box clears the cap with a 0,0
        ' size.
        If Not IsRunningMono() Then
            If tbCtrl.Multiline Then
                Me.MaximumSize = New Size(0, 0)
            Else
                Me.MaximumSize = New Drawing.Size(My.Computer.Screen.WorkingArea.Width, Me.Height + 1)

            End If
        End If
    End Sub

    Private Sub tbCtrl_MultilineChanged(sender As Object, e As EventArgs) Handles tbCtrl.MultilineChanged
        ResetSize()
    End Sub

    Private Sub selmelorTextBoxContainer_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ResetSize()
    End Sub

    Private Sub Handle_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged, tbCtrl.SizeChanged
        ResetSize()
    End Sub

    Private Sub tbCtrl_TextChanged(sender As Object, e As EventArgs) Handles tbCtrl.TextChanged
        ' The container itself is passed as sender, not the inner TextBox.
        RaiseEvent TextChanged(Me, e)
    End Sub
End Class
