Option Strict Off
Option Explicit On

Imports System.IO

Partial Module Module1

    ''' <summary>
    ''' Curvature of a vane side of the open star: STAR curves inward, CONVEX outward.
    ''' </summary>
    Public Enum eCurvature
        STAR = 0
        CONVEX = 1
    End Enum

    ''' <summary>
    ''' Quoted, forward-slash name of the session's input dump, ready for an engine command; set by
    ''' the build forms before they dump. gDMPFileName2 is the same file as a plain path.
    ''' </summary>
    Public gDMPFileName1 As String = ""
    Public gDMPFileName2 As String = ""

    Public gOutForm As frmOutput
    Public gWin_OGL_width As Integer = 0
    Public gfrmParameters As frmParameters
    Public gfrmtegraph As frmtegraph

    Public gfrmParametersOpened As Boolean = False
    Public gfrmtegraphOpened As Boolean = False
    ''' <summary>
    ''' While False, real_time_update leaves the parameter and histogram lists alone, e.g. while a
    ''' tank loads its first stage.
    ''' </summary>
    Public gUtility_update As Boolean = True

    ''' <summary>
    ''' Control-panel rows without a slider: label, value box and note.
    ''' </summary>
    Public Sub ltlCleanup(lab1 As System.Windows.Forms.Label, txtBox As System.Windows.Forms.TextBox, lab2 As System.Windows.Forms.Label)
        lab1.Text = ""
        lab1.Visible = False
        txtBox.Text = ""
        txtBox.Visible = False
        lab2.Text = ""
        lab2.Visible = False
    End Sub

    Public Sub ltlSetvalue(ByRef lab1 As System.Windows.Forms.Label, ByRef txtBox As System.Windows.Forms.TextBox, ByRef lab2 As System.Windows.Forms.Label, ByVal parName As String, ByVal parValue As String, ByVal parNote As String)
        lab1.Text = parName.Trim
        lab1.Visible = True
        lab1.TextAlign = ContentAlignment.MiddleRight
        If parValue <> "" Then
            txtBox.Text = parValue.Trim
        Else : txtBox.Text = parValue
        End If
        txtBox.Visible = True
        lab2.Text = parNote
        lab2.Visible = True
    End Sub

    ''' <summary>
    ''' True when the file can be opened exclusively, i.e. it exists and nothing else holds it.
    ''' </summary>
    Public Function HasAccess(ByVal ltFullPath As String) As Object
        Try
            Using ltReader As StreamReader = New StreamReader(ltFullPath)
                ltReader.Close()
            End Using
            Using fs As FileStream = File.Open(ltFullPath, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                fs.Close()
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub TerminateSE()
        gSEProcess.Kill()
    End Sub

    ''' <summary>
    ''' Converges the loaded model with the current settings. The limit file written by the
    ''' convergence run setup for this session carries the dump path and the limit checks.
    ''' </summary>
    Public Sub ConvergenceRun()
        Dim limitFile As String = bwdpath & "communication\history\" & gSessionID & "PS_limit_settings.ses"
        If File.Exists(limitFile) Then
            SendCommand("read """ & limitFile.Replace("\", "/") & """", gSEProcess)
            SendCommand("CVS_limit_checking_settings", gSEProcess)
        End If
        ProcessCommand("convergence_scheme")
        parameterUpdate()
    End Sub

    ''' <summary>
    ''' Flags 1/0 switch the rotation energy about the x, y and z axes; an axis switched off gets
    ''' zero Weber numbers (x pairs with yz, y with zx, z with xy).
    ''' </summary>
    Public Sub RotationEnergy(ByVal x As Integer, ByVal y As Integer, ByVal z As Integer)
        If x = 0 Then SendCommand("weber_x := 0; weber_yz := 0", gSEProcess)
        If y = 0 Then SendCommand("weber_y := 0; weber_zx := 0", gSEProcess)
        If z = 0 Then SendCommand("weber_z := 0; weber_xy := 0", gSEProcess)
        SendCommand("recalc", gSEProcess)
    End Sub

    ''' <summary>
    ''' Sets up gravity from the bond values just sent (bond_initialize of the bond script read
    ''' before).
    ''' </summary>
    Public Sub GravitationEnergy()
        ProcessCommand("bond_initialize")
        SendCommand("recalc", gSEProcess)
    End Sub

    Public Sub fill_fraction_inc_run(ByVal value As String)
        SendCommand("fill_fraction_old := fill_fraction", gSEProcess)
        SendCommand("fill_fraction := " & value, gSEProcess)
        SendCommand("fill_fraction_new := fill_fraction", gSEProcess)
        ProcessCommand("fill_fraction_inc_run")
    End Sub

    Public Sub bond_inc_run(ByVal value As String)
        SendCommand("bond_old := bond", gSEProcess)
        SendCommand("bond := " & value, gSEProcess)
        SendCommand("bond_new := bond", gSEProcess)
        ProcessCommand("bond_inc_run")
    End Sub

    ''' <summary>
    ''' Stores a value for the next reload of the model; names not in the parameter list are
    ''' ignored.
    ''' </summary>
    Public Sub parameterValueChange(ByVal parName As String, ByVal parValue As String)
        For i As Integer = 0 To gParNameSiz - 1
            If gParName(i) = parName Then gParVal(i) = parValue.Replace(",", ".")
        Next
    End Sub

    Public Sub par_inc_run()
        SendCommand(iterated_variable_name & " := " & iterated_variable_value.ToString().Replace(",", "."), gSEProcess)
        SendCommand("print """ & iterated_variable_name & " : " & iterated_variable_value.ToString().Replace(",", ".") & """", gSEProcess)
    End Sub

    ''' <summary>
    ''' Adds a closed free surface inside the imported walls: a cube of fill*vol_total centred at
    ''' (x_center, y_center, z_center) as a new body with that target volume.
    ''' </summary>
    Public Sub free_surface_creation(ByVal fill As String)
        SendCommand("fill_fraction_ini := " & fill, gSEProcess)
        SendCommand("define fs_v integer[8]; define fs_e integer[12]; define fs_f integer[6]; fs_a := (fill_fraction_ini*vol_total)^(1/3)/2", gSEProcess)
        SendCommand("for ( inx := 1 ; inx <= 8 ; inx += 1 ) { fs_v[inx] := new_vertex(x_center + (((inx-1) imod 4 == 1 || (inx-1) imod 4 == 2) ? fs_a : -fs_a), y_center + ((inx-1) imod 4 >= 2 ? fs_a : -fs_a), z_center + (inx > 4 ? fs_a : -fs_a)) }", gSEProcess)
        SendCommand("for ( inx := 1 ; inx <= 4 ; inx += 1 ) { fs_e[inx] := new_edge(fs_v[inx], fs_v[inx imod 4 + 1]); fs_e[inx+4] := new_edge(fs_v[inx+4], fs_v[inx imod 4 + 5]); fs_e[inx+8] := new_edge(fs_v[inx], fs_v[inx+4]) }", gSEProcess)
        SendCommand("fs_f[1] := new_facet(-fs_e[4], -fs_e[3], -fs_e[2], -fs_e[1]); fs_f[2] := new_facet(fs_e[5], fs_e[6], fs_e[7], fs_e[8])", gSEProcess)
        SendCommand("for ( inx := 1 ; inx <= 4 ; inx += 1 ) { fs_f[inx+2] := new_facet(fs_e[inx], fs_e[inx imod 4 + 9], -fs_e[inx+4], -fs_e[inx+8]) }", gSEProcess)
        SendCommand("fs_b := new_body; for ( inx := 1 ; inx <= 6 ; inx += 1 ) { set facet frontbody fs_b where original == fs_f[inx] }; set body[fs_b] target fill_fraction_ini*vol_total", gSEProcess)
        SendCommand("recalc", gSEProcess)
    End Sub

    ''' <summary>
    ''' Converts an ASCII STL file into a dump beside it (the STL solid becomes body 1) and loads it.
    ''' </summary>
    Public Sub stl_file_import_old(ByVal FName As String)
        stlform.stlfilename = FName
        stlform.Convert_STL()
        If stlform.myDialogResult = DialogResult.Yes Then
            gOriginalFilename = Path.ChangeExtension(FName, ".dmp")
            LoadFEDMP(gOriginalFilename, True)
        End If
    End Sub

    ''' <summary>
    ''' Runs a batch script line by line from its own folder, so the bare file names it loads
    ''' resolve there.
    ''' </summary>
    Public Sub Log_Run(ByVal FName As String)
        Dim dirName As String = FName.Substring(0, FName.Replace("/", "\").LastIndexOf("\") + 1)
        SendCommand("chdir """ & dirName.Replace("\", "/") & """", gSEProcess)
        For Each aLine As String In File.ReadAllLines(FName)
            If aLine.Trim <> "" Then ProcessCommand(aLine.Trim)
        Next
    End Sub

    ''' <summary>
    ''' Opens the help window at a topic: major 0 = SE-FIT topics (gAddloadID ...), 1 = engine
    ''' manual chapters (gOverview ...), 2 = tutorials, 3 = what's new.
    ''' </summary>
    Public Sub show_help(ByVal major As Integer, ByVal topic As Integer, ByVal sender As Object, ByVal e As EventArgs)
        gfrmHtmlHelp.Show()
        gfrmHtmlHelp.WindowState = FormWindowState.Normal
        gfrmHtmlHelpOpened = True
        gfrmHtmlHelp.lbMajor.SelectedIndex = major
        gfrmHtmlHelp.lbMajor_SelectedIndexChanged(sender, e)
        If topic < gfrmHtmlHelp.lbMinor.Items.Count Then gfrmHtmlHelp.lbMinor.SelectedIndex = topic
    End Sub

    ''' <summary>
    ''' Re-applies the clip or slice plane a x + b y + c z + d set in the clip/slice view setup.
    ''' </summary>
    Public Sub clip_slice_view()
        If Not gClipSliceViewOn Then Exit Sub
        If gClipViewMode Then
            SendCommand("clip_coeff[1][1] := " & clip_coeff_1, gSEProcess)
            SendCommand("clip_coeff[1][2] := " & clip_coeff_2, gSEProcess)
            SendCommand("clip_coeff[1][3] := " & clip_coeff_3, gSEProcess)
            SendCommand("clip_coeff[1][4] := " & clip_coeff_4, gSEProcess)
            SendCommand("clip_view on", gSEProcess)
        ElseIf gSliceViewMode Then
            SendCommand("slice_coeff[1] := " & slice_coeff_1, gSEProcess)
            SendCommand("slice_coeff[2] := " & slice_coeff_2, gSEProcess)
            SendCommand("slice_coeff[3] := " & slice_coeff_3, gSEProcess)
            SendCommand("slice_coeff[4] := " & slice_coeff_4, gSEProcess)
            SendCommand("slice_view on", gSEProcess)
        End If
    End Sub

    ''' <summary>
    ''' Isometric view: the z axis up, x and y axes at equal angles to the viewer.
    ''' </summary>
    Public Sub iso_view()
        Dim m(,) As String = {{"0.707107", "0.707107", "0", "0"}, {"-0.408248", "0.408248", "0.816497", "0"}, {"0.57735", "-0.57735", "0.57735", "0"}, {"0", "0", "0", "1"}}
        For i As Integer = 0 To 3
            For j As Integer = 0 To 3
                SendCommand("view_matrix[" & (i + 1).ToString & "][" & (j + 1).ToString & "] := " & m(i, j), gSEProcess)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes the current view as a script to the session's view file, which loads and animations
    ''' read back.
    ''' </summary>
    Public Sub save_view()
        Dim viewFile As String = fwdpath & "communication/history/" & myViewName
        SendCommand("quiet on", gSEProcess)
        SendCommand("printf ""oldautodisplay := (autodisplay);\n"" >>> """ & viewFile & """", gSEProcess)
        SendCommand("printf ""autodisplay off\n"" >> """ & viewFile & """", gSEProcess)
        For i As Integer = 1 To 4
            For j As Integer = 1 To 4
                SendCommand("printf ""view_matrix[" & i & "][" & j & "] := %f\n"",view_matrix[" & i & "][" & j & "] >> """ & viewFile & """", gSEProcess)
            Next
        Next
        SendCommand("printf ""if oldautodisplay then autodisplay on\n"" >> """ & viewFile & """", gSEProcess)
        SendCommand("quiet off", gSEProcess)
    End Sub

    ''' <summary>
    ''' Refreshes the parameter and histogram lists after the model changed.
    ''' </summary>
    Public Sub real_time_update()
        If gUtility_update Then
            parameterUpdate()
            histogramUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Takes the folder of gOriginalFilename as the current folder, in both slash forms.
    ''' </summary>
    Public Sub get_dir_name()
        Dim dirName As String = gOriginalFilename.Substring(0, gOriginalFilename.Replace("/", "\").LastIndexOf("\") + 1)
        bwdDirName = dirName.Replace("/", "\")
        fwdDirName = dirName.Replace("\", "/")
        Last_fe_dir = bwdDirName
        gCurrentPath = fwdDirName
    End Sub

End Module
