''' <summary>
''' A reusable pick-list dialog that is hidden, never disposed, when closed. Double-click or Enter
''' records OK in myDialogResult and hides it; Escape hides it without recording anything. Key and
''' mouse handlers share constraintmode, which pulls the selection onto items whose text begins with
''' "constraint", and the handled flag stops the list box's own key navigation.
''' </summary>
Public Class frmSimpleList
    Public constraintmode As Boolean
    ''' <summary>
    ''' Only double-click and Enter set this, and nothing here clears it, so a value from an earlier
    ''' showing survives Escape or closing.
    ''' </summary>
    Public myDialogResult As DialogResult

    Private Sub frmSimpleList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True ' don't dispose, we reuse this form
        Hide()
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        myDialogResult = Windows.Forms.DialogResult.OK
        Hide()
    End Sub

    Private Sub ListBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            myDialogResult = Windows.Forms.DialogResult.OK
            Hide()
        ElseIf e.KeyCode = Keys.Escape Then
            Hide()
        ElseIf e.KeyCode = Keys.Home Or e.KeyCode = Keys.PageUp Then
            ' Home and PageUp select index 0 without the constraint check.
            ListBox1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Up Then
            Dim newindex As Integer = ListBox1.SelectedIndex - 1
            If newindex >= 0 Then
                If constraintmode Then
                    ' Walks upward to the nearest "constraint" item but stops at index 0 even if
                    ' it does not match. From 3 with only item 1 matching: 2 fails, 1 matches, so
                    ' 1 is selected.
                    While newindex > 0 AndAlso Not ListBox1.Items(newindex).ToString.StartsWith("constraint")
                        newindex = newindex - 1
                    End While
                End If
                ListBox1.SelectedIndex = newindex
            End If
        Else ' down = default
            Dim newindex As Integer = ListBox1.SelectedIndex + 1
            If newindex < ListBox1.Items.Count Then
                If constraintmode Then
                    ' If no "constraint" item lies below, newindex reaches Count and the selection
                    ' stays put.
                    While newindex < ListBox1.Items.Count AndAlso Not ListBox1.Items(newindex).ToString.StartsWith("constraint")
                        newindex = newindex + 1
                    End While
                End If
                If newindex < ListBox1.Items.Count Then ListBox1.SelectedIndex = newindex
            End If
        End If
        e.Handled = True
    End Sub

    Private Sub ListBox1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick
        Dim newindex As Integer = ListBox1.SelectedIndex
        If constraintmode Then
            ' Snaps the clicked row back to the nearest "constraint" item above it, or to index 0.
            While newindex > 0 AndAlso Not ListBox1.Items(newindex).ToString.StartsWith("constraint")
                newindex = newindex - 1
            End While
        End If
        ListBox1.SelectedIndex = newindex

    End Sub

End Class
