' Builds a setup of up to twelve solid drops on a substrate from the drop rows of the form. On the
' preview click the host first loads a prebuilt base file. The click handler then recreates two
' text files: the fe file gets each drop's parameters and geometric macros, and the command file
' gets each drop's variables, constraints, zone and refinement commands, then commands that fix
' each drop's own mesh. txtbox_getxt turns one row's text into a base radius, contact angle,
' centre and second angle, and at the end the host reads the command file and dumps the result.
' Changing the drop count shows the first that many rows through textbox_stats.
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click starts again from the prebuilt setup and rewrites both output files from the
    ''' start, so only the drops now counted on the form end up in them.
    ''' </summary>
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        Dim num As Integer
        ' Drop numbers start at 1; num both picks the matching form row and is the suffix of every
        ' generated name, such as SD_radius_2.
        num = 1

        ' These are name prefixes; the loop appends the drop number to each one.
        Dim Sub_SD_v_name, Sub_SD_e_name, Sub_SD_f_name, Sub_SD_radius As String 'the variables to be entered in the fe file
        Dim Sub_SD_X_loc, Sub_SD_Y_loc, Sub_SD_Z_center, Sub_SD_ca As String 'the variables to be entered in the fe file
        Dim SD_v_names, SD_e_names, SD_f_names, SD_X_locs, SD_Y_locs, SD_Z_centers As String
        ' In mass mode ct receives the density; mass, rad, ca, xloc, yloc, zcent and LSDropca are
        ' set by the one txtbox_getxt call whose row index matches num.
        Dim ct, mass, rad, ca, xloc, yloc, zcent, LSDropca As Double
        Dim ringbaf_cons_adj, ringbaf_cl_control_check, cl_zone_control, repeat_ringbaf_toshow, repeat_ringbaf_tohide As String
        Dim SD_cl, SD_cl_re As String

        Sub_SD_v_name = "SD_v_id_"
        Sub_SD_e_name = "SD_e_id_"
        Sub_SD_f_name = "SD_f_id_"
        Sub_SD_radius = "SD_radius_"
        Sub_SD_X_loc = "SD_X_loc_"
        Sub_SD_Y_loc = "SD_Y_loc_"
        Sub_SD_Z_center = "SD_Z_center_"
        Sub_SD_ca = "SD_ca_"
        ringbaf_cons_adj = "{"
        ringbaf_cl_control_check = "{"
        cl_zone_control = "{"
        repeat_ringbaf_toshow = "{"
        repeat_ringbaf_tohide = "{"
        ' SD_cl and SD_cl_re gather command lists as text; a "}" is added after their loops, so
        ' each becomes one sequence of calls inside braces.
        SD_cl = "{"
        SD_cl_re = "{"

        ' The host is told which original file the work is based on, then loads that prebuilt base
        ' geometry; the generated files add to it.
        objHost.PlugInPassOriginalFileName(fwdPath & "prebuilt/solid_liquid_drops/initial_setup.fe")
        objHost.PlugInSimpleLoad("load """ & fwdPath & "prebuilt/solid_liquid_drops/initial_setup.fe""")

        ' CreateText truncates any earlier fe file, so the per-drop AppendText calls below start
        ' from this short header.
        Using swfe As IO.StreamWriter = IO.File.CreateText(FE_FILE_NAME)
            swfe.WriteLine("keep_macros")
            swfe.WriteLine("keep_originals")
            swfe.WriteLine("SPRING_CONSTANT 1")
            swfe.WriteLine("")
        End Using

        ' The command file is also truncated here, and every later block reopens it with
        ' AppendText, so this step must run first.
        Using sw1 = IO.File.CreateText(FILE_NAME)
            ' Both arrays take their size from the drop count, e.g. "define SD_Dia_array real[3]"
            ' for three drops.
            sw1.WriteLine("define " & "SD_Dia_array real[" & NumUpDownSD.Text & "]")
            sw1.WriteLine("define " & "SD_CA_array real[" & NumUpDownSD.Text & "]")
            sw1.WriteLine("{define constraint substrate formula z = 0;}")
            sw1.WriteLine("{define constraint substrate_up nonnegative formula z = 0;}")
            ' lr holds the length of the longest unfixed edge at the moment the file is read.
            sw1.WriteLine("lr         := max(edge where not fixed, length)  ")
            sw1.WriteLine("")
        End Using


        ' define substrate contact line as a structure
        SD_cl_re = SD_cl_re & " substrate_cl_re; "

        ' The loop runs once per drop, for num = 1 up to the count. Convert.ToInt16 throws on text
        ' that is not a whole number. A count of 0 skips the loop, so only the closing commands
        ' are written.
        While num <> Convert.ToInt16(NumUpDownSD.Text) + 1


            'Solid drop
            txtbox_getxt(tbSDDensity,
                         tbDropSize_1,
                         tbDropCA_1,
                         tbDropXLoc_1,
                         tbDropYLoc_1,
                         tbLSDropCA_1,
                         1,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)


            ' Each of the twelve calls passes its own row's boxes and row index. Only the call
            ' whose index equals num sets the outputs, so together they look up row num. Row
            ' indices run from 1 to 12, so a drop number above 12 matches no call.
            txtbox_getxt(tbSDDensity,
                         tbDropSize_2,
                         tbDropCA_2,
                         tbDropXLoc_2,
                         tbDropYLoc_2,
                         tbLSDropCA_2,
                         2,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)

            txtbox_getxt(tbSDDensity,
                         tbDropSize_3,
                         tbDropCA_3,
                         tbDropXLoc_3,
                         tbDropYLoc_3,
                         tbLSDropCA_3,
                         3,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            txtbox_getxt(tbSDDensity,
                         tbDropSize_4,
                         tbDropCA_4,
                         tbDropXLoc_4,
                         tbDropYLoc_4,
                         tbLSDropCA_4,
                         4,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            txtbox_getxt(tbSDDensity,
                         tbDropSize_5,
                         tbDropCA_5,
                         tbDropXLoc_5,
                         tbDropYLoc_5,
                         tbLSDropCA_5,
                         5,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            txtbox_getxt(tbSDDensity,
                         tbDropSize_6,
                         tbDropCA_6,
                         tbDropXLoc_6,
                         tbDropYLoc_6,
                         tbLSDropCA_6,
                         6,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            txtbox_getxt(tbSDDensity,
                         tbDropSize_7,
                         tbDropCA_7,
                         tbDropXLoc_7,
                         tbDropYLoc_7,
                         tbLSDropCA_7,
                         7,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            txtbox_getxt(tbSDDensity,
                         tbDropSize_8,
                         tbDropCA_8,
                         tbDropXLoc_8,
                         tbDropYLoc_8,
                         tbLSDropCA_8,
                         8,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            txtbox_getxt(tbSDDensity,
                         tbDropSize_9,
                         tbDropCA_9,
                         tbDropXLoc_9,
                         tbDropYLoc_9,
                         tbLSDropCA_9,
                         9,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            txtbox_getxt(tbSDDensity,
                         tbDropSize_10,
                         tbDropCA_10,
                         tbDropXLoc_10,
                         tbDropYLoc_10,
                         tbLSDropCA_10,
                         10,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            txtbox_getxt(tbSDDensity,
                         tbDropSize_11,
                         tbDropCA_11,
                         tbDropXLoc_11,
                         tbDropYLoc_11,
                         tbLSDropCA_11,
                         11,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            txtbox_getxt(tbSDDensity,
                         tbDropSize_12,
                         tbDropCA_12,
                         tbDropXLoc_12,
                         tbDropYLoc_12,
                         tbLSDropCA_12,
                         12,
                         num,
                         ct,
                         mass,
                         rad,
                         ca,
                         xloc,
                         yloc,
                         zcent,
                         LSDropca)
            ' These are the per-drop names; for num = 2 they are SD_v_id_2, SD_radius_2, SD_ca_2
            ' and so on.
            SD_v_names = Sub_SD_v_name & num.ToString
            SD_e_names = Sub_SD_e_name & num.ToString
            SD_f_names = Sub_SD_f_name & num.ToString
            SD_radiuss = Sub_SD_radius & num.ToString
            SD_X_locs = Sub_SD_X_loc & num.ToString
            SD_Y_locs = Sub_SD_Y_loc & num.ToString
            SD_Z_centers = Sub_SD_Z_center & num.ToString
            SD_cas = Sub_SD_ca & num.ToString

            ' This fe file block holds the drop's parameter values, followed by macros built on
            ' them.
            Using sa1 = IO.File.AppendText(FE_FILE_NAME)
                sa1.WriteLine("parameter " & SD_radiuss & " = " & rad.ToString)
                sa1.WriteLine("parameter " & SD_X_locs & " = " & xloc.ToString)
                sa1.WriteLine("parameter " & SD_Y_locs & " = " & yloc.ToString)
                sa1.WriteLine("parameter " & SD_Z_centers & " = " & zcent.ToString)
                ' The fe file stores the contact angle in radians. The command file below keeps it
                ' in degrees and converts with "* pi / 180.0" each time it is used, so the two
                ' forms must not be mixed.
                sa1.WriteLine("parameter " & SD_cas & " = " & ca.ToString & "*pi/180")
                sa1.WriteLine("parameter LSDrop_ca_" & num.ToString & " = " & LSDropca.ToString)
                sa1.WriteLine("")
                ' SD_R_N is the radius of the sphere that meets the substrate along the base
                ' circle at the contact angle. A base radius of 1 at 60 degrees gives 1/sin 60 =
                ' 1.1547.
                sa1.WriteLine("#define SD_R_" & num.ToString & " (" & SD_radiuss & "/sin(" & SD_cas & "))")
                ' z_SD_N is the depth of the sphere's centre below z = 0, found by Pythagoras. For
                ' the example above, sqrt(1.1547^2 - 1^2) = 0.577, so the value is -0.577.
                sa1.WriteLine("#define z_SD_" & num.ToString & " (-sqrt(SD_R_" & num.ToString & "^2 - " & SD_radiuss & "^2))")
                ' xy_N solves the sphere equation at z = 0 for the current y and takes the root on
                ' the side of smaller x; the two ang macros below are atan2 angles that use it.
                sa1.WriteLine("#define xy_" & num.ToString & " " & SD_X_locs & " - sqrt(SD_R_" & num.ToString & "^2 - (y-" & SD_Y_locs & ")^2 - z_SD_" & num.ToString & "^2)")
                sa1.WriteLine("#define ang_" & num.ToString & "_1 atan2(-z_SD_" & num.ToString & ", xy_" & num.ToString & ")")
                sa1.WriteLine("#define ang_" & num.ToString & "_2 atan2(z - z_SD_" & num.ToString & ", xy_" & num.ToString & ")")
                sa1.WriteLine("")
                ' estuff_N multiplies the sphere radius by the difference of the two angles, which
                ' is the form of an arc length on a circle of radius SD_R_N.
                sa1.WriteLine("#define estuff_" & num.ToString & " SD_R_" & num.ToString & "*(ang_" & num.ToString & "_2 - ang_" & num.ToString & "_1)")
            End Using

            ' This command file block for drop num holds its variables, index arrays, volume and
            ' constraints.
            Using sw = IO.File.AppendText(FILE_NAME)
                ' These assignments repeat the fe parameters as variables, but here SD_ca_N stays
                ' in degrees.
                sw.WriteLine(SD_radiuss & " := " & rad.ToString)
                sw.WriteLine(SD_X_locs & " := " & xloc.ToString)
                sw.WriteLine(SD_Y_locs & " := " & yloc.ToString)
                sw.WriteLine(SD_Z_centers & " := " & zcent.ToString)
                sw.WriteLine(SD_cas & " := " & ca.ToString)
                sw.WriteLine("LSDrop_ca_" & num.ToString & " := " & LSDropca.ToString)
                ' These index arrays have 5, 8 and 4 entries, and their names are passed to
                ' preb_solid_drop below.
                sw.WriteLine("define " & SD_v_names & " integer[5]")
                sw.WriteLine("define " & SD_e_names & " integer[8]")
                sw.WriteLine("define " & SD_f_names & " integer[4]")
                ' This is the volume of a spherical cap, pi/6*h*(3a^2 + h^2), with base radius a
                ' and height h = z centre + sphere radius. A base radius of 1 at 90 degrees gives
                ' h = 1 and pi/6*4 = 2.094, the same figure as the mass example in txtbox_getxt.
                sw.WriteLine("SD_vol_" & num.ToString & " := pi/6*(" & SD_Z_centers & " + " & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0))*(3*" & SD_radiuss & "^2 + (" & SD_Z_centers & " + " & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0))^2)")
                ' x_min_unfix and x_max_unfix give the x range of the unfixed vertices when the
                ' file is read.
                sw.WriteLine("x_min_unfix := min(vertex where not fixed,x)")
                sw.WriteLine("x_max_unfix := max(vertex where not fixed,x)")
                ' These per-drop counters and flags start at 0 or 1 for each drop.
                sw.WriteLine("cl_v_count_rb" & num.ToString & ":=0")
                sw.WriteLine("cons_adj_ringbaf_idx_" & num.ToString & ":=1")
                sw.WriteLine("do_topo_cl_idx_" & num.ToString & ":=0")
                ' This line is written once per drop, so substrate_cl is defined again each time,
                ' and its e2 term uses the current drop's contact angle.
                sw.WriteLine("{define constraint substrate_cl formula z = 0")
                sw.WriteLine("energy: /* to avoid scanning in SE-FIT */")
                sw.WriteLine("e1: 0")
                sw.WriteLine("e2: -cos(" & SD_cas & "* pi / 180.0)*x")
                sw.WriteLine("e3: 0;}")
                ' junc_substrate_SD_N is the vertical cylinder through the drop's base circle, of
                ' radius SD_radius_N.
                sw.WriteLine("{define constraint junc_substrate_SD_" & num.ToString & " formula (x- " & SD_X_locs & ")^2 + (y-" & SD_Y_locs & ")^2 = " & SD_radiuss & "^2;}")
                ' solid_drop_N is the drop's sphere, of radius base/sin(angle) around (X, Y, Z
                ' centre), written as an equation for z.
                sw.WriteLine("{define constraint solid_drop_" & num.ToString & " formula (z -" & SD_Z_centers & ")^2 = (" & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0))^2 - (x - " & SD_X_locs & ")^2 - (y -" & SD_Y_locs & ")^2 ;}")
                ' The _out variant is a one-sided nonnegative form of the same sphere;
                ' solid_drop_zone_N attaches it to nearby contact-line vertices.
                sw.WriteLine("{define constraint solid_drop_" & num.ToString & "_out nonnegative formula ((x-" & SD_X_locs & ")^2 + (y-" & SD_Y_locs & ")^2 + (z-" & SD_Z_centers & ")^2 = (" & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0))^2);}")
                sw.WriteLine("/* _cc is for edges oriented in counter-clockwise direction */")
                ' The _cc and _c constraints use the same sphere but carry energy and content
                ' integrals of opposite sign, so each edge uses the one that matches its
                ' orientation. Their energy weight comes from LSDrop_ca_N, not from the drop's own
                ' contact angle.
                sw.WriteLine("{define constraint solid_drop_" & num.ToString & "_cl_cc convex formula sqrt((x- " & SD_X_locs & ")^2 + (y-" & SD_Y_locs & ")^2 + (z-" & SD_Z_centers & ")^2) = " & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0)")
                sw.WriteLine("energy: /* to avoid scanning in SE-FIT */ ")
                sw.WriteLine("e1: 0")
                sw.WriteLine("e2: -cos(LSDrop_ca_" & num.ToString & "* pi / 180.0)*(-" & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0)*atan((-x+" & SD_X_locs & ")/(z-" & SD_Z_centers & ")))")
                sw.WriteLine("e3: 0 " & vbTab & vbTab)
                sw.WriteLine("content:" & vbTab & vbTab)
                sw.WriteLine("c1: 0" & vbTab & vbTab & vbTab)
                ' This is the c2 content integrand against the sphere; the _c constraint below
                ' uses its negation.
                sw.WriteLine("c2: -(" & SD_Z_centers & "*x + (x-" & SD_X_locs & ")*(z-" & SD_Z_centers & ")/2- 1/2*((" & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0))^2-(y-" & SD_Y_locs & ")^2)*atan((-x +" & SD_X_locs & ")/(z-" & SD_Z_centers & ")))")
                sw.WriteLine("c3: 0; }" & vbTab & vbTab)
                sw.WriteLine("/* _c is for edges oriented in clockwise direction */")
                sw.WriteLine("{define constraint solid_drop_" & num.ToString & "_cl_c convex formula sqrt((x- " & SD_X_locs & ")^2 + (y-" & SD_Y_locs & ")^2 + (z-" & SD_Z_centers & ")^2) = " & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0)")
                sw.WriteLine("energy: /* to avoid scanning in SE-FIT */ ")
                sw.WriteLine("e1: 0")
                sw.WriteLine("e2: cos(LSDrop_ca_" & num.ToString & "* pi / 180.0)*(-" & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0)*atan((-x+" & SD_X_locs & ")/(z-" & SD_Z_centers & ")))")
                sw.WriteLine("e3: 0 " & vbTab & vbTab)
                sw.WriteLine("content:" & vbTab & vbTab)
                sw.WriteLine("c1: 0" & vbTab & vbTab & vbTab)
                sw.WriteLine("c2: (" & SD_Z_centers & "*x + (x-" & SD_X_locs & ")*(z-" & SD_Z_centers & ")/2- 1/2*((" & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0))^2-(y-" & SD_Y_locs & ")^2)*atan((-x +" & SD_X_locs & ")/(z-" & SD_Z_centers & ")))")
                sw.WriteLine("c3: 0; }" & vbTab & vbTab)
                sw.WriteLine("")
            End Using

            Using sw = IO.File.AppendText(FILE_NAME)

            End Using

            ' define solid drops as a structure


            preb_solid_drop(SD_v_names, SD_e_names, SD_f_names, SD_X_locs, SD_Y_locs, SD_Z_centers, num)


            ringbaf_cons_adj = ringbaf_cons_adj & "cons_adj_ringbaf_" & num.ToString & "a; if cons_adj_ringbaf_idx_" & num.ToString & "==1 then  {cons_adj_ringbaf_" & num.ToString & "};"
            ringbaf_cl_control_check = ringbaf_cl_control_check & "cl_v_check_" & num.ToString & "; topo_cl_" & num.ToString & "; cons_adj_ringbaf_idx_" & num.ToString & ":= 0 "
            cl_zone_control = cl_zone_control & "; cl_v_check_" & num.ToString & "; cl_zone_" & num.ToString & ";"
            repeat_ringbaf_toshow = repeat_ringbaf_toshow & "set facet color blue where fixed && on_constraint ringbaf_" & num.ToString & "_x;"
            repeat_ringbaf_tohide = repeat_ringbaf_tohide & "set facet color clear where fixed && on_constraint ringbaf_" & num.ToString & "_x;"

            Using sw = IO.File.AppendText(FILE_NAME)
                ' solid_drop_zone_N moves unfixed contact-line vertices within 1.25 base radii of
                ' the drop's axis onto the _out sphere, unless they already lie on the drop
                ' sphere. With base radius 1 at (0, 0), a vertex at (1.2, 0) qualifies and one at
                ' (1.3, 0) does not.
                sw.WriteLine("solid_drop_zone_" & num.ToString & ":= {foreach vertex vv where not fixed and on_constraint substrate_cl do ")
                sw.WriteLine("                                              {if sqrt((vv.x - " & SD_X_locs & " )^2 + (vv.y-" & SD_Y_locs & ")^2) < 1.25* " & SD_radiuss & " then")
                sw.WriteLine("                                                  {if vv.on_constraint solid_drop_" & num.ToString & " == 0 then")
                sw.WriteLine("                                                      {set vv constraint solid_drop_" & num.ToString & "_out")
                sw.WriteLine("                                                      }")
                sw.WriteLine("                                                  }")
                sw.WriteLine("                                              }")
                sw.WriteLine("                                            }")
                ' The threshold is set when this line is read, from the longest unfixed edge at
                ' that point, and the refinement loops below compare against that stored value.
                sw.WriteLine("length_threshold := max(edge where not fixed, length)")
                ' drop_cl_re_N refines the drop's long unfixed edges until none is longer than
                ' half the threshold. The threshold stays fixed while each refine pass shortens
                ' the edges, so the count can fall to zero.
                sw.WriteLine("drop_cl_re_" & num.ToString & ":= {edge_lr_count := count(edge where not fixed && on_constraint solid_drop_" & num.ToString & " and length > length_threshold/2, id);")

                sw.WriteLine("                      while (edge_lr_count > 0) do")
                sw.WriteLine("                          {refine edge where not fixed && on_constraint solid_drop_" & num.ToString & " and length > length_threshold/2;")
                sw.WriteLine("                           edge_lr_count := count(edge where not fixed && on_constraint solid_drop_" & num.ToString & " and length > length_threshold/2, id);")
                sw.WriteLine("                          } ")
                sw.WriteLine("                   }")
            End Using

            ' After two drops, for example, SD_cl reads "{solid_drop_zone_1;solid_drop_zone_2;".
            SD_cl = SD_cl & "solid_drop_zone_" & num.ToString & ";"
            ' The increment must stay last, because every name built in this pass uses the current
            ' num.
            num = num + 1

        End While


        ' This closes the brace list opened at the top.
        SD_cl = SD_cl & "}"
        ringbaf_cons_adj = ringbaf_cons_adj & "}"
        ringbaf_cl_control_check = ringbaf_cl_control_check & "}"
        cl_zone_control = cl_zone_control & "}"

        ' solid_drop_zone_all runs each drop's zone command in drop order.
        Using sw = IO.File.AppendText(FILE_NAME)
            sw.WriteLine("solid_drop_zone_all := " & SD_cl)
            ' These names are defined as empty commands.
            sw.WriteLine("cons_adj_ringbaf_overall := {" & "}")
            sw.WriteLine("cons_adj_ringbaf_cl := {" & "}")
            sw.WriteLine("ringbaf_post_converg := {" & "}")
            sw.WriteLine("show_ringbaf := {" & "}")
            sw.WriteLine("hide_ringbaf := {" & "}")
            sw.WriteLine("r 4")
            sw.WriteLine("s")
            sw.WriteLine("R")
            sw.WriteLine("10r5d")
            sw.WriteLine("q")

        End Using

        ' This second pass over the drops comes after the zone and refinement block and turns each
        ' drop's sphere geometry into fixed parts.
        num = 1
        ' The count is read from the control again, with the same test as the first loop.
        While num <> Convert.ToInt16(NumUpDownSD.Text) + 1

            Using sw = IO.File.AppendText(FILE_NAME)
                ' Everything on solid_drop_N is fixed: edges are bare and never refined, and
                ' facets carry no content and zero tension, so the drop body adds no surface
                ' energy or volume.
                sw.WriteLine("set vertex where on_constraint solid_drop_" & num.ToString & " fixed")
                sw.WriteLine("set edge where on_constraint solid_drop_" & num.ToString & " color -1")
                sw.WriteLine("set edge where on_constraint solid_drop_" & num.ToString & " bare")
                sw.WriteLine("set edge where on_constraint solid_drop_" & num.ToString & " no_refine")
                sw.WriteLine("set edge where on_constraint solid_drop_" & num.ToString & " fixed")
                sw.WriteLine("set facet where on_constraint solid_drop_" & num.ToString & " fixed")
                sw.WriteLine("set facet where on_constraint solid_drop_" & num.ToString & " noncontent")
                sw.WriteLine("set facet where on_constraint solid_drop_" & num.ToString & " tension 0")
            End Using

            ' Each drop's refinement is added to the list that starts with substrate_cl_re; for
            ' two drops, once closed, it reads "{ substrate_cl_re;  drop_cl_re_1;  drop_cl_re_2;
            ' }".
            SD_cl_re = SD_cl_re & " drop_cl_re_" & num.ToString & "; "

            num = num + 1

        End While

        Using sw = IO.File.AppendText(FILE_NAME)

            ' substrate_cl_re runs the same halving loop on unfixed edges that lie on
            ' substrate_cl.
            sw.WriteLine("substrate_cl_re := {edge_lr_count := count(edge where not fixed && on_constraint substrate_cl and length > length_threshold/2, id);")

            sw.WriteLine("                      while (edge_lr_count > 0) do")
            sw.WriteLine("                          {refine edge where not fixed && on_constraint substrate_cl and length > length_threshold/2;")
            sw.WriteLine("                           edge_lr_count := count(edge where not fixed && on_constraint substrate_cl and length > length_threshold/2, id);")
            sw.WriteLine("                          } ")
            sw.WriteLine("                   }")

        End Using

        SD_cl_re = SD_cl_re & "}"

        Using sw = IO.File.AppendText(FILE_NAME)
            ' drop_cl_re runs the substrate refinement first, then each drop's refinement in drop
            ' order.
            sw.WriteLine("drop_cl_re := " & SD_cl_re)
        End Using

        ' The host reads the command file only after all blocks have been appended and closed;
        ' backslashes in the quoted path become forward slashes.
        objHost.PlugInSimpleLoad("read """ & FILE_NAME.Replace("\", "/") & """")
        objHost.PlugInSendCommand("showq")
        ' The state after loading is dumped to work/solid_drops.dmp under fwdPath.
        objHost.PlugInSendCommand("dump """ & fwdPath & "work/solid_drops.dmp" & """")

    End Sub

    ''' <summary>
    ''' When tb_ind equals counter, this reads one row and returns the base radius, the contact
    ''' angle in degrees, the centre and the second angle through the ByRef arguments. For any other
    ''' counter, every output keeps the value it had.
    ''' </summary>
    Private Sub txtbox_getxt(ByVal tbSDDensity As TextBox,
                             ByVal tbDropSize As TextBox,
                             ByVal tbDropCA As TextBox,
                             ByVal tbDropXLoc As TextBox,
                             ByVal tbDropYLoc As TextBox,
                             ByVal tbLSDropCA As TextBox,
                             ByVal tb_ind As Integer,
                             ByVal counter As Integer,
                             ByRef density As Double,
                             ByRef mass As Double,
                             ByRef rad As Double,
                             ByRef ca As Double,
                             ByRef xloc As Double,
                             ByRef yloc As Double,
                             ByRef zcent As Double,
                             ByRef LSDropca As Double)
        ' The z centre -rad/tan(ca) places the sphere so that it crosses z = 0 along the base
        ' circle. Radius 1 at 60 degrees gives -0.577, and 90 degrees gives about 0. Above 90
        ' degrees the centre lies above the substrate: 120 degrees gives +0.577.
        If counter = tb_ind Then

            ca = Convert.ToDouble(tbDropCA.Text)
            xloc = Convert.ToDouble(tbDropXLoc.Text)
            yloc = Convert.ToDouble(tbDropYLoc.Text)
            LSDropca = Convert.ToDouble(tbLSDropCA.Text)
            ' In mass mode the size box holds a mass; otherwise it holds the base diameter.
            If rbSDMass.Checked Then
                density = Convert.ToDouble(tbSDDensity.Text)
                ' In mass mode the sphere radius r solves mass/density = (pi/3)*r^3*(1-cos ca)^2*(2+cos
                ' ca), and the base radius is r*sin(ca). With ca = 90 and density 1, a mass of 2.0944
                ' gives 1, a hemisphere. When ca = 0 the denominator is zero.
                mass = Convert.ToDouble(tbDropSize.Text)
                'output : radius
                rad = (3 * mass / density / Math.PI / Math.Pow(1 - Math.Cos(ca * Math.PI / 180), 2) / (2 + Math.Cos(ca * Math.PI / 180))) ^ (1 / 3) * Math.Sin(ca * Math.PI / 180)

            Else
                ' In diameter mode, a size of 2 gives a base radius of 1.
                rad = Convert.ToDouble(tbDropSize.Text) * 0.5
            End If
            'output : z center
            zcent = -rad / Math.Tan(ca * Math.PI / 180.0)

        End If

    End Sub

    ''' <summary>
    ''' This runs on each change of the count, showing the first num rows and hiding the rest.
    ''' </summary>
    Private Sub tbNumberSolidDrop_TextChanged(sender As Object, e As EventArgs) Handles NumUpDownSD.TextChanged
        Dim num As Int16
        ' Text that is not a whole number in Int16 range leaves the rows as they are.
        If Not Int16.TryParse(NumUpDownSD.Text, num) Then Return
        ' The last argument is the row index counted from 0. For num = 3, rows 1 to 3 are shown
        ' and rows 4 to 12 are hidden; a count of 0 or less hides every row.
        textbox_stats(labSolidDrop_1, tbDropSize_1, tbDropCA_1, tbDropXLoc_1, tbDropYLoc_1, tbLSDropCA_1, num, 0)
        textbox_stats(labSolidDrop_2, tbDropSize_2, tbDropCA_2, tbDropXLoc_2, tbDropYLoc_2, tbLSDropCA_2, num, 1)
        textbox_stats(labSolidDrop_3, tbDropSize_3, tbDropCA_3, tbDropXLoc_3, tbDropYLoc_3, tbLSDropCA_3, num, 2)
        textbox_stats(labSolidDrop_4, tbDropSize_4, tbDropCA_4, tbDropXLoc_4, tbDropYLoc_4, tbLSDropCA_4, num, 3)
        textbox_stats(labSolidDrop_5, tbDropSize_5, tbDropCA_5, tbDropXLoc_5, tbDropYLoc_5, tbLSDropCA_5, num, 4)
        textbox_stats(labSolidDrop_6, tbDropSize_6, tbDropCA_6, tbDropXLoc_6, tbDropYLoc_6, tbLSDropCA_6, num, 5)
        textbox_stats(labSolidDrop_7, tbDropSize_7, tbDropCA_7, tbDropXLoc_7, tbDropYLoc_7, tbLSDropCA_7, num, 6)
        textbox_stats(labSolidDrop_8, tbDropSize_8, tbDropCA_8, tbDropXLoc_8, tbDropYLoc_8, tbLSDropCA_8, num, 7)
        textbox_stats(labSolidDrop_9, tbDropSize_9, tbDropCA_9, tbDropXLoc_9, tbDropYLoc_9, tbLSDropCA_9, num, 8)
        textbox_stats(labSolidDrop_10, tbDropSize_10, tbDropCA_10, tbDropXLoc_10, tbDropYLoc_10, tbLSDropCA_10, num, 9)
        textbox_stats(labSolidDrop_11, tbDropSize_11, tbDropCA_11, tbDropXLoc_11, tbDropYLoc_11, tbLSDropCA_11, num, 10)
        textbox_stats(labSolidDrop_12, tbDropSize_12, tbDropCA_12, tbDropXLoc_12, tbDropYLoc_12, tbLSDropCA_12, num, 11)
    End Sub

    ''' <summary>
    ''' This gives the label and all five boxes of one row the same visibility, so a row is never
    ''' only partly shown.
    ''' </summary>
    Private Sub textbox_stats(ByVal txtlab As Label, ByVal txtbox1 As TextBox, ByVal txtbox2 As TextBox, ByVal txtbox3 As TextBox, ByVal txtbox4 As TextBox, ByVal txtbox5 As TextBox, ByVal num As Integer, ByVal tb_ind As Integer)
        If num > tb_ind Then
            txtlab.Visible = True
            txtbox1.Visible = True
            txtbox2.Visible = True
            txtbox3.Visible = True
            txtbox4.Visible = True
            txtbox5.Visible = True
        Else
            txtlab.Visible = False
            txtbox1.Visible = False
            txtbox2.Visible = False
            txtbox3.Visible = False
            txtbox4.Visible = False
            txtbox5.Visible = False
        End If
    End Sub
End Class
