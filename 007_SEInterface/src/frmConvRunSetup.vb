' Holds a WinForms dialog that edits convergence-run settings, saves them to two text files and
' can start the run. On load, Open_Conv_Run_Setup refills the controls from Conv_Run_Setup.ses in
' the history folder, reading lines in exactly the order SESgen writes them, so the two methods
' must change together. Saving goes through btnGridResOK_Click into SESgen, which writes that
' restore file plus PS_limit_settings.ses, a block of := assignments defining runtime limit
' checks. SESgen also updates many shared g-prefixed globals, such as the check flags, the
' limit-check count and gFineMeshSettingString. btnRun_Click saves first, then sends the fine mesh
' settings to gSEProcess and calls ConvergenceRun; closing is cancelled and the form only hidden,
' so one instance and its control values persist between openings.
Imports System.IO

''' <summary>
''' The C boxes form a second column shown with labRoughMesh only when gRoughMeshSettingIdx is set,
''' while the F boxes feed gFineMeshSettingString.
''' </summary>
Public Class frmConvRunSetup
    ''' <summary>
    ''' Set to OK only by a save made while the save button reads "Ok"; nothing in this form resets
    ''' it, so a value from an earlier save remains.
    ''' </summary>
    Public myDialogResult As DialogResult
    ''' <summary>
    ''' Reset to True at the start of every save and set False only when SESgen fails creating the
    ''' dump directory; btnRun_Click starts the run only while it is True.
    ''' </summary>
    Public SaveResult As Boolean = True
    ''' <summary>
    ''' When empty, the limit file goes to the history folder with gSessionID prefixed; otherwise
    ''' the name is appended directly to this text, so a non-empty value must end with a path
    ''' separator.
    ''' </summary>
    Public PSFdirectory As String = ""

    ''' <summary>
    ''' Restores saved values first, then lays out the rough-mesh column: its C boxes appear only
    ''' for the selected resolution mode, and the labels move 60 pixels left (e.g. rbVertNumber x
    ''' 115 to 55) to make room.
    ''' </summary>
    Private Sub frmGridResSetup_Load(sender As Object, e As EventArgs) Handles Me.Load
        Open_Conv_Run_Setup(sender, e)
        If gRoughMeshSettingIdx Then
            labRoughMesh.Visible = True
            labFineMesh.Visible = True
            If rbVertNumber.Checked Then
                tbVertNumberC.Visible = True
            Else
                tbVertNumberC.Visible = False
            End If
            If rbMaxEdgeLen.Checked Then
                tbMaxEdgeLenC.Visible = True
            Else
                tbMaxEdgeLenC.Visible = False
            End If
            tbCompTolC.Visible = True

            rbVertNumber.SetBounds(55, 40, 107, 16)
            rbMaxEdgeLen.SetBounds(19, 72, 143, 16)
            labCompTol.SetBounds(26, 106, 136, 12)
        Else
            labRoughMesh.Visible = False
            labFineMesh.Visible = False
            tbVertNumberC.Visible = False
            tbMaxEdgeLenC.Visible = False
            tbCompTolC.Visible = False
            rbVertNumber.SetBounds(115, 40, 107, 16)
            rbMaxEdgeLen.SetBounds(79, 72, 143, 16)
            labCompTol.SetBounds(86, 106, 136, 12)
        End If
        If btnSave.Text <> "Ok" Then
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the close and hiding keeps this instance and its controls alive, so Me.Close in
    ''' the save path only hides the form.
    ''' </summary>
    Private Sub frmGridResSetup_close(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Hides without saving; Load fires only on the first showing, so unsaved edits stay in the
    ''' controls when the form is shown again.
    ''' </summary>
    Private Sub btnGridResCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub
    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        ' A nonzero sm_state means another sweep is running; the run is refused and the
        ' isolated-run flag cleared so a later save does not create a dump directory.
        If sm_state <> 0 Then
            show_message("Error: a Parameter Sweep Function is already running.", "Convergence Run Setting")
            gIsolatedConvergenceRun = False
            Exit Sub
        End If
        ' Energy totals are reset and the settings saved before the run; SESgen reads
        ' gIsolatedConvergenceRun during that save, so the flag may only be cleared afterwards.
        Total_Energy_Reset()
        btnGridResOK_Click(sender, e)
        ' Clearing the flag here means a later press of the save button alone makes no dump
        ' directory unless the flag is set again.
        gIsolatedConvergenceRun = False
        ' The run only starts if the save left SaveResult True, with the mesh resolution and tolerance
        ' set here ("resolution_idx = 2; length_threshold_max = 0.35; error = 1E-5") as assignments (:=).
        If SaveResult Then SendCommand(gFineMeshSettingString.Replace(" = ", " := "), gSEProcess) : ConvergenceRun()
    End Sub

    ''' <summary>
    ''' Writes both settings files through SESgen and then hides the form; when the button is
    ''' labelled "Ok" it also reports OK through myDialogResult.
    ''' </summary>
    Private Sub btnGridResOK_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveResult = True
        If btnSave.Text = "Ok" Then
            myDialogResult = DialogResult.OK
        End If

        ' Both branches write the same restore file to the history folder; only the limit-settings
        ' file location differs, and each StreamWriter overwrites any existing file.
        If PSFdirectory = "" Then
            Using sw As New IO.StreamWriter(bwdpath & "communication\history\Conv_Run_Setup.ses")
                Using sw_2 As New IO.StreamWriter(bwdpath & "communication\history\" & gSessionID & "PS_limit_settings.ses")
                    Call SESgen(sw, sw_2)
                End Using
            End Using
        Else
            Using sw As New IO.StreamWriter(bwdpath & "communication\history\Conv_Run_Setup.ses")
                Using sw_2 As New IO.StreamWriter(PSFdirectory & "PS_limit_settings.ses")
                    Call SESgen(sw, sw_2)
                End Using
            End Using
        End If
        ' The Closing handler cancels this, so it only hides the form; the Using blocks have
        ' already flushed and closed both files.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes two parallel outputs: sw gets plain "key = value" lines that Open_Conv_Run_Setup
    ''' reads back by position, and sw_2 gets := assignments for the sweep scripts. Value lines go
    ''' to sw even when their check is off, while the constraint ID, vertex number, edge length and
    ''' DMPFreq lines appear only after their flag line reads 1, which the reader mirrors. It also
    ''' sets the g-prefixed check flags, names, count and the mesh and error strings.
    ''' </summary>
    Private Sub SESgen(ByRef sw As IO.StreamWriter, ByRef sw_2 As IO.StreamWriter)
        ' Collects the names of enabled checks and is later closed with "}"; e.g. with X symmetry
        ' and X max checked it becomes "{x_sym_check; x_max_check; }".
        Dim RuntimeCheckPattern As String = "{"
        Try
            ' A dump directory is made only for an isolated run with the work-directory option and
            ' DMP enabled; otherwise the script gets an empty dumppath and keeps datafilename as
            ' output name.
            If gIsolatedConvergenceRun = True AndAlso gmnuUseWorkDir = True AndAlso cbDMP.Checked = True Then

                Dim filename As String = gSessionID & "_inputFile"
                ' With no previous dump file the name defaults to the session ID plus
                ' "_inputFile".
                If gLastFEDMP.Length > 0 Then
                    filename = gLastFEDMP
                    ' Strips the extension only when the last dot follows the last separator, then
                    ' keeps the part after the last slash; e.g. C:\data\run.v1.dmp becomes run.v1,
                    ' while C:\my.dir\run keeps its dot-free name and becomes run.
                    If filename.LastIndexOf("."c) > filename.LastIndexOfAny({"\"c, "/"c}) Then filename = filename.Substring(0, filename.LastIndexOf("."c))
                    If filename.Contains("\") Then filename = filename.Replace("\", "/")
                    If filename.Contains("/") Then filename = filename.Substring(filename.LastIndexOf("/"c) + 1, filename.Length - (filename.LastIndexOf("/"c) + 1))
                End If

                ' Builds a folder under work named Convergence_Run_ plus a yyyyMMdd_HHmmss
                ' timestamp, with a trailing slash for the script; Replace binds only to the
                ' "work\" literal, so fwdpath keeps its own separators.
                Dim dumppath As String = fwdpath & "work\".Replace("\", "/") & "Convergence_Run_" & Now.ToString("yyyyMMdd_HHmmss") & "/"

                ' MkDir gets the backslash form of the same path; any failure jumps to the Catch
                ' below.
                MkDir(dumppath.Replace("/", "\"))

                ' The doubled quotes make the path and file name quoted strings in the generated
                ' script.
                sw_2.WriteLine("dumppath := """ & dumppath & """")
                sw_2.WriteLine("output_file_name := """ & filename & """")
            Else
                sw_2.WriteLine("dumppath :=  """"")
                sw_2.WriteLine("output_file_name := datafilename")
            End If
        Catch ex As Exception
            ' On failure SaveResult blocks the run and the default dump lines are written, but
            ' execution continues past the Try and the rest of both files is still written;
            ' Me.Close only hides the form.
            show_message(ex.ToString, "An error occurred in creating a directory!")
            SaveResult = False
            sw_2.WriteLine("dumppath :=  """"")
            sw_2.WriteLine("output_file_name := datafilename")
            Me.Close()
        End Try

        ' Opens the CVS_limit_checking_settings block; the limit assignments and check definitions
        ' below go inside it, and its closing brace follows symmetry_limit_check.
        sw_2.WriteLine("CVS_limit_checking_settings := {")

        ' Symmetry checks only append their name and write a flag line; they define no script code
        ' and touch neither the check count nor any global flag.
        If cbXSym.Checked Then RuntimeCheckPattern = RuntimeCheckPattern & "x_sym_check; " : sw.WriteLine("XSym = 1") Else sw.WriteLine("XSym = 0")
        If cbYSym.Checked Then RuntimeCheckPattern = RuntimeCheckPattern & "y_sym_check; " : sw.WriteLine("YSym = 1") Else sw.WriteLine("YSym = 0")
        If cbZSym.Checked Then RuntimeCheckPattern = RuntimeCheckPattern & "z_sym_check; " : sw.WriteLine("ZSym = 1") Else sw.WriteLine("ZSym = 0")

        ' When checked, a coordinate limit sets its global flag, appends its check name,
        ' increments gPCVS_xyz_limit_check_count and writes the limit plus an _ori copy into the
        ' script; unchecked, it only clears the flag.
        If cbXMax.Checked Then gPCVS_XMaxCheck = True : RuntimeCheckPattern = RuntimeCheckPattern & "x_max_check; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("XMax = 1") : sw_2.WriteLine("                                x_max := " & tbxmax.Text & "; x_max_ori:= x_max;") Else gPCVS_XMaxCheck = False : sw.WriteLine("XMax = 0")
        ' Written whether or not the check is on, because Open_Conv_Run_Setup reads a value line
        ' after every limit flag line.
        sw.WriteLine("x_max = " & tbxmax.Text)
        If cbYMax.Checked Then gPCVS_YMaxCheck = True : RuntimeCheckPattern = RuntimeCheckPattern & "y_max_check; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("YMax = 1") : sw_2.WriteLine("                                y_max := " & tbymax.Text & "; y_max_ori:= y_max;") Else gPCVS_YMaxCheck = False : sw.WriteLine("YMax = 0")
        sw.WriteLine("y_max = " & tbymax.Text)
        If cbZMax.Checked Then gPCVS_ZMaxCheck = True : RuntimeCheckPattern = RuntimeCheckPattern & "z_max_check; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("ZMax = 1") : sw_2.WriteLine("                                z_max := " & tbzmax.Text & "; z_max_ori:= z_max;") Else gPCVS_ZMaxCheck = False : sw.WriteLine("ZMax = 0")
        sw.WriteLine("z_max = " & tbzmax.Text)

        ' Minimum limits repeat the maximum pattern in x, y, z order after all three maxima; the
        ' reader expects exactly this order.
        If cbXMin.Checked Then gPCVS_XMinCheck = True : RuntimeCheckPattern = RuntimeCheckPattern & "x_min_check; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("XMin = 1") : sw_2.WriteLine("                                x_min := " & tbxmin.Text & "; x_min_ori:= x_min;") Else gPCVS_XMinCheck = False : sw.WriteLine("XMin = 0")
        sw.WriteLine("x_min = " & tbxmin.Text)
        If cbYMin.Checked Then gPCVS_YMinCheck = True : RuntimeCheckPattern = RuntimeCheckPattern & "y_min_check; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("YMin = 1") : sw_2.WriteLine("                                y_min := " & tbymin.Text & "; y_min_ori:= y_min;") Else gPCVS_YMinCheck = False : sw.WriteLine("YMin = 0")
        sw.WriteLine("y_min = " & tbymin.Text)
        If cbZMin.Checked Then gPCVS_ZMinCheck = True : RuntimeCheckPattern = RuntimeCheckPattern & "z_min_check; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("ZMin = 1") : sw_2.WriteLine("                                z_min := " & tbzmin.Text & "; z_min_ori:= z_min;") Else gPCVS_ZMinCheck = False : sw.WriteLine("ZMin = 0")
        sw.WriteLine("z_min = " & tbzmin.Text)


        ' User-named attribute check: US_max_check_1_content compares the largest value of that
        ' attribute over non-fixed vertices with US_par_max_1 and on excess prints a message, sets
        ' limit_break_msg and sets script_core_result to 0. The US_max_check_1 wrapper runs it
        ' only while script_core_result is 1, so once one check fails the later ones in
        ' symmetry_limit_check do nothing. The attribute name is inserted into the script exactly
        ' as typed.
        If cbUSMax1.Checked Then gPCVS_USMaxPar1Check = True : gPCVS_USParMaxName1 = tbUSMaxPar1.Text : RuntimeCheckPattern = RuntimeCheckPattern & "US_max_check_1; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("US_max_1 = 1") : sw_2.WriteLine("                                US_par_max_1 := " & tbUSMaxVal1.Text & "; US_par_max_1_ori := US_par_max_1;") : sw_2.WriteLine("                                US_max_check_1_content := {if max(vertex where not fixed, " & tbUSMaxPar1.Text & ") > US_par_max_1") : sw_2.WriteLine("                                                                then {printf ""(" & tbUSMaxPar1.Text & ") max exceeded\n"";") : sw_2.WriteLine("                                                                      limit_break_msg := sprintf ""(" & tbUSMaxPar1.Text & ") max = " & tbUSMaxVal1.Text & " exceeded"";") : sw_2.WriteLine("                                                                      script_core_result := 0}") : sw_2.WriteLine("                                                          };") : sw_2.WriteLine("                                US_max_check_1 := {if script_core_result == 1 then {US_max_check_1_content}};") Else gPCVS_USMaxPar1Check = False : sw.WriteLine("US_max_1 = 0")
        ' Name and value lines are written even when the check is off so the saved layout stays
        ' fixed.
        sw.WriteLine("US_par_max_name_1 = " & tbUSMaxPar1.Text)
        sw.WriteLine("US_par_max_1 = " & tbUSMaxVal1.Text)

        ' Slots 2 and 3 repeat slot 1 with their own script variable names and global fields.
        If cbUSMax2.Checked Then gPCVS_USMaxPar2Check = True : gPCVS_USParMaxName2 = tbUSMaxPar2.Text : RuntimeCheckPattern = RuntimeCheckPattern & "US_max_check_2; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("US_max_2 = 1") : sw_2.WriteLine("                                US_par_max_2 := " & tbUSMaxVal2.Text & "; US_par_max_2_ori := US_par_max_2;") : sw_2.WriteLine("                                US_max_check_2_content := {if max(vertex where not fixed, " & tbUSMaxPar2.Text & ") > US_par_max_2") : sw_2.WriteLine("                                                                then {printf ""(" & tbUSMaxPar2.Text & ") max exceeded\n"";") : sw_2.WriteLine("                                                                      limit_break_msg := sprintf ""(" & tbUSMaxPar2.Text & ") max = " & tbUSMaxVal2.Text & " exceeded"";") : sw_2.WriteLine("                                                                      script_core_result := 0}") : sw_2.WriteLine("                                                          };") : sw_2.WriteLine("                                US_max_check_2 := {if script_core_result == 1 then {US_max_check_2_content}};") Else gPCVS_USMaxPar2Check = False : sw.WriteLine("US_max_2 = 0")
        sw.WriteLine("US_par_max_name_2 = " & tbUSMaxPar2.Text)
        sw.WriteLine("US_par_max_2 = " & tbUSMaxVal2.Text)

        If cbUSMax3.Checked Then gPCVS_USMaxPar3Check = True : gPCVS_USParMaxName3 = tbUSMaxPar3.Text : RuntimeCheckPattern = RuntimeCheckPattern & "US_max_check_3; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("US_max_3 = 1") : sw_2.WriteLine("                                US_par_max_3 := " & tbUSMaxVal3.Text & "; US_par_max_3_ori := US_par_max_3;") : sw_2.WriteLine("                                US_max_check_3_content := {if max(vertex where not fixed, " & tbUSMaxPar3.Text & ") > US_par_max_3") : sw_2.WriteLine("                                                                then {printf ""(" & tbUSMaxPar3.Text & ") max exceeded\n"";") : sw_2.WriteLine("                                                                      limit_break_msg := sprintf ""(" & tbUSMaxPar3.Text & ") max = " & tbUSMaxVal3.Text & " exceeded"";") : sw_2.WriteLine("                                                                      script_core_result := 0}") : sw_2.WriteLine("                                                          };") : sw_2.WriteLine("                                US_max_check_3 := {if script_core_result == 1 then {US_max_check_3_content}};") Else gPCVS_USMaxPar3Check = False : sw.WriteLine("US_max_3 = 0")
        sw.WriteLine("US_par_max_name_3 = " & tbUSMaxPar3.Text)
        sw.WriteLine("US_par_max_3 = " & tbUSMaxVal3.Text)

        ' Minimum slots mirror the maxima but use min(...) and fail when the value drops below
        ' US_par_min_n.
        If cbUSMin1.Checked Then gPCVS_USMinPar1Check = True : gPCVS_USParMinName1 = tbUSMinPar1.Text : RuntimeCheckPattern = RuntimeCheckPattern & "US_min_check_1; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("US_min_1 = 1") : sw_2.WriteLine("                                US_par_min_1 := " & tbUSMinVal1.Text & "; US_par_min_1_ori := US_par_min_1;") : sw_2.WriteLine("                                US_min_check_1_content := {if min(vertex where not fixed, " & tbUSMinPar1.Text & ") < US_par_min_1") : sw_2.WriteLine("                                                                then {printf ""(" & tbUSMinPar1.Text & ") min exceeded\n"";") : sw_2.WriteLine("                                                                      limit_break_msg := sprintf ""(" & tbUSMinPar1.Text & ") min = " & tbUSMinVal1.Text & " exceeded"";") : sw_2.WriteLine("                                                                      script_core_result := 0}") : sw_2.WriteLine("                                                          };") : sw_2.WriteLine("                                US_min_check_1 := {if script_core_result == 1 then {US_min_check_1_content}};") Else gPCVS_USMinPar1Check = False : sw.WriteLine("US_min_1 = 0")
        sw.WriteLine("US_par_min_name_1 = " & tbUSMinPar1.Text)
        sw.WriteLine("US_par_min_1 = " & tbUSMinVal1.Text)

        If cbUSMin2.Checked Then gPCVS_USMinPar2Check = True : gPCVS_USParMinName2 = tbUSMinPar2.Text : RuntimeCheckPattern = RuntimeCheckPattern & "US_min_check_2; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("US_min_2 = 1") : sw_2.WriteLine("                                US_par_min_2 := " & tbUSMinVal2.Text & "; US_par_min_2_ori := US_par_min_2;") : sw_2.WriteLine("                                US_min_check_2_content := {if min(vertex where not fixed, " & tbUSMinPar2.Text & ") < US_par_min_2") : sw_2.WriteLine("                                                                then {printf ""(" & tbUSMinPar2.Text & ") min exceeded\n"";") : sw_2.WriteLine("                                                                      limit_break_msg := sprintf ""(" & tbUSMinPar2.Text & ") min = " & tbUSMinVal2.Text & " exceeded"";") : sw_2.WriteLine("                                                                      script_core_result := 0}") : sw_2.WriteLine("                                                          };") : sw_2.WriteLine("                                US_min_check_2 := {if script_core_result == 1 then {US_min_check_2_content}};") Else gPCVS_USMinPar2Check = False : sw.WriteLine("US_min_2 = 0")
        sw.WriteLine("US_par_min_name_2 = " & tbUSMinPar2.Text)
        sw.WriteLine("US_par_min_2 = " & tbUSMinVal2.Text)

        If cbUSMin3.Checked Then gPCVS_USMinPar3Check = True : gPCVS_USParMinName3 = tbUSMinPar3.Text : RuntimeCheckPattern = RuntimeCheckPattern & "US_min_check_3; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("US_min_3 = 1") : sw_2.WriteLine("                                US_par_min_3 := " & tbUSMinVal3.Text & "; US_par_min_3_ori := US_par_min_3;") : sw_2.WriteLine("                                US_min_check_3_content := {if min(vertex where not fixed, " & tbUSMinPar3.Text & ") < US_par_min_3") : sw_2.WriteLine("                                                                then {printf ""(" & tbUSMinPar3.Text & ") min exceeded\n"";") : sw_2.WriteLine("                                                                      limit_break_msg := sprintf ""(" & tbUSMinPar3.Text & ") min = " & tbUSMinVal3.Text & " exceeded"";") : sw_2.WriteLine("                                                                      script_core_result := 0}") : sw_2.WriteLine("                                                          };") : sw_2.WriteLine("                                US_min_check_3 := {if script_core_result == 1 then {US_min_check_3_content}};") Else gPCVS_USMinPar3Check = False : sw.WriteLine("US_min_3 = 0")
        sw.WriteLine("US_par_min_name_3 = " & tbUSMinPar3.Text)
        sw.WriteLine("US_par_min_3 = " & tbUSMinVal3.Text)


        ' Detachment check fails when fewer than 2 non-fixed vertices lie on the given constraint,
        ' e.g. a count of 1 sets script_core_result to 0. Unlike the limits, its constraint ID
        ' line is written only when checked, matching the conditional read in Open_Conv_Run_Setup.
        If cbVOnConstraint.Checked Then RuntimeCheckPattern = RuntimeCheckPattern & "v_on_wall_ct; " : gPCVS_xyz_limit_check_count += 1 : sw.WriteLine("vertex_on_constraint = 1") : sw.WriteLine("constraint ID = " & tbVOnConstraint.Text) : sw_2.WriteLine("                                v_on_wall_ct_content := {if count(vertex where not fixed and on_constraint " & tbVOnConstraint.Text & ", id) < 2") : sw_2.WriteLine("                                                                then {printf ""Detachment detected\n"";") : sw_2.WriteLine("                                                                      limit_break_msg := sprintf ""Detachment detected"";") : sw_2.WriteLine("                                                                      script_core_result := 0}") : sw_2.WriteLine("                                                          };") : sw_2.WriteLine("                                v_on_wall_ct := {if script_core_result == 1 then {v_on_wall_ct_content}};") Else sw.WriteLine("vertex_on_constraint = 0")
        ' Closes the check list; with nothing enabled the pattern is just "{}".
        RuntimeCheckPattern = RuntimeCheckPattern & "}"

        ' symmetry_limit_check runs every enabled check in the order appended above; the next line
        ' closes CVS_limit_checking_settings.
        sw_2.WriteLine("                                    symmetry_limit_check := " & RuntimeCheckPattern & ";")
        sw_2.WriteLine("                                    }")

        ' Vertex-number mode selects resolution_idx 1 and edge-length mode 2; if neither radio is
        ' checked, the g-prefixed resolution strings keep the values they held before.
        If rbVertNumber.Checked Then
            gResolutionIdxStringC = "resolution_idx = 1; "
            gResolutionIdxStringF = "resolution_idx = 1; "
            gMeshResolutionStringC = "vertex_number = " + tbVertNumberC.Text + "; "
            gMeshResolutionStringF = "vertex_number = " + tbVertNumberF.Text + "; "
            sw.WriteLine("VertNumber = 1")
            ' Coarse then fine under the same key; the reader tells them apart only by position.
            sw.WriteLine("Vertex Number = " & tbVertNumberC.Text)
            sw.WriteLine("Vertex Number = " & tbVertNumberF.Text)
        Else
            sw.WriteLine("VertNumber = 0")
        End If
        If rbMaxEdgeLen.Checked Then
            ' gMaxEdgeLen also takes the coarse text, which is what Open_Conv_Run_Setup puts into
            ' tbMaxEdgeLenC when no restore file exists.
            gMaxEdgeLen = tbMaxEdgeLenC.Text
            gResolutionIdxStringC = "resolution_idx = 2; "
            gResolutionIdxStringF = "resolution_idx = 2; "
            gMeshResolutionStringC = "length_threshold_max = " + tbMaxEdgeLenC.Text + "; "
            gMeshResolutionStringF = "length_threshold_max = " + tbMaxEdgeLenF.Text + "; "
            sw.WriteLine("EdgeLen = 1")
            sw.WriteLine("Edge Length = " + tbMaxEdgeLenC.Text)
            sw.WriteLine("Edge Length = " + tbMaxEdgeLenF.Text)
        Else
            sw.WriteLine("EdgeLen = 0")
        End If
        ' The tolerance boxes hold only the exponent; e.g. text -5 gives "error = 1E-5".
        gErrorStringC = "error = 1E" + tbCompTolC.Text
        gErrorStringF = "error = 1E" + tbCompTolF.Text
        ' Both Error lines are unconditional, coarse before fine, and are read back in that order.
        sw.WriteLine("Error = " & tbCompTolC.Text)
        sw.WriteLine("Error = " & tbCompTolF.Text)

        ' These flags are taken from global state rather than this form's checkboxes, while the
        ' reader restores them into cbJiggle and the others.
        If gDoJiggle Then sw.WriteLine("Jiggle = 1") Else sw.WriteLine("Jiggle = 0")
        If gCLRefine Then sw.WriteLine("CLRefine = 1") Else sw.WriteLine("CLRefine = 0")
        If gRunTimeConstrAdj Then sw.WriteLine("ConstrAdj = 1") Else sw.WriteLine("ConstrAdj = 0")
        ' A line is written only for gGeomElemOrder 1 or 2, and the reader consumes exactly one
        ' line at this point.
        If gGeomElemOrder = 1 Then sw.WriteLine("HesLagOrder1 = 1") Else If gGeomElemOrder = 2 Then sw.WriteLine("HesLagOrder1 = 0")
        If rbHesLagOrder2.Checked Then sw.WriteLine("HesLagOrder2 = 1") Else sw.WriteLine("HesLagOrder2 = 0")
        If gDoHessianSeek Then sw.WriteLine("DoHessianSeek = 1") Else sw.WriteLine("DoHessianSeek = 0")
        If gDoHessian Then sw.WriteLine("DoHessian = 1") Else sw.WriteLine("DoHessian = 0")
        If gDoEigenvalue Then sw.WriteLine("DoEigenvalue = 1") Else sw.WriteLine("DoEigenvalue = 0")
        If gVertFixHes Then sw.WriteLine("VertFixHes = 1") Else sw.WriteLine("VertFixHes = 0")
        If gBondPrint Then sw.WriteLine("BondPrint = 1") Else sw.WriteLine("BondPrint = 0")
        ' DMPFreq follows only when DMP is on, matching the reader's conditional read.
        If cbDMP.Checked Then sw.WriteLine("DMP = 1") : sw.WriteLine("DMPFreq = " & tbDMPFreq.Text) Else sw.WriteLine("DMP = 0")


        ' Fine settings join into e.g. "resolution_idx = 1; vertex_number = 500; error = 1E-6",
        ' which btnRun_Click sends with each " = " turned into " := ".
        gFineMeshSettingString = gResolutionIdxStringF & gMeshResolutionStringF & gErrorStringF
    End Sub

    ''' <summary>
    ''' Fills the controls by reading lines strictly in SESgen's order: a flag is true only on an
    ''' exact "= 1" match, and a value line drops its known prefix by length. A file that ends early
    ''' makes ReadLine return Nothing so Substring throws; the error is shown and controls filled so
    ''' far keep their new values. Without the file only the three coarse boxes are filled, from
    ''' gVertNumber, gMaxEdgeLen and gCompTol.
    ''' </summary>
    Private Sub Open_Conv_Run_Setup(sender As Object, e As EventArgs)
        If File.Exists(bwdpath & "communication\history\Conv_Run_Setup.ses") Then
            Try
                Using sr As StreamReader = New StreamReader(bwdpath & "communication\history\Conv_Run_Setup.ses")
                    ' An empty file fails Peek and is reported through the same catch as a read
                    ' error.
                    If sr.Peek() >= 0 Then 'check if reading stream is successful
                        cbXSym.Checked = sr.ReadLine() = "XSym = 1"
                        cbYSym.Checked = sr.ReadLine() = "YSym = 1"
                        cbZSym.Checked = sr.ReadLine() = "ZSym = 1"
                        cbXMax.Checked = sr.ReadLine() = "XMax = 1"
                        ' Cutting by prefix length assumes the line starts with that prefix; a
                        ' line shorter than the prefix throws.
                        tbxmax.Text = sr.ReadLine().Substring("x_max = ".Length)
                        cbYMax.Checked = sr.ReadLine() = "YMax = 1"
                        tbymax.Text = sr.ReadLine().Substring("y_max = ".Length)
                        cbZMax.Checked = sr.ReadLine() = "ZMax = 1"
                        tbzmax.Text = sr.ReadLine().Substring("z_max = ".Length)
                        cbXMin.Checked = sr.ReadLine() = "XMin = 1"
                        tbxmin.Text = sr.ReadLine().Substring("x_min = ".Length)
                        cbYMin.Checked = sr.ReadLine() = "YMin = 1"
                        tbymin.Text = sr.ReadLine().Substring("y_min = ".Length)
                        cbZMin.Checked = sr.ReadLine() = "ZMin = 1"
                        tbzmin.Text = sr.ReadLine().Substring("z_min = ".Length)

                        cbUSMax1.Checked = sr.ReadLine() = "US_max_1 = 1"
                        tbUSMaxPar1.Text = sr.ReadLine().Substring("US_par_max_name_1 = ".Length)
                        tbUSMaxVal1.Text = sr.ReadLine().Substring("US_par_max_1 = ".Length)
                        cbUSMax2.Checked = sr.ReadLine() = "US_max_2 = 1"
                        tbUSMaxPar2.Text = sr.ReadLine().Substring("US_par_max_name_2 = ".Length)
                        tbUSMaxVal2.Text = sr.ReadLine().Substring("US_par_max_2 = ".Length)
                        cbUSMax3.Checked = sr.ReadLine() = "US_max_3 = 1"
                        tbUSMaxPar3.Text = sr.ReadLine().Substring("US_par_max_name_3 = ".Length)
                        tbUSMaxVal3.Text = sr.ReadLine().Substring("US_par_max_3 = ".Length)

                        cbUSMin1.Checked = sr.ReadLine() = "US_min_1 = 1"
                        tbUSMinPar1.Text = sr.ReadLine().Substring("US_par_min_name_1 = ".Length)
                        tbUSMinVal1.Text = sr.ReadLine().Substring("US_par_min_1 = ".Length)
                        cbUSMin2.Checked = sr.ReadLine() = "US_min_2 = 1"
                        tbUSMinPar2.Text = sr.ReadLine().Substring("US_par_min_name_2 = ".Length)
                        tbUSMinVal2.Text = sr.ReadLine().Substring("US_par_min_2 = ".Length)
                        cbUSMin3.Checked = sr.ReadLine() = "US_min_3 = 1"
                        tbUSMinPar3.Text = sr.ReadLine().Substring("US_par_min_name_3 = ".Length)
                        tbUSMinVal3.Text = sr.ReadLine().Substring("US_par_min_3 = ".Length)

                        ' The constraint ID is read only after an exact "vertex_on_constraint =
                        ' 1", since SESgen writes it only then; when off, the text box keeps its
                        ' current text.
                        If sr.ReadLine() <> "vertex_on_constraint = 1" Then
                            cbVOnConstraint.Checked = False
                        Else
                            cbVOnConstraint.Checked = True
                            tbVOnConstraint.Text = sr.ReadLine().Substring("constraint ID = ".Length)
                        End If

                        ' Setting Checked raises the CheckedChanged handlers below, so the
                        ' matching boxes and fetch buttons show or hide as values load.
                        If sr.ReadLine() <> "VertNumber = 1" Then
                            rbVertNumber.Checked = False
                        Else
                            rbVertNumber.Checked = True
                            tbVertNumberC.Text = sr.ReadLine().Substring("Vertex Number = ".Length)
                            tbVertNumberF.Text = sr.ReadLine().Substring("Vertex Number = ".Length)
                        End If

                        If sr.ReadLine() <> "EdgeLen = 1" Then
                            rbMaxEdgeLen.Checked = False
                        Else
                            rbMaxEdgeLen.Checked = True
                            tbMaxEdgeLenC.Text = sr.ReadLine().Substring("Edge Length = ".Length)
                            tbMaxEdgeLenF.Text = sr.ReadLine().Substring("Edge Length = ".Length)
                        End If
                        ' Both tolerance lines are always present: coarse first, then fine.
                        tbCompTolC.Text = sr.ReadLine().Substring("Error = ".Length)
                        tbCompTolF.Text = sr.ReadLine().Substring("Error = ".Length)

                        cbJiggle.Checked = sr.ReadLine() = "Jiggle = 1"
                        If sr.ReadLine() <> "CLRefine = 1" Then
                            cbCLRefine.Checked = False
                        Else
                            cbCLRefine.Checked = True
                        End If
                        cbConstrAdj.Checked = sr.ReadLine() = "ConstrAdj = 1"
                        ' Each Hessian order radio is set from its own line.
                        rbHesLagOrder1.Checked = sr.ReadLine() = "HesLagOrder1 = 1"
                        rbHesLagOrder2.Checked = sr.ReadLine() = "HesLagOrder2 = 1"
                        cbDoHessianSeek.Checked = sr.ReadLine() = "DoHessianSeek = 1"
                        cbDoHessian.Checked = sr.ReadLine() = "DoHessian = 1"
                        cbDoEigenvalue.Checked = sr.ReadLine() = "DoEigenvalue = 1"
                        cbVertFixHes.Checked = sr.ReadLine() = "VertFixHes = 1"
                        cbBondPrint.Checked = sr.ReadLine() = "BondPrint = 1"

                        If sr.ReadLine() <> "DMP = 1" Then
                            cbDMP.Checked = False
                        Else
                            cbDMP.Checked = True
                            tbDMPFreq.Text = sr.ReadLine().Substring("DMPFreq = ".Length)
                        End If

                        sr.Close()
                    Else
                        ' Thrown only for an empty file so it shares the catch's message path.
                        Throw New Exception("Cannot read file " & bwdpath & "communication\history\Conv_Run_Setup.ses")
                    End If
                End Using
            Catch ex As Exception
                show_message(ex.ToString, "Convergence Run Settings")
            End Try
        Else
            ' First use: only the coarse boxes are filled from globals; fine boxes and checkboxes
            ' stay unchanged.
            tbVertNumberC.Text = gVertNumber
            tbMaxEdgeLenC.Text = gMaxEdgeLen
            tbCompTolC.Text = gCompTol
        End If

    End Sub

    ''' <summary>
    ''' Opens help at the convergence-run topic id.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        show_help(0, gConvergenceRunSettingID, sender, e)
    End Sub

    Private Sub tbVertNumber_TextChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Each limit's text box is editable only while its checkbox is on; SESgen still saves the text
    ''' either way.
    ''' </summary>
    Private Sub cbXMax_CheckedChanged(sender As Object, e As EventArgs) Handles cbXMax.CheckedChanged
        tbxmax.Enabled = cbXMax.Checked
    End Sub

    Private Sub cbXMin_CheckedChanged(sender As Object, e As EventArgs) Handles cbXMin.CheckedChanged
        tbxmin.Enabled = cbXMin.Checked
    End Sub

    Private Sub cbYMax_CheckedChanged(sender As Object, e As EventArgs) Handles cbYMax.CheckedChanged
        tbymax.Enabled = cbYMax.Checked
    End Sub

    Private Sub cbYMin_CheckedChanged(sender As Object, e As EventArgs) Handles cbYMin.CheckedChanged
        tbymin.Enabled = cbYMin.Checked
    End Sub

    Private Sub cbZMax_CheckedChanged(sender As Object, e As EventArgs) Handles cbZMax.CheckedChanged
        tbzmax.Enabled = cbZMax.Checked
    End Sub

    Private Sub cbZMin_CheckedChanged(sender As Object, e As EventArgs) Handles cbZMin.CheckedChanged
        tbzmin.Enabled = cbZMin.Checked
    End Sub

    ''' <summary>
    ''' User-defined slots enable the attribute name and the limit value together.
    ''' </summary>
    Private Sub cbUSMax1_CheckedChanged(sender As Object, e As EventArgs) Handles cbUSMax1.CheckedChanged
        tbUSMaxVal1.Enabled = cbUSMax1.Checked
        tbUSMaxPar1.Enabled = cbUSMax1.Checked
    End Sub

    Private Sub cbUSMax2_CheckedChanged(sender As Object, e As EventArgs) Handles cbUSMax2.CheckedChanged
        tbUSMaxVal2.Enabled = cbUSMax2.Checked
        tbUSMaxPar2.Enabled = cbUSMax2.Checked
    End Sub

    Private Sub cbUSMax3_CheckedChanged(sender As Object, e As EventArgs) Handles cbUSMax3.CheckedChanged
        tbUSMaxVal3.Enabled = cbUSMax3.Checked
        tbUSMaxPar3.Enabled = cbUSMax3.Checked
    End Sub

    Private Sub cbUSMin1_CheckedChanged(sender As Object, e As EventArgs) Handles cbUSMin1.CheckedChanged
        tbUSMinVal1.Enabled = cbUSMin1.Checked
        tbUSMinPar1.Enabled = cbUSMin1.Checked
    End Sub

    Private Sub cbUSMin2_CheckedChanged(sender As Object, e As EventArgs) Handles cbUSMin2.CheckedChanged
        tbUSMinVal2.Enabled = cbUSMin2.Checked
        tbUSMinPar2.Enabled = cbUSMin2.Checked
    End Sub

    Private Sub cbUSMin3_CheckedChanged(sender As Object, e As EventArgs) Handles cbUSMin3.CheckedChanged
        tbUSMinVal3.Enabled = cbUSMin3.Checked
        tbUSMinPar3.Enabled = cbUSMin3.Checked
    End Sub

    Private Sub cbOutFileName_CheckedChanged(sender As Object, e As EventArgs) Handles cbOutFileName.CheckedChanged
        If cbOutFileName.Checked Then
            tbOutFileName.Visible = True
        Else
            tbOutFileName.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the frequency box with DMP, whose text SESgen saves only when DMP is checked.
    ''' </summary>
    Private Sub cbDMP_CheckedChanged(sender As Object, e As EventArgs) Handles cbDMP.CheckedChanged
        If cbDMP.Checked Then
            tbDMPFreq.Visible = True
            labDMPFreq.Visible = True
        Else
            tbDMPFreq.Visible = False
            labDMPFreq.Visible = False
        End If
    End Sub

    Private Sub cbCLRefine_CheckedChanged(sender As Object, e As EventArgs) Handles cbCLRefine.CheckedChanged

    End Sub

    ''' <summary>
    ''' The fine box and fetch button always follow the radio, the coarse box only when the
    ''' rough-mesh column is enabled.
    ''' </summary>
    Private Sub rdVertNumber_CheckedChanged(sender As Object, e As EventArgs) Handles rbVertNumber.CheckedChanged
        If rbVertNumber.Checked Then
            If gRoughMeshSettingIdx Then tbVertNumberC.Visible = True
            tbVertNumberF.Visible = True
            btnGetVertexNumber.Visible = True
        Else
            If gRoughMeshSettingIdx Then tbVertNumberC.Visible = False
            tbVertNumberF.Visible = False
            btnGetVertexNumber.Visible = False
        End If
        Call tbVertNumber_TextChanged(sender, e)
    End Sub

    Private Sub rbMaxEdgeLen_CheckedChanged(sender As Object, e As EventArgs) Handles rbMaxEdgeLen.CheckedChanged
        If rbMaxEdgeLen.Checked Then
            If gRoughMeshSettingIdx Then tbMaxEdgeLenC.Visible = True
            tbMaxEdgeLenF.Visible = True
            btnGetEdgeLength.Visible = True
        Else
            If gRoughMeshSettingIdx Then tbMaxEdgeLenC.Visible = False
            tbMaxEdgeLenF.Visible = False
            btnGetEdgeLength.Visible = False
        End If
        Call tbVertNumber_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The count is read from gVertNumber after get_nonfixed_vertex_number returns and fills both
    ''' coarse and fine boxes; a value equal to Nothing leaves them unchanged.
    ''' </summary>
    Private Sub btnGetVertexNumber_Click(sender As Object, e As EventArgs) Handles btnGetVertexNumber.Click
        get_nonfixed_vertex_number()
        If gVertNumber <> Nothing Then
            tbVertNumberC.Text = gVertNumber
            tbVertNumberF.Text = gVertNumber
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the vertex count, reading gMaxEdgeLen after get_nonfixed_edge_max_length.
    ''' </summary>
    Private Sub btnGetEdgeLength_Click(sender As Object, e As EventArgs) Handles btnGetEdgeLength.Click
        get_nonfixed_edge_max_length()
        If gMaxEdgeLen <> Nothing Then
            tbMaxEdgeLenC.Text = gMaxEdgeLen
            tbMaxEdgeLenF.Text = gMaxEdgeLen
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, reading gCompTol after get_computation_tolerance into both tolerance boxes.
    ''' </summary>
    Private Sub btnGetCompTol_Click(sender As Object, e As EventArgs) Handles btnGetCompTol.Click
        get_computation_tolerance()
        If gCompTol <> Nothing Then
            tbCompTolC.Text = gCompTol
            tbCompTolF.Text = gCompTol
        End If
    End Sub

    ''' <summary>
    ''' Opens the user-defined post-process dialog modally and waits for it to close.
    ''' </summary>
    Private Sub btnUserDefPostProcess_Click(sender As Object, e As EventArgs) Handles btnUserDefPostProcess.Click
        gfrmUserDefPostProcess.ShowDialog()
        If gfrmUserDefPostProcess.myDialogResult = DialogResult.OK Then
        End If
    End Sub

    ''' <summary>
    ''' Shows the constraint number box only while the detachment check is on.
    ''' </summary>
    Private Sub cbVOnConstraint_CheckedChanged(sender As Object, e As EventArgs) Handles cbVOnConstraint.CheckedChanged
        If cbVOnConstraint.Checked Then
            tbVOnConstraint.Visible = True
        Else
            tbVOnConstraint.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the advanced settings form modelessly through its default instance, so this dialog
    ''' stays usable.
    ''' </summary>
    Private Sub btnAdvSettings_Click(sender As Object, e As EventArgs) Handles btnAdvSettings.Click
        frmConvRunAdvSetup.Show()
    End Sub


End Class
