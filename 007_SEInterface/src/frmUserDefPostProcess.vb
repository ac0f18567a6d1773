''' <summary>
''' Turns each element type's fixed/unfixed check boxes and condition text into a "list" command,
''' stored in shared globals when Save is clicked; Help opens a help topic.
''' </summary>
Public Class frmUserDefPostProcess

    Public myDialogResult As DialogResult

    Private Sub script_builder(chkBox1 As CheckBox, chkBox2 As CheckBox, txtBox As String, element As String, ByRef script As String)
        ' Both boxes checked lists every element; one box alone adds a "where" filter. With
        ' neither box and no text, the script passed in is left unchanged.
        If chkBox1.Checked = True Then '-UnFixed
            If chkBox2.Checked = True Then '-UnFixed-Fixed
                script = "list " & element
            Else
                '---UnFixed only
                script = "list " & element & " where not fixed"
            End If
        Else
            If chkBox2.Checked = True Then
                '-Fixed only
                script = "list " & element & " where fixed"
            ElseIf txtBox <> "" Then
                script = ""
            End If
        End If

        If txtBox <> "" Then
            If script <> "" Then
                ' A "w" marks an existing where clause, so the text is joined with "and", e.g.
                ' unfixed edges plus "x>0" gives "list edge where not fixed and x>0".
                If script.IndexOf("w") > 0 Then
                    script = script & " and " & txtBox
                ElseIf script.IndexOf("w") = -1 Then
                    script = script & " where " & txtBox
                End If
            Else
                script = "list " & element & " where " & txtBox
            End If
        End If
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        script_builder(cbVerUnfixed, cbVerFixed, rtbListVertex.Text.Trim(), "vertex", gListVertex)
        script_builder(cbEdgUnfixed, cbEdgFixed, rtbListEdge.Text.Trim(), "edge", gListEdge)
        script_builder(cbFacUnfixed, cbFacFixed, rtbListFacet.Text.Trim(), "facet", gListFacet)

        ' Empty input keeps the earlier user-defined command.
        If rtbTextInput.Text.Trim() <> "" Then
            gListUserDef = rtbTextInput.Text.Trim()
        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        Call show_help(0, gGeomDataOutputID, sender, e)
    End Sub

End Class
