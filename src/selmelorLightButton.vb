Imports System.ComponentModel
Imports System.Drawing.Drawing2D


''' <summary>
''' Light button with a two-band linear gradient at rest, a radial gradient while the left button is
''' held, a border, centred text and an optional centred image.
''' </summary>
Public Class selmelorLightButton
    Inherits Button

#Region "Private members"

    Private isMouseDown As Boolean

#End Region

#Region "Constructor"

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Folgende Zeile weist alle Zeichenoperationen der Paint-Methode zu.


        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        DoubleBuffered = True
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

#End Region

#Region "OnPaint Methods"

    ''' <summary>
    ''' Left empty so the base background never shows through the custom paint.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' remove default paint, leave empty

    End Sub

    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)

        Dim g As Graphics
        Dim rect As Rectangle

        g = pevent.Graphics
        ' The whole control is drawn on every paint, also when only part of it is invalidated.
        rect = Me.ClientRectangle

        rect.Width -= 1
        rect.Height -= 1

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        ' check if the mouse is down
        If (isMouseDown) Then
            ' get the gradient points
            Dim startPoint As PointF = New PointF(0, 0.0F)

            ' create a path, use a rectangle
            Dim path As GraphicsPath = New GraphicsPath()
            ' The path starts at the origin rather than the clip offset, so the gradient centre
            ' follows the clip size.
            path.AddRectangle(New Rectangle(startPoint.X, startPoint.Y, rect.Width, rect.Height))

            ' isMouseDown, use a background to simulate depth
            Dim pgBrush As PathGradientBrush = New PathGradientBrush(path)

            ' set the color values
            pgBrush.CenterColor = Color.FromArgb(229, 185, 12)
            ' One surround colour applies to every point of the path.
            pgBrush.SurroundColors = New Color() {Color.FromArgb(219, 156, 0)}

            ' correct the center point - should be the center
            pgBrush.CenterPoint = New PointF(startPoint.X + (rect.Width \ 2), startPoint.Y + (rect.Height \ 2))
            pgBrush.SetSigmaBellShape(0.8F)
            pgBrush.SetBlendTriangularShape(0.8F)

            ' draw the polygon on the graphics surface
            g.FillRectangle(pgBrush, startPoint.X, startPoint.Y, Me.Width, Me.Height)

            ' cleanup
            path.Dispose()
            pgBrush.Dispose()


        Else
            ' paint the normal default state, with a liner gradient
            Try

                ' Subsitute the liner gradient
                Using lb1 As New LinearGradientBrush(New Point(0, 0), New Point(0, rect.Bottom \ 2 + 1), Color.FromArgb(235, 221, 180), Color.FromArgb(226, 212, 171))
                    ' For a 24 px high button, rect.Bottom is 23. The top band covers rows 0 to 11,
                    ' and the lower band starts at row 11 with height 12, so the bands share a row
                    ' and leave no seam, and fill every row above the bottom border.
                    g.FillRectangle(lb1, 0, 0, rect.Width, rect.Bottom \ 2 + 1)
                End Using

                Using lb2 As New LinearGradientBrush(New Point(0, rect.Bottom \ 2), New Point(0, rect.Bottom), Color.FromArgb(221, 205, 159), Color.FromArgb(211, 195, 150))
                    g.FillRectangle(lb2, 0, rect.Bottom \ 2, rect.Width, rect.Bottom - rect.Bottom \ 2)
                End Using

            Catch
                ' do nothing
            End Try
        End If

        ' draw background border
        Using p As New Pen(Color.FromArgb(70, 67, 53))
            ' The border is drawn after either fill, so it stays on top.
            g.DrawRectangle(p, rect)
        End Using

        ' add text
        If Me.Text <> "" Then
            Dim textSize As Size = g.MeasureString(Me.Text, Me.Font).ToSize
            Dim textPosX As Integer = (Me.DisplayRectangle.Width - textSize.Width) \ 2
            Dim textPosY As Integer = (Me.DisplayRectangle.Height - textSize.Height) \ 2

            Using fcBrush As New SolidBrush(Me.ForeColor)
                g.DrawString(Me.Text, Me.Font, fcBrush, textPosX, textPosY)
            End Using
        End If

        ' inject bitmap
        If Me.Image IsNot Nothing Then
            Dim bmpX As Integer = (Me.DisplayRectangle.Width - Me.Image.Width) \ 2
            Dim bmpY As Integer = (Me.DisplayRectangle.Height - Me.Image.Height) \ 2

            ' The image is drawn after the text, unscaled and centred, so it covers any text
            ' beneath it.
            g.DrawImageUnscaled(Me.Image, bmpX, bmpY)
        End If
    End Sub

#End Region

#Region "Selmelor Button Mouse Events"

#Region "Repaint on up/down"
    Private Sub selmelorLightButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Only the left button gives the pressed look. Other buttons clear it.
        isMouseDown = (e.Button = Windows.Forms.MouseButtons.Left)
        Me.Invalidate()
    End Sub

    Private Sub selmelorLightButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        isMouseDown = False
        Me.Invalidate()
    End Sub

#End Region

#End Region

End Class
