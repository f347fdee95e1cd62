''' <summary>
''' Draws a row of stars inside a rectangle as a rating display and returns the first star's cell.
''' Draw sizes equal square cells, spreads them across the width and picks each star's color, then
''' DrawStar plots and fills the star shape in that cell.
''' </summary>
Public Class StarsRanking

    Public Shared Function Draw(g As Graphics, ByVal r As Rectangle, numStars As Integer, value As Integer, testValue As Integer, colorOn As Color, colorOff As Color, colorOver As Color) As Rectangle
        ' For a 100x20 area with 5 stars the side is Min(20, 20) = 20.
        Dim sideLen As Integer = Math.Min(r.Width \ numStars, r.Height)
        ' Leftover width becomes gaps, so 110 wide gives (110 - 100) \ 5 = 2.
        Dim xOffset As Integer = (r.Width - sideLen * numStars) \ numStars
        Dim ret As New Rectangle(r.X + (xOffset \ 2) + 1, r.Y + 1, sideLen, sideLen)
        r = ret
        For i As Integer = 1 To numStars
            ' Any positive testValue overrides value entirely.
            If testValue > 0 Then
                If i <= testValue Then
                    DrawStar(g, r, colorOver)
                Else
                    DrawStar(g, r, colorOff)
                End If
            ElseIf i <= value Then
                DrawStar(g, r, colorOn)
            Else
                DrawStar(g, r, colorOff)
            End If
            r.X += sideLen + xOffset
        Next i
        Return ret
    End Function

    Private Shared Sub DrawStar(g As Graphics, r As Rectangle, c As Color)
        Dim pts(4) As Point
        Dim wRad As Integer = r.Width \ 2
        Dim hRad As Integer = r.Height \ 2
        Dim start As Double = -Math.PI / 2
        ' Stepping 144 degrees joins every second vertex into a pentagram.
        Dim angleStep As Double = 4 * Math.PI / 5
        Dim j As Integer = 0
        Do While j <= 4
            pts(j).X = r.X + CInt(wRad + wRad * Math.Cos(start))
            pts(j).Y = r.Y + CInt(hRad + hRad * Math.Sin(start))
            start += angleStep
            j += 1
        Loop
        Using b As New SolidBrush(Color.Black)
            g.FillPolygon(b, pts, System.Drawing.Drawing2D.FillMode.Winding)
        End Using
        Using b As New SolidBrush(c)
            g.FillPolygon(b, pts, System.Drawing.Drawing2D.FillMode.Winding)
        End Using
    End Sub


End Class
