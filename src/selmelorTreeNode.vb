' Extends TreeNode with a node kind, a highlight flag and playlist data, for use inside
' selmelorTreeView. Setting Playlist derives PlaylistEntries by matching the playlist's entries to
' tracks. IsHighlighted asks the owning tree for all of its nodes so that at most one stays
' highlighted, and it repaints each row it changes.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Imports System.Linq
Imports System.Xml.Linq

Public Class selmelorTreeNode
    Inherits TreeNode

    Private mPlaylist As XElement
    Private mPlaylistEntries As IEnumerable(Of XElement)
    Private mNodeType As TreeNodeType
    Private mIsHighlighted As Boolean
    Private mSmartPlaylist As SmartPlaylist

    Public Enum TreeNodeType
        Normal
        Playlist
        Directory
        SmartPlaylist
    End Enum

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal text As String)
        Me.New()
        Me.Text = text
    End Sub

    Public Sub New(ByVal text As String, ByVal nodeType As TreeNodeType)
        Me.New()
        Me.Text = text
        Me.NodeType = nodeType
    End Sub

    ''' <summary>
    ''' Returns the base Parent typed as this class, so the tree is expected to hold only
    ''' selmelorTreeNode nodes.
    ''' </summary>
    Public Shadows ReadOnly Property Parent() As selmelorTreeNode
        Get
            Return MyBase.Parent
        End Get
    End Property

    Public Shadows ReadOnly Property TreeView() As selmelorTreeView
        Get
            Return MyBase.TreeView
        End Get
    End Property

    Public Shadows ReadOnly Property Bounds() As Rectangle
        Get
            ' With full-row select the rectangle spans the tree's display width from x 0, so
            ' invalidating it repaints the whole row that the owner-drawn tree fills.
            If TreeView.FullRowSelect Then
                Dim b As Rectangle = MyBase.Bounds
                b.X = 0
                b.Width = TreeView.DisplayRectangle.Width
                Return b
            Else
                Return MyBase.Bounds
            End If
        End Get
    End Property

    Public Property IsHighlighted As Boolean
        Get
            Return mIsHighlighted
        End Get
        Set(ByVal value As Boolean)
            Dim change As Boolean = mIsHighlighted <> value

            ' Every other highlighted node is cleared whatever value is being set, so setting
            ' False also removes any other highlight. The node must already belong to a TreeView.
            For Each node As selmelorTreeNode In TreeView.GetAllNodes().Where(Function(n) n.IsHighlighted AndAlso Not n.Equals(Me))
                node.mIsHighlighted = False
                TreeView.Invalidate(node.Bounds)
            Next
            If change Then
                mIsHighlighted = value
                TreeView.Invalidate(Me.Bounds)
            End If

        End Set
    End Property

    Public Property NodeType As TreeNodeType
        Get
            Return mNodeType
        End Get
        Set(ByVal value As TreeNodeType)
            mNodeType = value
        End Set
    End Property

    Public Property Playlist As XElement
        Get
            Return mPlaylist
        End Get

        Set(ByVal value As XElement)
            mPlaylist = value
            ' This query is deferred, so each enumeration of PlaylistEntries joins again. It pairs
            ' the ENTRY elements, in playlist order, with collection.Tracks, matching the KEY of
            ' an entry's first PRIMARYKEY descendant against NMLFile.GetTrackFileName. Entries
            ' with no match are dropped, and duplicate matches repeat.
            mPlaylistEntries = _
                From pli In mPlaylist...<ENTRY> _
                    Join e In collection.Tracks _
                    On pli...<PRIMARYKEY>.@KEY Equals NMLFile.GetTrackFileName(e, False) _
                Select e
        End Set
    End Property

    Public ReadOnly Property PlaylistEntries As IEnumerable(Of XElement)
        Get
            Return mPlaylistEntries
        End Get
    End Property

    Public Property SmartPlaylist As SmartPlaylist
        Get
            Return mSmartPlaylist
        End Get
        Set(ByVal value As SmartPlaylist)
            mSmartPlaylist = value
        End Set
    End Property

End Class
