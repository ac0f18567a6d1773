Imports System.IO

''' <summary>
''' Picks the PNG frames of dirName that go into the movie. Frames left unticked are moved into
''' the "unselected" subfolder, so the encoder (mf://*.png in dirName) takes only the ticked ones.
''' Sweep (PSF) frames are listed in the order they were written, others by name.
''' </summary>
Public Class frmAnimation2
    Public isPSF As Boolean = False
    Public dirName As String = ""
    Public PublicPngList As New List(Of String)

    ''' <summary>
    ''' Lists the frames, all ticked; False when the folder holds none.
    ''' </summary>
    Public Function Initialize() As Boolean
        Dim pngFiles As New List(Of String)(Directory.GetFiles(dirName, "*.png"))
        If isPSF Then
            pngFiles.Sort(Function(a, b) File.GetLastWriteTime(a).CompareTo(File.GetLastWriteTime(b)))
        Else
            pngFiles.Sort()
        End If
        clbFrames.Items.Clear()
        For Each pngFile As String In pngFiles
            clbFrames.Items.Add(Path.GetFileName(pngFile), True)
        Next
        If pngFiles.Count = 0 Then
            show_message("No PNG frames in " & dirName, "Animation")
            Return False
        End If
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim unselectedDir As String = Path.Combine(dirName, "unselected")
        PublicPngList.Clear()
        For i As Integer = 0 To clbFrames.Items.Count - 1
            If clbFrames.GetItemChecked(i) Then
                PublicPngList.Add(Path.Combine(dirName, clbFrames.Items(i).ToString))
            Else
                Directory.CreateDirectory(unselectedDir)
                File.Move(Path.Combine(dirName, clbFrames.Items(i).ToString), Path.Combine(unselectedDir, clbFrames.Items(i).ToString))
            End If
        Next
        Me.Hide()
        ' The movie is made from the ticked frames left in dirName.
        gfrmAnimation.btnCreate_Click_1(sender, e)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Private Sub frmAnimation2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
