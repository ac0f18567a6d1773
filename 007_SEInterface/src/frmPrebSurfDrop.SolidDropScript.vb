' Appends script text to FILE_NAME that places one solid drop, a fixed four-sided pyramid, on the
' substrate and defines a procedure that moves a liquid contact line onto it. The single method
' builds every line by string concatenation: the string arguments are pasted verbatim into script
' expressions, so the script, not this code, evaluates the arithmetic. Form-level fields
' SD_radiuss, SD_cas, FILE_NAME and method_idx feed the text alongside the parameters. The integer
' counter suffixes every constraint, variable and procedure name, so that several drops can share
' one script.
Imports System.IO
Partial Public Class frmPrebSurfDrop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SD_v_id, SD_e_id and SD_f_id name script arrays, and the text fills indexes 1–5, 1–8 and 1–4
    ''' of them. Each drop therefore needs its own array names, or a later call reassigns the
    ''' earlier drop's ids. The location strings are inserted without surrounding parentheses, so a
    ''' plain number or a single name keeps the arithmetic as written; a compound text such as "1+2"
    ''' would bind with the neighbouring operators. SD_radiuss and SD_cas are read from the form and
    ''' must hold their values before the call.
    ''' </summary>
    Private Sub preb_solid_drop(ByVal SD_v_id As String, _
                                ByVal SD_e_id As String, _
                                ByVal SD_f_id As String, _
                                ByVal SD_X_locs As String, _
                                ByVal SD_Y_locs As String, _
                                ByVal SD_Z_centers As String, _
                                ByVal counter As Integer)

        ' method_idx is a form field overwritten here with 2, so the ElseIf branch is the text
        ' written on every call. The first branch is the variant that uses separate _cl_cc and
        ' _cl_c contact-line constraints and adds no bridging facets.
        method_idx = 2

        If method_idx = 1 Then
            ' File.AppendText creates FILE_NAME if it does not exist and otherwise writes at its
            ' end. The Using block closes the writer, flushing the text before the next call opens
            ' the file again.
            Using sw As StreamWriter = File.AppendText(FILE_NAME)

                sw.WriteLine("")
                ' The four base vertices sit at the ends of two perpendicular diameters of length
                ' 2·SD_radiuss around (X, Y) at z = 0, in counterclockwise order seen from above:
                ' +x, +y, −x, −y. With SD_v_id "vv", X "2", Y "3" and radius "0.5", this line
                ' becomes vv[1] := new_vertex(2 + 0.5,3, 0).
                sw.WriteLine(SD_v_id + "[1] " + _
                             ":= new_vertex(" + SD_X_locs + " + " + SD_radiuss + "," + SD_Y_locs + ", 0)")
                sw.WriteLine(SD_v_id + "[2] " + _
                             ":= new_vertex(" + SD_X_locs + "," + SD_Y_locs + " + " + SD_radiuss + ", 0)")
                sw.WriteLine(SD_v_id + "[3] " + _
                             ":= new_vertex(" + SD_X_locs + " - " + SD_radiuss + "," + SD_Y_locs + ", 0)")
                sw.WriteLine(SD_v_id + "[4] " + _
                             ":= new_vertex(" + SD_X_locs + "," + SD_Y_locs + " - " + SD_radiuss + ", 0)")
                ' The apex stands above the centre at SD_Z_centers + r/sin(SD_cas), with SD_cas
                ' converted from degrees. With Z "0", radius "0.5" and SD_cas "30", sin 30° = 0.5,
                ' which puts the apex at z = 1. An angle of 0 would make the script divide by
                ' zero.
                sw.WriteLine(SD_v_id + "[5] " + _
                             ":= new_vertex(" + SD_X_locs + "," + SD_Y_locs + "," + _
                             SD_Z_centers + _
                             "+ " + SD_radiuss + "/sin(" + SD_cas + "* pi / 180.0))")

                sw.WriteLine("")

                ' The loop bounds are exclusive: < 6 covers ids 1–5 and < 5 covers 1–4. All five
                ' vertices are fixed, only the four base vertices go on substrate, and all five
                ' carry this drop's own solid_drop_<counter> constraint.
                sw.WriteLine("for (id_ind := 1; id_ind < 6; id_ind+=1) {" + _
                         "set vertex[" + SD_v_id + "[id_ind]] fixed}")
                sw.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {" + _
                         "set vertex[" + SD_v_id + "[id_ind]] constraint substrate}")
                sw.WriteLine("for (id_ind := 1; id_ind < 6; id_ind+=1) {" + _
                         "set vertex[" + SD_v_id + "[id_ind]] constraint solid_drop_" + counter.ToString + "}")

                sw.WriteLine("")
                ' Edges 1–4 run head to tail around the base (1→2→3→4→1). Edges 5–8 run from base
                ' vertices 1–4 up to the apex, which lets the facets below chain them into closed
                ' loops.
                sw.WriteLine(SD_e_id + "[1] " + _
                             ":= new_edge(" + SD_v_id + "[1]," + SD_v_id + "[2])")
                sw.WriteLine(SD_e_id + "[2] " + _
                             ":= new_edge(" + SD_v_id + "[2]," + SD_v_id + "[3])")
                sw.WriteLine(SD_e_id + "[3] " + _
                            ":= new_edge(" + SD_v_id + "[3]," + SD_v_id + "[4])")
                sw.WriteLine(SD_e_id + "[4] " + _
                             ":= new_edge(" + SD_v_id + "[4]," + SD_v_id + "[1])")
                sw.WriteLine(SD_e_id + "[5] " + _
                        ":= new_edge(" + SD_v_id + "[1]," + SD_v_id + "[5])")
                sw.WriteLine(SD_e_id + "[6] " + _
                        ":= new_edge(" + SD_v_id + "[2]," + SD_v_id + "[5])")
                sw.WriteLine(SD_e_id + "[7] " + _
                        ":= new_edge(" + SD_v_id + "[3]," + SD_v_id + "[5])")
                sw.WriteLine(SD_e_id + "[8] " + _
                        ":= new_edge(" + SD_v_id + "[4]," + SD_v_id + "[5])")

                sw.WriteLine("")
                ' Only the base loop, edges 1–4, lies on substrate. All eight edges carry the drop
                ' constraint and are marked light gray, bare and noncontent.
                sw.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {" + _
                            "set edge[" + SD_e_id + "[id_ind]] constraint substrate}")
                sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {" + _
                             "set edge[" + SD_e_id + "[id_ind]] constraint solid_drop_" + counter.ToString + "}")

                sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {" + _
                             "set edge[" + SD_e_id + "[id_ind]] color lightgray}")
                sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {" + _
                             "set edge[" + SD_e_id + "[id_ind]] bare}")
                sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {" + _
                             "set edge[" + SD_e_id + "[id_ind]] noncontent}")

                sw.WriteLine("")
                ' Each side face is a closed triangle. Facet 1 follows e1 (v1→v2), e6 (v2→v5) and
                ' −e5 (v5→v1), and the other three rotate the indexes by one. No base facet is
                ' created, so the pyramid is open on the substrate side.
                sw.WriteLine(SD_f_id + "[1] " + _
                            ":= new_facet(" + SD_e_id + "[1]," + SD_e_id + "[6],-" + SD_e_id + "[5])")
                sw.WriteLine(SD_f_id + "[2] " + _
                            ":= new_facet(" + SD_e_id + "[2]," + SD_e_id + "[7],-" + SD_e_id + "[6])")
                sw.WriteLine(SD_f_id + "[3] " + _
                            ":= new_facet(" + SD_e_id + "[3]," + SD_e_id + "[8],-" + SD_e_id + "[7])")
                sw.WriteLine(SD_f_id + "[4] " + _
                            ":= new_facet(" + SD_e_id + "[4]," + SD_e_id + "[5],-" + SD_e_id + "[8])")

                sw.WriteLine("")
                ' The four side facets get zero tension and are noncontent, so they carry no
                ' surface energy of their own while still holding the drop constraint. The script
                ' loop body spans four written lines, which is why the opening and closing braces
                ' sit on different WriteLine calls.
                sw.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) " + _
                             "{set facet[" + SD_f_id + "[id_ind]] constraint solid_drop_" + counter.ToString + ";")
                sw.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] tension 0;")
                sw.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] noncontent;")
                sw.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] color lightmagenta}")

                sw.WriteLine("")
                ' The index variable and the procedure name both carry the counter, so
                ' landing_drop_1, landing_drop_2 and so on can coexist in one script.
                sw.WriteLine("landing_drop_" + counter.ToString + "_idx := 1")
                ' The procedure takes a contact-line vertex vid_1. It picks the adjacent
                ' contact-line edge nearer the drop, splits that edge, lifts the midpoint onto the
                ' drop surface, and leaves a duplicate behind to keep the contact line closed.
                sw.WriteLine("procedure landing_drop_" + counter.ToString + " ( integer vid_1 ) ")
                sw.WriteLine("                      {/*identify the neighbouring vertices, vid_0 and vid_2, of vid_1 that are also on the substrate */ ")
                ' Among vid_1's edges on substrate_cl, an edge ending at vid_1 yields the previous
                ' vertex vid_0, and an edge starting at vid_1 yields the next vertex vid_2. If
                ' several edges match, the last one visited wins. If none matches on one side,
                ' this loop does not set that side's variables.
                sw.WriteLine("		                 foreach vertex[vid_1].edge ee where on_constraint substrate_cl do                              ")
                sw.WriteLine("			                {eid := ee.id;                                                                              ")
                sw.WriteLine("			                 if edge[eid].vertex[2].id == vid_1 then                                                    ")
                sw.WriteLine("				                {eid_01 := eid;                                                                         ")
                sw.WriteLine("				                 vid_0 := edge[eid].vertex[1].id;                                                       ")
                sw.WriteLine("				                };                                                                                      ")
                sw.WriteLine("			                 if edge[eid].vertex[1].id == vid_1 then                                                    ")
                sw.WriteLine("				                {eid_12 := eid;                                                                         ")
                sw.WriteLine("				                 vid_2 := edge[eid].vertex[2].id;                                                       ")
                sw.WriteLine("				                }                                                                                       ")
                sw.WriteLine("			                };                                                                                          ")
                sw.WriteLine("                          /* identify the vertex which is closer to the solid drop */                                 ")
                ' The horizontal distances use the script variables SD_X_loc_<counter> and
                ' SD_Y_loc_<counter>, not the strings passed to this method. The script must
                ' define those variables before the procedure runs.
                sw.WriteLine("		                    quant_0 := sqrt((vertex[vid_0].x-SD_X_loc_" + counter.ToString + ")^2+(vertex[vid_0].y-SD_Y_loc_" + counter.ToString + ")^2);")
                sw.WriteLine("		                    quant_2 := sqrt((vertex[vid_2].x-SD_X_loc_" + counter.ToString + ")^2+(vertex[vid_2].y-SD_Y_loc_" + counter.ToString + ")^2);")
                ' When vid_0 is farther from the drop than vid_2, the pair slides one step
                ' forward, so that vid_0→vid_1 is always the nearer edge. For example, quant_0 =
                ' 0.3 and quant_2 = 0.2 give the pair (old vid_1, vid_2) with eid_12. A tie keeps
                ' the original pair because the test is strict.
                sw.WriteLine("                          if quant_0 > quant_2 Then                                                                   ")
                sw.WriteLine("			                    {vid_0 := vid_1;                                                                        ")
                sw.WriteLine("			                     vid_1 := vid_2;                                                                        ")
                sw.WriteLine("			                     eid_01 := eid_12                                                                       ")
                sw.WriteLine("			                    };                                                                                      ")
                ' Both ends of the chosen edge move from the drop's _out constraint onto the drop
                ' surface constraint, before the edge is split.
                sw.WriteLine("		                    unset vertex[vid_0] constraint solid_drop_" + counter.ToString + "_out;                     ")
                sw.WriteLine("		                    set vertex[vid_0] constraint solid_drop_" + counter.ToString + ";                           ")
                sw.WriteLine("		                    unset vertex[vid_1] constraint solid_drop_" + counter.ToString + "_out;                     ")
                sw.WriteLine("		                    set vertex[vid_1] constraint solid_drop_" + counter.ToString + ";                           ")
                sw.WriteLine("                          /* transfer the edges to the solid drop surface */                                          ")
                ' The edge eid_01 is split, and the script then takes the vertex with the largest
                ' id as the new midpoint vid_m. No statement may create vertices between these two
                ' steps, or the wrong vertex would be picked.
                sw.WriteLine("		                    refine edge[eid_01];                                                                        ")
                sw.WriteLine("		                    vid_m := max(vertex, id);                                                                   ")
                ' The midpoint leaves the contact line, substrate_cl, and instead lies on the drop
                ' surface and on substrate_up.
                sw.WriteLine("		                    unset vertex[vid_m] constraint solid_drop_" + counter.ToString + "_out;                     ")
                sw.WriteLine("		                    unset vertex[vid_m] constraint substrate_cl;                                                ")
                sw.WriteLine("		                    set vertex[vid_m] constraint solid_drop_" + counter.ToString + ";                           ")
                sw.WriteLine("                          set vertex[vid_m] constraint substrate_up;                                                  ")
                ' eid_0m reuses eid_01's id as the half running from vid_0 to the midpoint. eid_m1
                ' is taken as one less than the largest edge id, following the comment written
                ' above it. Both choices depend on the id order that refine produces.
                sw.WriteLine("		                    eid_0m := eid_01;                                                                           ")
                sw.WriteLine("		                    /* the edge with the maximum id is the one off the substrate from the middle vertex */      ")
                sw.WriteLine("		                    eid_m1 := max(edge,id)-1;                                                                   ")
                ' In this variant, both halves of the split edge drop their _out and substrate_cl
                ' constraints and take the drop's _cl_cc constraint. eid_m1 also goes on
                ' substrate_up.
                sw.WriteLine("		                    unset edge[eid_0m] constraint solid_drop_" + counter.ToString + "_out;                      ")
                sw.WriteLine("		                    unset edge[eid_0m] constraint substrate_cl;                                                 ")
                sw.WriteLine("		                    set edge[eid_0m] constraint solid_drop_" + counter.ToString + "_cl_cc;                      ")
                sw.WriteLine("		                    unset edge[eid_m1] constraint solid_drop_" + counter.ToString + "_out;                      ")
                sw.WriteLine("		                    unset edge[eid_m1] constraint substrate_cl;                                                 ")
                sw.WriteLine("		                    set edge[eid_m1] constraint solid_drop_" + counter.ToString + "_cl_cc;                      ")
                sw.WriteLine("                          set edge[eid_m1] constraint substrate_up;                                                   ")
                sw.WriteLine("                          /* create a new vertex */                                                                   ")
                ' The duplicate stays at the midpoint's original position, on the drop and on the
                ' contact line. Meanwhile vid_m itself is pulled 10% toward the drop centre.
                sw.WriteLine("		                    vid_m_dup := new_vertex(vertex[vid_m].x, vertex[vid_m].y, vertex[vid_m].z);                 ")
                sw.WriteLine("		                    set vertex[vid_m_dup] constraint solid_drop_" + counter.ToString + ";                       ")
                sw.WriteLine("		                    set vertex[vid_m_dup] constraint substrate_cl;                                              ")
                ' The pull uses the strings SD_X_locs and SD_Y_locs fixed when the text is
                ' generated. With X "2" and vid_m at x = 2.5, the new x is 2 + 0.9*(2.5 − 2) =
                ' 2.45; the y coordinate shrinks the same way.
                sw.WriteLine("		                    set vertex[vid_m].x " + SD_X_locs + " + 0.9*(vertex[vid_m].x-" + SD_X_locs + ");       ")
                sw.WriteLine("		                    set vertex[vid_m].y " + SD_Y_locs + " + 0.9*(vertex[vid_m].y-" + SD_Y_locs + ");       ")
                sw.WriteLine("                          /* create new edges which will stay at the junction */                                      ")
                ' The two new edges rebuild the contact line as vid_0→vid_m_dup→vid_1 in place of
                ' the refined edge and are coloured red. In this variant they take the _cl_c
                ' constraint plus substrate_cl.
                sw.WriteLine("		                    eid_0m_dup := new_edge(vid_0, vid_m_dup);                                                   ")
                sw.WriteLine("		                    eid_m1_dup := new_edge(vid_m_dup, vid_1);                                                   ")
                sw.WriteLine("		                    set edge[eid_0m_dup] constraint solid_drop_" + counter.ToString + "_cl_c;                   ")
                sw.WriteLine("		                    set edge[eid_0m_dup] constraint substrate_cl;                                               ")
                sw.WriteLine("		                    set edge[eid_0m_dup] color red;                                               ")
                sw.WriteLine("		                    set edge[eid_m1_dup] constraint solid_drop_" + counter.ToString + "_cl_c;                   ")
                sw.WriteLine("		                    set edge[eid_m1_dup] constraint substrate_cl;                                        ")
                sw.WriteLine("		                    set edge[eid_m1_dup] color red;                                               ")
                ' The closing brace ends the procedure. Writing the same counter twice would
                ' define landing_drop_<counter> twice in the script.
                sw.WriteLine("	                     }                                                                                              ")
            End Using
        ElseIf method_idx = 2 Then
            ' Variant 2 writes the same pyramid and the same opening steps of the procedure. It
            ' differs in putting the split halves and the new contact-line edges on
            ' solid_drop_<counter> itself, and in closing the gap between vid_m and its duplicate
            ' with one more edge and two facets.
            Using sw As StreamWriter = File.AppendText(FILE_NAME)

                sw.WriteLine("")
                sw.WriteLine(SD_v_id + "[1] " + _
                             ":= new_vertex(" + SD_X_locs + " + " + SD_radiuss + "," + SD_Y_locs + ", 0)")
                sw.WriteLine(SD_v_id + "[2] " + _
                             ":= new_vertex(" + SD_X_locs + "," + SD_Y_locs + " + " + SD_radiuss + ", 0)")
                sw.WriteLine(SD_v_id + "[3] " + _
                             ":= new_vertex(" + SD_X_locs + " - " + SD_radiuss + "," + SD_Y_locs + ", 0)")
                sw.WriteLine(SD_v_id + "[4] " + _
                             ":= new_vertex(" + SD_X_locs + "," + SD_Y_locs + " - " + SD_radiuss + ", 0)")
                sw.WriteLine(SD_v_id + "[5] " + _
                             ":= new_vertex(" + SD_X_locs + "," + SD_Y_locs + "," + _
                             SD_Z_centers + _
                             "+ " + SD_radiuss + "/sin(" + SD_cas + "* pi / 180.0))")

                sw.WriteLine("")

                ' The vertex, edge and facet setup below repeats the first variant line for line,
                ' including the exclusive loop bounds.
                sw.WriteLine("for (id_ind := 1; id_ind < 6; id_ind+=1) {" + _
                         "set vertex[" + SD_v_id + "[id_ind]] fixed}")
                sw.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {" + _
                         "set vertex[" + SD_v_id + "[id_ind]] constraint substrate}")
                sw.WriteLine("for (id_ind := 1; id_ind < 6; id_ind+=1) {" + _
                         "set vertex[" + SD_v_id + "[id_ind]] constraint solid_drop_" + counter.ToString + "}")

                sw.WriteLine("")
                sw.WriteLine(SD_e_id + "[1] " + _
                             ":= new_edge(" + SD_v_id + "[1]," + SD_v_id + "[2])")
                sw.WriteLine(SD_e_id + "[2] " + _
                             ":= new_edge(" + SD_v_id + "[2]," + SD_v_id + "[3])")
                sw.WriteLine(SD_e_id + "[3] " + _
                            ":= new_edge(" + SD_v_id + "[3]," + SD_v_id + "[4])")
                sw.WriteLine(SD_e_id + "[4] " + _
                             ":= new_edge(" + SD_v_id + "[4]," + SD_v_id + "[1])")
                sw.WriteLine(SD_e_id + "[5] " + _
                        ":= new_edge(" + SD_v_id + "[1]," + SD_v_id + "[5])")
                sw.WriteLine(SD_e_id + "[6] " + _
                        ":= new_edge(" + SD_v_id + "[2]," + SD_v_id + "[5])")
                sw.WriteLine(SD_e_id + "[7] " + _
                        ":= new_edge(" + SD_v_id + "[3]," + SD_v_id + "[5])")
                sw.WriteLine(SD_e_id + "[8] " + _
                        ":= new_edge(" + SD_v_id + "[4]," + SD_v_id + "[5])")

                sw.WriteLine("")
                sw.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {" + _
                            "set edge[" + SD_e_id + "[id_ind]] constraint substrate}")
                sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {" + _
                             "set edge[" + SD_e_id + "[id_ind]] constraint solid_drop_" + counter.ToString + "}")

                sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {" + _
                             "set edge[" + SD_e_id + "[id_ind]] color lightgray}")
                sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {" + _
                             "set edge[" + SD_e_id + "[id_ind]] bare}")
                sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {" + _
                             "set edge[" + SD_e_id + "[id_ind]] noncontent}")

                sw.WriteLine("")
                sw.WriteLine(SD_f_id + "[1] " + _
                            ":= new_facet(" + SD_e_id + "[1]," + SD_e_id + "[6],-" + SD_e_id + "[5])")
                sw.WriteLine(SD_f_id + "[2] " + _
                            ":= new_facet(" + SD_e_id + "[2]," + SD_e_id + "[7],-" + SD_e_id + "[6])")
                sw.WriteLine(SD_f_id + "[3] " + _
                            ":= new_facet(" + SD_e_id + "[3]," + SD_e_id + "[8],-" + SD_e_id + "[7])")
                sw.WriteLine(SD_f_id + "[4] " + _
                            ":= new_facet(" + SD_e_id + "[4]," + SD_e_id + "[5],-" + SD_e_id + "[8])")

                sw.WriteLine("")
                sw.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) " + _
                             "{set facet[" + SD_f_id + "[id_ind]] constraint solid_drop_" + counter.ToString + ";")
                sw.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] tension 0;")
                sw.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] noncontent;")
                sw.WriteLine("                                          set facet[" + SD_f_id + "[id_ind]] color lightmagenta}")

                sw.WriteLine("")
                ' The neighbour search, the nearest-edge choice, the refine step and the id
                ' lookups that follow match the first variant exactly.
                sw.WriteLine("landing_drop_" + counter.ToString + "_idx := 1")
                sw.WriteLine("procedure landing_drop_" + counter.ToString + " ( integer vid_1 ) ")
                sw.WriteLine("                      {/*identify the neighbouring vertices, vid_0 and vid_2, of vid_1 that are also on the substrate */ ")
                sw.WriteLine("		                 foreach vertex[vid_1].edge ee where on_constraint substrate_cl do                              ")
                sw.WriteLine("			                {eid := ee.id;                                                                              ")
                sw.WriteLine("			                 if edge[eid].vertex[2].id == vid_1 then                                                    ")
                sw.WriteLine("				                {eid_01 := eid;                                                                         ")
                sw.WriteLine("				                 vid_0 := edge[eid].vertex[1].id;                                                       ")
                sw.WriteLine("				                };                                                                                      ")
                sw.WriteLine("			                 if edge[eid].vertex[1].id == vid_1 then                                                    ")
                sw.WriteLine("				                {eid_12 := eid;                                                                         ")
                sw.WriteLine("				                 vid_2 := edge[eid].vertex[2].id;                                                       ")
                sw.WriteLine("				                }                                                                                       ")
                sw.WriteLine("			                };                                                                                          ")
                sw.WriteLine("                          /* identify the vertex which is closer to the solid drop */                                 ")
                sw.WriteLine("		                    quant_0 := sqrt((vertex[vid_0].x-SD_X_loc_" + counter.ToString + ")^2+(vertex[vid_0].y-SD_Y_loc_" + counter.ToString + ")^2);")
                sw.WriteLine("		                    quant_2 := sqrt((vertex[vid_2].x-SD_X_loc_" + counter.ToString + ")^2+(vertex[vid_2].y-SD_Y_loc_" + counter.ToString + ")^2);")
                sw.WriteLine("                          if quant_0 > quant_2 Then                                                                   ")
                sw.WriteLine("			                    {vid_0 := vid_1;                                                                        ")
                sw.WriteLine("			                     vid_1 := vid_2;                                                                        ")
                sw.WriteLine("			                     eid_01 := eid_12                                                                       ")
                sw.WriteLine("			                    };                                                                                      ")
                sw.WriteLine("		                    unset vertex[vid_0] constraint solid_drop_" + counter.ToString + "_out;                     ")
                sw.WriteLine("		                    set vertex[vid_0] constraint solid_drop_" + counter.ToString + ";                           ")
                sw.WriteLine("		                    unset vertex[vid_1] constraint solid_drop_" + counter.ToString + "_out;                     ")
                sw.WriteLine("		                    set vertex[vid_1] constraint solid_drop_" + counter.ToString + ";                           ")
                sw.WriteLine("                          /* transfer the edges to the solid drop surface */                                          ")
                sw.WriteLine("		                    refine edge[eid_01];                                                                        ")
                sw.WriteLine("		                    vid_m := max(vertex, id);                                                                   ")
                sw.WriteLine("		                    unset vertex[vid_m] constraint solid_drop_" + counter.ToString + "_out;                     ")
                sw.WriteLine("		                    unset vertex[vid_m] constraint substrate_cl;                                                ")
                sw.WriteLine("		                    set vertex[vid_m] constraint solid_drop_" + counter.ToString + ";                           ")
                sw.WriteLine("                          set vertex[vid_m] constraint substrate_up;                                                  ")
                sw.WriteLine("		                    eid_0m := eid_01;                                                                           ")
                sw.WriteLine("		                    /* the edge with the maximum id is the one off the substrate from the middle vertex */      ")
                sw.WriteLine("		                    eid_m1 := max(edge,id)-1;                                                                   ")
                sw.WriteLine("		                    unset edge[eid_0m] constraint solid_drop_" + counter.ToString + "_out;                      ")
                sw.WriteLine("		                    unset edge[eid_0m] constraint substrate_cl;                                                 ")
                ' Unlike the first variant, both halves of the split edge go onto the drop's main
                ' constraint rather than _cl_cc. Only eid_m1 also gets substrate_up.
                sw.WriteLine("		                    set edge[eid_0m] constraint solid_drop_" + counter.ToString + ";                            ")
                sw.WriteLine("		                    unset edge[eid_m1] constraint solid_drop_" + counter.ToString + "_out;                      ")
                sw.WriteLine("		                    unset edge[eid_m1] constraint substrate_cl;                                                 ")
                sw.WriteLine("		                    set edge[eid_m1] constraint solid_drop_" + counter.ToString + ";                            ")
                sw.WriteLine("                          set edge[eid_m1] constraint substrate_up;                                                   ")
                sw.WriteLine("                          /* create a new vertex */                                                                   ")
                sw.WriteLine("		                    vid_m_dup := new_vertex(vertex[vid_m].x, vertex[vid_m].y, vertex[vid_m].z);                 ")
                sw.WriteLine("		                    set vertex[vid_m_dup] constraint solid_drop_" + counter.ToString + ";                       ")
                sw.WriteLine("		                    set vertex[vid_m_dup] constraint substrate_cl;                                              ")
                sw.WriteLine("		                    set vertex[vid_m].x " + SD_X_locs + " + 0.9*(vertex[vid_m].x-" + SD_X_locs + ");       ")
                sw.WriteLine("		                    set vertex[vid_m].y " + SD_Y_locs + " + 0.9*(vertex[vid_m].y-" + SD_Y_locs + ");       ")
                sw.WriteLine("                          /* create new edges which will stay at the junction */                                      ")
                sw.WriteLine("		                    eid_0m_dup := new_edge(vid_0, vid_m_dup);                                                   ")
                sw.WriteLine("		                    eid_m1_dup := new_edge(vid_m_dup, vid_1);                                                   ")
                ' The rebuilt contact-line edges vid_0→vid_m_dup and vid_m_dup→vid_1 lie on both
                ' the drop constraint and substrate_cl, so they stay at the junction of the two
                ' surfaces.
                sw.WriteLine("		                    set edge[eid_0m_dup] constraint solid_drop_" + counter.ToString + ";                   ")
                sw.WriteLine("		                    set edge[eid_0m_dup] constraint substrate_cl;                                               ")
                sw.WriteLine("		                    set edge[eid_0m_dup] color red;                                               ")
                sw.WriteLine("		                    set edge[eid_m1_dup] constraint solid_drop_" + counter.ToString + ";                   ")
                sw.WriteLine("		                    set edge[eid_m1_dup] constraint substrate_cl;                                        ")
                sw.WriteLine("		                    set edge[eid_m1_dup] color red;                                               ")
                ' eid_mm runs from the stay-behind duplicate to the pulled-in midpoint, giving the
                ' two triangles below a shared side.
                sw.WriteLine("		                    eid_mm := new_edge(vid_m_dup, vid_m);                                                       ")
                sw.WriteLine("		                    set edge[eid_mm] constraint solid_drop_" + counter.ToString + ";                            ")
                sw.WriteLine("                         set edge[eid_mm] constraint substrate_up;                                                  ")
                ' fid_new_1 walks vid_m→vid_0 (−eid_0m), vid_0→vid_m_dup, then vid_m_dup→vid_m
                ' (eid_mm). fid_new_2 walks vid_1→vid_m (−eid_m1), vid_m→vid_m_dup (−eid_mm), then
                ' vid_m_dup→vid_1. Each loop closes only with the edge directions set above.
                sw.WriteLine("		                    fid_new_1 := new_facet(-eid_0m,  eid_0m_dup, eid_mm);                                       ")
                sw.WriteLine("		                    fid_new_2 := new_facet(-eid_m1, -eid_mm, eid_m1_dup);                                       ")
                ' Both new facets take, as front body, the body of eid_0m's first facet after the
                ' split. eid_0m must therefore already border a facet that belongs to a body.
                sw.WriteLine("		                    set facet[fid_new_1] frontbody edge[eid_0m].facet[1].body[1].id;                            ")
                ' The tension is −cos of the contact angle in degrees. An LSDrop_ca_<counter> of
                ' 120 gives 0.5, 90 gives 0, and angles below 90 give a negative tension.
                sw.WriteLine("		                    set facet[fid_new_1] tension -cos(LSDrop_ca_" + counter.ToString + "* pi / 180.0);          ")
                sw.WriteLine("		                    set facet[fid_new_1] color lightgray ;                           ")
                sw.WriteLine("		                    set facet[fid_new_1] constraint solid_drop_" + counter.ToString + ";                        ")
                sw.WriteLine("                          set facet[fid_new_1] constraint substrate_up;                                                  ")
                sw.WriteLine("		                    set facet[fid_new_2] frontbody edge[eid_0m].facet[1].body[1].id;                            ")
                sw.WriteLine("		                    set facet[fid_new_2] tension -cos(LSDrop_ca_" + counter.ToString + "* pi / 180.0);          ")
                ' The two triangles get different colours, light gray and light magenta, so each
                ' side of the split can be told apart on screen. Both go on the drop and
                ' substrate_up constraints, as their edges do.
                sw.WriteLine("		                    set facet[fid_new_2] color lightmagenta ;                           ")
                sw.WriteLine("		                    set facet[fid_new_2] constraint solid_drop_" + counter.ToString + ";                        ")
                sw.WriteLine("                          set facet[fid_new_2] constraint substrate_up                                                  ")
                ' This brace closes the procedure body opened after the parameter list. Everything
                ' from the vertex creation to here is appended in one pass, inside a single Using
                ' block.
                sw.WriteLine("	                     }                                                                                              ")
            End Using
        End If

    End Sub


End Class
