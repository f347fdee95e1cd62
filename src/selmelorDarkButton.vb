' Draws a flat dark button entirely in OnPaint: a dark fill with a lighter outline, then an inner
' panel inset by 2 px, then centred text. Mouse down and up set isMouseDown and invalidate the
' button. On the next paint, while it is pressed, the inner panel turns light grey and the text
' turns black.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class selmelorDarkButton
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
    ''' OnPaint fills the whole client area, so the base background pass is not needed.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' remove default paint, leave empty

    End Sub

    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)

        Dim g As Graphics = pevent.Graphics
        ' The whole control is drawn on every paint, also when only part of it is invalidated.
        Dim rect As Rectangle = Me.ClientRectangle

        ' DrawRectangle extends one pixel past its size, so a 75×23 button is outlined from 0 to
        ' 74 and from 0 to 22.
        rect.Width -= 1
        rect.Height -= 1

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        Using b As New SolidBrush(Color.FromArgb(27, 26, 22))
            Using p As New Pen(Color.FromArgb(73, 72, 69))
                g.FillRectangle(b, rect)
                g.DrawRectangle(p, rect)
            End Using
        End Using


        Using sb1 As New SolidBrush(Color.FromArgb(61, 66, 67))
            Using sb2 As New SolidBrush(Color.FromArgb(161, 162, 163))
                Using sb3 As New SolidBrush(If(isMouseDown, Color.Black, Me.ForeColor))

                    ' The panel keeps 2 px from the outline on each side, so a 74 px wide
                    ' rectangle becomes 70 px wide at x 2.
                    rect.Width -= 4
                    rect.Height -= 4
                    rect.X += 2
                    rect.Y += 2

                    If isMouseDown Then
                        g.FillRectangle(sb2, rect)
                    Else
                        g.FillRectangle(sb1, rect)
                    End If

                    '' add text
                    Dim textSize As Size = g.MeasureString(Me.Text, Me.Font).ToSize
                    ' Integer centring: 31 px of text in a 75 px button starts at x 22; text wider
                    ' than the button starts at a negative x.
                    Dim textPosX As Integer = (Me.DisplayRectangle.Width - textSize.Width) \ 2
                    Dim textPosY As Integer = (Me.DisplayRectangle.Height - textSize.Height) \ 2
                    g.DrawString(Me.Text, Me.Font, sb3, textPosX, textPosY)
                End Using
            End Using
        End Using


    End Sub
#End Region

#Region "selmelor Button Mouse Events"

#Region "Repaint on up/down"
    Private Sub selmelorDarkButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Any mouse button counts as a press here.
        isMouseDown = True
        Me.Invalidate()
    End Sub

    Private Sub selmelorDarkButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        isMouseDown = False
        Me.Invalidate()
    End Sub

#End Region


#End Region
End Class
