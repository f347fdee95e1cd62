' Owner-draws a tree of selmelorTreeNode items. Each row gets a highlight, selection or plain
' background, then an indented icon with optional expand and read-only overlays, then its text.
' GetAllNodes flattens the tree depth-first into one shared list, which HighlightedNode and the
' nodes' highlight logic search. A size change rebuilds a background bitmap framed by shaded
' rectangles.
Imports System.Collections.Generic
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms

Public Class selmelorTreeView
    Inherits TreeView

    Private mNodes As New List(Of selmelorTreeNode)

    Public Sub New()
        InitializeComponent()
        Me.DrawMode = TreeViewDrawMode.OwnerDrawAll

        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

    End Sub

    Public ReadOnly Property HighlightedNode As selmelorTreeNode
        Get
            ' Gives the first highlighted node in depth-first order, or Nothing when no node is
            ' highlighted.
            Dim res = GetAllNodes().Where(Function(n) n.IsHighlighted)
            If res.Count > 0 Then
                Return res.First()
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Shadows Property SelectedNode As selmelorTreeNode
        Get
            Return MyBase.SelectedNode
        End Get
        Set(ByVal value As selmelorTreeNode)
            MyBase.SelectedNode = value
        End Set
    End Property

    Private Sub selmelorTreeView_DrawNode(sender As Object, e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles Me.DrawNode
        ' Under Mono the tree switches back to system drawing once, repaints, and skips owner
        ' drawing.
        If IsRunningMono() Then
            If Me.DrawMode <> TreeViewDrawMode.Normal Then
                Me.DrawMode = TreeViewDrawMode.Normal
                Me.Invalidate()
            End If
            Return
        End If
        Dim g As Graphics = e.Graphics
        Dim bounds As Rectangle = e.Bounds
        Dim highlight As SolidBrush, brush As SolidBrush
        Dim node As selmelorTreeNode = Nothing

        If e.Node.IsVisible = False Then
            Return
        End If

        brush = New SolidBrush(Me.ForeColor)

        g.SmoothingMode = SmoothingMode.AntiAlias
        g.TextRenderingHint = TextRenderingHint.AntiAlias

        If TypeOf e.Node Is selmelorTreeNode Then
            node = e.Node
        End If

        ' Highlight wins over selection, and selection wins over the node's own back color.
        If node IsNot Nothing AndAlso node.IsHighlighted Then
            highlight = New SolidBrush(Color.FromArgb(124, 129, 130))
        Else
            If (e.State And TreeNodeStates.Selected) = TreeNodeStates.Selected Then
                highlight = New SolidBrush(Color.FromArgb(94, 99, 100))
            Else
                highlight = New SolidBrush(e.Node.BackColor)
            End If
        End If
        bounds.Height -= 1
        g.FillRectangle(highlight, bounds)
        ' Icon and text start at Level times Indent plus 4; for example, level 2 with Indent 19
        ' gives 42. Another 22 is added when plus/minus signs and root lines are both shown.
        bounds.X += e.Node.Level * Me.Indent + 4

        If Me.ShowPlusMinus AndAlso Me.ShowRootLines Then bounds.X += 22

        If e.Node.ImageIndex <> -1 AndAlso Me.ImageList IsNot Nothing Then
            Dim image As Image = Me.ImageList.Images(e.Node.ImageIndex)

            g.DrawImageUnscaled(image, bounds.X, bounds.Y + ((bounds.Height - image.Height) \ 2))
            If e.Node.Nodes.Count > 0 Then
                Dim plusminus As Image
                ' A node with children gets ImageList entry 3 when expanded or 6 when collapsed,
                ' drawn 9 by 9 at the icon's lower right.
                Dim index As Integer = If(e.Node.IsExpanded, 3, 6)
                plusminus = Me.ImageList.Images(index)

                g.DrawImage(plusminus, bounds.X + image.Width - 9, bounds.Y + image.Height - 4, 9, 9)
            End If

            If node IsNot Nothing AndAlso node.NodeType = selmelorTreeNode.TreeNodeType.Playlist Then
                ' CStr reads the playlist element's text value as a file path. The overlay from
                ' ImageList entry 7 appears only when that file exists and is read-only.
                Dim filename As String = CStr(node.Playlist)
                If File.Exists(filename) AndAlso
                    ((File.GetAttributes(filename) And FileAttributes.ReadOnly) = FileAttributes.ReadOnly) Then
                    Dim imageOverlay As Image = Me.ImageList.Images(7)
                    g.DrawImage(imageOverlay, bounds.X + image.Width - 8, bounds.Y + image.Height - 5, 8, 10)
                End If

            End If
            bounds.X += image.Width
        End If

        g.DrawString(e.Node.Text, Me.Font, brush, bounds)

        brush.Dispose()
        highlight.Dispose()
    End Sub


    ''' <summary>
    ''' Walks the tree in depth-first preorder. The same mNodes list is cleared and returned on
    ''' every call, so a result a caller keeps changes on the next call.
    ''' </summary>
    Public Function GetAllNodes() As List(Of selmelorTreeNode)
        mNodes.Clear()
        If Nodes.Count > 0 Then
            For Each n In Nodes
                GetAllChildren(n)
            Next

        End If
        Return mNodes

    End Function

    Private Sub GetAllChildren(parentNode As selmelorTreeNode)
        mNodes.Add(parentNode)
        For Each n As selmelorTreeNode In parentNode.Nodes
            GetAllChildren(n)
        Next

    End Sub

    Private Sub selmelorTreeView_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        CreateBackgroundImage()

    End Sub

    Private Sub CreateBackgroundImage()
        ' The old bitmap is disposed before a new one the size of the display area replaces it and
        ' is cleared to BackColor.
        If BackgroundImage IsNot Nothing Then
            BackgroundImage.Dispose()
        End If

        Dim bounds As Rectangle = DisplayRectangle

        BackgroundImage = New Bitmap(bounds.Width, bounds.Height)
        Dim g As Graphics = Graphics.FromImage(BackgroundImage)
        g.Clear(BackColor)
        bounds.Height -= bounds.Y
        bounds.Inflate(-1, -1)

        For i As Integer = 0 To 4
            ' CInt(-i/4) gives 0, 0, 0, -1, -1 for i from 0 to 4, because -0.5 rounds to the even
            ' 0. So the first three frames share the outer bounds, and each of the last two steps
            ' one pixel further in. Alpha falls from 255 to 127 while the gray level rises from 0
            ' to 32.
            bounds.Inflate(CInt(-i / 4), CInt(-i / 4))
            Using p As New Pen(Color.FromArgb(255 - (i * 32), i * 8, i * 8, i * 8))
                g.DrawRectangle(p, bounds)
            End Using
        Next

        g.Dispose()

    End Sub
End Class
