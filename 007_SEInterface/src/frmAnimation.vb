' Turns a folder of dump files into an animation and an image-patched combined dump, and remembers
' the form's settings between sessions. Load reads the history file Animation_info.ses line by
' line in the same order btnClose_Click writes it, so any new setting must be added at the same
' position in both. The PNG button only fills gAnimationCommands, while image patching and the
' encoder and player buttons act at once: they send commands to gSEProcess or launch tools under
' bwdpath. dirName tracks the chosen folder and is refreshed from txbFolderName by each action.
' newPathName is set by image patching and removed again on Close.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Directory
Imports Microsoft.VisualBasic
Imports System.Environment

Partial Public Class frmAnimation
    ''' <summary>
    ''' Working folder used by the close handlers to delete killTime.dmp; Load overwrites this
    ''' default with the folder shown in txbFolderName.
    ''' </summary>
    Dim dirName As String = bwdpath & "work" ' default view file path
    ''' <summary>
    ''' Stays Nothing until image patching runs; Directory.Exists returns False for Nothing, so
    ''' Close skips the delete until then.
    ''' </summary>
    Dim newPathName As String
    ' ------------------------------------------------------------------------------------
    ' Animation form
    Public Sub frmAnimation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without a history file only the folder is set, from gCurrentPath, and every other
        ' control keeps its designer value.
        If File.Exists(bwdpath & "communication\history\Animation_info.ses") Then
            Try
                Using myFile As New StreamReader(bwdpath & "communication\history\Animation_info.ses")
                    ' An empty history file is treated as unreadable: the exception is caught
                    ' below and its message shown, and no control is changed.
                    If myFile.Peek() >= 0 Then
                        txbFolderName.Text = myFile.ReadLine
                        If myFile.ReadLine = "1" Then
                            rbOriginalView.Checked = True
                            rbSavedView.Checked = False
                        Else
                            rbOriginalView.Checked = False
                            rbSavedView.Checked = True
                        End If
                        If myFile.ReadLine = "1" Then
                            cbScript.Checked = True
                        Else
                            cbScript.Checked = False
                        End If
                        tbScriptFile.Text = myFile.ReadLine
                        If myFile.ReadLine = "1" Then
                            cbTransView.Checked = True
                        Else
                            cbTransView.Checked = False
                        End If
                        tbTransformExpr.Text = myFile.ReadLine
                        If myFile.ReadLine = "1" Then
                            cbDisplayFilenames.Checked = True
                        Else
                            cbDisplayFilenames.Checked = False
                        End If
                        If myFile.ReadLine = "1" Then
                            cbConvertUnstable.Checked = True
                        Else
                            cbConvertUnstable.Checked = False
                        End If
                        nudFPS.Value = CInt(myFile.ReadLine)
                        If myFile.ReadLine = "1" Then
                            cbIsPSF.Checked = True
                        Else
                            cbIsPSF.Checked = False
                        End If
                        tbXOffset.Text = myFile.ReadLine
                        tbYOffset.Text = myFile.ReadLine
                        tbZOffset.Text = myFile.ReadLine
                        If myFile.ReadLine = "1" Then
                            cbImgPatchConvertUnstable.Checked = True
                        Else
                            cbImgPatchConvertUnstable.Checked = False
                        End If
                        myFile.Close()
                    Else
                        Dim myErrorMessage As String = "Cannot read file " & bwdpath & "communication\history\Animation_info.ses"
                        Throw New Exception(myErrorMessage)
                    End If
                End Using
            Catch myException As Exception
                ' Shows the full exception text, stack trace included; controls filled before the
                ' failure keep the values read so far.
                show_message(myException.ToString, "Animation")
            End Try
        Else
            txbFolderName.Text = gCurrentPath
        End If
        ' The close box and Select Frames save only the folder, to Animation_Path.ses; when that
        ' file is the newer one, its folder is the one last used.
        If File.Exists(bwdpath & "communication\history\Animation_Path.ses") AndAlso File.GetLastWriteTime(bwdpath & "communication\history\Animation_Path.ses") > File.GetLastWriteTime(bwdpath & "communication\history\Animation_info.ses") Then
            ' Only the first line of Animation_Path.ses is used, since that file holds just the
            ' folder.
            txbFolderName.Text = File.ReadAllLines(bwdpath & "communication\history\Animation_Path.ses")(0)
        End If
        ' Fills the width and height boxes from the current OpenGL window size each time the form
        ' loads.
        btnGetHeightandWidth_Click(sender, e)
        ' Synced last so the close handlers clean up killTime.dmp in the folder actually shown,
        ' whichever history file supplied it.
        dirName = txbFolderName.Text
    End Sub
    ''' <summary>
    ''' Writes all 14 settings in the order Load reads them: folder, view (1/2), script flag, script
    ''' path, transform flag, expression, show names, convert unstable, FPS, PSF flag, X, Y, Z
    ''' offsets, patch-unstable flag. Because this file is then newer than Animation_Path.ses, the
    ''' next Load takes the folder from here.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        'save history
        If File.Exists(dirName & "\killTime.dmp") Then File.Delete(dirName & "\killTime.dmp")
        ' Removes the postprocess folder made by image patching, including every _offset.dmp
        ' written there; offsetimage_patches.dmp in the parent folder is kept.
        If (Exists(newPathName)) Then
            FileIO.FileSystem.DeleteDirectory(newPathName, FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If
        ' StreamWriter with only a path overwrites the previous history rather than appending.
        Using myFile As System.IO.StreamWriter = New System.IO.StreamWriter(bwdpath & "communication\history\Animation_info.ses")
            myFile.WriteLine(txbFolderName.Text)
            If rbOriginalView.Checked Then
                myFile.WriteLine("1")
            Else
                myFile.WriteLine("2")
            End If
            If cbScript.Checked Then
                myFile.WriteLine("1")
            Else
                myFile.WriteLine("0")
            End If
            myFile.WriteLine(tbScriptFile.Text)
            If cbTransView.Checked Then
                myFile.WriteLine("1")
            Else
                myFile.WriteLine("0")
            End If
            myFile.WriteLine(tbTransformExpr.Text)
            If cbDisplayFilenames.Checked Then
                myFile.WriteLine("1")
            Else
                myFile.WriteLine("0")
            End If
            If cbConvertUnstable.Checked Then
                myFile.WriteLine("1")
            Else
                myFile.WriteLine("0")
            End If
            myFile.WriteLine(nudFPS.Value.ToString)
            If cbIsPSF.Checked Then
                myFile.WriteLine("1")
            Else
                myFile.WriteLine("0")
            End If
            myFile.WriteLine(tbXOffset.Text)
            myFile.WriteLine(tbYOffset.Text)
            myFile.WriteLine(tbZOffset.Text)
            If cbImgPatchConvertUnstable.Checked Then
                myFile.WriteLine("1")
            Else
                myFile.WriteLine("0")
            End If
        End Using
        ' Hidden rather than closed, so the same instance and its control values are reused when
        ' shown again.
        Hide()
    End Sub
    ' ------------------------------------------------------------------------------------
    '    Make sure the window closes are caught and the form is just hidden
    ' ------------------------------------------------------------------------------------
    Private Sub frmAnimation_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' The window close box saves only the folder; the other settings are kept on disk only by
        ' the Close button.
        gfrmAnimationOpened = False
        If File.Exists(dirName & "\killTime.dmp") Then File.Delete(dirName & "\killTime.dmp")
        Using myFile As System.IO.StreamWriter = New System.IO.StreamWriter(bwdpath & "communication\history\Animation_Path.ses")
            myFile.WriteLine(txbFolderName.Text)
        End Using
        ' Cancelling the close keeps the form object alive; Hide then gives the appearance of
        ' closing.
        e.Cancel = True
        Hide()
    End Sub

    ' ------------------------------------------------------------------------------------
    ' Determine the folder from which the dump files are to be parsed
    ' ------------------------------------------------------------------------------------
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim myDialogResult As DialogResult
        ' An empty folder box starts the browser in bwdpath\work.
        If txbFolderName.Text = "" Then
            FolderBrowserDialog.SelectedPath = bwdpath & "work"
        Else
            FolderBrowserDialog.SelectedPath = txbFolderName.Text
        End If
        myDialogResult = FolderBrowserDialog.ShowDialog()
        ' On Cancel both the text box and dirName keep their previous values.
        If myDialogResult = DialogResult.OK Then
            txbFolderName.Text = FolderBrowserDialog.SelectedPath
            dirName = txbFolderName.Text
        End If
    End Sub
    Private Sub btnSavePNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePNG.Click
        ' Cleared first so a repeat click does not append to the previous run's commands; with an
        ' empty folder box the list is left empty.
        gAnimationCommands.Clear()
        If txbFolderName.Text = "" Then Exit Sub
        dirName = txbFolderName.Text

        ' chdir to the directory containing the dump files
        SendCommand("chdir """ & dirName.Replace("\", "/") & """", gSEProcess)
        ' reduce the amount of output
        SendCommand("quietload on", gSEProcess)

        Dim basename As String
        Dim i As Integer
        ' One command block is queued per top-level .dmp file; subfolders are not searched.
        For Each myFileName As String In My.Computer.FileSystem.GetFiles(txbFolderName.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.dmp")
            ' skip unstable cases if checkbox is not checked
            If (Not cbConvertUnstable.Checked AndAlso myFileName.EndsWith("_unstable.dmp")) Then Continue For

            ' Load the given dump file
            i = myFileName.LastIndexOf(Path.DirectorySeparatorChar)
            ' Example: "C:\runs\case1.v2.dmp" gives "case1.v2.dmp", then removing from the last
            ' dot gives "case1.v2".
            basename = myFileName.Substring(i + 1)
            basename = basename.Remove(basename.LastIndexOf("."))
            gAnimationCommands.Add("autodisplay off")
            gAnimationCommands.Add("load """ & myFileName.Replace("\", "/") & """")
            ' Display stays off while the dump loads and do_offb output goes to <basename>.offb,
            ' relative to the folder set by the chdir above.
            gAnimationCommands.Add("do_offb >>> """ & basename & ".offb""")

            ' read screen view, if view not original, "1" is original view, "2" is saved view
            If rbOriginalView.Checked = False Then
                ' The saved view file is myViewName inside the history folder; backslashes become
                ' forward slashes as in every path sent to the process.
                gAnimationCommands.Add("read """ + (bwdpath & "communication\history\" + myViewName).Replace("\", "/") & """")
            End If

            ''''''''
            If cbScript.Checked Then
                ' A checked box with an empty path adds nothing, so the flag alone has no effect.
                If tbScriptFile.Text <> "" Then
                    gAnimationCommands.Add("read """ + tbScriptFile.Text.Replace("\", "/") & """")
                End If
            End If

            If cbTransView.Checked = True Then
                If tbTransformExpr.Text <> "" Then
                    ' Both the expression and "transforms on" are queued only when the expression
                    ' text is non-empty.
                    gAnimationCommands.Add("transform_expr """ & tbTransformExpr.Text & """")
                    gAnimationCommands.Add("transforms on")
                End If
            End If
            gAnimationCommands.Add("autodisplay on")
            ' These printf lines put marker text into the process output; per file the order is
            ' autodisplay_on, then the title, then "Set png name=<basename>", then "Saving png".
            gAnimationCommands.Add("printf ""autodisplay_on\n""")

            'display Title
            If cbDisplayFilenames.Checked = True Then
                'display Title
                gAnimationCommands.Add("sefit_display_text:=DISPLAY_TEXT(0.003,0.979,0.026, """ & basename & """)")
            End If

            'Change and print the file name
            'output parameter file name
            gAnimationCommands.Add("printf ""Set png name=" & basename & "\n""")
            ' Each frame's name marker comes before its save marker, so the PNG takes the current
            ' file's basename.
            gAnimationCommands.Add("printf ""Saving png\n""")
        Next
        'Animation ends
        gAnimationCommands.Add("quietload off")
        ' A final name marker with no name follows the last frame, after quiet loading is turned
        ' off.
        gAnimationCommands.Add("printf ""Set png name=\n""")
    End Sub

    Public Sub btnCreate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        If txbFolderName.Text = "" Then Exit Sub
        dirName = txbFolderName.Text
        ChDir(dirName)
        Try
            ' Example: an FPS of 12 gives "-mf fps=12"; Shell throws if the mencoder executable
            ' cannot be found, which is reported as recoverable.
            Shell(bwdpath & "mplayer\mencoder ""mf://*.png"" -mf fps=" + nudFPS.Value.ToString + " -o output.avi -ovc lavc -lavcopts vcodec=mpeg4", AppWinStyle.NormalFocus)
        Catch ex As Exception
            show_message("Cannot find mencoder", "Recoverable Error")
        End Try
    End Sub

    ''' <summary>
    ''' Plays output.avi from the chosen folder, the file the Create button writes there.
    ''' </summary>
    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        If txbFolderName.Text = "" Then Exit Sub
        dirName = txbFolderName.Text
        ChDir(dirName)
        Try
            Shell(bwdpath & "mplayer\mplayer.exe output.avi")
        Catch ex As Exception
            show_message("Cannot find mplayer.exe", "Recoverable Error")
        End Try
    End Sub
    Private Sub btnCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrent.Click
        ' Only the text box changes; dirName is picked up from it by the next action that uses the
        ' folder.
        txbFolderName.Text = frmSEInterface.tsComboBoxPath.Text
    End Sub

    ''' <summary>
    ''' Ticking the box enables the path field and opens the file picker at once; cancelling keeps
    ''' the previous path, and unticking only disables the field.
    ''' </summary>
    Private Sub cbScript_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbScript.CheckedChanged
        Dim myDialogResult As DialogResult
        If cbScript.Checked = True Then
            tbScriptFile.Enabled = True
            If tbScriptFile.Text = "" Then
                FolderBrowserDialog.SelectedPath = bwdpath & "work"
            Else
                FolderBrowserDialog.SelectedPath = tbScriptFile.Text
            End If
            myDialogResult = OpenFileDialog.ShowDialog()
            If myDialogResult = DialogResult.OK Then
                tbScriptFile.Text = OpenFileDialog.FileName
            End If
        Else
            tbScriptFile.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The expression box is enabled only while transformed view is checked.
    ''' </summary>
    Private Sub cbTansView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTransView.CheckedChanged
        If cbTransView.Checked = True Then
            tbTransformExpr.Enabled = True
        Else
            tbTransformExpr.Enabled = False
        End If
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        show_help(0, gPostProcessAnimationID, sender, e)
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub btnSelectFrames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFrames.Click
        ' Nothing is handed to gfrmAnimation2 unless the folder exists on disk.
        If Exists(txbFolderName.Text) Then
            gfrmAnimation2.isPSF = cbIsPSF.Checked
            gfrmAnimation2.dirName = txbFolderName.Text
            ' Writing the folder here makes Animation_Path.ses newer, so the next Load prefers
            ' this folder over the full history file.
            Using myFile As System.IO.StreamWriter = New System.IO.StreamWriter(bwdpath & "communication\history\Animation_Path.ses")
                myFile.WriteLine(txbFolderName.Text)
            End Using

            ' The PNG list is emptied before Initialize, and the frame window is shown only when
            ' Initialize returns True.
            gfrmAnimation2.PublicPngList.Clear()
            If gfrmAnimation2.Initialize() Then
                gfrmAnimation2.Show()
            End If
        Else
            show_message(txbFolderName.Text & " does not exist", "Animation Error")
        End If
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Parameters: 
    '  offw    offset in width(x)
    '  offh    offset in height(y)
    '  Pname   patch label
    '  PID     patch label num
    '  Px      node order x
    '  Py      node order y
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub btnImgPatchOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImgPatchOK.Click
        ' Shifts each dump by a multiple of the X, Y, Z offsets, writes it to a postprocess
        ' subfolder, then loads all shifted dumps into one model and dumps it as
        ' offsetimage_patches.dmp.
        Dim basename As String
        Dim i As Integer
        Dim LoadingCounter As Integer = 0
        Dim myCollection As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim myAnimationCommands As New List(Of String)
        ' set progress bar value to 0
        pBarImgPatch.Value = 0
        ' initialize the Progress Bar Counter to 0
        gImgPatchCt = 0

        ' Offsets are only checked for being non-empty; the text is pasted unchanged into the
        ' shift_surface expression.
        If tbXOffset.Text = "" Then
            show_message("Empty X offset text box!", "Animation and Image Patching")
            Exit Sub
        End If
        If tbYOffset.Text = "" Then
            show_message("Empty Y offset text box(es)!", "Animation and Image Patching")
            Exit Sub
        End If
        If tbZOffset.Text = "" Then
            show_message("Empty Z offset text box(es)!", "Animation and Image Patching")
            Exit Sub
        End If

        If txbFolderName.Text = "" Then Exit Sub
        dirName = txbFolderName.Text

        newPathName = dirName & "\postprocess"
        ' CreateDirectory does not fail if postprocess already exists, so older _offset.dmp files
        ' there may be overwritten.
        FileIO.FileSystem.CreateDirectory(newPathName)

        ' chdir to the directory containing the dump files
        SendCommand("chdir """ & dirName.Replace("\", "/") & """", gSEProcess)
        Dim myFileName As String
        SendCommand("autodisplay off", gSEProcess)

        ' notify progress bar that we are in image patching
        SendCommand("printf ""__image_patching_start__\n""", gSEProcess)

        ' Example of the total: 5 dump files give 2*5+1 = 11; each processed file emits two
        ' in-progress markers, one here and one in the queued list, plus one after the combined
        ' dump. Skipped unstable files still count in the total, so the final count can fall short
        ' of it.
        myCollection = My.Computer.FileSystem.GetFiles(txbFolderName.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.dmp")
        'initialize the total progress bar counter
        gImgPatchTotalCt = 2 * myCollection.Count + 1
        'each offsetted cmd calls a equivalent of 2 progress bar counts per cmd
        For Each myFileName In myCollection
            ' skip unstable cases if checkbox is not checked
            If (Not cbImgPatchConvertUnstable.Checked AndAlso myFileName.EndsWith("_unstable.dmp")) Then Continue For

            ' Load the given dump file
            i = myFileName.LastIndexOf(Path.DirectorySeparatorChar)
            basename = myFileName.Substring(i + 1)
            basename = basename.Remove(basename.LastIndexOf("."))
            quiet_load("load """ & myFileName.Replace("\", "/") & """", True)

            ' Notify progress bar that image patching is in progress
            SendCommand("printf ""__image_patching_in_progress__\n""", gSEProcess)

            ' Loads code to shift surfaces
            quiet_load("read """ & fwdpath & "lib/shift_surface.ses""", True)
            ' Calls code to shift surfaces
            SendCommand("shift_surface(" & LoadingCounter.ToString & "*" & tbXOffset.Text & "," & LoadingCounter.ToString & "*" & tbYOffset.Text & "," & LoadingCounter.ToString & "*" & tbZOffset.Text & ")", gSEProcess)
            ' Dump out the results
            SendCommand("dump """ & newPathName.Replace("\", "/") & "/" & basename & "_offset.dmp""", gSEProcess)

            ' The first shifted dump replaces the loaded model and later ones are added to it;
            ' these are queued and sent only after every file has been shifted and dumped.
            If LoadingCounter = 0 Then
                myAnimationCommands.Add("load """ & newPathName.Replace("\", "/") & "/" & basename & "_offset.dmp""")
            Else
                myAnimationCommands.Add("addload """ & newPathName.Replace("\", "/") & "/" & basename & "_offset.dmp""")
            End If

            ' Notify progress bar that image patching is in progress
            myAnimationCommands.Add("printf ""__image_patching_in_progress__\n""")

            ' Increments only for processed files, so offsets stay consecutive; e.g. the third
            ' kept file with X "0.5" gets "2*0.5", while the first always gets zero offsets.
            LoadingCounter = LoadingCounter + 1
        Next
        ' reduce the amount of output
        SendCommand("quietload on", gSEProcess)
        ' Sends the queued load and addload commands in order under quiet loading, building the
        ' combined model.
        For i = 0 To myAnimationCommands.Count - 1
            SendCommand(myAnimationCommands(i), gSEProcess)
        Next

        ' turn off quiet mode
        SendCommand("quietload off", gSEProcess)

        ' chdir to the original working directory
        SendCommand("chdir """ & dirName.Replace("\", "/") & """", gSEProcess)

        ' dump out patched data
        SendCommand("dump """ & dirName.Replace("\", "/") & "/offsetimage_patches.dmp""", gSEProcess)
        ' Notify progress bar that image patching is in progress
        SendCommand("printf ""__image_patching_in_progress__\n""", gSEProcess)

        ' Notify progress bar that image patching is complete
        SendCommand("printf ""__image_patching_end__\n""", gSEProcess)

        ' Display is turned back on only after the combined dump and end marker, since patching
        ' began with autodisplay off.
        SendCommand("autodisplay on", gSEProcess)

    End Sub

  
    Private Sub btnGetHeightandWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetHeightandWidth.Click
        Dim Height As Integer
        Dim Width As Integer
        ' The boxes take whatever values Height and Width hold after this call.
        Get_OpenGL_Window_Height_Width(Height, Width)
        nudWidth.Value = Width
        nudHeight.Value = Height
    End Sub

    Private Sub btnSetHandW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetHandW.Click
        Dim Width As Integer = nudWidth.Value
        Dim Height As Integer = nudHeight.Value
        ' Places the splitter so the right panel fits the requested width plus margins; e.g. form
        ' width 1200, Width 800 and margins, adjustment and offset summing to 20 give a distance
        ' of 380.
        frmSEInterface.SplitContainerMain.SplitterDistance = frmSEInterface.Width - (Width + OpenGL_x_margin + openGL_w_margin) - OpenGL_x_adjustment - openGL_x_offset
        ' The top right panel's height is the requested height plus the two vertical margins.
        frmSEInterface.SplitContainerRight.SplitterDistance = Height + OpenGL_y_margin + openGL_h_margin
        frmSEInterface.SplitContainer1_SizeChanged(sender, e)
    End Sub
End Class
