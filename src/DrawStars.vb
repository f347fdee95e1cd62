' Draws a horizontal row of five-pointed stars inside a rectangle. Draw works out one star size
' and spacing, picks each star's color from the current or test value, and passes each star's
' square to DrawStar, which builds the star polygon and fills it.
Imports System.Drawing
Imports System.Drawing.Drawing2D


Public Class DrawStars

    Public Shared Function Draw(ByVal g As Graphics, ByVal r As Rectangle, ByVal numStars As Integer, ByVal value As Integer, ByVal testValue As Integer, ByVal colorOn As Color, ByVal colorOff As Color, ByVal colorOver As Color) As Rectangle

        ' Each star is a square as large as both its share of the width and the full height allow,
        ' so numStars must be above zero. Example: width 130, height 20 and five stars give size
        ' 20 and spacing (130-100)\5 = 6, so the first star starts at X+4 and each next one is 26
        ' further right.
        Dim starSize As Integer = Math.Min(r.Width \ numStars, r.Height)
        Dim spacing As Integer = (r.Width - starSize * numStars) \ numStars
        Dim ret = New Rectangle(r.X + spacing \ 2 + 1, r.Y + 1, starSize, starSize)
        r = ret
        For i = 1 To numStars
            ' A positive testValue takes over from value, so the first testValue stars use
            ' colorOver instead of colorOn.
            If testValue > 0 Then
                If i <= testValue Then
                    DrawStar(g, r, colorOver)
                Else
                    DrawStar(g, r, colorOff)
                End If
            Else
                If i <= value Then
                    DrawStar(g, r, colorOn)
                Else
                    DrawStar(g, r, colorOff)
                End If
            End If
            r.X += starSize + spacing
        Next
        Return ret
    End Function

    Private Shared Sub DrawStar(ByVal g As Graphics, ByVal r As Rectangle, ByVal c As Color)
        Dim pts(4) As Point

        Dim radiusX As Integer = r.Width \ 2
        Dim radiusY As Integer = r.Height \ 2

        'Calculate the angle between the points.
        Dim alpha As Double = -Math.PI / 2
        ' Stepping 144 degrees from the top point visits every second vertex of a pentagon, so the
        ' five points trace a pentagram, and Winding fill also fills its center.
        Dim delta As Double = 4 * Math.PI / 5

        For n As Integer = 0 To 4
            pts(n).X = r.X + CInt(radiusX + radiusX * Math.Cos(alpha))
            pts(n).Y = r.Y + CInt(radiusY + radiusY * Math.Sin(alpha))
            alpha += delta
        Next

        ' The black fill lies under the colored one and shows through only where c is translucent.
        Using b As New SolidBrush(Color.Black)
            g.FillPolygon(b, pts, FillMode.Winding)
        End Using

        Using b As New SolidBrush(c)
            g.FillPolygon(b, pts, FillMode.Winding)
        End Using
    End Sub
End Class
