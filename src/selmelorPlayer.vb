' Plays MP3 files through a decoder assembly loaded at run time and called late-bound, and draws a
' seek bar with the track name, a waveform and a play/pause button. Load creates the decoder from
' the DLL beside the application and wires its PositionChanged and NewBuffer events, by name, to
' UpdateDisplay and UpdateBuffer. A second thread polls the decoder about every 33 ms and moves
' curOffset and displayBufferSize to its read cursor. It then marshals a repaint to the UI thread,
' where Paint plots normBuffer from those fields. Closing the parent form sets cancelThreads,
' which ends that loop.
Imports System.Reflection
Imports System.Threading

Public Class selmelorPlayer
    ''' <summary>
    ''' Typed as Object, so every member used on it is resolved at run time. It stays Nothing when
    ''' the DLL is absent or on Mono, and Paint, the refresh thread, seeking and play/pause check
    ''' isPlayerEnabled before touching it.
    ''' </summary>
    Private mp3Decoder As Object
    Private Delegate Sub safePaintDel()
    ''' <summary>
    ''' Rebuilt on each paint. When a track is loaded, Paint leaves it as the title's text box: the
    ''' full band width, shifted 2 px right and 3 px down. Hit testing and seeking use that last
    ''' value, and its Width is 0 while no track is loaded.
    ''' </summary>
    Private trackerArea As Rectangle
    Private oscArea As Rectangle
    Private isMouseDown As Boolean
    Private isPlayerEnabled As Boolean = False
    ''' <summary>
    ''' Set on the UI thread by SafeClose and read by the refresh loop; once True, the loop neither
    ''' invokes nor repeats.
    ''' </summary>
    Private cancelThreads As Boolean
    Private refreshOSCThread As Thread
    ''' <summary>
    ''' Start slot, in the decoder's interleaved sample buffer, of the window Paint draws; only the
    ''' refresh thread moves it.
    ''' </summary>
    Private curOffset As Integer = 0
    ''' <summary>
    ''' Number of buffer slots the read cursor advanced during the last tick; Paint skips the
    ''' waveform below 8.
    ''' </summary>
    Private displayBufferSize As Integer = 0
    Private normBuffer() As Integer

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region "Loading & closing"
    Private Sub selmelorPlayer_HandleCreated() Handles Me.HandleCreated
        Try
            ' ParentForm is Nothing while the control has no form, and the empty Catch then
            ' swallows the exception, leaving no handler to set cancelThreads.
            AddHandler Me.ParentForm.Closing, AddressOf SafeClose
        Catch
        End Try
    End Sub

    Private Sub SafeClose()
        cancelThreads = True
    End Sub

    Public Shadows Property Enabled() As Boolean
        Get
            ' Enabled only when the decoder loaded; before that the setter ignores every value.
            Return isPlayerEnabled AndAlso MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            If isPlayerEnabled Then MyBase.Enabled = value
        End Set
    End Property

    Public ReadOnly Property Player() As Object
        Get
            Return mp3Decoder
        End Get
    End Property

    Private Sub selmelorPlayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.Selectable, True)

        ' Index 2 is the separator, which goes between the application directory and the file
        ' name.
        Dim mp3DecoderDLL As String = String.Format("{0}{2}{1}", My.Application.Info.DirectoryPath, "vbMP3decoder.dll", IO.Path.DirectorySeparatorChar)

        ' The refresh thread below starts in both branches, so it also runs for a disabled player.
        If Not IsRunningMono() AndAlso IO.File.Exists(mp3DecoderDLL) Then
            Dim asm As Assembly = Assembly.LoadFile(mp3DecoderDLL)
            ' The first exported type is taken as the decoder class, and this control is passed as
            ' its only constructor argument.
            Dim objClass As Type = asm.GetExportedTypes()(0)
            mp3Decoder = asm.CreateInstance(objClass.FullName, True, BindingFlags.CreateInstance, Nothing, New System.Object() {Me}, My.Application.Culture, Nothing)

            'link to the needed decoder events
            With objClass.GetEvent("PositionChanged")
                Dim delegateType As Type = .EventHandlerType
                ' CreateDelegate binds to this parameterless method by name, so the event's
                ' delegate must take no arguments. Renaming the method makes Load throw.
                Dim refreshDelegate As [Delegate] = [Delegate].CreateDelegate(delegateType, Me, "UpdateDisplay")
                .AddEventHandler(mp3Decoder, refreshDelegate)
            End With
            With objClass.GetEvent("NewBuffer")
                Dim delegateType As Type = .EventHandlerType
                Dim refreshDelegate As [Delegate] = [Delegate].CreateDelegate(delegateType, Me, "UpdateBuffer")
                .AddEventHandler(mp3Decoder, refreshDelegate)
            End With
            isPlayerEnabled = True
        Else
            isPlayerEnabled = False
            Enabled = False
        End If

        ' A foreground thread by default, it runs until cancelThreads is set.
        refreshOSCThread = New Thread(AddressOf RefreshOSCSub)
        refreshOSCThread.Start()
    End Sub
#End Region

#Region "Mouse interactions"
    Private Sub selmelorPlayer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Only a click on the tracker band seeks.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso trackerArea.Contains(e.X, e.Y) Then
            isMouseDown = True
            UpdateTrackPosition(e.X)
        End If
    End Sub

    Private Sub selmelorPlayer_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If trackerArea.Contains(e.X, e.Y) Then
            Cursor = Cursors.IBeam
            ' Seeking continues only while the pointer stays inside the band; isMouseDown stays
            ' set until MouseUp.
            If isMouseDown Then
                UpdateTrackPosition(e.X)
            End If
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub selmelorPlayer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        isMouseDown = False
    End Sub
#End Region

#Region "Display"
    Private Sub selmelorPlayer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        Dim rect As Rectangle = Me.DisplayRectangle
        Dim tempW As Integer

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        'main rectangle
        rect.Width -= 1 : rect.Height -= 1
        Using shadowPen As New Pen(Color.FromArgb(73, 72, 69))
            g.DrawRectangle(shadowPen, rect)
        End Using

        rect.Width -= 3 : rect.Height -= 4 : rect.Y += 2

        'track rectangle
        tempW = rect.Width \ 3 - rect.Width \ 5
        Using tBrush As New SolidBrush(Color.FromArgb(70, 64, 49))
            trackerArea = rect

            trackerArea.X += 4
            trackerArea.Y += 2

            ' The tracker band is what remains after the waveform box, the button and a 7 px gap.
            ' A rect width of 296 and a 20 px button give tempW = 98 - 59 = 39 and tempWDiff = 296
            ' - 39 - 20 - 7 = 230.
            Dim tempWDiff As Integer = rect.Width - tempW - btnPlayPause.Width - 7

            ' Because AndAlso short-circuits, FileLength is read only after isPlayerEnabled holds.
            ' The filled width is Position over FileLength of tempWDiff: 30 of 120 over 230 px is
            ' 57.5, stored as 58.
            If isPlayerEnabled AndAlso mp3Decoder.FileLength > 0 Then
                'draw time progress dynamic part
                trackerArea.Width = (mp3Decoder.Position / mp3Decoder.FileLength) * tempWDiff
                trackerArea.Height -= 3

                g.FillRectangle(tBrush, trackerArea)

                Using tfrBrush As New SolidBrush(Me.ForeColor)
                    'draw filename
                    Dim itmS As New StringFormat(StringFormatFlags.NoWrap)
                    itmS.Alignment = StringAlignment.Near

                    ' The title box spans the whole band, and this rectangle is what seeking maps
                    ' against.
                    trackerArea.Width = tempWDiff
                    trackerArea.X += 2
                    trackerArea.Y += 3

                    ' Keeps the last path segment and then strips its extension; a name with no
                    ' separator is used whole.
                    Dim pathParts As String() = mp3Decoder.FileName.Split(IO.Path.DirectorySeparatorChar)
                    Dim trackTitle As String = pathParts(pathParts.Length - 1)
                    trackTitle = IO.Path.GetFileNameWithoutExtension(trackTitle)
                    g.DrawString(trackTitle, Me.Font, tfrBrush, trackerArea, itmS)
                End Using
            Else
                'track is not loaded
                trackerArea.Width = 0
            End If
        End Using
        rect.Width = tempW
        ' The waveform box is tempW wide, sits 3 px from the right edge and keeps the band's Y and
        ' height.
        rect.X = Me.DisplayRectangle.Width - rect.Width - 3

        Using rBorderPen As New Pen(Color.FromArgb(27, 26, 22))
            g.DrawRectangle(rBorderPen, rect)
        End Using

        'draw OSD
        rect.Width -= 4
        rect.X += 2
        Using oLinePen As New Pen(Color.FromArgb(200, 68, 143, 168), 1.8)
            ' The waveform needs State 1, the same value the refresh thread waits for, and at
            ' least one plotted step (8 samples, framesPerPoint below) advanced since the last tick.
            If isPlayerEnabled AndAlso mp3Decoder.State = 1 AndAlso displayBufferSize >= 8 Then

                rect.Height -= 16
                rect.Y += 8

                oscArea = rect

                ' The scale is 90% of the largest magnitude plus 1, so an all-zero buffer divides
                ' by 1. A peak of 1000 gives 901, putting that peak 1000/901 of the box height
                ' from the centre line.
                Dim clVal As Integer = Math.Max(normBuffer.Max, Math.Abs(normBuffer.Min)) * 0.9 + 1
                Dim iOffset As Integer = curOffset
                Dim ci As Integer = 0
                Dim p1 As New Point(rect.X, rect.Y + rect.Height / 2 - (normBuffer(iOffset) / clVal * rect.Height))
                Dim p2 As Point = p1

                Dim framesPerPoint As Integer = 8

                Do
                    ci += 1
                    ' Each step skips Channels × 8 slots, one point per 8 frames, and wraps at the
                    ' decoder buffer's end.
                    iOffset = (iOffset + mp3Decoder.Channels * framesPerPoint) Mod mp3Decoder.NormalizedBuffer.Length

                    ' Points spread evenly across the width: displayBufferSize 4608 gives 4608 \ 8
                    ' = 576 points.
                    p2.X = rect.X + ci / (displayBufferSize \ framesPerPoint) * rect.Width
                    p2.Y = rect.Y + rect.Height / 2 - (normBuffer(iOffset) / clVal * rect.Height)

                    g.DrawLine(oLinePen, p1, p2)
                    p1 = p2
                Loop While ci < displayBufferSize \ framesPerPoint
            Else
                ' A flat centre line is drawn when nothing is playing or too few samples have
                ' advanced.
                g.DrawLine(oLinePen, rect.X, rect.Y + rect.Height \ 2, rect.Right, rect.Y + rect.Height \ 2)
            End If
        End Using

        ' The button is repositioned on every paint, so resizing moves it beside the waveform box.
        btnPlayPause.Left = rect.Left - btnPlayPause.Width - 2
        btnPlayPause.Top = (Me.Height - btnPlayPause.Height) \ 2
    End Sub

    Private Sub UpdateDisplay()
        Invalidate()
    End Sub

    Private Sub UpdateBuffer()
        ' Called from the decoder's NewBuffer event on whichever thread raises it; it only stores
        ' the array Paint reads.
        normBuffer = mp3Decoder.NormalizedBuffer
    End Sub
#End Region

    Private Sub RefreshOSCSub()
        ' Gives a paint that comes before the first tick a full window to draw.
        displayBufferSize = 4608
        Do
            Thread.Sleep(33)
            ' Once the parent form closes, the control is not invoked any more.
            If Not cancelThreads AndAlso isPlayerEnabled AndAlso mp3Decoder.State = 1 AndAlso mp3Decoder.NormalizedBuffer IsNot Nothing Then
                'update what is shown on display
                Dim rC As Integer = mp3Decoder.ReadCursor * mp3Decoder.NormalizedBuffer.Length
                ' With 2 channels an odd index moves up by one to the next frame start, e.g. 1001
                ' becomes 1002; the buffer's end wraps to its start.
                rC = (rC + rC Mod mp3Decoder.Channels) Mod mp3Decoder.NormalizedBuffer.Length
                ' The cursor distance moved since the last tick. When the cursor wrapped, the
                ' distance runs through the buffer's end: length 10000, curOffset 9000 and rC 500
                ' give 10000 - 9000 + 500 = 1500.
                Dim dBS As Integer = rC - curOffset
                If dBS < 0 Then dBS = mp3Decoder.NormalizedBuffer.Length - curOffset + rC
                curOffset = rC
                displayBufferSize = dBS

                ' Invoke blocks until the UI thread has repainted, and it needs a live handle,
                ' which is why the loop checks cancelThreads first.
                Me.Invoke(New safePaintDel(AddressOf UpdateDisplay))
            End If
        Loop While Not cancelThreads
    End Sub

#Region " player handling logics "

    Private Sub UpdateTrackPosition(ByVal x As Integer)
        If isPlayerEnabled Then
            ' Maps x proportionally from the band's left edge: half the tracker width in seeks to
            ' half of FileLength.
            mp3Decoder.Position = ((x - trackerArea.X) / trackerArea.Width) * mp3Decoder.FileLength
        End If
    End Sub

    Private Sub btnPlayPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlayPause.Click
        If isPlayerEnabled Then
            ' With no file loaded, nothing plays, but the control still repaints. State 0 plays,
            ' and any other state pauses.
            If mp3Decoder.FileLength > 0 Then
                If mp3Decoder.State = 0 Then
                    mp3Decoder.Play()
                Else
                    mp3Decoder.Pause()
                End If
            End If
            Invalidate()
        End If
    End Sub
#End Region

    Private Sub btnPlayPause_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlayPause.MouseEnter
        ' Over the button the parent's MouseMove no longer fires, so the cursor is reset here
        ' rather than staying an I-beam.
        Cursor = Cursors.Default
    End Sub
End Class
