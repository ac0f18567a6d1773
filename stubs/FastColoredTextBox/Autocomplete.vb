' Stand-in for the FastColoredTextBox editor control (namespace FastColoredTextBoxNS), written from 007's callers:
' the autocomplete popup. Show lists the items that start with the word before the caret; choosing
' one (Enter or double click) puts it in place of that word.
Namespace FastColoredTextBoxNS

    Public Class AutocompleteItem
        Public Property Text As String

        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class AutocompleteListView
        Friend ReadOnly List As New ListBox With {.IntegralHeight = False, .Size = New Size(250, 200)}
        Friend Items As New List(Of AutocompleteItem)

        Public Sub SetAutocompleteItems(items As List(Of AutocompleteItem))
            Me.Items = items
        End Sub
    End Class

    Public Class AutocompleteMenu
        Inherits ToolStripDropDown

        Private ReadOnly tb As FastColoredTextBox
        Public Shadows ReadOnly Property Items As New AutocompleteListView
        Private fragment As Range

        Public Sub New(tb As FastColoredTextBox)
            Me.tb = tb
            AutoClose = True
            Padding = Padding.Empty
            MyBase.Items.AddRange(New ToolStripItem() {New ToolStripControlHost(Items.List) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = Items.List.Size}})
            AddHandler Items.List.DoubleClick, Sub() Choose()
            AddHandler Items.List.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                               If e.KeyCode = Keys.Escape Then Close()
                                           End Sub
        End Sub

        ''' <summary>Enter chooses the item and the arrows move in the list: the open drop-down, not its list, gets the keys.</summary>
        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If keyData = Keys.Enter Then
                Choose()
                Return True
            End If
            If keyData = Keys.Down OrElse keyData = Keys.Up Then
                Items.List.SelectedIndex = Math.Max(0, Math.Min(Items.List.Items.Count - 1, Items.List.SelectedIndex + If(keyData = Keys.Down, 1, -1)))
                Return True
            End If
            ' Escape closes the list: the text takes the keys again (Mono leaves the focus on the hidden list).
            If keyData = Keys.Escape Then tb.Focus()
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        ''' <summary>Lists the matching items at the caret; forced shows them even for an empty word.</summary>
        Public Overloads Sub Show(forced As Boolean)
            fragment = tb.Selection.GetFragment("[\w\.]")
            Dim word As String = fragment.Text
            If word.Length = 0 AndAlso Not forced Then Return
            Items.List.Items.Clear()
            For Each item As AutocompleteItem In Items.Items
                If item.Text.StartsWith(word, StringComparison.OrdinalIgnoreCase) Then Items.List.Items.Add(item.Text)
            Next
            If Items.List.Items.Count = 0 Then Return
            Items.List.SelectedIndex = 0
            Show(tb, tb.GetPositionFromCharIndex(tb.SelectionStart) + New Size(0, tb.Font.Height))
            Items.List.Focus()
        End Sub

        Private Sub Choose()
            If Items.List.SelectedItem Is Nothing Then Return
            ' As a clicked item, so the open drop-down hands the keys back (Mono sends them all to it).
            OnItemClicked(New ToolStripItemClickedEventArgs(MyBase.Items(0)))
            Close()
            tb.Selection = fragment
            tb.SelectedText = Items.List.SelectedItem.ToString()
            tb.Focus()
        End Sub
    End Class

End Namespace
