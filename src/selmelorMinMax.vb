''' <summary>
''' Hover-highlighted square toggle drawn entirely in OnPaint; the corner triangles use fixed
''' coordinates sized for the 16x16 designer size and do not scale.
''' </summary>
Public Class selmelorMinMax
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True
    End Sub

    ''' <summary>
    ''' Left empty so the background is never erased first: OnPaint fills the control itself,
    ''' and an erase here would only add flicker.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private isMouseOver As Boolean

    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = pevent.Graphics
        ' The whole control is drawn on every paint, also when only part of it is invalidated.
        Dim rect As Rectangle = Me.ClientRectangle
        ' DrawRectangle covers Width+1 by Height+1 pixels, so shrinking by one keeps the right and
        ' bottom border edges inside the area.
        rect.Width -= 1
        rect.Height -= 1

        Dim bPen As New Pen(Color.FromArgb(160, 162, 165), 1)
        Dim bBrush As SolidBrush
        Dim pBrush As New SolidBrush(bPen.Color)

        If isMouseOver Then
            bBrush = New SolidBrush(Color.FromArgb(71, 76, 77))
        Else
            bBrush = New SolidBrush(Color.FromArgb(56, 58, 58))
        End If

        g.FillRectangle(bBrush, rect)
        g.DrawRectangle(bPen, rect)

        g.FillPolygon(pBrush, New Point() {New Point(2, 2), New Point(5, 2), New Point(2, 5)})
        g.FillPolygon(pBrush, New Point() {New Point(14, 2), New Point(11, 2), New Point(14, 5)})
        g.FillPolygon(pBrush, New Point() {New Point(2, 14), New Point(5, 14), New Point(2, 10)})
        g.FillPolygon(pBrush, New Point() {New Point(14, 14), New Point(10, 14), New Point(14, 10)})

        bBrush.Dispose()
        pBrush.Dispose()
        bPen.Dispose()
    End Sub

    ''' <summary>
    ''' The flag only picks the fill colour; Invalidate makes the change visible at once.
    ''' </summary>
    Private Sub selmelorMinMax_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        isMouseOver = True
        Invalidate()
    End Sub

    Private Sub selmelorMinMax_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        isMouseOver = False
        Invalidate()
    End Sub
End Class
