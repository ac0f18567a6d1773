' Drives the host modelling program to build a closed tank and then add up to twelve ring baffles
' to it. The tank has a cylindrical or spherical middle section with elliptical or conical end
' caps. The host calls Initialize and then SetSEFITPath, which opens a new window instance that
' keeps the host link and the paths. The Preview button checks the four dimensions and stores them
' in rad, len_cyl, long_a, long_b and vol_total; it then sends variables and constraints to the
' host, loads the starting model and cap scripts, and dumps a temporary model. The baffle button
' reuses those stored values and that dump, so Preview has to run first. It writes a script file
' at FILE_NAME one baffle at a time from the row text boxes, has the host read it, and dumps the
' result.
Imports System.IO
Imports System.ComponentModel
Imports SEFITPlugInAPI

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin

    ReadOnly Property ActionName() As String Implements IPlugin.ActionName
        Get
            ' The window caption doubles as the action name the host shows for this plug-in.
            Return Me.Text
        End Get
    End Property

    ''' <summary>
    ''' The host calls this on the instance it loaded; the window the user works in is a new one
    ''' that keeps a link back in plugIn. Show() raises Load, which reads the setup file through
    ''' bwdPath and gDmpFilePath, so those two are set first.
    ''' </summary>
    Sub SetSEFITPath(ByVal path1 As String, ByVal path2 As String) Implements IPlugin.SetSEFITPath
        Dim dlg As Plugin = New Plugin()
        dlg.plugIn = Me
        dlg.bwdPath = path1
        dlg.gDmpFilePath = path2
        dlg.Show()

        ' Host commands get forward slashes. FILE_NAME is opened with local file APIs, which
        ' accept both separators, so its mixed slashes still resolve.
        dlg.fwdPath = dlg.bwdPath.Replace("\", "/")
        dlg.currentPath = dlg.fwdPath & "prebuilt/cyl_section_ellip_cone_dome/"
        ' The host's working directory and its stored current path are set to the same folder, so
        ' relative reads on either side agree.
        objHost.PlugInSendCommand("chdir """ & dlg.currentPath & """")
        objHost.PlugInPassCurrentPath(dlg.currentPath)
        dlg.FILE_NAME = dlg.fwdPath & "prebuilt\cyl_section_ellip_cone_dome\preb_ringbaf.ses"
    End Sub

    Public Sub Initialize(ByRef obj As IHost, ByRef PlugInimg As Bitmap) Implements IPlugin.Initialize
        objHost = obj
        ' img holds no picture, so the host labels the plug-in's button with ActionName.
        PlugInimg = img
    End Sub

    Public Sub New()
        ' The main tank is built on the first Preview, as the host's own load_initial starts True.
        load_initial = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets up the starting tank fields and turns the ring-baffle adjustment option on before the
    ''' user can act.
    ''' </summary>
    Private Sub frmPrebClosedTanks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---set initial tank parameters---
        Call Open_Prebuilt_Closed_Tank(sender, e)

        chbConAdjRingBaf.Checked = True

    End Sub

    ''' <summary>
    ''' Cancelling the close keeps this instance and its host link alive for the next time the host
    ''' shows it. Setting load_initial to True makes the next Preview rebuild the main tank.
    ''' </summary>
    Private Sub frmPrebClosedTanks_Closing(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
        load_initial = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing is cancelled, so the form only hides.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the bare tank in the host from the four dimension boxes and leaves a dump that
    ''' btnPrev_Click reloads. Empty boxes are reported first, then unparsable or negative values,
    ''' one message per click in field order. Zero passes these checks.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevew.Click

        ' Clears the local flags so a new preview counts as having no baffles or tube until the
        ' baffle step runs.
        ring_baf_idx = False
        cyl_tube_idx = False

        Dim Operate As String
        Dim message As String
        Dim dimValue As Double

        ' Resets the baffle script path here as well, so btnPrev_Click writes to the same file
        ' even if SetSEFITPath's value was never set.
        FILE_NAME = fwdPath & "prebuilt\cyl_section_ellip_cone_dome\preb_ringbaf.ses"

        Operate = "Prebuilt Closed Container"

        If tbRadius.TextLength = 0 Then
            message = "Please enter a real number for the Radius of the cylindrical section!"
            objHost.PlugInShowMessage(message, Operate)
        ElseIf tbLength.TextLength = 0 Then
            message = "Please enter a real number for the Length of the cylindrical section!"
            objHost.PlugInShowMessage(message, Operate)
        ElseIf tbSemiMajorUp.TextLength = 0 Then
            message = "Please enter a real number for the Upper Dome Length!"
            objHost.PlugInShowMessage(message, Operate)
        ElseIf tbSemiMajorLow.TextLength = 0 Then
            message = "Please enter a real number for the Lower Dome Length!"
            objHost.PlugInShowMessage(message, Operate)
        ElseIf Not Double.TryParse(tbRadius.Text, dimValue) OrElse dimValue < 0 Then
            message = "Please enter a positive real number for the Radius of the cylindrical section!"
            objHost.PlugInShowMessage(message, Operate)
        ElseIf Not Double.TryParse(tbLength.Text, dimValue) OrElse dimValue < 0 Then
            message = "Please enter a positive real number for the Length of the cylindrical section!"
            objHost.PlugInShowMessage(message, Operate)
        ElseIf Not Double.TryParse(tbSemiMajorUp.Text, dimValue) OrElse dimValue < 0 Then
            message = "Please enter a positive real number for the Upper Dome Length!"
            objHost.PlugInShowMessage(message, Operate)
        ElseIf Not Double.TryParse(tbSemiMajorLow.Text, dimValue) OrElse dimValue < 0 Then
            message = "Please enter a positive real number for the Lower Dome Length!"
            objHost.PlugInShowMessage(message, Operate)
        Else
            rad = Convert.ToDouble(tbRadius.Text)
            ' Only half the length is stored: the cylinder spans x from -len_cyl to +len_cyl. For
            ' example, Length 10 gives len_cyl = 5, a wall from x = -5 to x = 5. The host command
            ' below applies the same 0.5 factor.
            len_cyl = Convert.ToDouble(tbLength.Text) / 2
            long_a = Convert.ToDouble(tbSemiMajorUp.Text)
            long_b = Convert.ToDouble(tbSemiMajorLow.Text)

            ' The flag is set only for a tank with no cylinder and equal domes. It is never
            ' cleared here, so it stays set from an earlier preview.
            If len_cyl = 0 Then
                If long_a = long_b Then
                    gIniSurfCL = True
                End If
            End If

            ' This local volume treats both caps as half-ellipsoids of radius rad, whatever the
            ' radio buttons say. btnPrev_Click uses it to choose the fill-level branch. For
            ' example, rad 2, len_cyl 5, long_a = long_b = 1 gives 16π/3 + 40π ≈ 142.42.
            vol_total = (2 / 3) * Math.PI * (rad ^ 2) * (long_a + long_b) + Math.PI * (rad ^ 2) * 2 * len_cyl

            ' The raw box text is passed on, so the host evaluates exactly the text that was
            ' validated.
            objHost.PlugInSendCommand("rad := " & tbRadius.Text)
            objHost.PlugInSendCommand("len_cyl := 0.5*" & tbLength.Text)
            objHost.PlugInSendCommand("long_a := " & tbSemiMajorUp.Text)
            objHost.PlugInSendCommand("long_b := " & tbSemiMajorLow.Text)

            ' Every host command up to quietload off runs with quiet loading on.
            objHost.PlugInSendCommand("quietload on")

            If load_initial Then
                objHost.PlugInSendCommand("chdir """ & fwdPath & "work""")
                objHost.PlugInPassCurrentPath(fwdPath & "work")

                '-----read DMP file 
                'load INITIAL.FE which builds the ocf by 4 triangles and 1 point 
                'and one command to refine it in order to built the ocf
                objHost.PlugInPassOriginalFileName(fwdPath & "prebuilt/cyl_section_ellip_cone_dome/initial.fe")
                ' Loads the starting model named in the host as the original file; the cap and
                ' cylinder scripts below build on top of it.
                objHost.PlugInLoadFEDMP((fwdPath & "prebuilt/cyl_section_ellip_cone_dome/initial.fe"), True)

                ' The dimensions are set again after the file load, ahead of the commands that use
                ' them.
                objHost.PlugInSendCommand("rad := " & tbRadius.Text)
                objHost.PlugInSendCommand("len_cyl := 0.5*" & tbLength.Text)

                ' A centred cylinder keeps the full radius at the cap junction. Otherwise the
                ' middle is a spherical band of radius rad cut at x = ±len_cyl. Its junction
                ' radius is sqrt(rad² − len_cyl²), which is real only while len_cyl ≤ rad. For
                ' example, rad 5 and len_cyl 3 give rad_junc 4 and volume 2·(1/6)·π·3·(75+48+9) =
                ' 132π ≈ 414.7.
                If rbCentrCyl.Checked Then
                    objHost.PlugInSendCommand("vol_total := pi*rad^2*2*len_cyl")
                    objHost.PlugInSendCommand("rad_junc := rad")
                    objHost.PlugInSendCommand("{define constraint cylinder formula sqrt(y^2 + z^2) = rad;}")
                    objHost.PlugInSendCommand("{define constraint cylinder_in nonpositive formula sqrt(y^2 + z^2) = rad;}")
                Else
                    objHost.PlugInSendCommand("rad_junc := sqrt(rad^2-len_cyl^2)")
                    objHost.PlugInSendCommand("vol_total := 2*(1/6)*pi*len_cyl*(3*rad^2 + 3*rad_junc^2 + len_cyl^2)")
                    objHost.PlugInSendCommand("{define constraint cylinder formula sqrt(x^2 + y^2 + z^2) = rad;}")
                    objHost.PlugInSendCommand("{define constraint cylinder_in nonpositive formula sqrt(x^2 + y^2 + z^2) = rad;}")
                End If

                ' The cylinder script is read after its constraints are defined, and the host's
                ' operation files are reloaded after it.
                objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_cone_dome/preb_cyl_yzx.ses""")
                objHost.PlugInReadSESOpFiles()

                objHost.PlugInSimpleLoad("read """ & fwdPath & "lib/fill_fraction_inc_run.ses""")

                objHost.PlugInSendCommand("long_a := " & tbSemiMajorUp.Text)
                objHost.PlugInSendCommand("long_b := " & tbSemiMajorLow.Text)

                ' An elliptical upper cap adds a half-ellipsoid of volume 2/3·π·rad_junc²·long_a,
                ' centred at x = len_cyl. A conical cap adds a third of the cylinder volume
                ' instead, with its apex at x = len_cyl + long_a. The *_idx pair tells the cap
                ' script which shape to build.
                If rbUpperEllipse.Checked Then
                    objHost.PlugInSendCommand("vol_total := vol_total + 2/3*pi*rad_junc^2*long_a")
                    objHost.PlugInSendCommand("ellipse_up_cap_idx := 1")
                    objHost.PlugInSendCommand("cone_up_cap_idx := 0")
                    objHost.PlugInSendCommand("{define constraint upcap formula y^2/rad_junc^2*long_a^2 + z^2/rad_junc^2*long_a^2 + (x-len_cyl)^2 = long_a^2;}")
                    objHost.PlugInSendCommand("{define constraint upcap_in nonpositive formula y^2/rad_junc^2*long_a^2 + z^2/rad_junc^2*long_a^2 + (x-len_cyl)^2 - long_a^2;}")
                Else
                    objHost.PlugInSendCommand("vol_total := vol_total + 1/3*pi*rad_junc^2*long_a")
                    objHost.PlugInSendCommand("ellipse_up_cap_idx := 0")
                    objHost.PlugInSendCommand("cone_up_cap_idx := 1")
                    objHost.PlugInSendCommand("{define constraint upcap formula y^2/rad_junc^2*long_a^2 + z^2/rad_junc^2*long_a^2 - (x-len_cyl-long_a)^2 = 0;}")
                    objHost.PlugInSendCommand("{define constraint upcap_in nonpositive formula y^2/rad_junc^2*long_a^2 + z^2/rad_junc^2*long_a^2 - (x-len_cyl-long_a)^2 = 0;}")
                End If
                ' Mirrors the upper-cap choice on the negative side, centred at x = -len_cyl and
                ' using long_b.
                If rbLowerEllipse.Checked Then
                    objHost.PlugInSendCommand("vol_total := vol_total + 2/3*pi*rad_junc^2*long_b")
                    objHost.PlugInSendCommand("ellipse_low_cap_idx := 1")
                    objHost.PlugInSendCommand("cone_low_cap_idx := 0")
                    objHost.PlugInSendCommand("{define constraint lowcap formula y^2/rad_junc^2*long_b^2 + z^2/rad_junc^2*long_b^2 + (x+len_cyl)^2 = long_b^2;}")
                    objHost.PlugInSendCommand("{define constraint lowcap_in nonpositive formula y^2/rad_junc^2*long_b^2 + z^2/rad_junc^2*long_b^2 + (x+len_cyl)^2 - long_b^2;}")
                Else
                    objHost.PlugInSendCommand("vol_total := vol_total + 1/3*pi*rad_junc^2*long_b")
                    objHost.PlugInSendCommand("ellipse_low_cap_idx := 0")
                    objHost.PlugInSendCommand("cone_low_cap_idx := 1")
                    objHost.PlugInSendCommand("{define constraint lowcap formula y^2/rad_junc^2*long_b^2 + z^2/rad_junc^2*long_b^2 - (x+len_cyl+long_b)^2 = 0;}")
                    objHost.PlugInSendCommand("{define constraint lowcap_in nonpositive formula y^2/rad_junc^2*long_b^2 + z^2/rad_junc^2*long_b^2 - (x+len_cyl+long_b)^2 = 0;}")
                End If

                ' The cap script is read only after both caps' flags and constraints exist.
                objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_cone_dome/upper_lower_cap_yzx.ses""")

                objHost.PlugInSendCommand("ring_baf_idx := 0")

                ' This dump is the base model that btnPrev_Click reloads before adding baffles.
                ' Each baffle run therefore starts from the bare tank, not from earlier baffles.
                objHost.PlugInSendCommand("dump """ & fwdPath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp""")

                load_initial = True
            End If

            objHost.PlugInSendCommand("quietload off")
        End If
    End Sub

    Private Sub tbNumberRingBaf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNumberRingBaf.TextChanged
        ' TryParse leaves 0 on bad text, so every row is hidden. Values above 12 show all twelve
        ' rows.
        Dim number_ring_baf As Short

        Call Int16.TryParse(tbNumberRingBaf.Text, number_ring_baf)

        Call textbox_stats(labRingBaf_1, tbInnerRad_1, tbMultipZLoc_1, number_ring_baf, 0)

        Call textbox_stats(labRingBaf_2, tbInnerRad_2, tbMultipZLoc_2, number_ring_baf, 1)

        Call textbox_stats(labRingBaf_3, tbInnerRad_3, tbMultipZLoc_3, number_ring_baf, 2)

        Call textbox_stats(labRingBaf_4, tbInnerRad_4, tbMultipZLoc_4, number_ring_baf, 3)

        Call textbox_stats(labRingBaf_5, tbInnerRad_5, tbMultipZLoc_5, number_ring_baf, 4)

        Call textbox_stats(labRingBaf_6, tbInnerRad_6, tbMultipZLoc_6, number_ring_baf, 5)

        Call textbox_stats(labRingBaf_7, tbInnerRad_7, tbMultipZLoc_7, number_ring_baf, 6)

        Call textbox_stats(labRingBaf_8, tbInnerRad_8, tbMultipZLoc_8, number_ring_baf, 7)

        Call textbox_stats(labRingBaf_9, tbInnerRad_9, tbMultipZLoc_9, number_ring_baf, 8)

        Call textbox_stats(labRingBaf_10, tbInnerRad_10, tbMultipZLoc_10, number_ring_baf, 9)

        Call textbox_stats(labRingBaf_11, tbInnerRad_11, tbMultipZLoc_11, number_ring_baf, 10)

        Call textbox_stats(labRingBaf_12, tbInnerRad_12, tbMultipZLoc_12, number_ring_baf, 11)
    End Sub

    ''' <summary>
    ''' Shows a row's label and two boxes when the baffle count is greater than the row's zero-based
    ''' index. For example, a count of 3 shows indices 0, 1 and 2 and hides the other nine.
    ''' </summary>
    Private Sub textbox_stats(ByVal txtlab As Label, ByVal txtbox1 As TextBox, ByVal txtbox2 As TextBox, ByVal baf_num As Integer, ByVal tb_ind As Integer)

        If baf_num > tb_ind Then
            txtlab.Visible = True
            txtbox1.Visible = True
            txtbox2.Visible = True
        Else
            txtlab.Visible = False
            txtbox1.Visible = False
            txtbox2.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Writes the ring-baffle script for N baffles, has the host run it, and dumps the resulting
    ''' model. It depends on the dimensions, vol_total and the temporary dump left by btnPrev_Click.
    ''' </summary>
    Private Sub btnPrev_Click(sender As Object, e As System.EventArgs) Handles btnPrev.Click

        ' txtbox_getxt sets these only for the row matching s, so each pass of the loop holds the
        ' current baffle's input modes.
        Dim Lidx1, Sidx1 As Integer

        Dim s As Integer = 1
        Dim ZLoc_text, width_tx, rad_inner_txt, eta_txt As String

        rad_inner_txt = ""
        width_tx = ""
        ZLoc_text = ""
        eta_txt = ""
        Dim ringbaf_v_id, ringbaf_e_id, ringbaf_f_id, eta_tx_array As String
        Dim rad_inner_id, rad_outer_id, x_ringbaf_arr As String
        Dim ringbaf_v_pre, ringbaf_e_pre, ringbaf_f_pre, eta_tx_pre, rad_inner_pre, rad_outer_pre, x_ringbaf_pre As String
        ringbaf_v_pre = "ringbaf_v_id_"
        ringbaf_e_pre = "ringbaf_e_id_"
        ringbaf_f_pre = "ringbaf_f_id_"
        x_ringbaf_pre = "x_ringbaf_"
        eta_tx_pre = "eta4XLoc_"
        rad_inner_pre = "rad_inner_"
        rad_outer_pre = "rad_outer_"
        ' These strings collect per-baffle commands. Each starts with an opening brace and is
        ' closed after the loop to form one host command block.
        Dim cons_adj_ringbaf_out As String = "{"
        Dim show_ringbaf As String = "{"
        Dim rtn_post_converg As String = "{"

        Dim topo_cl As String = "{"

        Dim hide_ringbaf As String = "{"

        ' The empty check comes first, because Convert.ToInt16 below would throw on empty text.
        If tbNumberRingBaf.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter an integer for number of baffles!", "Prebuilt Closed Container")
            Exit Sub
        End If

        ' Convert.ToInt16 throws on non-numeric or out-of-range text. A negative count or one
        ' above 12 is caught here. A count of zero skips the loop and writes just the header and
        ' the closing commands.
        If ((Convert.ToInt16(tbNumberRingBaf.Text)) < 0) Then
            objHost.PlugInShowMessage("Please enter a positive integer for number of baffles!", "Prebuilt Closed Container")
            Exit Sub
        ElseIf ((Convert.ToInt16(tbNumberRingBaf.Text)) > 12) Then
            objHost.PlugInShowMessage("Please enter at most 12 baffles!", "Prebuilt Closed Container")
            Exit Sub
        End If

        objHost.PlugInSendCommand("quietload on")
        ' Reloads the bare tank, so earlier baffles do not pile up on repeated runs.
        objHost.PlugInSendCommand("load """ & fwdPath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp""")
        objHost.PlugInSendCommand("quietload off")

        ' CreateText overwrites any earlier script; everything after this is appended.
        Using sw = File.CreateText(FILE_NAME)

            sw.WriteLine("ring_baf_idx := 1")
            ring_baf_idx = True
            sw.WriteLine("rad_inner_min := rad")
            ' The array sizes take the box text verbatim, which was already checked to be an
            ' integer from 0 to 12.
            sw.WriteLine("define rad_inner_array real[" & tbNumberRingBaf.Text & "]")
            sw.WriteLine("define x_ringbaf_array real[" & tbNumberRingBaf.Text & "]")
        End Using

        ' The loop runs s = 1..N, and N is at most 12, one text-box pair per baffle.
        Do While s <> (Convert.ToInt16(tbNumberRingBaf.Text) + 1)

            ' Only the call whose row number equals s copies values out; the other eleven leave
            ' the ByRef arguments unchanged.
            txtbox_getxt(tbInnerRad_1, tbMultipZLoc_1, 1, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_2, tbMultipZLoc_2, 2, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_3, tbMultipZLoc_3, 3, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_4, tbMultipZLoc_4, 4, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_5, tbMultipZLoc_5, 5, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_6, tbMultipZLoc_6, 6, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_7, tbMultipZLoc_7, 7, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_8, tbMultipZLoc_8, 8, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_9, tbMultipZLoc_9, 9, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_10, tbMultipZLoc_10, 10, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_11, tbMultipZLoc_11, 11, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_12, tbMultipZLoc_12, 12, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)

            ' Every host name gets the baffle number as a suffix. For example, s = 3 gives
            ' ringbaf_v_id_3, rad_inner_3, rad_outer_3, x_ringbaf_3 and eta4XLoc_3.
            ringbaf_v_id = ringbaf_v_pre & s.ToString
            ringbaf_e_id = ringbaf_e_pre & s.ToString
            ringbaf_f_id = ringbaf_f_pre & s.ToString

            rad_inner_id = rad_inner_pre & s.ToString
            rad_outer_id = rad_outer_pre & s.ToString
            x_ringbaf_arr = x_ringbaf_pre & s.ToString
            eta_tx_array = eta_tx_pre & s.ToString

            Using sw = File.AppendText(FILE_NAME)

                ' The vertex, edge and facet id arrays have fixed sizes of 16, 32 and 16.
                sw.WriteLine("define " & ringbaf_v_id & " integer[16]")
                sw.WriteLine("define " & ringbaf_e_id & " integer[32]")
                sw.WriteLine("define " & ringbaf_f_id & " integer[16]")

                ' Position mode: the axial location is taken as typed. The host picks the outer
                ' radius from the region it falls in: rad on the cylinder, or the half-ellipse
                ' profile of semi-axis rad on either dome. For example, rad 2, len_cyl 5, long_a 1
                ' and x = 5.6 give 2·sqrt(1 − 0.36) = 1.6.
                If Lidx1 = 1 Then
                    sw.WriteLine(x_ringbaf_arr & ":= " & ZLoc_text)
                    sw.WriteLine("if " & x_ringbaf_arr & " <= len_cyl and " & x_ringbaf_arr & " >= -len_cyl then " & rad_outer_id & ":= rad")
                    sw.WriteLine("if " & x_ringbaf_arr & " > len_cyl then " & rad_outer_id & ":= rad*sqrt(1 - (" & x_ringbaf_arr & " - len_cyl)^2/long_a^2)")
                    sw.WriteLine("if " & x_ringbaf_arr & " < -len_cyl then " & rad_outer_id & ":= rad*sqrt(1 - (" & x_ringbaf_arr & " + len_cyl)^2/long_b^2)")

                ElseIf Lidx1 = 2 Then

                    ' Fill-fraction mode: the baffle sits at the liquid level for that fraction of
                    ' vol_total.
                    sw.WriteLine(eta_tx_array & ":=" & eta_txt)

                    Dim eta_val As Double
                    ' The fraction is parsed with the invariant culture. On failure Exit Sub
                    ' leaves the Using block, which closes the file, and no read command is sent
                    ' to the host.
                    If Not Double.TryParse(eta_txt, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, eta_val) Then
                        objHost.PlugInShowMessage("Please enter a real number for the fill level!", "Prebuilt Closed Container")
                        Exit Sub
                    End If

                    ' The branch is chosen here from the local vol_total against the lower dome
                    ' volume and that volume plus the cylinder. For example, rad 2, len_cyl 5 and
                    ' domes of 1 give limits of about 8.38 and 134.04; η = 0.5 gives 71.21, the
                    ' middle branch, and x = (71.21 − 8.38)/(4π) − 5 = 0. In the lower dome the
                    ' level comes from a trigonometric root of the cap-volume cubic.
                    If (eta_val * vol_total <= (2 / 3 * Math.PI * rad ^ 2 * long_b)) Then
                        sw.WriteLine("if " & eta_tx_array & "* vol_total < 2/3*pi*rad^2*long_b then " & x_ringbaf_arr & ":= -(len_cyl + 2*long_b*Cos(1/3*acos(-1+3/2* " & eta_tx_array & "*vol_total/pi/long_b/rad^2) + 4*pi/3))")
                        sw.WriteLine(rad_outer_id & ":= rad*sqrt(1-(" & x_ringbaf_arr & "+len_cyl)^2/long_b^2)")
                    ElseIf (eta_val * vol_total >= (2 / 3 * Math.PI * rad ^ 2 * long_b + Math.PI * rad ^ 2 * 2 * len_cyl)) Then
                        ' In the upper dome the empty volume above the level, (1 − η)·vol_total,
                        ' is solved the same way against long_a.
                        sw.WriteLine(x_ringbaf_arr & ":= len_cyl + 2*long_a*cos(1/3*acos(3/(2*rad^2)/long_a*(1-" & eta_tx_array & ")/pi*vol_total-1) + 4*pi/3)")
                        sw.WriteLine(rad_outer_id & ":= rad*sqrt(1-(" & x_ringbaf_arr & "-len_cyl)^2/long_a^2)")
                    Else
                        sw.WriteLine("if " & eta_tx_array & "* vol_total > 2/3*pi*rad^2*long_b then " & x_ringbaf_arr & ":= ( " & eta_tx_array & "*vol_total -2/3*pi*rad^2*long_b)/(pi*rad^2) - len_cyl")
                        sw.WriteLine(rad_outer_id & ":= rad")

                    End If
                End If

                ' Mode 1 takes the inner radius as typed. Mode 2 subtracts the width from the
                ' outer radius.
                If Sidx1 = 1 Then
                    sw.WriteLine(rad_inner_id & ":= " & rad_inner_txt)
                ElseIf Sidx1 = 2 Then
                    If Lidx1 = 1 Then

                        sw.WriteLine(rad_inner_id & ":=" & rad_outer_id & " - " & width_tx)

                    Else
                        ' In fill-fraction mode the host picks the profile itself. When the level
                        ' lies above the cylinder, the second and third conditions both hold, and
                        ' the third line's assignment runs later and wins.
                        sw.WriteLine("if " & eta_tx_array & "* vol_total < 2/3*pi*rad^2*long_b then " & rad_inner_id & ":= rad*sqrt(1-(" & x_ringbaf_arr & "+len_cyl)^2/long_b^2)-" & width_tx)
                        sw.WriteLine("if " & eta_tx_array & "* vol_total > 2/3*pi*rad^2*long_b then " & rad_inner_id & ":= rad-" & width_tx)
                        sw.WriteLine("if " & eta_tx_array & "* vol_total > (2/3*pi*rad^2*long_b + pi*rad^2*2*len_cyl) then " & rad_inner_id & ":= rad* sqrt(1-(" & x_ringbaf_arr & "-len_cyl)^2/long_a^2)-" & width_tx)
                    End If

                End If

                sw.WriteLine("x_min_unfix := min(vertex where not fixed,x)")
                sw.WriteLine("x_max_unfix := max(vertex where not fixed,x)")
                ' rad_inner_min starts at rad and becomes the smallest inner radius over all
                ' baffles. cons_adj_ringbaf_overall later compares vertices against it.
                sw.WriteLine("rad_inner_min := minimum(rad_inner_min, rad_inner_" & s.ToString & ")")
                sw.WriteLine("cl_v_count_rb" & s.ToString & ":=0")
                sw.WriteLine("cons_adj_ringbaf_idx_" & s.ToString & ":=1")
                sw.WriteLine("do_topo_cl_idx_" & s.ToString & ":=0")
                sw.WriteLine("")

            End Using

            Using sw2 = File.AppendText(FILE_NAME)

                ' Baffle s is an annulus in the plane x = x_ringbaf_s, bounded by circles y² + z²
                ' = r² for the outer and inner radii. It is given as equality, one-sided and plane
                ' constraints.
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_oe formula y^2 + z^2 = " & rad_outer_id & "^2;}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_oe_nonpos nonpositive formula y^2 + z^2 - " & rad_outer_id & "^2;}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_ie formula y^2 + z^2 = " & rad_inner_id & "^2;}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_ie_nonpos nonpositive formula y^2 + z^2 - " & rad_inner_id & "^2;}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_ie_nonneg nonnegative formula (y)^2 + (z)^2 - (rad_inner_" & s.ToString & ")^2;} " & StrDup(12, vbTab))
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_x formula x=" & x_ringbaf_arr & ";}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_xm formula x=" & x_ringbaf_arr & ";}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_x_nonpos nonpositive formula x-" & x_ringbaf_arr & ";}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_x_nonneg nonnegative formula x-" & x_ringbaf_arr & ";}")
                ' The next five lines form one constraint definition, and its closing brace comes
                ' on the e3 line. The tab padding only adds whitespace inside the command.
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_cl_u formula x =" & x_ringbaf_arr)
                sw2.WriteLine("energy:" & StrDup(12, vbTab))
                sw2.WriteLine("e1: 0" & StrDup(12, vbTab))
                sw2.WriteLine("e2: T_baf*z ")
                sw2.WriteLine("e3: 0; } " & StrDup(11, vbTab))
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_cl_l formula x =" & x_ringbaf_arr)
                sw2.WriteLine("energy:" & StrDup(2, vbTab))
                sw2.WriteLine("e1: 0" & StrDup(3, vbTab))
                sw2.WriteLine("e2: T_baf*z ")
                sw2.WriteLine("e3: 0; }" & StrDup(2, vbTab))
                sw2.WriteLine("")
                sw2.WriteLine("{define quantity point_value_1_rb" & s.ToString & " energy method vertex_scalar_integral")
                sw2.WriteLine("scalar_integrand: 2*(1/2*T_baf*y*z-1/2*T_baf*" & rad_inner_id & "^2*(pi/2+atan(z/y)));}")
                sw2.WriteLine("{define quantity point_value_2_rb" & s.ToString & " energy method vertex_scalar_integral")
                sw2.WriteLine("scalar_integrand: 2*(-1/2*T_baf*y*z-1/2*T_baf*" & rad_inner_id & "^2*(pi/2-atan(z/y)));}")
                sw2.WriteLine("")
                ' With lr at 0 the refine threshold 5*lr/10 is 0, so any edge of positive length
                ' on either contact-line constraint qualifies until lr is given another value.
                sw2.WriteLine("lr :=0")

                sw2.WriteLine("cl_re_ringbaf_" & s.ToString & " := {foreach edge ee where on_constraint ringbaf_" & s.ToString & "_cl_u do ")
                sw2.WriteLine("                                      {if ee.length > (5*lr/10) then refine ee};")
                sw2.WriteLine("                                  foreach edge ee where on_constraint ringbaf_" & s.ToString & "_cl_l do ")
                sw2.WriteLine("                                      {if ee.length > (5*lr/10) then refine ee}")
                sw2.WriteLine("                                  }")

            End Using

            ' Called once per baffle, after that baffle's variables and constraints are in the
            ' file, and passed both the baffle number and the total count.
            preb_ring_baffle(ringbaf_v_id, ringbaf_e_id, ringbaf_f_id, rad_inner_id, x_ringbaf_arr, s, (Convert.ToInt16(tbNumberRingBaf.Text)))
            cons_adj_ringbaf_out &= "cons_adj_ringbaf_" & s.ToString & "a; if cons_adj_ringbaf_idx_" & s.ToString & "==1 then  {cons_adj_ringbaf_" & s.ToString & "};"
            topo_cl &= "cl_v_check_" & s.ToString & "; topo_cl_" & s.ToString & "; cons_adj_ringbaf_idx_" & s.ToString & ":= 0; "
            rtn_post_converg &= "; cl_v_check_" & s.ToString & "; cl_zone_" & s.ToString & ";"
            show_ringbaf &= "set facet color blue where fixed && on_constraint ringbaf_" & s.ToString & "_x;"
            hide_ringbaf &= "set facet color clear where fixed && on_constraint ringbaf_" & s.ToString & "_x;"

            Using sw = File.AppendText(FILE_NAME)

                ' This is overwritten on every pass, so it ends holding the last baffle's position
                ' in loop order, which is not necessarily the largest.
                sw.WriteLine("x_ringbaf_max := " & x_ringbaf_arr)
                sw.WriteLine("")

            End Using
            s += 1
        Loop

        ' Closes the braces opened at the start, so each block is a complete host command even
        ' when N is 0.
        cons_adj_ringbaf_out &= "}"
        topo_cl &= "}"
        rtn_post_converg &= "}"

        Using sw = File.AppendText(FILE_NAME)

            ' Per-baffle adjustment runs only when some unfixed vertex lies farther from the axis
            ' than the smallest inner radius.
            sw.WriteLine("cons_adj_ringbaf_overall := {x_min_unfix := min(vertex where not fixed,x);")
            sw.WriteLine("                             if max(vertex where not fixed, y^2+z^2) > rad_inner_min^2 then ")
            sw.WriteLine("                                  {" & cons_adj_ringbaf_out)
            sw.WriteLine("                                  }")
            sw.WriteLine("                            }")

            sw.WriteLine("cons_adj_ringbaf_cl := {" & topo_cl & "}")
            sw.WriteLine("ringbaf_post_converg := {}")
            sw.WriteLine("show_ringbaf := " & show_ringbaf & "}")
            sw.WriteLine("hide_ringbaf := " & hide_ringbaf & "}")
            sw.WriteLine("V 3; " & "u")

        End Using

        objHost.PlugInSendCommand("quietload on") 'QUIET LOAD
        ' The script is read by path with forward slashes, matching the other host commands.
        objHost.PlugInSimpleLoad("read """ & FILE_NAME.Replace("\", "/") & """")
        objHost.PlugInSendCommand("quietload off") 'QUIET LOAD
        objHost.PlugInSendCommand("showq")
        objHost.PlugInSendCommand("quiet off")
        ' The model with baffles is dumped to its own file, so the bare-tank dump stays available
        ' for the next run.
        objHost.PlugInSendCommand("dump """ & fwdPath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_baf.dmp""")

    End Sub

    ''' <summary>
    ''' Copies one row's two box texts into the ByRef outputs only when counter equals that row's
    ''' number. The radio buttons are read on every call, so all baffles share one radius mode and
    ''' one location mode. An output not used by the current mode keeps whatever value it had
    ''' before.
    ''' </summary>
    Private Sub txtbox_getxt(ByVal txtbox1 As System.Windows.Forms.TextBox, ByVal txtbox2 As System.Windows.Forms.TextBox, ByVal tb_ind As Integer, ByVal counter As Integer, ByRef rad_inner As String, ByRef width As String, ByRef ZLoc As String, ByRef eta As String, ByRef Sidx As Integer, ByRef Lidx As Integer)

        If (counter = tb_ind) Then
            If (rbInnerRad.Checked) Then
                rad_inner = txtbox1.Text
                Sidx = 1
            Else
                width = txtbox1.Text
                Sidx = 2
            End If

            If (rbZLoc.Checked) Then
                ZLoc = txtbox2.Text
                Lidx = 1
            Else
                eta = txtbox2.Text
                Lidx = 2
            End If
        End If

    End Sub

End Class
