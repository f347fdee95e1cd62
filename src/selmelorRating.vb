''' <summary>
''' Draws a bordered star rating and lets the mouse pick it, keeping the committed rating in mValue
''' and a hover preview in testValue. Each paint passes both to DrawStars.Draw and stores the
''' rectangle it returns in starsArea. PointToValue then uses starsArea to turn a mouse x into a
''' star count, so hit testing follows the last paint. MouseMove only sets the preview, while
''' MouseDown commits through Value, whose setter also zeroes the preview. Leave and MouseLeave
''' reassign Value to itself to clear that preview. Every color setter, Value and NumStars repaint
''' at once.
''' </summary>
Public Class selmelorRating
    Private mValue As Integer
    Private mColorOff As Color = Color.FromArgb(62, 64, 64)
    Private mColorOn As Color = Color.FromArgb(208, 208, 202)
    Private mColorOver As Color = Color.FromArgb(200, 68, 143, 168)
    Private mBorderColor As Color = Color.FromArgb(117, 121, 122)
    Private mNumStars As Integer = 5
    Private testValue As Integer = 0
    Private starsArea As Rectangle

    <System.ComponentModel.Category("Appearance")> _
    Public Property ColorOn() As Color
        Get
            Return mColorOn
        End Get
        Set(ByVal value As Color)
            mColorOn = value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Appearance")> _
    Public Property ColorOff() As Color
        Get
            Return mColorOff
        End Get
        Set(ByVal value As Color)
            mColorOff = value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Appearance")> _
    Public Property ColorOver() As Color
        Get
            Return mColorOver
        End Get
        Set(ByVal value As Color)
            mColorOver = value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Appearance")> _
    Public Property BorderColor() As Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal value As Color)
            mBorderColor = value
            Invalidate()
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return mValue
        End Get
        Set(ByVal value As Integer)
            mValue = value
            testValue = 0
            Invalidate()
        End Set
    End Property

    Public Property NumStars() As Integer
        Get
            Return mNumStars
        End Get
        Set(ByVal value As Integer)
            mNumStars = value
            Invalidate()
        End Set
    End Property

    Private Sub selmelorRating_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave, Me.MouseLeave
        Value = mValue
        Invalidate()
    End Sub

    Private Sub selmelorRating_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        testValue = PointToValue(e.Location)
        Invalidate()
    End Sub

    Private Sub selmelorRating_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.Selectable, True)
    End Sub

    Private Sub selmelorRating_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = Me.DisplayRectangle

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        'main rectangle
        r.Width -= 1 : r.Height -= 1

        Using rBorderPen As New Pen(mBorderColor)
            g.DrawRectangle(rBorderPen, r)
        End Using

        starsArea = DrawStars.Draw(g, DisplayRectangle, mNumStars, mValue, testValue, mColorOn, mColorOff, mColorOver)
    End Sub

    Private Function PointToValue(ByVal p As Point) As Integer
        ' Each star takes Width \ NumStars pixels from starsArea.X on. Width 89, 5 stars and
        ' starsArea.X 1 give 17 px a star: x 70 gives (70 - 1) / 17 = 4.06, up to 5 stars. A point
        ' left of the first star gives 0, and one right of the last gives NumStars.
        Return Math.Min(CInt(Math.Ceiling((p.X - starsArea.X) / (Me.DisplayRectangle.Width \ mNumStars))), mNumStars)
    End Function

    Private Sub selmelorRating_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Value = PointToValue(e.Location)
    End Sub
End Class
