''' <summary>
''' A menu item that holds a link to another item of its type and an attached XML playlist element.
''' AddDropDownItem builds a child of the same type with the given text and appends it to this
''' item's drop-down list.
''' </summary>
Public Class selmelorToolStripMenuItem
    Inherits ToolStripMenuItem

    Private mParentItem As selmelorToolStripMenuItem
    Public Property ParentItem As selmelorToolStripMenuItem
        Get
            Return mParentItem
        End Get
        Set(ByVal value As selmelorToolStripMenuItem)
            mParentItem = value
        End Set
    End Property

    Private mPlaylist As XElement
    Public Property Playlist As XElement
        Get
            Return mPlaylist
        End Get
        Set(ByVal value As XElement)
            mPlaylist = value
        End Set
    End Property

    Public Function AddDropDownItem(ByVal text As String) As selmelorToolStripMenuItem
        Dim neu As New selmelorToolStripMenuItem
        neu.Text = text
        Me.DropDownItems.Add(neu)
        ' Returning the child lets callers set its Playlist or nest further items.
        Return neu
    End Function

End Class
