' Builds a combo box out of a text box inside tbcCtrl, a square drop-down button and a list box
' that is moved into a separate borderless form floating below the control. That popup form is
' created once, when the handle is first made, and the parent form's Closing event closes and
' disposes it. Status drives the popup: expanding sizes it to VisibleItemsCount rows, and
' ResetSize places it in screen coordinates under the text box and shows or hides it. Text and
' list selection follow each other both ways, and SetItems fills the list and the autocomplete
' source from one list. Escape, losing focus, leaving the control or clicking an item collapses
' the popup.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class selmelorComboBoxContainer

#Region "Public Enumerations"

    Public Enum DropDownStatus
        Collapsed
        Expanded
    End Enum

#End Region

#Region "Private Members"

    Private mBorderColor As Color = Color.FromArgb(117, 121, 122)
    Private mStatus As DropDownStatus = DropDownStatus.Collapsed
    ''' <summary>
    ''' Number of list rows the popup shows; with an ItemHeight of 13 the default 8 gives a 104 px
    ''' popup.
    ''' </summary>
    Private mVisibleItemsCount As Integer = 8
    ''' <summary>
    ''' Top-level popup that hosts lbData; it stays Nothing until the handle is created, and the
    ''' layout methods return early while it is.
    ''' </summary>
    Private frm As Form

#End Region

#Region "Constructor"

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Folgende Zeile weist alle Zeichenoperationen der Paint Im Code zu.
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.Selectable, True)

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        tbcCtrl.TextBox.AutoCompleteMode = AutoCompleteMode.Append
        ' Completions come only from the strings given to SetItems.
        tbcCtrl.TextBox.AutoCompleteSource = AutoCompleteSource.CustomSource

        ' Losing focus or leaving the control closes the popup.
        AddHandler Me.LostFocus, AddressOf Collapse
        AddHandler Me.Leave, AddressOf Collapse
        AddHandler Me.KeyUp, AddressOf Handle_KeyUp
        AddHandler tbcCtrl.TextBox.KeyUp, AddressOf Handle_KeyUp
        AddHandler lbData.KeyUp, AddressOf Handle_KeyUp
        AddHandler tbcCtrl.TextBox.TextChanged, AddressOf SyncListBoxToTextBox
        ' SelectedIndexChanged, attached before any caller's handler, fills the text box before those
        ' handlers read it; Mono raises SelectedValueChanged only after them.
        AddHandler lbData.SelectedIndexChanged, AddressOf SyncTextBoxToListBox
        ' Click comes after the selection has already copied the item into the text box, so the
        ' list closes on the chosen value.
        AddHandler lbData.Click, AddressOf Collapse
    End Sub

#End Region

#Region "Properties"

#End Region

#Region "Public Methods"

    Private Sub selmelorComboBoxContainer_HandleCreated() Handles Me.HandleCreated
        ' A recreated handle keeps the popup that the first one made, and its Closing hook.
        If frm IsNot Nothing Then Return
        ' Any exception from creating the popup or hooking the parent form is swallowed.
        Try
            CreateForm()

            AddHandler Me.ParentForm.Closing, AddressOf CloseForm
        Catch
        End Try
    End Sub

#End Region

#Region "Public Properties"

    Public ReadOnly Property TextBox() As TextBox
        Get
            Return tbcCtrl.TextBox
        End Get
    End Property

    Public ReadOnly Property ListBox() As ListBox
        Get
            Return lbData
        End Get
    End Property

    Public Property BorderColor() As Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal value As Color)
            mBorderColor = value
        End Set
    End Property

    Public Property VisibleItemsCount() As Integer

        Set(ByVal value As Integer)
            mVisibleItemsCount = value

            ' Applies the new row count at once, also while the popup is open.
            SetListHeight()
        End Set

        Get
            Return mVisibleItemsCount
        End Get
    End Property

    Public Property Status() As DropDownStatus

        Set(ByVal value As DropDownStatus)

            ' Runs on every set, even when the status does not change.
            Me.BringToFront()

            If mStatus = value Then

                Return
            End If

            mStatus = value

            If value = DropDownStatus.Expanded Then

                ' The height is recomputed from ItemHeight each time the list opens.
                SetListHeight()

            End If

            ' Re-reads the control's screen position, so the popup follows the control if it has
            ' moved since it was last opened.
            ResetSize()
        End Set

        Get
            Return mStatus
        End Get
    End Property

#End Region

#Region "Public Methods"

    Public Sub SetItems(ByVal items As List(Of String))

        ' The new items replace the earlier ones, in the list as in the completions.
        lbData.Items.Clear()
        lbData.Items.AddRange(items.ToArray)

        tbcCtrl.TextBox.AutoCompleteCustomSource = New AutoCompleteStringCollection
        tbcCtrl.TextBox.AutoCompleteCustomSource.AddRange(items.ToArray)

        ' Reselects the entry that matches the current text among the new items.
        SyncListBoxToTextBox(Nothing, New EventArgs)
    End Sub

#End Region

#Region "Private Control Events"


    Private Sub Handle_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then

            Collapse()

            ' Focus goes back to the text box, also when Escape was pressed in the list.
            tbcCtrl.TextBox.Focus()
        End If
    End Sub

    Private Sub selmelorComboBoxContainer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResetSize()
    End Sub

#End Region

#Region "Private Methods"

    Private Sub Collapse()
        Status = DropDownStatus.Collapsed
    End Sub

    Private Sub SyncListBoxToTextBox(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Exceptions from this selection are swallowed, so typing never raises an error here.
            lbData.SelectedItem = tbcCtrl.TextBox.Text
        Catch
        End Try
    End Sub

    Private Sub SyncTextBoxToListBox(ByVal sender As Object, ByVal e As EventArgs)
        ' Copying the item raises TextChanged, which selects the same item again.
        tbcCtrl.TextBox.Text = lbData.SelectedItem
    End Sub


    Private Sub SetListHeight()
        If (frm Is Nothing) Then

            Return
        End If

        ' The list box then gets 2 px less in each direction, which leaves room for the frame.
        frm.Height = lbData.ItemHeight * mVisibleItemsCount

        SetListBoxSize()

        frm.Visible = (mStatus = DropDownStatus.Expanded)

        lbData.Visible = frm.Visible
    End Sub

    Private Sub ResetSize()
        If (frm Is Nothing) Then

            Return
        End If

        ' Ausdehnung der Textbox und des DropDown-Buttons setzen
        btnDropDown.Size = New Size(tbcCtrl.Height, tbcCtrl.Height)
        ' The button is a square as tall as the text box and sits at the right edge; for a 200 px
        ' wide, 20 px high control it is at x 180.
        btnDropDown.Location = New Point(Me.Width - btnDropDown.Width, 0)
        tbcCtrl.Location = New Point(0, 0)
        ' The text box reaches one pixel under the button, 181 px in that example, so no gap is
        ' left between them.
        tbcCtrl.Width = Me.Width - btnDropDown.Width + 1
        ' The popup is a top-level form, so it needs screen coordinates; starting one row above
        ' the text box bottom makes the two borders overlap.
        frm.Location = Me.PointToScreen(New Point(0, tbcCtrl.Bottom - 1))
        frm.Width = Me.Width


        SetListBoxSize()

        frm.Visible = (mStatus = DropDownStatus.Expanded)

        lbData.Visible = frm.Visible
    End Sub

#End Region

#Region "Private Control Drawing Events"

    Private Sub lbData_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lbData.DrawItem
        Dim g As Graphics = e.Graphics

        ' Draw selected item:
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' Selected rows use a fixed dark fill instead of the system highlight.
            Using osb As New SolidBrush(Color.FromArgb(94, 99, 100))
                g.FillRectangle(osb, e.Bounds)
            End Using
        Else
            e.DrawBackground()
        End If

        ' Draw item text:
        Using sb As New SolidBrush(e.ForeColor)
            ' Index is -1 when there is nothing to draw, for example in an empty list.
            If e.Index <> -1 Then
                g.DrawString(lbData.Items(e.Index), e.Font, sb, e.Bounds.X, e.Bounds.Y - 2)
            End If
        End Using

    End Sub
#End Region

#Region "Private Control Events"

    Private Sub Handle_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcCtrl.SizeChanged, lbData.SizeChanged, Me.SizeChanged
        ' Setting the list size inside ResetSize raises lbData.SizeChanged again, but a repeated
        ' size with the same value raises no further event.
        ResetSize()
    End Sub

    Private Sub btnDropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDropDown.Click
        If mStatus = DropDownStatus.Collapsed Then
            Status = DropDownStatus.Expanded
        Else
            Status = DropDownStatus.Collapsed
        End If
    End Sub

#End Region

#Region "Private Form Methods"

    Private Sub CloseForm()
        ' Called from the parent form's Closing; lbData sits on this form, so it is disposed along
        ' with it.
        frm.Close()
        frm.Dispose()
    End Sub

    Private Sub CreateForm()
        frm = New Form
        frm.Name = "frmHelper"
        frm.ShowInTaskbar = False
        frm.Font = Me.Font
        frm.FormBorderStyle = FormBorderStyle.None
        ' Moving the list into its own form lets it reach past the bounds of this control and of
        ' its parent.
        lbData.Parent = frm

        AddHandler frm.Paint, AddressOf PaintFormBorder

        ' Without this the list box would round its height to whole rows and not match the size
        ' set by SetListBoxSize.
        lbData.IntegralHeight = False
    End Sub

    Private Sub SetListBoxSize()
        lbData.Location = New Point(1, 1)
        ' The 1 px inset on each side leaves the outer pixel ring free for PaintFormBorder.
        lbData.Size = New Size(frm.Width - 2, frm.Height - 2)
    End Sub

    Private Sub PaintFormBorder(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim rect As Rectangle = frm.DisplayRectangle

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' DrawRectangle draws one pixel to the right and below its size, so shrinking keeps the
        ' frame inside the form.
        rect.Width -= 1
        rect.Height -= 1

        Using p As New Pen(Me.mBorderColor)
            g.DrawRectangle(p, rect)
        End Using
    End Sub

#End Region

End Class
