''' <summary>
''' The program's own controls, as the windows use them: the drop-down list, the star rating and the
''' buttons' drawing.
''' </summary>
Public Class ControlsTests

    Private Class DarkButton
        Inherits selmelorDarkButton
        Public Sub PaintPart(ByVal e As PaintEventArgs)
            OnPaint(e)
        End Sub
    End Class

    Private Class LightButton
        Inherits selmelorLightButton
        Public Sub PaintPart(ByVal e As PaintEventArgs)
            OnPaint(e)
        End Sub
    End Class

    ''' <summary>
    ''' Paints a 75x24 button with only a part inside it invalidated, and gives that part's first
    ''' pixel.
    ''' </summary>
    Private Shared Function FirstPixelOfAPart(ByVal b As Button, ByVal paint As Action(Of PaintEventArgs)) As Drawing.Color
        b.Size = New Drawing.Size(75, 24)
        Using bmp As New Drawing.Bitmap(75, 24), g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
            paint(New PaintEventArgs(g, New Drawing.Rectangle(20, 6, 30, 10)))
            Return bmp.GetPixel(20, 6)
        End Using
    End Function

    <Fact>
    Public Sub SetItemsReplacesTheListItHad()
        Using c As New selmelorComboBoxContainer
            c.SetItems(New List(Of String) From {"House", "Techno"})
            c.SetItems(New List(Of String) From {"Garage"})
            Assert.Equal({"Garage"}, c.ListBox.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub AClickOnAStarGivesThatManyStars()
        Using r As New selmelorRating With {.Size = New Drawing.Size(89, 18)}, bmp As New Drawing.Bitmap(89, 18)
            ' The stars' place is taken from the last paint.
            r.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, 89, 18))
            Dim onMouseDown As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim stars As New List(Of Integer)
            For Each x In {10, 30, 70, 88}
                onMouseDown.Invoke(r, {New MouseEventArgs(MouseButtons.Left, 1, x, 9, 0)})
                stars.Add(r.Value)
            Next
            Assert.Equal({1, 2, 5, 5}, stars)
        End Using
    End Sub

    <Fact>
    Public Sub ButtonsDrawTheirFaceWhereOnlyAPartIsRepainted()
        Using dark As New DarkButton, light As New LightButton
            Assert.Equal(Drawing.Color.FromArgb(61, 66, 67).ToArgb(), FirstPixelOfAPart(dark, AddressOf dark.PaintPart).ToArgb())
            ' The border is dark; the resting face is a light gradient.
            Assert.InRange(FirstPixelOfAPart(light, AddressOf light.PaintPart).R, 200, 255)
        End Using
    End Sub
End Class
