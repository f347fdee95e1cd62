''' <summary>
''' Lets the user edit a SmartPlaylist's name, description and condition rows, each row being a
''' Condition control stacked in pnlConditions. Load restores the saved window bounds and, when
''' SmartPlaylist was set beforehand, rebuilds one row per stored condition, reusing the designer's
''' Condition1 for the first. Rows are added and removed through their own events, and every change
''' restacks the rows below Condition1. OK turns the rows back into SmartPlaylist.Condition objects
''' and writes them to the shared object, and closing saves the window bounds to settings.
''' </summary>
Public Class frmCreateSmartPlaylist
    Private mSmartPlaylist As SmartPlaylist

    Private Sub frmCreateSmartPlaylist_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saved on every close, whether by OK, Cancel or the window's close box, so Load can
        ' restore them next time.
        settings.csplWindowLocation = Me.Location
        settings.csplWindowSize = Me.Size
    End Sub

    Private Sub frmCreateSmartPlaylist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An empty Point or Size means nothing was saved yet, so the designer's bounds are kept.
        If Not settings.csplWindowLocation.IsEmpty Then Me.Location = settings.csplWindowLocation
        If Not settings.csplWindowSize.IsEmpty Then Me.Size = settings.csplWindowSize

        ' Condition1 is the permanent first row; only rows made by AddCondition get a
        ' RemoveCondition handler.
        Me.Condition1.CanBeRemoved = False
        AddHandler Me.Condition1.AddCondition, AddressOf AddCondition

        LoadSmartPlaylist()
    End Sub

    Private Sub LoadSmartPlaylist()
        ' With no playlist set, the form starts blank with only Condition1.
        If Me.mSmartPlaylist Is Nothing Then Exit Sub

        Me.tbcName.TextBox.Text = Me.mSmartPlaylist.Name
        Me.tbcDescription.TextBox.Text = Me.mSmartPlaylist.Description

        Dim current As Condition = Me.Condition1
        For i As Integer = 0 To Me.mSmartPlaylist.Conditions.Count - 1
            ' The first stored condition reuses Condition1; each later one gets a new row, which
            ' always lands at the end of the stack whatever row is passed as sender.
            If i > 0 Then current = Me.AddCondition(Me.Condition1)
            current.Initialize()
            current.cbcField.ListBox.SelectedItem = Me.mSmartPlaylist.Conditions(i).FieldName
            current.cbcComparer.ListBox.SelectedItem = Me.mSmartPlaylist.Conditions(i).Comparer

            ' A condition whose Values is Nothing or empty holds a single Value, shown in
            ' whichever of the rating or text editor the row displays; otherwise each list item is
            ' checked only if its text is in Values.
            If Me.mSmartPlaylist.Conditions(i).Values Is Nothing OrElse Me.mSmartPlaylist.Conditions(i).Values.Count = 0 Then
                If current.rtgRating.Visible Then
                    current.rtgRating.Value = CInt(Me.mSmartPlaylist.Conditions(i).Value)
                Else
                    current.tbcValue.TextBox.Text = Me.mSmartPlaylist.Conditions(i).Value
                End If
            Else
                For Each lvi As ListViewItem In current.lvData.Items
                    lvi.Checked = Me.mSmartPlaylist.Conditions(i).Values.Contains(lvi.Text)
                Next
            End If
        Next
    End Sub

    Public Property SmartPlaylist() As SmartPlaylist
        Get
            Return Me.mSmartPlaylist
        End Get
        Set(ByVal value As SmartPlaylist)
            Me.mSmartPlaylist = value
        End Set
    End Property

    Private Function AddCondition(ByVal sender As Condition) As Condition
        Dim condition As New Condition
        Me.pnlConditions.Controls.Add(condition)
        ' The name comes from the panel's control count after the add, so with only Condition1
        ' present the new row is named Condition2.
        condition.Name = "Condition" & Me.pnlConditions.Controls.Count.ToString
        With condition
            ' Only left, width and anchor last; RepositionConditions below resets Top.
            .Location = New Point(sender.Left, sender.Bottom + 3)
            .Width = sender.Width
            .Anchor = sender.Anchor
            AddHandler .AddCondition, AddressOf AddCondition
            AddHandler .RemoveCondition, AddressOf Me.RemoveCondition
        End With
        Me.RepositionConditions()
        ' The last control in the panel is the row just added, so it is scrolled into view.
        Me.pnlConditions.ScrollControlIntoView(Me.pnlConditions.Controls.Item(Me.pnlConditions.Controls.Count - 1))
        Return condition
    End Function

    Private Sub RemoveCondition(ByVal sender As Condition)
        Me.pnlConditions.Controls.Remove(sender)
        sender.Dispose()
        Me.RepositionConditions()
        ' Brings the last remaining row into view once the stack has closed up.
        Me.pnlConditions.ScrollControlIntoView(Me.pnlConditions.Controls.Item(Me.pnlConditions.Controls.Count - 1))
    End Sub

    Private Sub RepositionConditions()
        ' Rows are laid out in panel order with a 3-pixel gap: if Condition1's bottom is 40, the
        ' next row goes to top 43, and if that row is 25 high the one after goes to 71.
        Dim currTop As Integer = Me.Condition1.Bottom + 3
        For Each condition In Me.pnlConditions.Controls.OfType(Of Condition)()
            ' Condition1 is matched by Name and stays where the designer placed it.
            If condition.Name = Me.Condition1.Name Then Continue For
            condition.Top = currTop
            currTop = condition.Bottom + 3
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' SmartPlaylist must be set before OK is clicked. The rules are gathered first, and the
        ' object is changed only once the checks below pass, so Cancel leaves it as it was.
        Dim conditions As New List(Of SmartPlaylist.Condition)

        For Each cond In Me.pnlConditions.Controls.OfType(Of Condition)()
            ' Rows with no field or comparer chosen are ignored rather than reported.
            If cond.cbcField.TextBox.Text = "" OrElse cond.cbcComparer.TextBox.Text = "" Then Continue For
            ' The visible editor decides how the value is stored: the text, the rating number as a
            ' string, or the texts of the checked list items.
            If cond.tbcValue.Visible Then
                conditions.Add(New SmartPlaylist.Condition(cond.cbcField.TextBox.Text, cond.cbcComparer.TextBox.Text, cond.tbcValue.TextBox.Text))
            ElseIf cond.rtgRating.Visible Then
                conditions.Add(New SmartPlaylist.Condition(cond.cbcField.TextBox.Text, cond.cbcComparer.TextBox.Text, CStr(cond.rtgRating.Value)))
            ElseIf cond.lvData.Visible Then
                Dim values As New List(Of String)
                For Each lvi As ListViewItem In cond.lvData.CheckedItems
                    values.Add(lvi.Text)
                Next
                conditions.Add(New SmartPlaylist.Condition(cond.cbcField.TextBox.Text, cond.cbcComparer.TextBox.Text, values))
            Else
                ' A Boolean comparer needs no separate value, so its own text is stored as the
                ' value; a row with no visible editor and any other comparer type is dropped.
                If cond.ComparerType Is GetType(Boolean) Then
                    conditions.Add(New SmartPlaylist.Condition(cond.cbcField.TextBox.Text, cond.cbcComparer.TextBox.Text, cond.cbcComparer.TextBox.Text))
                End If
            End If
        Next cond

        ' Either failed check returns with the dialog still open.
        If Me.tbcName.TextBox.Text = "" Then
            MsgBox("You need to specify a name for the Smart Playlist", MsgBoxStyle.Information, "Invalid Smart Playlist Data")
            Exit Sub
        End If
        If conditions.Count = 0 Then
            MsgBox("You need to specify at least one condition", MsgBoxStyle.Information, "Invalid Smart Playlist Data")
            Exit Sub
        End If
        Me.mSmartPlaylist.Name = Me.tbcName.TextBox.Text
        Me.mSmartPlaylist.Description = Me.tbcDescription.TextBox.Text
        Me.mSmartPlaylist.Conditions = conditions

        ' Single-value conditions get an empty Values list instead of Nothing, which
        ' LoadSmartPlaylist treats the same as Nothing.
        For Each c As SmartPlaylist.Condition In Me.mSmartPlaylist.Conditions
            If c.Values Is Nothing Then c.Values = New List(Of String)
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub tbcName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcName.TextChanged
        ' Keeps the window title in step with the name as it is typed.
        Me.Text = "Smart Playlist: " & Me.tbcName.TextBox.Text
    End Sub
End Class
