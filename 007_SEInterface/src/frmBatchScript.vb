' Builds, saves and runs batch command scripts over the .fe or .dmp files at the top level of one
' folder, and renders images of such files through a running process. The user supplies a block of
' per-file commands in TextBox2, either loaded from a file or recorded through the shared
' gfrmPSSetup dialog into batch_settings.ses. Generate wraps that block with load and update
' commands for each file into TextBox3, and Execute writes it to timestamped files before passing
' the script's path to Log_Run. Execute also saves the folder and checkbox choices to
' Batch_Proc_Setup.txt, which the form reads back on load in the same line order. The form hides
' instead of closing, so its controls keep their state between openings.
Imports FastColoredTextBoxNS
Imports System.IO 'for StreamReader, StreamWriter


Public Class frmBatchScript

    ''' <summary>
    ''' Restores the saved checkbox choices, and keeps Execute off until a script has been
    ''' generated.
    ''' </summary>
    Private Sub frmBatchScript_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call get_batch_proc_setup()
        btnExecuteScript.Enabled = False
        ' Runs after get_batch_proc_setup, so the restored folder path is replaced by the current
        ' path and only the checkbox choices survive.
        tbPath.Text = gCurrentPath
    End Sub

    Private Sub frmBatchScript_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the close and hiding keeps this instance and its text boxes alive for the
        ' next time it is shown.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPath.Click
        ' Seeds the browser with the current folder; the path text changes only when the user
        ' confirms with OK.
        FolderBrowserDialog1.SelectedPath = tbPath.Text
        Dim returnValue As DialogResult = FolderBrowserDialog1.ShowDialog()
        If returnValue = System.Windows.Forms.DialogResult.OK Then
            tbPath.Text = FolderBrowserDialog1.SelectedPath
            Exit Sub
        End If
    End Sub

    Private Sub btnLoadScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadScript.Click
        Dim sFileName As String
        Dim returnValue As DialogResult = OpenFileDialog1.ShowDialog()
        If returnValue <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        TextBox2.Text = vbCr & vbLf
        Try
            Using objReader As New StreamReader(OpenFileDialog1.FileName)
                TextBox2.AppendText(" " & vbCr & vbLf)
                ' Clear runs before any line is read, so the loaded file replaces whatever
                ' TextBox2 held.
                TextBox2.Clear()

                ' Loop until all characters are read
                Do
                    ' Read in the next line
                    sFileName = objReader.ReadLine
                    ' ReadLine returns Nothing at end of file and the test comes after the append,
                    ' so one extra blank line is added; Generate skips blank lines, so it does not
                    ' reach the script.
                    TextBox2.AppendText(sFileName & vbCrLf)
                Loop While Not sFileName Is Nothing

                objReader.Close()
            End Using
            btnGenerateScript.Enabled = True
        Catch ex As Exception

            ' Let the user know what went wrong.
            show_message("The file could not be read:" & vbCrLf & ex.Message, "Batch Processing")
        End Try

    End Sub

    Private Sub btnRecordScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecordScript.Click
        ' The settings file is read from this folder, so an empty path cannot proceed.
        If tbPath.Text = "" Then
            show_message("There is no path", "Batch Processing")
            Exit Sub
        End If
        Dim titleHolder As String
        ' The shared setup dialog's title is borrowed here and restored at the end of the method.
        titleHolder = gfrmPSSetup.Text

        ' Points the dialog at the batch folder and file name, so its settings are saved as
        ' batch_settings.ses there.
        gfrmPSSetup.PSFdirectory = tbPath.Text & "\"
        gfrmPSSetup.sesFileName = "batch_settings.ses"
        gfrmPSSetup.Text = "Convergence Run Setting"
        gfrmPSSetup.ShowDialog()
        ' Clears the directory right after the modal dialog returns, so later uses of the shared
        ' dialog do not inherit the batch folder.
        gfrmPSSetup.PSFdirectory = ""

        If Not gfrmPSSetup.myDialogResult = System.Windows.Forms.DialogResult.Cancel Then
            Try
                Using objReader As New StreamReader(tbPath.Text & "\batch_settings.ses")
                    Dim sFileName As String
                    Do
                        sFileName = objReader.ReadLine
                        ' Unlike Load Script, this appends to TextBox2, so recorded settings add
                        ' to any commands already there.
                        TextBox2.AppendText(sFileName & vbCrLf)
                    Loop While Not sFileName Is Nothing
                    objReader.Close()
                End Using
                ' Generate is enabled only when the settings file was read.
                btnGenerateScript.Enabled = True
            Catch ex As Exception
                ' Let the user know what went wrong.
                show_message("The file could not be read:" & vbCrLf & ex.Message, "Batch Processing")
            End Try
        End If
        gfrmPSSetup.Text = titleHolder
    End Sub

    Private Sub btnGenerateScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateScript.Click
        If tbPath.Text = "" Then
            Exit Sub
        End If
        Dim myFEfileName, myDumpFileName, mySTLFileName As String
        Dim dumpName_suffix As String = "_new"
        Dim firstinputfile As Boolean = True
        ' The suffix always comes from the text box, even while it is hidden, and is used for both
        ' dump and STL names.
        dumpName_suffix = tbDumpFNameSuffix.Text

        TextBox3.Clear()
        TextBox3.AppendText(" " & vbCrLf)
        ' Backslashes become forward slashes in the emitted path, e.g. C:\runs\set1 gives chdir
        ' "C:/runs/set1".
        TextBox3.AppendText("chdir " & Chr(34) & (tbPath.Text.Replace("\", "/")) & Chr(34) & vbCrLf)

        Dim colfiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)

        ' When both file types are checked, .fe wins and .dmp files are ignored.
        If cbFEfile.Checked Then
            colfiles = My.Computer.FileSystem.GetFiles(tbPath.Text, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.fe"})
        ElseIf cbDMPfile.Checked Then
            colfiles = My.Computer.FileSystem.GetFiles(tbPath.Text, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.dmp"})
        Else
            show_message("Select one file type before proceeding", "Batch Processing")
            Exit Sub
        End If

        For Each sFileName In colfiles
            ' Keeps only the file name after the last backslash; the chdir above makes the bare
            ' name resolve inside the folder.
            myFEfileName = sFileName.Substring(sFileName.LastIndexOf("\") + 1)
            TextBox3.AppendText("quietload on " & vbCr & vbLf)
            If cbAddLoad.Checked Then
                ' With add-load on, the first file is still loaded with load and every later file
                ' with addload.
                If firstinputfile Then 'the first file can still be loaded normally, thus append be failed 
                    TextBox3.AppendText("load " & Chr(34) & myFEfileName & Chr(34) & vbCrLf)
                Else
                    TextBox3.AppendText("addload " & Chr(34) & myFEfileName & Chr(34) & vbCrLf)
                End If
            Else
                TextBox3.AppendText("load " & Chr(34) & myFEfileName & Chr(34) & vbCrLf)
            End If
            firstinputfile = False
            TextBox3.AppendText("quietload off " & vbCr & vbLf)
            If cbUpdate.Checked Then
            End If
            ' Emitted for every file; the update library is read only when get_all_update is not
            ' yet defined in that session.
            TextBox3.AppendText("if is_defined(" & Chr(34) & "get_all_update" & Chr(34) & ") == 0 then {read " & Chr(34) & fwdpath & "lib/get_all_update.ses" & Chr(34) & "}" & vbCrLf)
            TextBox3.AppendText("get_all_update" & vbCrLf)
            TextBox3.AppendText(" " & vbCrLf)
            If cbVertexFileName.Checked Then
                If cbFEfile.Checked Then
                    ' ChangeExtension swaps the last extension, e.g. drop.fe becomes drop.ver;
                    ' both file-type branches produce the same line.
                    TextBox3.AppendText("ver_file := " & Chr(34) & Path.ChangeExtension(myFEfileName, "ver") & Chr(34) & vbCrLf)
                ElseIf cbDMPfile.Checked Then
                    TextBox3.AppendText("ver_file := " & Chr(34) & Path.ChangeExtension(myFEfileName, "ver") & Chr(34) & vbCrLf)
                End If
            End If
            If cbEdgeFileName.Checked Then
                If cbFEfile.Checked Then
                    TextBox3.AppendText("edg_file := " & Chr(34) & Path.ChangeExtension(myFEfileName, "edg") & Chr(34) & vbCrLf)
                ElseIf cbDMPfile.Checked Then
                    TextBox3.AppendText("edg_file := " & Chr(34) & Path.ChangeExtension(myFEfileName, "edg") & Chr(34) & vbCrLf)
                End If
            End If
            If cbFacetFileName.Checked Then
                If cbFEfile.Checked Then
                    TextBox3.AppendText("fac_file := " & Chr(34) & Path.ChangeExtension(myFEfileName, "fac") & Chr(34) & vbCrLf)
                ElseIf cbDMPfile.Checked Then
                    TextBox3.AppendText("fac_file := " & Chr(34) & Path.ChangeExtension(myFEfileName, "fac") & Chr(34) & vbCrLf)
                End If
            End If
            Dim q As Integer = 0
            For q = 0 To TextBox2.Lines.Length - 1
                ' Copies the user's command block once per file, dropping empty lines such as the
                ' trailing one from loading.
                If TextBox2.Lines(q).Length > 0 Then
                    TextBox3.AppendText(TextBox2.Lines(q) & vbCrLf)
                End If
            Next

            If cbGenerateNewDumpName.Checked Then
                Try
                    ' Strips the extension at the last dot, so drop.fe with suffix _new gives
                    ' drop_new.dmp; a name without a dot makes Substring throw, and the catch
                    ' reports it while the rest of this file's commands are still emitted.
                    myDumpFileName = myFEfileName.Substring(0, myFEfileName.LastIndexOf("."c))
                    myDumpFileName = myDumpFileName & dumpName_suffix & ".dmp"
                    TextBox3.AppendText("dump " & Chr(34) & myDumpFileName & Chr(34) & vbCrLf)
                Catch ex2 As Exception
                    show_message("Error generating dump file name with extension '" & dumpName_suffix & ".dmp'", "Batch Processing")
                End Try
            End If

            If cbSaveSTLFile.Checked Then
                Try
                    mySTLFileName = myFEfileName.Substring(0, myFEfileName.LastIndexOf("."c))
                    mySTLFileName = mySTLFileName & dumpName_suffix & ".stl"
                    ' The STL formatter is read before each stl command, and output goes to base
                    ' name plus suffix, e.g. drop_new.stl.
                    TextBox3.AppendText("read " & Chr(34) & fwdpath & "lib/brakke/format_stl.cmd" & Chr(34) & vbCrLf)
                    TextBox3.AppendText("stl >>> " & Chr(34) & mySTLFileName & Chr(34) & vbCrLf)
                Catch ex2 As Exception
                    show_message("Error generating stl file name with extension '" & dumpName_suffix & ".stl'", "Batch Processing")
                End Try
            End If


            TextBox3.AppendText(" " & vbCrLf)
        Next sFileName

        ' Enabled even when the folder had no matching files, in which case the script holds only
        ' the chdir header.
        btnExecuteScript.Enabled = True
        btnSaveScript.Enabled = True
    End Sub

    Private Sub btnSaveScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveScript.Click
        Dim objWriter As System.IO.StreamWriter = Nothing
        SaveFileDialog1.InitialDirectory = tbPath.Text
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                objWriter = New System.IO.StreamWriter(SaveFileDialog1.FileName, False)
                ' Saves the command block from TextBox2, not the generated script; write errors
                ' are silently ignored.
                objWriter.WriteLine(TextBox2.Text)
                objWriter.Close()
            Catch
                If Not (objWriter Is Nothing) Then
                    objWriter.Close()
                End If
            End Try
        End If
    End Sub
    Private Sub btnExecuteScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecuteScript.Click
        Dim historypath As String
        Dim objWriter As System.IO.StreamWriter = Nothing
        ' The yyyyMMdd_HHmmss prefix plus underscore gives both files written below the same name
        ' start, so runs do not overwrite each other.
        Dim timeHolder As String = Now.ToString("yyyyMMdd_HHmmss") & "_"

        ' Line order here (path, then fe, dmp, vertex, edge, facet flags) must match the order
        ' get_batch_proc_setup reads them back.
        Using bpfgSetting As StreamWriter = New StreamWriter(bwdpath & "communication\history\Batch_Proc_Setup.txt")
            bpfgSetting.WriteLine(tbPath.Text)
            If cbFEfile.Checked Then
                bpfgSetting.WriteLine("file_fe = 1")
            Else
                bpfgSetting.WriteLine("file_fe = 0")
            End If
            If cbDMPfile.Checked Then
                bpfgSetting.WriteLine("file_dmp = 1")
            Else
                bpfgSetting.WriteLine("file_dmp = 0")
            End If
            If cbVertexFileName.Checked Then
                bpfgSetting.WriteLine("vertex_list = 1")
            Else
                bpfgSetting.WriteLine("vertex_list = 0")
            End If
            If cbEdgeFileName.Checked Then
                bpfgSetting.WriteLine("edge_list = 1")
            Else
                bpfgSetting.WriteLine("edge_list = 0")
            End If
            If cbFacetFileName.Checked Then
                bpfgSetting.WriteLine("facet_list = 1")
            Else
                bpfgSetting.WriteLine("facet_list = 0")
            End If
        End Using

        Try
            ' The core script is saved beside the batch script under the same prefix; write errors
            ' in the core save are ignored.
            objWriter = New System.IO.StreamWriter(tbPath.Text & "\" & timeHolder & "batch_script_core.ses", False)
            objWriter.WriteLine(TextBox2.Text)
            objWriter.Close()
        Catch
            If Not (objWriter Is Nothing) Then
                objWriter.Close()
            End If
        End Try
        ' Unlike the core save, a failure here is reported and stops the run, so Log_Run never
        ' receives a script that was not written.
        Try
            objWriter = New System.IO.StreamWriter(tbPath.Text & "\" & timeHolder & "batch_script.ses", False)
            objWriter.WriteLine(TextBox3.Text)
            objWriter.Close()
        Catch ex As Exception
            If Not (objWriter Is Nothing) Then objWriter.Close()
            show_message("The batch script could not be written:" & vbCrLf & ex.Message, "Batch Processing")
            Exit Sub
        End Try
        ' Calls the main form's click handler directly, with this button's sender and event
        ' arguments, before the run starts.
        frmSEInterface.tsbParList_Click(sender, e)
        ' Rebuilds the same timestamped name used for the write above, so Log_Run receives the
        ' file just saved.
        historypath = tbPath.Text & "\" & timeHolder & "batch_script.ses"

        frmSEInterface.Text = "SE-FIT Batch Processing"
        Log_Run(historypath)
        Me.Hide()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Call show_help(0, gBatchProcessingID, sender, e)
    End Sub

    Private Sub get_batch_proc_setup()
        ' A missing settings file leaves the checkboxes at their designer defaults.
        If File.Exists(bwdpath & "communication\history\Batch_Proc_Setup.txt") Then
            Try
                Using bpfgSetting As StreamReader = New StreamReader(bwdpath & "communication\history\Batch_Proc_Setup.txt")
                    ' Peek returns -1 on an empty file, so an empty file changes nothing.
                    If bpfgSetting.Peek() >= 0 Then
                        tbPath.Text = bpfgSetting.ReadLine
                        ' Each box is checked only on an exact line match; a missing line reads as
                        ' Nothing and unchecks it.
                        cbFEfile.Checked = (bpfgSetting.ReadLine = "file_fe = 1")
                        cbDMPfile.Checked = (bpfgSetting.ReadLine = "file_dmp = 1")
                        cbVertexFileName.Checked = (bpfgSetting.ReadLine = "vertex_list = 1")
                        cbEdgeFileName.Checked = (bpfgSetting.ReadLine = "edge_list = 1")
                        cbFacetFileName.Checked = (bpfgSetting.ReadLine = "facet_list = 1")
                    End If
                End Using
            Catch ex As Exception
                show_message(ex.ToString, "Batch Processing")
            End Try
        End If
    End Sub

    Private Sub btnSavePNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePNG.Click

        Dim targetsubname, targetfilename, foldername As String
        Dim m As Integer
        If tbPath.Text = "" Then Exit Sub
        foldername = tbPath.Text

        TextBox3.Clear()
        TextBox3.AppendText(" ")

        ' Commands go straight to the running process, one at a time, instead of into a generated
        ' script.
        SendCommand("quietload on", gSEProcess)

        ' Unlike Generate, both file types are processed here when both boxes are checked.
        If cbFEfile.Checked Then
            Dim colfiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            colfiles = My.Computer.FileSystem.GetFiles(tbPath.Text, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.fe"})
            For Each targetfilename In colfiles
                m = targetfilename.LastIndexOf("\"c)
                targetsubname = targetfilename.Substring(m + 1)
                targetsubname = targetsubname.Remove(targetsubname.LastIndexOf("."))
                ' Prints the base name before each load, e.g. C:\runs\drop.fe gives Set png
                ' name=drop.
                SendCommand("printf " & Chr(34) & "Set png name=" & targetsubname & "\n" & Chr(34), gSEProcess)
                SendCommand("autodisplay off", gSEProcess)
                SendCommand("load " & Chr(34) & targetfilename.Replace("\", "/") & Chr(34), gSEProcess)
                ' Applies the saved view file from the history folder after each load, with
                ' forward slashes in the path.
                SendCommand("read " & Chr(34) & (bwdpath & "communication\history\" & myViewName).Replace("\", "/") & Chr(34), gSEProcess)
                SendCommand("autodisplay on", gSEProcess)
                SendCommand("printf " & Chr(34) & "Saving png\n" & Chr(34), gSEProcess)
                ' A throwaway dump is issued after each file; its output is deleted once all files
                ' are done.
                SendCommand("dump " & Chr(34) & "killTime.dmp" & Chr(34), gSEProcess)
            Next
        End If
        If cbDMPfile.Checked Then
            Dim colfiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            colfiles = My.Computer.FileSystem.GetFiles(tbPath.Text, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.dmp"})
            For Each targetfilename In colfiles
                m = targetfilename.LastIndexOf("\"c)
                targetsubname = targetfilename.Substring(m + 1)
                targetsubname = targetsubname.Remove(targetsubname.LastIndexOf("."))
                SendCommand("printf " & Chr(34) & "Set png name=" & targetsubname & "\n" & Chr(34), gSEProcess)
                SendCommand("autodisplay off", gSEProcess)
                SendCommand("load " & Chr(34) & targetfilename.Replace("\", "/") & Chr(34), gSEProcess)
                SendCommand("read " & Chr(34) & (bwdpath & "communication\history\" & myViewName).Replace("\", "/") & Chr(34), gSEProcess)
                SendCommand("autodisplay on", gSEProcess)
                SendCommand("printf " & Chr(34) & "Saving png\n" & Chr(34), gSEProcess)
                SendCommand("dump " & Chr(34) & "killTime.dmp" & Chr(34), gSEProcess)
            Next
        End If
        ' Prints an empty name after the loop, so the last base name is not left set.
        SendCommand("printf " & Chr(34) & "Set png name=\n" & Chr(34), gSEProcess)
        SendCommand("quietload off", gSEProcess)

        ' File.Delete does not throw when the file is absent, so this is harmless if no dump was
        ' written to the folder.
        File.Delete(foldername & "\killTime.dmp")
    End Sub

    Private Sub btnCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrent.Click
        tbPath.Text = gCurrentPath
    End Sub

    Private Sub cbGenerateNewDumpName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGenerateNewDumpName.CheckedChanged
        ' The suffix box is shown only while new dump names are requested, though Generate reads
        ' its text for STL names too.
        If cbGenerateNewDumpName.Checked Then
            tbDumpFNameSuffix.Visible = True
        Else
            tbDumpFNameSuffix.Visible = False
        End If
    End Sub
End Class
