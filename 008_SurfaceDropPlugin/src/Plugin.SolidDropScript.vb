' Appends script text to the file named by FILE_NAME that models one solid drop: a fixed, open,
' four-sided pyramid standing on the substrate. It also appends a script procedure that, given one
' contact-line vertex, splits the nearby contact-line edge and attaches it to that drop. counter
' is used as a suffix on every generated name, so several drops can share one script. SD_radiuss
' and SD_cas are read as strings, and FILE_NAME names the output file; none of them is a
' parameter. The text lands in the file in the order the caller makes its calls. A radio-button
' handler shows or hides the density input.
Imports SEFITPlugInAPI
Imports System.IO


Partial Public Class Plugin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one drop's geometry and its landing procedure. Every argument is spliced into the
    ''' output as raw text, so each must already be a valid script expression or name. SD_v_id,
    ''' SD_e_id and SD_f_id name script arrays indexed 1..5, 1..8 and 1..4. SD_X_locs, SD_Y_locs and
    ''' SD_Z_centers give the drop centre. Calling twice with the same counter appends a second copy
    ''' of the same procedure and variable names, and reassigns the arrays.
    ''' </summary>
    Private Sub preb_solid_drop(ByVal SD_v_id As String,
                            ByVal SD_e_id As String,
                            ByVal SD_f_id As String,
                            ByVal SD_X_locs As String,
                            ByVal SD_Y_locs As String,
                            ByVal SD_Z_centers As String,
                            ByVal counter As Integer)

        method_idx = 2

        ' Both branches write the same pyramid and the same search for the contact-line segment.
        ' They differ in the constraints given to the split edges and the new contact-line edges.
        ' They also differ in whether a junction edge and two new facets are added after the
        ' split.
        If method_idx = 1 Then
            Using w As StreamWriter = File.AppendText(FILE_NAME)

                w.WriteLine("")
                w.WriteLine(SD_v_id + "[1] := new_vertex(" + SD_X_locs + " + " + SD_radiuss + "," + SD_Y_locs + ", 0)")
                w.WriteLine(SD_v_id + "[2] := new_vertex(" + SD_X_locs + "," + SD_Y_locs + " + " + SD_radiuss + ", 0)")
                w.WriteLine(SD_v_id + "[3] := new_vertex(" + SD_X_locs + " - " + SD_radiuss + "," + SD_Y_locs + ", 0)")
                w.WriteLine(SD_v_id + "[4] := new_vertex(" + SD_X_locs + "," + SD_Y_locs + " - " + SD_radiuss + ", 0)")
                w.WriteLine(SD_v_id + "[5] := new_vertex(" + SD_X_locs + "," + SD_Y_locs + "," + SD_Z_centers + "+ " + SD_radiuss + "/sin(" + SD_cas + "* pi / 180.0))")
                w.WriteLine("")
                w.WriteLine("for (id_ind := 1; id_ind < 6; id_ind+=1) {set vertex[" + SD_v_id + "[id_ind]] fixed}")
                w.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set vertex[" + SD_v_id + "[id_ind]] constraint substrate}")
                w.WriteLine("for (id_ind := 1; id_ind < 6; id_ind+=1) {set vertex[" + SD_v_id + "[id_ind]] constraint solid_drop_" + counter.ToString + "}")
                w.WriteLine("")
                w.WriteLine(SD_e_id + "[1] := new_edge(" + SD_v_id + "[1]," + SD_v_id + "[2])")
                w.WriteLine(SD_e_id + "[2] := new_edge(" + SD_v_id + "[2]," + SD_v_id + "[3])")
                w.WriteLine(SD_e_id + "[3] := new_edge(" + SD_v_id + "[3]," + SD_v_id + "[4])")
                w.WriteLine(SD_e_id + "[4] := new_edge(" + SD_v_id + "[4]," + SD_v_id + "[1])")
                w.WriteLine(SD_e_id + "[5] := new_edge(" + SD_v_id + "[1]," + SD_v_id + "[5])")
                w.WriteLine(SD_e_id + "[6] := new_edge(" + SD_v_id + "[2]," + SD_v_id + "[5])")
                w.WriteLine(SD_e_id + "[7] := new_edge(" + SD_v_id + "[3]," + SD_v_id + "[5])")
                w.WriteLine(SD_e_id + "[8] := new_edge(" + SD_v_id + "[4]," + SD_v_id + "[5])")
                w.WriteLine("")
                w.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] constraint substrate}")
                w.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] constraint solid_drop_" + counter.ToString + "}")
                w.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] color lightgray}")
                w.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] bare}")
                w.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] noncontent}")
                w.WriteLine("")
                w.WriteLine(SD_f_id + "[1] := new_facet(" + SD_e_id + "[1]," + SD_e_id + "[6],-" + SD_e_id + "[5])")
                w.WriteLine(SD_f_id + "[2] := new_facet(" + SD_e_id + "[2]," + SD_e_id + "[7],-" + SD_e_id + "[6])")
                w.WriteLine(SD_f_id + "[3] := new_facet(" + SD_e_id + "[3]," + SD_e_id + "[8],-" + SD_e_id + "[7])")
                w.WriteLine(SD_f_id + "[4] := new_facet(" + SD_e_id + "[4]," + SD_e_id + "[5],-" + SD_e_id + "[8])")
                w.WriteLine("")
                w.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set facet[" + SD_f_id + "[id_ind]] constraint solid_drop_" + counter.ToString + ";")
                w.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] tension 0;")
                w.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] noncontent;")
                w.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] color lightmagenta}")

                w.WriteLine("")
                w.WriteLine("landing_drop_" & counter.ToString + "_idx := 1")
                w.WriteLine("procedure landing_drop_" & counter.ToString + " ( integer vid_1 ) ")
                w.WriteLine("                      {/*identify the neighbouring vertices, vid_0 and vid_2, of vid_1 that are also on the substrate */ ")
                w.WriteLine(vbTab & vbTab & "                 foreach vertex[vid_1].edge ee where on_constraint substrate_cl do                              ")
                w.WriteLine(vbTab & vbTab & vbTab & "                {eid := ee.id;                                                                              ")
                w.WriteLine(vbTab & vbTab & vbTab & "                 if edge[eid].vertex[2].id == vid_1 then                                                    ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                {eid_01 := eid;                                                                         ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                 vid_0 := edge[eid].vertex[1].id;                                                       ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                };                                                                                      ")
                w.WriteLine(vbTab & vbTab & vbTab & "                 if edge[eid].vertex[1].id == vid_1 then                                                    ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                {eid_12 := eid;                                                                         ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                 vid_2 := edge[eid].vertex[2].id;                                                       ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                }                                                                                       ")
                w.WriteLine(vbTab & vbTab & vbTab & "                };                                                                                          ")
                w.WriteLine("                          /* identify the vertex which is closer to the solid drop */                                 ")
                w.WriteLine(vbTab & vbTab & "                    quant_0 := sqrt((vertex[vid_0].x-SD_X_loc_" + counter.ToString + ")^2+(vertex[vid_0].y-SD_Y_loc_" + counter.ToString + ")^2);")
                w.WriteLine(vbTab & vbTab & "                    quant_2 := sqrt((vertex[vid_2].x-SD_X_loc_" + counter.ToString + ")^2+(vertex[vid_2].y-SD_Y_loc_" + counter.ToString + ")^2);")
                w.WriteLine("                          if quant_0 > quant_2 Then                                                                   ")
                w.WriteLine(vbTab & vbTab & vbTab & "                    {vid_0 := vid_1;                                                                        ")
                w.WriteLine(vbTab & vbTab & vbTab & "                     vid_1 := vid_2;                                                                        ")
                w.WriteLine(vbTab & vbTab & vbTab & "                     eid_01 := eid_12                                                                       ")
                w.WriteLine(vbTab & vbTab & vbTab & "                    };                                                                                      ")
                w.WriteLine(vbTab & vbTab & "                    unset vertex[vid_0] constraint solid_drop_" + counter.ToString + "_out;                     ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_0] constraint solid_drop_" + counter.ToString + ";                           ")
                w.WriteLine(vbTab & vbTab & "                    unset vertex[vid_1] constraint solid_drop_" + counter.ToString + "_out;                     ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_1] constraint solid_drop_" + counter.ToString + ";                           ")
                w.WriteLine("                          /* transfer the edges to the solid drop surface */                                          ")
                w.WriteLine(vbTab & vbTab & "                    refine edge[eid_01];                                                                        ")
                w.WriteLine(vbTab & vbTab & "                    vid_m := max(vertex, id);                                                                   ")
                w.WriteLine(vbTab & vbTab & "                    unset vertex[vid_m] constraint solid_drop_" + counter.ToString + "_out;                     ")
                w.WriteLine(vbTab & vbTab & "                    unset vertex[vid_m] constraint substrate_cl;                                                ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m] constraint solid_drop_" + counter.ToString + ";                           ")
                w.WriteLine("                          set vertex[vid_m] constraint substrate_up;                                                  ")
                w.WriteLine(vbTab & vbTab & "                    eid_0m := eid_01;                                                                           ")
                w.WriteLine(vbTab & vbTab & "                    /* the edge with the maximum id is the one off the substrate from the middle vertex */      ")
                w.WriteLine(vbTab & vbTab & "                    eid_m1 := max(edge,id)-1;                                                                   ")
                w.WriteLine(vbTab & vbTab & "                    unset edge[eid_0m] constraint solid_drop_" + counter.ToString + "_out;                      ")
                w.WriteLine(vbTab & vbTab & "                    unset edge[eid_0m] constraint substrate_cl;                                                 ")
                ' In this variant the two halves of the split edge move to solid_drop_N_cl_cc
                ' instead of plain solid_drop_N.
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_0m] constraint solid_drop_" + counter.ToString + "_cl_cc;                      ")
                w.WriteLine(vbTab & vbTab & "                    unset edge[eid_m1] constraint solid_drop_" + counter.ToString + "_out;                      ")
                w.WriteLine(vbTab & vbTab & "                    unset edge[eid_m1] constraint substrate_cl;                                                 ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_m1] constraint solid_drop_" + counter.ToString + "_cl_cc;                      ")
                w.WriteLine("                          set edge[eid_m1] constraint substrate_up;                                                   ")
                w.WriteLine("                          /* create a new vertex */                                                                   ")
                w.WriteLine(vbTab & vbTab & "                    vid_m_dup := new_vertex(vertex[vid_m].x, vertex[vid_m].y, vertex[vid_m].z);                 ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m_dup] constraint solid_drop_" + counter.ToString + ";                       ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m_dup] constraint substrate_cl;                                              ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m].x " + SD_X_locs + " + 0.9*(vertex[vid_m].x-" + SD_X_locs + ");       ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m].y " + SD_Y_locs + " + 0.9*(vertex[vid_m].y-" + SD_Y_locs + ");       ")
                w.WriteLine("                          /* create new edges which will stay at the junction */                                      ")
                w.WriteLine(vbTab & vbTab & "                    eid_0m_dup := new_edge(vid_0, vid_m_dup);                                                   ")
                w.WriteLine(vbTab & vbTab & "                    eid_m1_dup := new_edge(vid_m_dup, vid_1);                                                   ")
                ' Here the new contact-line edges get solid_drop_N_cl_c rather than solid_drop_N.
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_0m_dup] constraint solid_drop_" + counter.ToString + "_cl_c;                   ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_0m_dup] constraint substrate_cl;                                               ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_0m_dup] color red;                                               ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_m1_dup] constraint solid_drop_" + counter.ToString + "_cl_c;                   ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_m1_dup] constraint substrate_cl;                                        ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_m1_dup] color red;                                               ")
                ' This variant's procedure ends after the red contact-line edges. It adds no edge
                ' between the duplicate and the moved midpoint, and no facets.
                w.WriteLine(vbTab & "                     }                                                                                              ")
            End Using
        ElseIf method_idx = 2 Then
            ' File.AppendText creates the file if it is missing and otherwise adds to its end.
            ' Disposing the writer at End Using flushes and closes it, so each call's text is
            ' complete on disk before the method returns.
            Using w As StreamWriter = File.AppendText(FILE_NAME)

                w.WriteLine("")
                ' The four base vertices sit at distance SD_radiuss from the centre along +x, +y,
                ' -x and -y at z = 0. This forms a square inscribed in that circle. The text is
                ' concatenated, not evaluated: with X = "2" and radius "0.5", vertex 1 is written
                ' as "2 + 0.5".
                w.WriteLine(SD_v_id + "[1] := new_vertex(" + SD_X_locs + " + " + SD_radiuss + "," + SD_Y_locs + ", 0)")
                w.WriteLine(SD_v_id + "[2] := new_vertex(" + SD_X_locs + "," + SD_Y_locs + " + " + SD_radiuss + ", 0)")
                w.WriteLine(SD_v_id + "[3] := new_vertex(" + SD_X_locs + " - " + SD_radiuss + "," + SD_Y_locs + ", 0)")
                w.WriteLine(SD_v_id + "[4] := new_vertex(" + SD_X_locs + "," + SD_Y_locs + " - " + SD_radiuss + ", 0)")
                ' The apex rises to Z + r / sin(angle in degrees), with the angle taken from
                ' SD_cas. For example, r = 1 with an angle of 30 gives sin = 0.5 and an apex at Z
                ' + 2. An angle of 90 gives Z + 1.
                w.WriteLine(SD_v_id + "[5] := new_vertex(" + SD_X_locs + "," + SD_Y_locs + "," + SD_Z_centers + "+ " + SD_radiuss + "/sin(" + SD_cas + "* pi / 180.0))")
                w.WriteLine("")
                ' The bound "< 6" covers indices 1 to 5, so all five vertices are fixed. The bound
                ' "< 5" covers only the four base vertices, which are the only ones put on the
                ' substrate. All five are put on solid_drop_N.
                w.WriteLine("for (id_ind := 1; id_ind < 6; id_ind+=1) {set vertex[" + SD_v_id + "[id_ind]] fixed}")
                w.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set vertex[" + SD_v_id + "[id_ind]] constraint substrate}")
                w.WriteLine("for (id_ind := 1; id_ind < 6; id_ind+=1) {set vertex[" + SD_v_id + "[id_ind]] constraint solid_drop_" + counter.ToString + "}")
                w.WriteLine("")
                ' Edges 1 to 4 run around the base as v1→v2→v3→v4→v1. Edges 5 to 8 run from base
                ' vertex k to the apex v5, so edge k+4 always starts at v_k.
                w.WriteLine(SD_e_id + "[1] := new_edge(" + SD_v_id + "[1]," + SD_v_id + "[2])")
                w.WriteLine(SD_e_id + "[2] := new_edge(" + SD_v_id + "[2]," + SD_v_id + "[3])")
                w.WriteLine(SD_e_id + "[3] := new_edge(" + SD_v_id + "[3]," + SD_v_id + "[4])")
                w.WriteLine(SD_e_id + "[4] := new_edge(" + SD_v_id + "[4]," + SD_v_id + "[1])")
                w.WriteLine(SD_e_id + "[5] := new_edge(" + SD_v_id + "[1]," + SD_v_id + "[5])")
                w.WriteLine(SD_e_id + "[6] := new_edge(" + SD_v_id + "[2]," + SD_v_id + "[5])")
                w.WriteLine(SD_e_id + "[7] := new_edge(" + SD_v_id + "[3]," + SD_v_id + "[5])")
                w.WriteLine(SD_e_id + "[8] := new_edge(" + SD_v_id + "[4]," + SD_v_id + "[5])")
                w.WriteLine("")
                ' Only the four base edges lie on the substrate. All eight edges are gray, bare
                ' and noncontent and sit on the drop constraint.
                w.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] constraint substrate}")
                w.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] constraint solid_drop_" + counter.ToString + "}")
                w.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] color lightgray}")
                w.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] bare}")
                w.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" + SD_e_id + "[id_ind]] noncontent}")


                ' Facet k is e_k, then e_(k+5), then e_(k+4) reversed, which traces
                ' v_k→v_(k+1)→v5→v_k. For example, facet 1 is v1→v2 (e1), v2→v5 (e6), v5→v1 (−e5).
                ' Facet 4 wraps around with e4, e5 and −e8. No facet covers the base, so the
                ' pyramid stays open toward the substrate.
                w.WriteLine(SD_f_id + "[1] := new_facet(" + SD_e_id + "[1]," + SD_e_id + "[6],-" + SD_e_id + "[5])")
                w.WriteLine(SD_f_id + "[2] := new_facet(" + SD_e_id + "[2]," + SD_e_id + "[7],-" + SD_e_id + "[6])")
                w.WriteLine(SD_f_id + "[3] := new_facet(" + SD_e_id + "[3]," + SD_e_id + "[8],-" + SD_e_id + "[7])")
                w.WriteLine(SD_f_id + "[4] := new_facet(" + SD_e_id + "[4]," + SD_e_id + "[5],-" + SD_e_id + "[8])")
                w.WriteLine("")
                ' These four WriteLine calls produce one loop body. The brace opened here closes
                ' at the end of the color line, so the four statements must stay together. Surface
                ' tension is set to 0 on all four side facets.
                w.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set facet[" + SD_f_id + "[id_ind]] constraint solid_drop_" + counter.ToString + ";")
                w.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] tension 0;")
                w.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] noncontent;")
                w.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] color lightmagenta}")
                w.WriteLine("")
                ' The counter suffix gives each drop its own procedure name and its own _idx
                ' variable. The _idx variable is set to 1 before the procedure is defined.
                w.WriteLine("landing_drop_" & counter.ToString + "_idx := 1")
                ' The procedure takes one vertex id, vid_1. It works only if vid_1 lies on the
                ' substrate_cl contact line, with substrate_cl edges on both sides.
                w.WriteLine("procedure landing_drop_" & counter.ToString + " ( integer vid_1 ) ")
                w.WriteLine("                      {/*identify the neighbouring vertices, vid_0 and vid_2, of vid_1 that are also on the substrate */ ")
                ' The edges at vid_1 are scanned, keeping only those on substrate_cl. An edge
                ' whose head is vid_1 gives the incoming edge eid_01 and its tail vid_0. An edge
                ' whose tail is vid_1 gives eid_12 and its head vid_2. The result is the ordered
                ' chain vid_0→vid_1→vid_2 along the contact line.
                w.WriteLine(vbTab & vbTab & "                 foreach vertex[vid_1].edge ee where on_constraint substrate_cl do                              ")
                w.WriteLine(vbTab & vbTab & vbTab & "                {eid := ee.id;                                                                              ")
                w.WriteLine(vbTab & vbTab & vbTab & "                 if edge[eid].vertex[2].id == vid_1 then                                                    ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                {eid_01 := eid;                                                                         ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                 vid_0 := edge[eid].vertex[1].id;                                                       ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                };                                                                                      ")
                w.WriteLine(vbTab & vbTab & vbTab & "                 if edge[eid].vertex[1].id == vid_1 then                                                    ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                {eid_12 := eid;                                                                         ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                 vid_2 := edge[eid].vertex[2].id;                                                       ")
                w.WriteLine(vbTab & vbTab & vbTab & vbTab & "                }                                                                                       ")
                w.WriteLine(vbTab & vbTab & vbTab & "                };                                                                                          ")
                w.WriteLine("                          /* identify the vertex which is closer to the solid drop */                                 ")
                ' Distances are measured in the xy plane only, from SD_X_loc_N and SD_Y_loc_N.
                ' These are script variables referenced by name, unlike the SD_X_locs text spliced
                ' into the vertex lines.
                w.WriteLine(vbTab & vbTab & "                    quant_0 := sqrt((vertex[vid_0].x-SD_X_loc_" + counter.ToString + ")^2+(vertex[vid_0].y-SD_Y_loc_" + counter.ToString + ")^2);")
                w.WriteLine(vbTab & vbTab & "                    quant_2 := sqrt((vertex[vid_2].x-SD_X_loc_" + counter.ToString + ")^2+(vertex[vid_2].y-SD_Y_loc_" + counter.ToString + ")^2);")
                ' If vid_0 is farther from the drop than vid_2, the labels shift forward one step.
                ' The segment (vid_0, vid_1) then becomes the old (vid_1, vid_2), and eid_01
                ' becomes eid_12. For example, quant_0 = 2 and quant_2 = 1.5 selects the edge
                ' toward vid_2. A tie keeps the original edge.
                w.WriteLine("                          if quant_0 > quant_2 Then                                                                   ")
                w.WriteLine(vbTab & vbTab & vbTab & "                    {vid_0 := vid_1;                                                                        ")
                w.WriteLine(vbTab & vbTab & vbTab & "                     vid_1 := vid_2;                                                                        ")
                w.WriteLine(vbTab & vbTab & vbTab & "                     eid_01 := eid_12                                                                       ")
                w.WriteLine(vbTab & vbTab & vbTab & "                    };                                                                                      ")
                ' Both ends of the chosen segment leave solid_drop_N_out and join solid_drop_N.
                ' This happens before the split, so the new midpoint starts from endpoints already
                ' on the drop.
                w.WriteLine(vbTab & vbTab & "                    unset vertex[vid_0] constraint solid_drop_" + counter.ToString + "_out;                     ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_0] constraint solid_drop_" + counter.ToString + ";                           ")
                w.WriteLine(vbTab & vbTab & "                    unset vertex[vid_1] constraint solid_drop_" + counter.ToString + "_out;                     ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_1] constraint solid_drop_" + counter.ToString + ";                           ")
                w.WriteLine("                          /* transfer the edges to the solid drop surface */                                          ")
                ' Refining splits eid_01 at a new vertex. The code takes the highest vertex id as
                ' that new midpoint, vid_m.
                w.WriteLine(vbTab & vbTab & "                    refine edge[eid_01];                                                                        ")
                w.WriteLine(vbTab & vbTab & "                    vid_m := max(vertex, id);                                                                   ")
                ' The midpoint leaves the contact line and moves onto substrate_up and the drop
                ' constraint. The contact-line role passes to a duplicate made below.
                w.WriteLine(vbTab & vbTab & "                    unset vertex[vid_m] constraint solid_drop_" + counter.ToString + "_out;                     ")
                w.WriteLine(vbTab & vbTab & "                    unset vertex[vid_m] constraint substrate_cl;                                                ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m] constraint solid_drop_" + counter.ToString + ";                           ")
                w.WriteLine("                          set vertex[vid_m] constraint substrate_up;                                                  ")
                ' Both half-edge ids come from the ids that refine hands out. eid_0m reuses the
                ' original edge id, and eid_m1 is the largest edge id minus one. If refining
                ' numbered its new edges differently, the constraint changes below would land on
                ' the wrong edges.
                w.WriteLine(vbTab & vbTab & "                    eid_0m := eid_01;                                                                           ")
                w.WriteLine(vbTab & vbTab & "                    /* the edge with the maximum id is the one off the substrate from the middle vertex */      ")
                w.WriteLine(vbTab & vbTab & "                    eid_m1 := max(edge,id)-1;                                                                   ")
                ' Each half edge drops solid_drop_N_out and substrate_cl and joins solid_drop_N.
                ' Only eid_m1 is additionally put on substrate_up.
                w.WriteLine(vbTab & vbTab & "                    unset edge[eid_0m] constraint solid_drop_" + counter.ToString + "_out;                      ")
                w.WriteLine(vbTab & vbTab & "                    unset edge[eid_0m] constraint substrate_cl;                                                 ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_0m] constraint solid_drop_" + counter.ToString + ";                            ")
                w.WriteLine(vbTab & vbTab & "                    unset edge[eid_m1] constraint solid_drop_" + counter.ToString + "_out;                      ")
                w.WriteLine(vbTab & vbTab & "                    unset edge[eid_m1] constraint substrate_cl;                                                 ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_m1] constraint solid_drop_" + counter.ToString + ";                            ")
                w.WriteLine("                          set edge[eid_m1] constraint substrate_up;                                                   ")
                w.WriteLine("                          /* create a new vertex */                                                                   ")
                ' The duplicate is created at the midpoint's current position, before the midpoint
                ' moves. This keeps it exactly on the split line, and it stays on substrate_cl and
                ' the drop constraint.
                w.WriteLine(vbTab & vbTab & "                    vid_m_dup := new_vertex(vertex[vid_m].x, vertex[vid_m].y, vertex[vid_m].z);                 ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m_dup] constraint solid_drop_" + counter.ToString + ";                       ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m_dup] constraint substrate_cl;                                              ")
                ' The midpoint's horizontal offset from the drop centre is scaled by 0.9, pulling
                ' it 10% inward; z is unchanged. With centre X = 0, x = 1.0 becomes 0.9 and x = −2
                ' becomes −1.8. The centre text is spliced in twice, so an expression is evaluated
                ' twice.
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m].x " + SD_X_locs + " + 0.9*(vertex[vid_m].x-" + SD_X_locs + ");       ")
                w.WriteLine(vbTab & vbTab & "                    set vertex[vid_m].y " + SD_Y_locs + " + 0.9*(vertex[vid_m].y-" + SD_Y_locs + ");       ")
                w.WriteLine("                          /* create new edges which will stay at the junction */                                      ")
                ' Two red edges vid_0→vid_m_dup→vid_1 replace the split edge along the contact
                ' line. They carry substrate_cl, so the line stays continuous through the
                ' duplicate.
                w.WriteLine(vbTab & vbTab & "                    eid_0m_dup := new_edge(vid_0, vid_m_dup);                                                   ")
                w.WriteLine(vbTab & vbTab & "                    eid_m1_dup := new_edge(vid_m_dup, vid_1);                                                   ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_0m_dup] constraint solid_drop_" + counter.ToString + ";                   ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_0m_dup] constraint substrate_cl;                                               ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_0m_dup] color red;                                               ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_m1_dup] constraint solid_drop_" + counter.ToString + ";                   ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_m1_dup] constraint substrate_cl;                                        ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_m1_dup] color red;                                               ")
                ' This edge links the duplicate on the contact line to the moved midpoint. It
                ' becomes the shared side of the two new facets.
                w.WriteLine(vbTab & vbTab & "                    eid_mm := new_edge(vid_m_dup, vid_m);                                                       ")
                w.WriteLine(vbTab & vbTab & "                    set edge[eid_mm] constraint solid_drop_" + counter.ToString + ";                            ")
                w.WriteLine("                         set edge[eid_mm] constraint substrate_up;                                                  ")
                ' Each facet is a closed triangle. fid_new_1 runs vid_m→vid_0 (−eid_0m),
                ' vid_0→vid_m_dup, then vid_m_dup→vid_m (eid_mm). fid_new_2 runs vid_1→vid_m
                ' (−eid_m1), vid_m→vid_m_dup (−eid_mm), then vid_m_dup→vid_1. A wrong sign on any
                ' edge would break the loop.
                w.WriteLine(vbTab & vbTab & "                    fid_new_1 := new_facet(-eid_0m,  eid_0m_dup, eid_mm);                                       ")
                w.WriteLine(vbTab & vbTab & "                    fid_new_2 := new_facet(-eid_m1, -eid_mm, eid_m1_dup);                                       ")
                ' Both new facets take their front body from the first body of the first facet on
                ' eid_0m. The procedure therefore needs eid_0m to border a facet that belongs to a
                ' body.
                w.WriteLine(vbTab & vbTab & "                    set facet[fid_new_1] frontbody edge[eid_0m].facet[1].body[1].id;                            ")
                ' The tension is −cos(LSDrop_ca_N in degrees). An angle of 90 gives 0, 120 gives
                ' 0.5 and 60 gives −0.5, so angles above 90 yield positive tension.
                w.WriteLine(vbTab & vbTab & "                    set facet[fid_new_1] tension -cos(LSDrop_ca_" + counter.ToString + "* pi / 180.0);          ")
                w.WriteLine(vbTab & vbTab & "                    set facet[fid_new_1] color lightgray ;                           ")
                w.WriteLine(vbTab & vbTab & "                    set facet[fid_new_1] constraint solid_drop_" + counter.ToString + ";                        ")
                w.WriteLine("                          set facet[fid_new_1] constraint substrate_up;                                                  ")
                w.WriteLine(vbTab & vbTab & "                    set facet[fid_new_2] frontbody edge[eid_0m].facet[1].body[1].id;                            ")
                w.WriteLine(vbTab & vbTab & "                    set facet[fid_new_2] tension -cos(LSDrop_ca_" + counter.ToString + "* pi / 180.0);          ")
                w.WriteLine(vbTab & vbTab & "                    set facet[fid_new_2] color lightmagenta ;                           ")
                w.WriteLine(vbTab & vbTab & "                    set facet[fid_new_2] constraint solid_drop_" + counter.ToString + ";                        ")
                w.WriteLine("                          set facet[fid_new_2] constraint substrate_up                                                  ")
                ' This closing brace ends the generated procedure body. The method writes the
                ' definition only and never writes a call to it.
                w.WriteLine(vbTab & "                     }                                                                                              ")
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The density text box and its label are shown only while the mass option is checked. The two
    ''' are always switched together.
    ''' </summary>
    Private Sub rbSDMass_CheckedChanged(sender As Object, e As EventArgs) Handles rbSDMass.CheckedChanged
        If rbSDMass.Checked Then
            tbSDDensity.Visible = True
            labSDDensity.Visible = True
        Else
            tbSDDensity.Visible = False
            labSDDensity.Visible = False
        End If
    End Sub

End Class
