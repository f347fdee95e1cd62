' Builds one condition row of a smart playlist editor: a field picker, a comparer picker and a
' value editor that changes with the chosen field's type. Initialize fills the field list once and
' links field selection to UpdateComparers. UpdateComparers then shows the matching editor,
' reloads the comparers and calls SetUISize to refit the row. The add and remove buttons only
' raise events carrying this row, leaving the container to insert or drop rows.
Imports System.ComponentModel

Public Class Condition
    Private spl As New SmartPlaylist
    Private mComparerType As Type

    Public Event AddCondition(ByVal sender As Condition)
    Public Event RemoveCondition(ByVal sender As Condition)

    Public Property CanBeRemoved() As Boolean
        Get
            Return Me.btnRemove.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnRemove.Enabled = value
        End Set
    End Property

    Private Sub Condition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Initialize()
    End Sub

    ''' <summary>
    ''' A Static local in an instance method is kept per instance, so the body runs once per row
    ''' even if called before Load.
    ''' </summary>
    Public Sub Initialize()
        Static initialized As Boolean

        If initialized Then Return
        initialized = True

        Me.cbcField.SetItems((From p As KeyValuePair(Of String, Type) In Me.spl.Fields Select p.Key).ToList)
        Me.cbcField.TextBox.ReadOnly = True
        Me.cbcField.TextBox.Cursor = Cursors.Arrow
        Me.cbcComparer.TextBox.ReadOnly = True
        Me.cbcComparer.TextBox.Cursor = Cursors.Arrow

        ' The rating and list editors share the text box's spot, so whichever one is visible fills
        ' the same slot.
        Me.rtgRating.Location = Me.tbcValue.Location
        Me.lvData.Location = Me.tbcValue.Location

        With Me.lvData
            .Columns.Add("")
            ' When collection is set, only entries whose TYPE attribute is PLAYLIST are listed, by
            ' their NAME attribute.
            If collection IsNot Nothing Then
                For Each pl In (From p In collection.Playlists() Where p.@TYPE = "PLAYLIST" Select p)
                    .Items.Add(pl.@NAME)
                Next
            End If
        End With

        AddHandler Me.cbcField.ListBox.SelectedIndexChanged, AddressOf Me.UpdateComparers

        Me.SetUISize()
    End Sub

    Public ReadOnly Property ComparerType() As Type
        Get
            Return Me.mComparerType
        End Get
    End Property

    Private Sub UpdateComparers()
        ' Single throws if the field text matches no key or several keys.
        Me.mComparerType = (From p In Me.spl.Fields Where p.Key = Me.cbcField.TextBox.Text Select p.Value).Single

        ' DrawStars shows stars, List(Of String) shows the playlist list, Boolean shows no value
        ' editor, and any other type uses the text box.
        If Me.mComparerType Is GetType(DrawStars) Then
            Me.rtgRating.Visible = True
            Me.tbcValue.Visible = False
            Me.lvData.Visible = False
        ElseIf Me.mComparerType Is GetType(List(Of String)) Then
            Me.rtgRating.Visible = False
            Me.tbcValue.Visible = False
            Me.lvData.Visible = True
        ElseIf Me.mComparerType Is GetType(Boolean) Then
            Me.rtgRating.Visible = False
            Me.tbcValue.Visible = False
            Me.lvData.Visible = False
        Else
            Me.rtgRating.Visible = False
            Me.tbcValue.Visible = True
            Me.lvData.Visible = False
        End If

        Me.cbcComparer.ListBox.Items.Clear()
        ' The SmartPlaylist indexer, keyed by the field type, supplies the comparers, and the
        ' first one is preselected.
        Me.cbcComparer.SetItems(Me.spl(Me.mComparerType).Value)
        Me.cbcComparer.ListBox.SelectedIndex = 0
        Me.SetUISize()
    End Sub

    Private Sub Condition_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.SetUISize()
    End Sub

    Private Sub SetUISize()
        Me.lvData.Height = Me.Height - (Me.lvData.Top * 2)
        Me.lvData.Width = Me.tbcValue.Width

        ' With the list shown, the row becomes eight text-box heights tall; otherwise it fits one
        ' text box plus padding and margins.
        If Me.lvData.Visible Then
            Me.Height = Me.tbcValue.Height * 8
        Else
            Me.Height = Me.tbcValue.Height + (Me.tbcValue.Top * 2) + Me.Margin.Top + Me.Margin.Bottom
        End If

        With Me.pnlSep
            ' Keeps the separator on the row's last pixel line after the height changes.
            .Location = New Point(0, Me.Height - 1)
            .Width = Me.Width
        End With
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        RaiseEvent AddCondition(Me)
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        RaiseEvent RemoveCondition(Me)
    End Sub
End Class
