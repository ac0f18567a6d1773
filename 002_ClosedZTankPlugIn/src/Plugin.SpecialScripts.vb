' Generates a geometry-script file, with one command set per vane, for the surface model used by
' the plug-in, and can probe whether a file can be opened exclusively.
' create_special_scripts_vanes writes fixed header commands and a shared helper function. It then
' writes one numbered set of commands per vane and finally a convergence_special_operation command
' that calls those sets in order. Each vane's commands pass its boundary vertices and edges
' between paired constraint names, driven by a per-vane merging index kept in the script's own
' variables. The generated names only match up when every command of vane i is built from the same
' loop value i.
Imports SEFITPlugInAPI
Imports System.IO

Partial Public Class Plugin




    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin


#Region "variables"
#Region "path and file name"
#End Region

#End Region


    ''' <summary>
    ''' Returns a boxed Boolean rather than a typed one. It is True only when the file at ltFullPath
    ''' can be opened for reading and then reopened for read/write with FileShare.None, so any other
    ''' open handle on the file makes it False. A missing file, a bad path or a denied permission
    ''' all throw, and the Catch turns each of them into False.
    ''' </summary>
    Private Function HasAccess(ByVal ltFullPath As String) As Object

        Try
            ' The read-only open comes first, so a file that cannot even be read fails before the
            ' exclusive open is tried; the reader is closed straight away and nothing is read.
            Using ltReader As StreamReader = New StreamReader(ltFullPath)
                ltReader.Close()
            End Using

            ' FileMode.Open needs the file to exist already, so this probe never creates a file;
            ' FileShare.None makes the open fail if another process still holds the file.
            Using fs As FileStream = File.Open(ltFullPath, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                fs.Close()
                ' Returning inside the Using still disposes the stream, so the exclusive handle is
                ' released before the caller sees True.
                Return True

            End Using

        Catch ex As Exception
            ' Every exception type ends up here, so callers cannot tell a locked file from a
            ' missing one.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the full script for vane_ct vanes numbered 1 to vane_ct into File_Name_Vane_script.
    ''' Every per-vane name embeds its number, and the last vane is paired with vane 1 to close a
    ''' ring. With vane_ct below 1 neither loop runs, and the file holds only the header, the helper
    ''' function and a convergence command that just marks centreline vertices. With vane_ct = 1 the
    ''' single vane is paired with itself.
    ''' </summary>
    Private Sub create_special_scripts_vanes(ByVal vane_ct As Integer)
        ' File.CreateText overwrites an existing file, so each call replaces the whole script
        ' instead of appending to it.
        Using fileWriter As StreamWriter = File.CreateText(File_Name_Vane_script)
            fileWriter.WriteLine("v")
            fileWriter.WriteLine("")
            ' fwdPath is joined to the library path with no separator in between, so it must
            ' already end with one. The library has to be read before any vane command, because
            ' each vane's merging operation calls surface_merging from it.
            fileWriter.WriteLine("read " + ControlChars.Quote + fwdPath + "lib/surface_merging.ses" + ControlChars.Quote)
            fileWriter.WriteLine("")
            ' Marks the run as failed by setting script_core_result to 0 when any unfixed vertex
            ' lies farther from the z axis than x2py2Limit. It prints a message and does nothing
            ' else, so callers must check script_core_result themselves.
            fileWriter.WriteLine("symmetry_limit_check :=   {if max(vertex where not fixed, sqrt(x^2+y^2)) > x2py2Limit then ")
            fileWriter.WriteLine("                              {printf ""(sqrt(x^2+y^2)) max exceeded\n"";")
            fileWriter.WriteLine("                               script_core_result := 0")
            fileWriter.WriteLine("                              }")
            fileWriter.WriteLine("                          }")
            fileWriter.WriteLine("")
            ' Refines every edge that is neither fixed nor flagged no_refine, and the trailing
            ' count repeats it twice. The edges that the cleanup procedure later flags no_refine
            ' are left out of any later pass of this command.
            fileWriter.WriteLine("{refine edge where not fixed and not no_refine}2")
            fileWriter.WriteLine("u")
            fileWriter.WriteLine("")
            ' Returns 1 when every neighbour of vertex v_id, reached by an edge off
            ' lid_outer_edge_in, is itself off that constraint and lies radially beyond disp +
            ' vane_w; otherwise it returns 0. Example: valence 5 with one edge on the constraint
            ' gives v_neighb_ct = 4. If all four far ends are off the constraint and outside the
            ' radius, v_convex_ct = 4 and the result is 1. If one far end sits inside the radius,
            ' the count is 3 and the result is 0.
            fileWriter.WriteLine("function real v_vicinity_convex (integer v_id)")
            fileWriter.WriteLine("  {v_neighb_ct := 0;")
            fileWriter.WriteLine("   v_convex_ct := 0;")
            fileWriter.WriteLine("   v_convex := 0;")
            ' The neighbour count leaves out edges lying on lid_outer_edge_in, so those edges
            ' neither help nor block the convexity test.
            fileWriter.WriteLine("   v_neighb_ct := vertex[v_id].valence - count(vertex[v_id].edge where on_constraint lid_outer_edge_in, id);")
            ' v_neighb_ct, v_convex_ct and v_convex are assigned without local declarations, so
            ' they are shared script variables that are reset at the start of every call.
            fileWriter.WriteLine("   foreach vertex[v_id].edge ee do {")
            fileWriter.WriteLine("      if ee.on_constraint lid_outer_edge_in == 0 then")
            fileWriter.WriteLine("          {")
            ' An edge lists v_id as either its first or its second vertex, so both orders are
            ' checked and the opposite endpoint is tested. A far endpoint that is still on
            ' lid_outer_edge_in is counted as a neighbour but never as convex, which forces the
            ' result to 0.
            fileWriter.WriteLine("           if ee.vertex[1].id == v_id then")
            fileWriter.WriteLine("                  {if ee.vertex[2].on_constraint lid_outer_edge_in == 0 then ")
            fileWriter.WriteLine("                      {if sqrt(ee.vertex[2].x^2 + ee.vertex[2].y^2)-(disp + vane_w) > 0 then")
            fileWriter.WriteLine("                          {v_convex_ct += 1}")
            fileWriter.WriteLine("                      };")
            fileWriter.WriteLine("                  };")
            fileWriter.WriteLine("           if ee.vertex[2].id == v_id then")
            fileWriter.WriteLine("                  {if ee.vertex[1].on_constraint lid_outer_edge_in == 0 then ")
            fileWriter.WriteLine("                      {if sqrt(ee.vertex[1].x^2 + ee.vertex[1].y^2)-(disp + vane_w) > 0 then")
            fileWriter.WriteLine("                          {v_convex_ct += 1}")
            fileWriter.WriteLine("                      };")
            fileWriter.WriteLine("                  };")
            fileWriter.WriteLine("          };")
            fileWriter.WriteLine("      };")
            ' Equality also holds when no edges are counted: a vertex whose edges all lie on
            ' lid_outer_edge_in gets 0 == 0 and returns 1.
            fileWriter.WriteLine("   if v_convex_ct == v_neighb_ct then")
            fileWriter.WriteLine("      {v_convex := 1};")
            fileWriter.WriteLine("   return v_convex;")
            fileWriter.WriteLine("  }")
            fileWriter.WriteLine("")
            ' Each pass writes the complete command set for vane i. The names built here
            ' (vane_i_..., wall_i_..., constraint i) must match the calls written by the second
            ' loop, so renaming one side breaks the other.
            For i = 1 To vane_ct
                ' Moves upper-centreline vertices of vane i that touch lid_outer_edge_in and pass
                ' the convexity test from the pair wall_i_u_cl plus lid_outer_edge_in to the pair
                ' numbered constraint i plus wall_i_m_nn. The convexity test sees the constraints
                ' as they are at the moment it runs, so vertices already moved in this loop change
                ' the result for their neighbours.
                fileWriter.WriteLine("vane_" + i.ToString + "_vertex_cstr_mod := {foreach vertex vv where on_constraint wall_" + i.ToString + "_u_cl do {")
                fileWriter.WriteLine("                                                  if vv hit_constraint lid_outer_edge_in and v_vicinity_convex(vv.id) == 1 then")
                fileWriter.WriteLine("                                                      {unset vv constraint wall_" + i.ToString + "_u_cl;")
                fileWriter.WriteLine("                                                       unset vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                       set vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       set vv constraint wall_" + i.ToString + "_m_nn")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                                  };")
                ' The reverse move is written between the script's comment delimiters, so the
                ' generated script carries it as text only and never runs it.
                fileWriter.WriteLine("                                              /* foreach vertex vv where on_constraint wall_" + i.ToString + "_m_nn do {")
                fileWriter.WriteLine("                                                  if v_vicinity_convex(vv.id) == 0 then")
                fileWriter.WriteLine("                                                      {unset vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       unset vv constraint wall_" + i.ToString + "_m_nn;")
                fileWriter.WriteLine("                                                       set vv constraint wall_" + i.ToString + "_u_cl;")
                fileWriter.WriteLine("                                                       set vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                                  }; */")
                ' Same transfer for the lower centreline: vertices on wall_i_l_cl go to constraint
                ' i plus wall_i_m_np. The later merge needs at least one vertex on each of m_nn
                ' and m_np.
                fileWriter.WriteLine("                                               foreach vertex vv where on_constraint wall_" + i.ToString + "_l_cl do {")
                fileWriter.WriteLine("                                                  if vv hit_constraint lid_outer_edge_in and v_vicinity_convex(vv.id) == 1 then")
                fileWriter.WriteLine("                                                      {unset vv constraint wall_" + i.ToString + "_l_cl;")
                fileWriter.WriteLine("                                                       unset vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                       set vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       set vv constraint wall_" + i.ToString + "_m_np")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                                  };")
                fileWriter.WriteLine("                                               /* foreach vertex vv where on_constraint wall_" + i.ToString + "_m_np do {")
                fileWriter.WriteLine("                                                  if v_vicinity_convex(vv.id) == 0 then")
                fileWriter.WriteLine("                                                      {unset vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       unset vv constraint wall_" + i.ToString + "_m_np;")
                fileWriter.WriteLine("                                                       set vv constraint wall_" + i.ToString + "_l_cl;")
                fileWriter.WriteLine("                                                       set vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                                  }; */")
                fileWriter.WriteLine("                                              }")
                fileWriter.WriteLine("")
                ' Starts the per-vane state machine at 0 when the script is loaded.
                ' convergence_special_operation moves it through 1 (ready to merge), 2 (merged)
                ' and 3 (cleaned up), and it never resets it.
                fileWriter.WriteLine("vane_" + i.ToString + "_cl_merging_idx := 0")
                fileWriter.WriteLine("")
                ' Pulls into constraint i, with wall_i_m_nn, every upper-centreline edge that has
                ' an endpoint already on constraint i. Its far endpoint then also leaves
                ' lid_outer_edge_in for constraint i. Because it depends on vertex_cstr_mod having
                ' put vertices on constraint i, the convergence command runs the vertex step
                ' first.
                fileWriter.WriteLine("vane_" + i.ToString + "_edge_cstr_mod := {foreach edge ee where on_constraint wall_" + i.ToString + "_u_cl do {")
                fileWriter.WriteLine("                                                  if ee.vertex[1] on_constraint " + i.ToString + " or ee.vertex[2] on_constraint " + i.ToString + " then")
                fileWriter.WriteLine("                                                      {unset ee constraint wall_" + i.ToString + "_u_cl;")
                fileWriter.WriteLine("                                                       unset ee constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                       set ee constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       set ee constraint wall_" + i.ToString + "_m_nn;")
                fileWriter.WriteLine("                                                       foreach ee.vertex vv do {")
                fileWriter.WriteLine("                                                          if vv.on_constraint " + i.ToString + " == 0 then")
                fileWriter.WriteLine("                                                              {/* unset vv constraint wall_" + i.ToString + "_u_cl; */")
                fileWriter.WriteLine("                                                               unset vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                               set vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                               /* set vv constraint wall_" + i.ToString + "_m_nn; */")
                fileWriter.WriteLine("                                                              };")
                fileWriter.WriteLine("                                                          };")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                                  };")
                ' Reverse edge transfer, written inside script comment delimiters and so never
                ' run.
                fileWriter.WriteLine("                                           /* foreach edge ee where on_constraint wall_" + i.ToString + "_m_nn do {")
                fileWriter.WriteLine("                                                  if ee.vertex[1] on_constraint lid_outer_edge_in or ee.vertex[2] on_constraint lid_outer_edge_in then")
                fileWriter.WriteLine("                                                      {unset ee constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       unset ee constraint wall_" + i.ToString + "_m_nn;")
                fileWriter.WriteLine("                                                       set ee constraint wall_" + i.ToString + "_u_cl;")
                fileWriter.WriteLine("                                                       set ee constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                                  }; */")
                ' Lower-centreline counterpart of the edge transfer, which moves edges to
                ' wall_i_m_np and pulls their free endpoints onto constraint i.
                fileWriter.WriteLine("                                           foreach edge ee where on_constraint wall_" + i.ToString + "_l_cl do {")
                fileWriter.WriteLine("                                                  if ee.vertex[1] on_constraint " + i.ToString + " or ee.vertex[2] on_constraint " + i.ToString + " then")
                fileWriter.WriteLine("                                                      {unset ee constraint wall_" + i.ToString + "_l_cl;")
                fileWriter.WriteLine("                                                       unset ee constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                       set ee constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       set ee constraint wall_" + i.ToString + "_m_np;")
                fileWriter.WriteLine("                                                       foreach ee.vertex vv do {")
                fileWriter.WriteLine("                                                          if vv.on_constraint " + i.ToString + " == 0 then")
                fileWriter.WriteLine("                                                              {/* unset vv constraint wall_" + i.ToString + "_l_cl; */")
                fileWriter.WriteLine("                                                               unset vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                               set vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                               /* set vv constraint wall_" + i.ToString + "_m_np; */")
                fileWriter.WriteLine("                                                              };")
                fileWriter.WriteLine("                                                          };")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                                  };")
                fileWriter.WriteLine("                                           /* foreach edge ee where on_constraint wall_" + i.ToString + "_m_np do {")
                fileWriter.WriteLine("                                                  if ee.vertex[1] on_constraint lid_outer_edge_in or ee.vertex[2] on_constraint lid_outer_edge_in then")
                fileWriter.WriteLine("                                                      {unset ee constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       unset ee constraint wall_" + i.ToString + "_m_np;")
                fileWriter.WriteLine("                                                       set ee constraint wall_" + i.ToString + "_l_cl;")
                fileWriter.WriteLine("                                                       set ee constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                                  }; */")
                fileWriter.WriteLine("                                          }")
                fileWriter.WriteLine("")
                ' Sets the merging index to 1 only when at least one vertex hits wall_i_m_np and
                ' at least one hits wall_i_m_nn, so both centrelines must have begun to transfer
                ' before a merge is tried. Otherwise the index stays 0 and the transfer steps run
                ' again on the next call.
                fileWriter.WriteLine("vane_" + i.ToString + "_cl_merging_ctrl := {")
                fileWriter.WriteLine("                                              wall_" + i.ToString + "_m_np_hit_ct := count(vertex where hit_constraint wall_" + i.ToString + "_m_np, id);")
                fileWriter.WriteLine("                                              wall_" + i.ToString + "_m_nn_hit_ct := count(vertex where hit_constraint wall_" + i.ToString + "_m_nn, id);")
                fileWriter.WriteLine("                                              if wall_" + i.ToString + "_m_np_hit_ct > 0 then")
                fileWriter.WriteLine("                                                  {if wall_" + i.ToString + "_m_nn_hit_ct > 0 then")
                fileWriter.WriteLine("                                                      {vane_" + i.ToString + "_cl_merging_idx := 1")
                fileWriter.WriteLine("                                                      }")
                fileWriter.WriteLine("                                                  }")
                fileWriter.WriteLine("                                              }")
                fileWriter.WriteLine("")
                ' Defined per vane because the constraint numbers inside it depend on i. It puts
                ' the given edge on z_zone and excludes it from later refinement.
                fileWriter.WriteLine("procedure vane_" + i.ToString + "_edge_cleanup (integer e_id)")
                fileWriter.WriteLine("  {set edge[e_id] constraint z_zone; ")
                fileWriter.WriteLine("   set edge[e_id] no_refine;")
                fileWriter.WriteLine("   foreach edge[e_id].vertex vv do {")
                ' An endpoint already on constraint i goes back from its merge constraint to its
                ' centreline: m_nn to u_cl and m_np to l_cl. Both checks run, so a vertex on both
                ' merge constraints is reset for each of them.
                fileWriter.WriteLine("      if vv.on_constraint " + i.ToString + " == 1 then ")
                fileWriter.WriteLine("           {if vv.on_constraint wall_" + i.ToString + "_m_nn == 1 then ")
                fileWriter.WriteLine("              {unset vv constraint wall_" + i.ToString + "_m_nn;")
                fileWriter.WriteLine("               set vv constraint wall_" + i.ToString + "_u_cl;")
                fileWriter.WriteLine("              };")
                fileWriter.WriteLine("            if vv.on_constraint wall_" + i.ToString + "_m_np == 1 then ")
                fileWriter.WriteLine("              {unset vv constraint wall_" + i.ToString + "_m_np;")
                fileWriter.WriteLine("               set vv constraint wall_" + i.ToString + "_l_cl;")
                fileWriter.WriteLine("              };")
                fileWriter.WriteLine("           }")
                ' An endpoint not yet on constraint i is taken off lid_outer_edge_in and joined to
                ' constraint i, so that both ends of the cleaned edge finish on constraint i.
                fileWriter.WriteLine("      else")
                fileWriter.WriteLine("           {unset vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("            set vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("           };")
                fileWriter.WriteLine("     };")
                fileWriter.WriteLine("  };")
                fileWriter.WriteLine("")
                ' Picks the lowest-z vertex hitting wall_i_m_np and the lowest-z vertex hitting
                ' wall_i_m_nn and merges the surface between them. When two vertices tie on z, the
                ' one visited last in the loop sets the id.
                fileWriter.WriteLine("vane_" + i.ToString + "_cl_merging_op := {")
                fileWriter.WriteLine("                                               vane_" + i.ToString + "_m_np_z_min := min(vertex where hit_constraint wall_" + i.ToString + "_m_np, z);")
                fileWriter.WriteLine("                                               foreach vertex vv where hit_constraint wall_" + i.ToString + "_m_np do {")
                fileWriter.WriteLine("                                                   if vv.z == vane_" + i.ToString + "_m_np_z_min then")
                fileWriter.WriteLine("                                                      {vane_" + i.ToString + "_m_np_v_id := vv.id}")
                fileWriter.WriteLine("                                                  };")
                fileWriter.WriteLine("                                               vane_" + i.ToString + "_m_nn_z_min := min(vertex where hit_constraint wall_" + i.ToString + "_m_nn, z);")
                fileWriter.WriteLine("                                               foreach vertex vv where hit_constraint wall_" + i.ToString + "_m_nn do {")
                fileWriter.WriteLine("                                                   if vv.z == vane_" + i.ToString + "_m_nn_z_min then")
                fileWriter.WriteLine("                                                      {vane_" + i.ToString + "_m_nn_v_id := vv.id}")
                fileWriter.WriteLine("                                                  };")
                ' surface_merging comes from the library read at the top of the script and takes
                ' the two vertex ids plus the vane number as its constraint.
                fileWriter.WriteLine("                                               surface_merging(vane_" + i.ToString + "_m_np_v_id, vane_" + i.ToString + "_m_nn_v_id, " + i.ToString + ");")
                ' bridge_new_edge_1 and bridge_new_edge_5 are not assigned anywhere in the
                ' generated text. Their values must already be set when this command runs, and the
                ' merge call just before it is the only thing that runs in between.
                fileWriter.WriteLine("                                               vane_" + i.ToString + "_edge_cleanup(bridge_new_edge_1);")
                fileWriter.WriteLine("                                               vane_" + i.ToString + "_edge_cleanup(bridge_new_edge_5);")
                fileWriter.WriteLine("                                          }")
                fileWriter.WriteLine("")
                ' Undoes the temporary merge labels for vane i. All m_nn vertices and edges return
                ' to u_cl plus lid_outer_edge_in, and all m_np ones return to l_cl plus
                ' lid_outer_edge_in, each dropping constraint i.
                fileWriter.WriteLine("vane_" + i.ToString + "_cl_cleanup := {foreach vertex vv where on_constraint wall_" + i.ToString + "_m_nn do ")
                fileWriter.WriteLine("                                                      {unset vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       unset vv constraint wall_" + i.ToString + "_m_nn;")
                fileWriter.WriteLine("                                                       set vv constraint wall_" + i.ToString + "_u_cl;")
                fileWriter.WriteLine("                                                       set vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                      }; ")
                fileWriter.WriteLine("                                         foreach edge ee where on_constraint wall_" + i.ToString + "_m_nn do ")
                fileWriter.WriteLine("                                                      {unset ee constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       unset ee constraint wall_" + i.ToString + "_m_nn;")
                fileWriter.WriteLine("                                                       set ee constraint wall_" + i.ToString + "_u_cl;")
                fileWriter.WriteLine("                                                       set ee constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                      }; ")
                fileWriter.WriteLine("                                         foreach vertex vv where on_constraint wall_" + i.ToString + "_m_np do ")
                fileWriter.WriteLine("                                                      {unset vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       unset vv constraint wall_" + i.ToString + "_m_np;")
                fileWriter.WriteLine("                                                       set vv constraint wall_" + i.ToString + "_l_cl;")
                fileWriter.WriteLine("                                                       set vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                         foreach edge ee where on_constraint wall_" + i.ToString + "_m_np do ")
                fileWriter.WriteLine("                                                      {unset ee constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                       unset ee constraint wall_" + i.ToString + "_m_np;")
                fileWriter.WriteLine("                                                       set ee constraint wall_" + i.ToString + "_l_cl;")
                fileWriter.WriteLine("                                                       set ee constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                      }; ")
                ' Last step: a vertex left on constraint i with no edge on constraint i is
                ' isolated there, so it goes back to lid_outer_edge_in. Vertices kept by the edge
                ' cleanup have edges on constraint i and stay on it.
                fileWriter.WriteLine("                                         foreach vertex vv where on_constraint " + i.ToString + " do ")
                fileWriter.WriteLine("                                                      {if count(vv.edge where on_constraint " + i.ToString + ", id) == 0 then ")
                fileWriter.WriteLine("                                                          {unset vv constraint " + i.ToString + ";")
                fileWriter.WriteLine("                                                           set vv constraint lid_outer_edge_in;")
                fileWriter.WriteLine("                                                          };")
                fileWriter.WriteLine("                                                      };")
                fileWriter.WriteLine("                                              }")
                fileWriter.WriteLine("")
                ' Tags every vertex and edge of facets whose __f_region_index is i with the region
                ' index i, except those whose centreline flag __v_on_cl or __e_on_cl is 1. Shared
                ' corners of two regions keep whichever index was written last.
                fileWriter.WriteLine("vertex_sorting_region_" + i.ToString + " := {foreach facet ff where __f_region_index == " + i.ToString + " do {")
                fileWriter.WriteLine("      if ff.vertex[1].__v_on_cl != 1 then {ff.vertex[1].__v_region_index := " + i.ToString + "};")
                fileWriter.WriteLine("      if ff.vertex[2].__v_on_cl != 1 then {ff.vertex[2].__v_region_index := " + i.ToString + "};")
                fileWriter.WriteLine("      if ff.vertex[3].__v_on_cl != 1 then {ff.vertex[3].__v_region_index := " + i.ToString + "};")
                fileWriter.WriteLine("      if ff.edge[1].__e_on_cl != 1 then {ff.edge[1].__e_region_index := " + i.ToString + "};")
                fileWriter.WriteLine("      if ff.edge[2].__e_on_cl != 1 then {ff.edge[2].__e_region_index := " + i.ToString + "};")
                fileWriter.WriteLine("      if ff.edge[3].__e_on_cl != 1 then {ff.edge[3].__e_region_index := " + i.ToString + "};")
                fileWriter.WriteLine("      };")
                fileWriter.WriteLine("  };")
                fileWriter.WriteLine("")
                ' For region-i vertices beyond radius disp + vane_w, drops z_zone and wall_i_u_nn
                ' from the vertex and from its edges that carry them. It also drops the lower wall
                ' constraint of the next vane in the ring.
                fileWriter.WriteLine("vertex_cstr_mod_region_" + i.ToString + " := {foreach vertex vv where __v_region_index == " + i.ToString + " do {")
                fileWriter.WriteLine("      if sqrt(vv.x^2 + vv.y^2)-(disp + vane_w) > 0 then ")
                fileWriter.WriteLine("          {")
                fileWriter.WriteLine("          unset vv constraint z_zone;")
                fileWriter.WriteLine("          unset vv constraint wall_" + i.ToString + "_u_nn;")
                fileWriter.WriteLine("          foreach vv.edge ee do {if ee.on_constraint z_zone == 1 then {unset ee constraint z_zone}};")
                fileWriter.WriteLine("          foreach vv.edge ee do {if ee.on_constraint wall_" + i.ToString + "_u_nn == 1 then {unset ee constraint wall_" + i.ToString + "_u_nn}};")
                ' The ring closes at the last vane. With vane_ct = 3, vane 1 clears wall_2_l_np,
                ' vane 2 clears wall_3_l_np and vane 3 clears wall_1_l_np.
                If i = vane_ct Then
                    fileWriter.WriteLine("          unset vv constraint wall_1_l_np;")
                    fileWriter.WriteLine("          foreach vv.edge ee do {if ee.on_constraint wall_1_l_np == 1 then {unset ee constraint wall_1_l_np}};")
                Else
                    fileWriter.WriteLine("          unset vv constraint wall_" + (i + 1).ToString + "_l_np;")
                    fileWriter.WriteLine("          foreach vv.edge ee do {if ee.on_constraint  wall_" + (i + 1).ToString + "_l_np == 1 then {unset ee constraint wall_" + (i + 1).ToString + "_l_np}};")
                End If
                fileWriter.WriteLine("          }")
                fileWriter.WriteLine("      };")
                fileWriter.WriteLine("  };")
                fileWriter.WriteLine("")
            Next i
            fileWriter.WriteLine("")
            ' Drives every vane one step per call and is meant to be invoked repeatedly. It first
            ' flags both endpoints of each edge with __e_on_cl set to 1, so the region sorting
            ' below skips centreline vertices.
            fileWriter.WriteLine("convergence_special_operation := {")
            fileWriter.WriteLine("foreach edge ee where __e_on_cl == 1 do {")
            fileWriter.WriteLine("   ee.vertex[1].__v_on_cl := 1;")
            fileWriter.WriteLine("   ee.vertex[2].__v_on_cl := 1;")
            fileWriter.WriteLine("  };")
            ' Vanes are handled in order 1 to vane_ct inside one command, so changes made for vane
            ' j are already in place when vane j+1 is processed.
            For j = 1 To vane_ct
                fileWriter.WriteLine("vertex_sorting_region_" + j.ToString + ";")
                ' The three index checks are separate Ifs, not an If/ElseIf chain, so one call can
                ' run the whole sequence. Example: the index is 0 and merging_ctrl sets it to 1,
                ' so the merge runs and sets it to 2, then cleanup runs and sets it to 3, all in
                ' the same call.
                fileWriter.WriteLine("if vane_" + j.ToString + "_cl_merging_idx == 0 then ")
                fileWriter.WriteLine("  {vane_" + j.ToString + "_vertex_cstr_mod;")
                fileWriter.WriteLine("   vane_" + j.ToString + "_edge_cstr_mod;")
                fileWriter.WriteLine("   vane_" + j.ToString + "_cl_merging_ctrl};")
                ' A vane reaches index 1 only through merging_ctrl, so the merge runs at most once
                ' per vane. Setting the index to 2 straight after the merge prevents a second
                ' merge on the next call.
                fileWriter.WriteLine("if vane_" + j.ToString + "_cl_merging_idx == 1 then ")
                fileWriter.WriteLine("  {vane_" + j.ToString + "_cl_merging_op; ")
                fileWriter.WriteLine("   vane_" + j.ToString + "_cl_merging_idx := 2;")
                fileWriter.WriteLine("  };")
                fileWriter.WriteLine("if vane_" + j.ToString + "_cl_merging_idx == 2 then ")
                fileWriter.WriteLine("  {vane_" + j.ToString + "_cl_cleanup; vane_" + j.ToString + "_cl_merging_idx := 3};")
                ' The region constraint change for vane j waits until both vane j and its ring
                ' neighbour have reached 3. For j below vane_ct the neighbour has not yet run in
                ' this call and shows its index from the previous call. The last vane is checked
                ' against vane 1, which has already been updated in this call.
                If j = vane_ct Then
                    fileWriter.WriteLine("if vane_" + j.ToString + "_cl_merging_idx == 3 and vane_1_cl_merging_idx == 3 then ")
                Else
                    fileWriter.WriteLine("if vane_" + j.ToString + "_cl_merging_idx == 3 and vane_" + (j + 1).ToString + "_cl_merging_idx == 3 then ")
                End If
                fileWriter.WriteLine("  {vertex_cstr_mod_region_" + j.ToString + "};")
                fileWriter.WriteLine("")
            Next j
            ' Closes convergence_special_operation; the vane commands it calls are defined earlier
            ' in the file, so they exist before it can be run.
            fileWriter.WriteLine("}")
        End Using
    End Sub


End Class
