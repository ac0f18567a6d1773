' Sets up a free-surface model inside an N-sided prism by driving an external solver process
' through SendCommand and ProcessCommand. Browsing imports an STL file, stores its volume in
' vol_total, removes that body and computes the wall orientation. The contact-line button then
' writes two solver scripts and reads them in. The first, at FILE_NAME, gives side k constraints
' 5k−4 through 5k and adds seven shared top and base constraints after them. The second, at
' FILE_FREESURF, builds a fan of triangles at the fill height and defines staged macros that run
' during evolution. Both scripts use solver variables this form never assigns (intersect_x,
' wall_dist_quant_p, area_base), and txtbox_getxt appends to FILE_NAME, so it works only after the
' contact-line handler has set that path.
Imports System.IO
Imports System.Globalization

Public Class frmPreProcessing

  ''' <summary>
  ''' Path of the prism constraint script under bwdpath. It is assigned only in
  ''' btnCreateFreeSurfaceCL_Click, which creates the file and later appends to it. txtbox_getxt
  ''' also appends to it, so that helper must not run before the assignment.
  ''' </summary>
  Private FILE_NAME As String  'stl_geom.ses in the bwdpath \stl_work directory'
  ''' <summary>
  ''' Path of the free-surface script. Like FILE_NAME it lives under bwdpath, is rewritten from
  ''' scratch on each contact-line click, and is read into the solver at the end of that handler.
  ''' </summary>
  Private FILE_FREESURF As String
  ''' <summary>
  ''' Imports the chosen STL file, then sends the solver a fixed sequence of commands that measure
  ''' it, remove it and work out the wall orientation. Nothing happens if the dialog is cancelled.
  ''' </summary>
  Private Sub btnBrowse_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles btnBrowse.Click

    If dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then

      ' The full path is shown in the box and that same text is passed to the import, so the box
      ' shows exactly what was loaded until the VisibleChanged handler clears it.
      tbFileName.Text = dlgOpenFile.FileName

      ' The import must finish before the commands below. They read body[1]'s volume into
      ' vol_total and only then dissolve that body, so swapping the order would lose the body that
      ' defines vol_total, which the free-surface script later multiplies by the fill fraction.
      stl_file_import_old(tbFileName.Text)

      'Use STL file to determine total volume of drop to compute constraint'
      'values as fraction of drop volume'
      SendCommand("vol_total := body[1].volume", gSEProcess)

      'After volume has been computed, remove body[1] (STL file) so it will'
      'not interfere with any other SEF facets, edges, vertices, and bodies'

      SendCommand("dissolve body[1]", gSEProcess)

      'Turn off automatic coloring from volver'
      SendCommand("set facet color -1", gSEProcess)

      'Change background to white for demonstration'
      SendCommand("set background white", gSEProcess)

      'Determine center of STL rectangle'
      SendCommand("x_center := 1/2*(max(vertex,x) + min(vertex,x))", gSEProcess)
      ' Each center coordinate is the midpoint of the vertex extent on that axis over all vertices
      ' the solver holds at this point; for example, x from -2 to 6 gives x_center 2.
      SendCommand("y_center := 1/2*(max(vertex,y) + min(vertex,y))", gSEProcess)
      SendCommand("z_center := 1/2*(max(vertex,z) + min(vertex,z))", gSEProcess)

      'Read library files
      SendCommand("read """ & fwdpath & "lib/get_facet_normal_vector.ses""", gSEProcess)
      ' The library scripts are read before get_wall_orientation is called a few lines down,
      ' because that call names a procedure that is loaded from get_wall_orientation.ses. The
      ' paths are built from fwdpath so the quoted solver string uses forward slashes.
      SendCommand("read """ & fwdpath & "lib/get_wall_count.ses""", gSEProcess)
      SendCommand("read """ & fwdpath & "lib/get_wall_orientation.ses""", gSEProcess)

      SendCommand("get_wall_orientation ()", gSEProcess)

      'Inform levolver of the number of walls'
      SendCommand("printf ""levolver_get_wall_number\n""", gSEProcess)
      ' wall_count is printed right after a fixed marker line, so anything reading the solver's
      ' output can tie the next number to that tag.
      SendCommand("print wall_count", gSEProcess)

    End If

  End Sub

  ''' <summary>
  ''' Cancel only hides the form. Hiding fires the form's VisibleChanged handler, so the file name
  ''' box is still cleared and all three setup buttons are re-enabled.
  ''' </summary>
  Private Sub btnCancel_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnCancel.Click

    Me.Hide()

  End Sub

  ''' <summary>
  ''' The form is hidden first, so the VisibleChanged reset runs before the two initialization
  ''' commands. Those commands then go through ProcessCommand in a fixed order, bond before weber.
  ''' </summary>
  Private Sub btnOK_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles btnOK.Click
    ' initialize the predictors and the gain params. etc. to start simulation

    Me.Hide()

    ProcessCommand("bond_initialize")
    ProcessCommand("weber_initialize")

  End Sub

  Private Sub btnImport_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs)

  End Sub

  ''' <summary>
  ''' Builds the free surface without contact-line constraints by passing the raw fill-ratio text to
  ''' free_surface_creation; this handler does not check the text itself.
  ''' </summary>
  Private Sub btnCreateFreeSurface_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles btnCreateFreeSurface.Click
    ' gFreeSrfCfg records which free-surface path was taken: 1 here, 2 in the contact-line
    ' handler.
    gFreeSrfCfg = 1
    free_surface_creation(tbFillRatio.Text)
    ' Only the contact-line button is disabled, so the two free-surface paths cannot both run
    ' while the form stays visible; the VisibleChanged handler re-enables it.
    btnCreateFreeSurfaceCL.Enabled = False
  End Sub

  ''' <summary>
  ''' This handler is wired to btnBodyPotentialEnergy. IgnoreEvents is set to False before Show, so
  ''' the flag is already cleared when the setup form appears.
  ''' </summary>
  Private Sub btnGravEnergy_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles btnBodyPotentialEnergy.Click
    gfrmBodyEnergySetup.IgnoreEvents = False
    gfrmBodyEnergySetup.Show()
  End Sub

  ''' <summary>
  ''' Writes and loads the prism constraint script, then writes and loads the free-surface script
  ''' and starts evolution. The order is required because the free-surface script puts vertices and
  ''' edges on constraint numbers, corners x_k, y_k and tensions that only the first script defines.
  ''' Both scripts also rely on vol_total from the browse handler.
  ''' </summary>
  Private Sub btnCreateFreeSurfaceCL_Click(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles btnCreateFreeSurfaceCL.Click

    Dim side_num As Integer = 0
    Dim side_counter As Integer = 1

    ' The other two setup buttons are disabled before any input is checked, so an early Exit Sub
    ' below leaves them disabled until the form's visibility next changes.
    btnCreateFreeSurface.Enabled = False
    btnBodyPotentialEnergy.Enabled = False
    ' Both script paths use bwdpath with backslashes for .NET file writing. The solver instead
    ' receives forward-slash paths through Replace, and its working directory is set from fwdpath
    ' below.
    FILE_NAME = bwdpath & "stl_work\stl_geom.ses"
    FILE_FREESURF = bwdpath & "stl_work\stl_geom_freesurf.ses"

    ' The contact-line path is flagged as 2 before validation, so the flag is set even when the
    ' handler exits early.
    gFreeSrfCfg = 2

    'Order walls consecutively so contact line can be found'
    SendCommand("read """ & fwdpath & "lib/wall_reorder.ses""", gSEProcess)
    ' wall_reorder is read and run before the input checks, so the solver's walls are reordered
    ' even if the handler then stops for a missing fill ratio or contact angle.
    SendCommand("wall_reorder ()", gSEProcess)


    ' Only emptiness is checked here. Both texts are pasted into the scripts verbatim, and the
    ' fill ratio gets a numeric check much later, after the constraint script is already loaded.
    If tbFillRatio.TextLength = 0 Then

      show_message("Please enter a real number for the fill ratio!", "PreProcessing")
      Exit Sub
    End If

    If tbContactAngle.TextLength = 0 Then

      show_message("Please enter a real number for the contact angle!", "PreProcessing")
      Exit Sub
    End If

    ' Parity of the side count on the .NET side. Do not confuse it with the solver variable of the
    ' same name written into the script, which holds the prism height.
    Dim h_prism As Integer  '1 for an odd number of sidewalls, 0 for an even number'

    Dim intersect_x() As Double
    Dim intersect_y() As Double

    ' Angular width of one side, 2π/side_num; six sides give π/3.
    Dim d_theta As Double

    ' Tracks the angle of the current side in the constraint loop, and later the wedge boundaries
    ' written into vertex_constr_adj.
    Dim theta As Double  ' starts from 0, middle of the first sidewall '
    ' The side count is two less than gConstraintNumber, so 8 gives 6 sides. Convert.ToInt16
    ' throws if the value cannot become a 16-bit integer.
    side_num = Convert.ToInt16(gConstraintNumber) - 2

    ReDim intersect_x(side_num)
    ReDim intersect_y(side_num)

    d_theta = 2.0 * Math.PI / side_num

    side_counter = 1

    theta = 0

    ' Six sides give 0 and five sides give 1. This parity picks the starting angle, the form of
    ' side 1's top energy and the wedge layout in vertex_constr_adj.
    h_prism = side_num Mod 2

    ' gCurrentPath is not local to this method, so the stl_work path stays set after the handler
    ' returns. The solver is told to chdir there with backslashes turned into forward slashes.
    gCurrentPath = fwdpath & "stl_work"

    SendCommand("chdir """ & gCurrentPath.Replace("\", "/") & """", gSEProcess)

    ' CreateText truncates any earlier script, so each click starts from an empty file; everything
    ' after this block is appended.
    Using new_file As StreamWriter = File.CreateText(FILE_NAME)

      new_file.WriteLine("//file generated by SE-FIT to generate an N-sided prism")
      new_file.WriteLine("")
      new_file.WriteLine("")
      ' n_side and h_prism become solver variables. In the script h_prism is the prism height,
      ' read from the solver's wall arrays, not the parity held in this method's variable of the
      ' same name.
      new_file.WriteLine("n_side := " + side_num.ToString)
      new_file.WriteLine("h_prism := wall_dist_quant_p[wall_order_idx_in_cc[5]]")
      new_file.WriteLine("")
      new_file.WriteLine("")

      ' Define vertices for intersects between sidewall edges and prism "bottom plane"'
      For side_counter = 1 To side_num

        ' x_k and y_k name the k-th prism corner in the solver and are copied from its intersect_x
        ' and intersect_y arrays; the .NET arrays of those names are never written out.
        new_file.WriteLine("x_" & side_counter.ToString & " := " & "intersect_x[" & side_counter.ToString & "]")
        new_file.WriteLine("y_" & side_counter.ToString & " := " & "intersect_y[" & side_counter.ToString & "]")

      Next

      new_file.WriteLine("")
      ' Tension is the negative cosine of the angle in degrees: 60 gives -0.5, 90 gives 0 and 120
      ' gives 0.5.
      new_file.WriteLine("ca_top := " + tbContactAngle.Text)
      new_file.WriteLine("top_tension := (-cos(ca_top*pi/180))")

      new_file.WriteLine("")
      ' The base reads the same contact-angle box as the top, so base_tension always equals
      ' top_tension.
      new_file.WriteLine("ca_base := " + tbContactAngle.Text)
      new_file.WriteLine("base_tension := (-cos(ca_base*pi/180))")
      new_file.WriteLine("")

    End Using

    ' Each pass writes one block, the one whose index equals side_counter. So sides
    ' 1 to side_num each get one ca_sidewall and sidewall_tension pair, all from the same
    ' contact angle.
    For side_counter = 1 To side_num

      txtbox_getxt(tbContactAngle, 1, side_counter)
      txtbox_getxt(tbContactAngle, 2, side_counter)
      txtbox_getxt(tbContactAngle, 3, side_counter)
      txtbox_getxt(tbContactAngle, 4, side_counter)
      txtbox_getxt(tbContactAngle, 5, side_counter)
      txtbox_getxt(tbContactAngle, 6, side_counter)
      txtbox_getxt(tbContactAngle, 7, side_counter)
      txtbox_getxt(tbContactAngle, 8, side_counter)
      txtbox_getxt(tbContactAngle, 9, side_counter)
      txtbox_getxt(tbContactAngle, 10, side_counter)
      txtbox_getxt(tbContactAngle, 11, side_counter)
      txtbox_getxt(tbContactAngle, 12, side_counter)
      txtbox_getxt(tbContactAngle, 13, side_counter)
      txtbox_getxt(tbContactAngle, 14, side_counter)
      txtbox_getxt(tbContactAngle, 15, side_counter)
      ' For sides beyond 15 the call passes side_counter as both index and counter, so it always
      ' writes. With 15 or fewer sides this condition is false and only the matching fixed call
      ' above writes.
      If side_counter > 15 Then txtbox_getxt(tbContactAngle, side_counter, side_counter)

    Next


    ' This block is appended after the sidewall tension lines, so every sidewall_tension_k used in
    ' the energies below is already defined when the solver reads the file.
    Using new_file As StreamWriter = File.AppendText(FILE_NAME)

      ' Odd counts start half a step in and even counts a full step. For example, 5 sides start
      ' theta at π/5 and 4 sides at π/2.
      If h_prism = 1 Then

        theta = d_theta / 2.0

      ElseIf h_prism = 0 Then

        theta = d_theta

      End If

      ' Side count owns constraints 5(count−1)+1 through 5·count: the one-sided wall, the contact
      ' line, two midpoint limits and the top. With 4 sides, side 2 owns 6 to 10 and side 4 owns
      ' 16 to 20, and the shared constraints after the loop start at 5·side_num+1.
      For count = 1 To side_num

        ' Every side except the last runs from corner count to corner count+1; the last side wraps
        ' from corner side_num back to corner 1 in the Else branch.
        If count < side_num Then

          ' cos and sin of the edge direction are the edge vector divided by its length; they feed
          ' this side's contact-line energy.
          new_file.WriteLine("cos_" & count.ToString & (count + 1).ToString & " := (x_" & (count + 1).ToString & " - x_" & count.ToString & ")/sqrt((x_" & (count + 1).ToString & " - x_" & count.ToString & ")^2 + (y_" & (count + 1).ToString & " - y_" & count.ToString & ")^2)")
          new_file.WriteLine("sin_" & count.ToString & (count + 1).ToString & " := (y_" & (count + 1).ToString & " - y_" & count.ToString & ")/sqrt((x_" & (count + 1).ToString & " - x_" & count.ToString & ")^2 + (y_" & (count + 1).ToString & " - y_" & count.ToString & ")^2)")
          new_file.WriteLine("")

          ' The four angle branches differ in sign keyword and base corner, but the two formula
          ' forms are exact negatives of each other. So each branch writes the same half-plane:
          ' (y−y_c)(x_c+1−x_c) − (x−x_c)(y_c+1−y_c) ≥ 0, the left side of the edge from corner c
          ' to c+1.
          If theta < Math.PI / 2.0 Then

            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 1).ToString & " nonpositive")
            new_file.WriteLine("formula: (y-y_" & (count + 1).ToString & ")*(x_" & count.ToString & "-x_" & (count + 1).ToString & ") - (x-x_" & (count + 1).ToString & ")*(y_" & count.ToString & "-y_" & (count + 1).ToString & ");}")
            new_file.WriteLine("")

          ElseIf theta >= Math.PI / 2.0 And theta <= Math.PI Then

            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 1).ToString & " nonnegative")
            new_file.WriteLine("formula: (y-y_" & count.ToString & ")*(x_" & (count + 1).ToString & "-x_" & count.ToString & ") - (x-x_" & count.ToString & ")*(y_" & (count + 1).ToString & "-y_" & count.ToString & ");}")
            new_file.WriteLine("")

          ElseIf theta > Math.PI And theta < 3.0 * Math.PI / 2.0 Then

            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 1).ToString & " nonnegative")
            new_file.WriteLine("formula: (y-y_" & count.ToString & ")*(x_" & (count + 1).ToString & "-x_" & count.ToString & ") - (x-x_" & count.ToString & ")*(y_" & (count + 1).ToString & "-y_" & count.ToString & ");}")
            new_file.WriteLine("")

          ElseIf theta >= 3.0 * Math.PI / 2 And theta <= 2.0 * Math.PI Then

            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 1).ToString & " nonpositive")
            new_file.WriteLine("formula: (y-y_" & (count + 1).ToString & ")*(x_" & count.ToString & "-x_" & (count + 1).ToString & ") - (x-x_" & (count + 1).ToString & ")*(y_" & count.ToString & "-y_" & (count + 1).ToString & ");}")
            new_file.WriteLine("")

          End If

          ' The contact-line constraint is an equality that keeps a vertex on the line through
          ' this side's edge. Its energy vector is sidewall_tension_c·(z−h_prism) along the edge
          ' direction, with no z component.
          new_file.WriteLine(" // side_" & count.ToString & "_cl")
          new_file.WriteLine("{define constraint " & (5 * (count - 1) + 2).ToString)
          new_file.WriteLine("formula: (y-y_" & count.ToString & ")*(x_" & (count + 1).ToString & "-x_" & count.ToString & ") = (x-x_" & count.ToString & ")*(y_" & (count + 1).ToString & "-y_" & count.ToString & ")")
          new_file.WriteLine("energy:       ")
          new_file.WriteLine("e1: sidewall_tension_" & count.ToString & "*(z-h_prism)*cos_" & count.ToString & (count + 1).ToString)
          new_file.WriteLine("e2: sidewall_tension_" & count.ToString & "*(z-h_prism)*sin_" & count.ToString & (count + 1).ToString)
          new_file.WriteLine("e3: 0;}        ")
          new_file.WriteLine("")

          ' Side 1 always bounds its midpoint in y, and its top constraint takes one of two forms
          ' by parity. Later sides choose the x or y midpoint by their place in the loop.
          If count = 1 Then

            ' The pos and neg constraints share one formula, y at the edge midpoint. They differ
            ' only in being nonnegative or nonpositive, so each bounds one side of that line.
            new_file.WriteLine("// side_" & count.ToString & "_mid_y_pos")
            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 3).ToString & " nonnegative ")
            new_file.WriteLine("formula: y = (y_" & count.ToString & " + y_" & (count + 1).ToString & ")/2 ;}")
            new_file.WriteLine("")

            new_file.WriteLine("// side_" & count.ToString & "_mid_y_neg")
            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 4).ToString & " nonpositive ")
            new_file.WriteLine("formula: y = (y_" & count.ToString & " + y_" & (count + 1).ToString & ")/2 ;}")
            new_file.WriteLine("")

            ' Vertex on the prism top'

            If h_prism = 1 Then

              ' For odd counts, the top energy and content switch on the sign of x. For x > 0 they
              ' use the line through corners side_num and 1, otherwise the line through corners 1
              ' and 2, each as y minus the line's y at that x. Content uses h_prism where the
              ' energy uses top_tension.
              new_file.WriteLine(" // side_" & side_num.ToString & count.ToString & "_top")
              new_file.WriteLine("{define constraint " & (5 * count).ToString)
              new_file.WriteLine("formula: z = h_prism")
              new_file.WriteLine("energy:       ")
              new_file.WriteLine("e1: x > 0 ? (top_tension*(y-((x-x_" & side_num.ToString & ")*(y_" & count.ToString & " - y_" & side_num.ToString & ")/(x_" & count.ToString & " - x_" & side_num.ToString & ") + y_" & side_num.ToString & "))) : (top_tension*(y-((x-x_" & count.ToString & ")*(y_" & (count + 1).ToString & " - y_" & count.ToString & ")/(x_" & (count + 1).ToString & " - x_" & count.ToString & ") + y_" & count.ToString & ")))")
              new_file.WriteLine("e2: 0")
              new_file.WriteLine("e3: 0          ")
              new_file.WriteLine("content:       ")
              new_file.WriteLine("c1: x > 0 ? (h_prism*(y-((x-x_" & side_num.ToString & ")*(y_" & count.ToString & " - y_" & side_num.ToString & ")/(x_" & count.ToString & " - x_" & side_num.ToString & ") + y_" & side_num.ToString & "))) : (h_prism*(y-((x-x_" & count.ToString & ")*(y_" & (count + 1).ToString & " - y_" & count.ToString & ")/(x_" & (count + 1).ToString & " - x_" & count.ToString & ") + y_" & count.ToString & ")))")
              new_file.WriteLine("c2: 0")
              new_file.WriteLine("c3: 0;}   ")
              new_file.WriteLine("")

            Else

              ' For even counts, only the line through corners 1 and 2 is used, written as x minus
              ' the line's x at this y, then negated.
              new_file.WriteLine(" // side_" & side_num.ToString & count.ToString & "_top")
              new_file.WriteLine("{define constraint " & (5 * count).ToString)
              new_file.WriteLine("formula: z = h_prism")
              new_file.WriteLine("energy:       ")
              new_file.WriteLine("e1: 0")
              new_file.WriteLine("e2: top_tension*(-1)*(x-((y-y_" & count.ToString & ")*(x_" & (count + 1).ToString & " - x_" & count.ToString & ")/(y_" & (count + 1).ToString & " - y_" & count.ToString & ") + x_" & count.ToString & "))")
              new_file.WriteLine("e3: 0          ")
              new_file.WriteLine("content:       ")
              new_file.WriteLine("c1: 0")
              new_file.WriteLine("c2: h_prism*(-1)*(x-((y-y_" & count.ToString & ")*(x_" & (count + 1).ToString & " - x_" & count.ToString & ")/(y_" & (count + 1).ToString & " - y_" & count.ToString & ") + x_" & count.ToString & "))")
              new_file.WriteLine("c3: 0 ;}          ")
              new_file.WriteLine("")

            End If

            ' count > 1
          Else

            ' Chooses the midpoint axis and the top form by loop position. With 6 sides, side 2
            ' falls to the last Else, side 3 meets 2·count = side_num, side 4 meets 2(count−1) =
            ' side_num and side 5 meets 2(count−1) > side_num. With 5 sides, sides 3 and 4 match
            ' through side_num+1.
            If (2 * (count) = side_num) Or (2 * (count) = side_num + 1) Then  'vertex on mid of radius

              ' This side bounds its midpoint in x instead of y. Its top uses only the edge from
              ' corner count−1 to count, times the sign factor (y_c − y_c−1)/abs(y_c − y_c−1), so
              ' that y difference must be nonzero.
              new_file.WriteLine("// side_" & count.ToString & "_mid_x_pos")
              new_file.WriteLine("{define constraint " & (5 * (count - 1) + 3).ToString & " nonnegative ")
              new_file.WriteLine("formula: x = (x_" & count.ToString & " + x_" & (count + 1).ToString & ")/2 ;}")

              new_file.WriteLine("// side_" & count.ToString & "_mid_x_neg")
              new_file.WriteLine("{define constraint " & (5 * (count - 1) + 4).ToString & " nonpositive ")
              new_file.WriteLine("formula: x = (x_" & count.ToString & " + x_" & (count + 1).ToString & ")/2 ;}")

              new_file.WriteLine(" // side_" & (count - 1).ToString & count.ToString & "_top")
              new_file.WriteLine("{define constraint " & (5 * (count)).ToString)
              new_file.WriteLine("formula: z = h_prism")
              new_file.WriteLine("energy:       ")
              new_file.WriteLine("e1: 0")
              new_file.WriteLine("e2: top_tension*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))")
              new_file.WriteLine("e3: 0          ")
              new_file.WriteLine("content:       ")
              new_file.WriteLine("c1: 0")
              new_file.WriteLine("c2: h_prism*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))")
              new_file.WriteLine("c3: 0    ;}      ")
              new_file.WriteLine("")

            ElseIf 2 * (count - 1) = side_num Or 2 * (count - 1) = side_num + 1 Then

              ' Back to y midpoints. The top now uses only the edge from corner count to count+1,
              ' with the same kind of sign factor on that edge.
              new_file.WriteLine("// side_" & count.ToString & "_mid_y_pos")
              new_file.WriteLine("{define constraint " & (5 * (count - 1) + 3).ToString & " nonnegative ")
              new_file.WriteLine("formula: y = (y_" & count.ToString & " + y_" & (count + 1).ToString & ")/2 ;}")

              new_file.WriteLine("// side_" & count.ToString & "_mid_y_neg")
              new_file.WriteLine("{define constraint " & (5 * (count - 1) + 4).ToString & " nonpositive ")
              new_file.WriteLine("formula: y = (y_" & count.ToString & " + y_" & (count + 1).ToString & ")/2 ;}")

              new_file.WriteLine(" // side_" & (count - 1).ToString & count.ToString & "_top")
              new_file.WriteLine("{define constraint " & (5 * (count)).ToString)
              new_file.WriteLine("formula: z = h_prism")
              new_file.WriteLine("energy:       ")
              new_file.WriteLine("e1: 0")
              new_file.WriteLine("e2: top_tension*(y_" & (count + 1).ToString & " - y_" & count.ToString & ")/abs(y_" & (count + 1).ToString & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & (count + 1).ToString & " - x_" & count.ToString & ")/(y_" & (count + 1).ToString & " - y_" & count.ToString & ") + x_" & count.ToString & "))")
              new_file.WriteLine("e3: 0          ")
              new_file.WriteLine("content:       ")
              new_file.WriteLine("c1: 0")
              new_file.WriteLine("c2: h_prism*(y_" & (count + 1).ToString & " - y_" & count.ToString & ")/abs(y_" & (count + 1).ToString & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & (count + 1).ToString & " - x_" & count.ToString & ")/(y_" & (count + 1).ToString & " - y_" & count.ToString & ") + x_" & count.ToString & "))")
              new_file.WriteLine("c3: 0  ;}        ")
              new_file.WriteLine("")

            ElseIf ((2 * (count - 1)) > (side_num)) Or ((2 * (count - 1)) > (side_num + 1)) Then

              ' The second test can be true only when the first is, so this branch amounts to
              ' 2(count−1) > side_num. The top uses the edge from count to count+1 above y_count
              ' and the edge from count−1 to count below it.
              new_file.WriteLine("// side_" & count.ToString & "_mid_y_pos")
              new_file.WriteLine("{define constraint " & (5 * (count - 1) + 3).ToString & " nonnegative ")
              new_file.WriteLine("formula: y = (y_" & count.ToString & " + y_" & (count + 1).ToString & ")/2 ;}")

              new_file.WriteLine("// side_" & count.ToString & "_mid_y_neg")
              new_file.WriteLine("{define constraint " & (5 * (count - 1) + 4).ToString & " nonpositive ")
              new_file.WriteLine("formula: y = (y_" & count.ToString & " + y_" & (count + 1).ToString & ")/2 ;}")

              new_file.WriteLine(" // side_" & (count - 1).ToString & count.ToString & "_top")
              new_file.WriteLine("{define constraint " & (5 * (count)).ToString)
              new_file.WriteLine("formula: z = h_prism")
              new_file.WriteLine("energy:       ")
              new_file.WriteLine("e1: 0")
              new_file.WriteLine("e2: y > y_" & count.ToString & "?(top_tension*(y_" & (count + 1).ToString & " - y_" & count.ToString & ")/abs(y_" & (count + 1).ToString & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & (count + 1).ToString & " - x_" & count.ToString & ")/(y_" & (count + 1).ToString & " - y_" & count.ToString & ") + x_" & count.ToString & "))) :  (top_tension*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))) ")
              new_file.WriteLine("e3: 0          ")
              new_file.WriteLine("content:       ")
              new_file.WriteLine("c1: 0")
              new_file.WriteLine("c2: y > y_" & count.ToString & "? (h_prism*(y_" & (count + 1).ToString & " - y_" & count.ToString & ")/abs(y_" & (count + 1).ToString & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & (count + 1).ToString & " - x_" & count.ToString & ")/(y_" & (count + 1).ToString & " - y_" & count.ToString & ") + x_" & count.ToString & "))) :  (h_prism*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))) ")
              new_file.WriteLine("c3: 0 ;}         ")
              new_file.WriteLine("")

            Else 'vertex between mid point and contact line

              ' The remaining early sides use the same two edges as the branch above, but swapped:
              ' count−1 to count above y_count, and count to count+1 below it.
              new_file.WriteLine("// side_" & count.ToString & "_mid_y_pos")
              new_file.WriteLine("{define constraint " & (5 * (count - 1) + 3).ToString & " nonnegative ")
              new_file.WriteLine("formula: y = (y_" & count.ToString & " + y_" & (count + 1).ToString & ")/2 ;}")

              new_file.WriteLine("// side_" & count.ToString & "_mid_y_neg")
              new_file.WriteLine("{define constraint " & (5 * (count - 1) + 4).ToString & " nonpositive ")
              new_file.WriteLine("formula: y = (y_" & count.ToString & " + y_" & (count + 1).ToString & ")/2 ;}")

              new_file.WriteLine(" // side_" & (count - 1).ToString & count.ToString & "_top")
              new_file.WriteLine("{define constraint " & (5 * (count)).ToString)
              new_file.WriteLine("formula: z = h_prism")
              new_file.WriteLine("energy:       ")
              new_file.WriteLine("e1: 0")
              new_file.WriteLine("e2: y > y_" & count.ToString & "? (top_tension*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))) : (top_tension*(y_" & (count + 1).ToString & " - y_" & count.ToString & ")/abs(y_" & (count + 1).ToString & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & (count + 1).ToString & " - x_" & count.ToString & ")/(y_" & (count + 1).ToString & " - y_" & count.ToString & ") + x_" & count.ToString & ")))")
              new_file.WriteLine("e3: 0          ")
              new_file.WriteLine("content:       ")
              new_file.WriteLine("c1: 0")
              new_file.WriteLine("c2: y > y_" & count.ToString & "? (h_prism*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))) : (h_prism*(y_" & (count + 1).ToString & " - y_" & count.ToString & ")/abs(y_" & (count + 1).ToString & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & (count + 1).ToString & " - x_" & count.ToString & ")/(y_" & (count + 1).ToString & " - y_" & count.ToString & ") + x_" & count.ToString & ")))")
              new_file.WriteLine("c3: 0   ;}       ")
              new_file.WriteLine("")

            End If 'end of mid x or y direction '


          End If  'end of mid_y_pos'

        Else  'facet which contains the contact line'

          ' The last side is the edge from corner side_num back to corner 1, so every expression
          ' uses x_1 and y_1 where the other sides use count+1.
          new_file.WriteLine("cos_" & count.ToString & "1 := (x_1 - x_" & count.ToString & ")/sqrt((x_1 - x_" & count.ToString & ")^2 + (y_1 - y_" & count.ToString & ")^2)")
          new_file.WriteLine("sin_" & count.ToString & "1 := (y_1 - y_" & count.ToString & ")/sqrt((x_1 - x_" & count.ToString & ")^2 + (y_1 - y_" & count.ToString & ")^2)")
          new_file.WriteLine("")

          ' As for the other sides, every angle branch writes the same half-plane, the left of the
          ' edge from corner side_num to corner 1. The last branch uses corner 1 as its base with
          ' a nonpositive sign, which is the negation of the form above it.
          If theta < Math.PI / 2.0 Then

            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 1).ToString & " nonpositive")
            new_file.WriteLine("formula: (y-y_" & count.ToString & ")*(x_1-x_" & count.ToString & ") - (x-x_" & count.ToString & ")*(y_1-y_" & count.ToString & ") ;}")
            new_file.WriteLine("")

          ElseIf theta >= Math.PI / 2.0 And theta <= Math.PI Then

            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 1).ToString & " nonnegative")
            new_file.WriteLine("formula: (y-y_" & count.ToString & ")*(x_1-x_" & count.ToString & ") - (x-x_" & count.ToString & ")*(y_1-y_" & count.ToString & ") ;}")
            new_file.WriteLine("")

          ElseIf theta > Math.PI And theta < 3.0 * Math.PI / 2.0 Then

            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 1).ToString & " nonnegative")
            new_file.WriteLine("formula: (y-y_" & count.ToString & ")*(x_1-x_" & count.ToString & ") - (x-x_" & count.ToString & ")*(y_1-y_" & count.ToString & ") ;}")
            new_file.WriteLine("")

          ElseIf theta >= 3.0 * Math.PI / 2 And theta <= 2.0 * Math.PI Then

            new_file.WriteLine("{define constraint " & (5 * (count - 1) + 1).ToString & " nonpositive")
            new_file.WriteLine("formula: (y-y_1)*(x_" & count.ToString & "-x_1) - (x-x_1)*(y_" & count.ToString & "-y_1) ;}")
            new_file.WriteLine("")

          End If

          ' The contact line on the closing edge gets its energy along that edge's direction,
          ' using the cos and sin pair just defined.
          new_file.WriteLine(" // side_" & count.ToString & "_cl")
          new_file.WriteLine("{define constraint " & (5 * (count - 1) + 2).ToString)
          new_file.WriteLine("formula: (y-y_" & count.ToString & ")*(x_1-x_" & count.ToString & ") = (x-x_" & count.ToString & ")*(y_1-y_" & count.ToString & ")")
          new_file.WriteLine("energy:       ")
          new_file.WriteLine("e1: sidewall_tension_" & count.ToString & "*(z-h_prism)*cos_" & count.ToString & "1")
          new_file.WriteLine("e2: sidewall_tension_" & count.ToString & "*(z-h_prism)*sin_" & count.ToString & "1")
          new_file.WriteLine("e3: 0     ;}     ")

          ' The closing side always bounds its midpoint in x.
          new_file.WriteLine("// side_" & count.ToString & "_mid_x_pos")
          new_file.WriteLine("{define constraint " & (5 * (count - 1) + 3).ToString & " nonnegative ")
          new_file.WriteLine("formula: x = (x_" & count.ToString & " + x_1)/2 ;}")

          new_file.WriteLine("// side_" & count.ToString & "_mid_x_neg")
          new_file.WriteLine("{define constraint " & (5 * (count - 1) + 4).ToString & " nonpositive ")
          new_file.WriteLine("formula: x = (x_" & count.ToString & " + x_1)/2 ;}")

          new_file.WriteLine("")

          If h_prism = 0 Then 'contact line facet is a quad, on top '

            ' For even counts, the top of the last side uses only the edge from corner side_num−1
            ' to side_num.
            new_file.WriteLine(" // side_" & (count - 1).ToString & count.ToString & "_top")
            new_file.WriteLine("{define constraint " & (5 * (count)).ToString)
            new_file.WriteLine("formula: z = h_prism")
            new_file.WriteLine("energy:       ")
            new_file.WriteLine("e1: 0")
            new_file.WriteLine("e2: top_tension*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))")
            new_file.WriteLine("e3: 0          ")
            new_file.WriteLine("content:       ")
            new_file.WriteLine("c1: 0")
            new_file.WriteLine("c2: h_prism*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))")
            new_file.WriteLine("c3: 0   ;}       ")
            new_file.WriteLine("")

          ElseIf 2 * (count - 1) = side_num Or 2 * (count - 1) = side_num + 1 Then

            ' With an odd count this test holds only for 3 sides, where 2(3−1) = 3+1. The top then
            ' uses the wrap edge from corner 3 to corner 1.
            new_file.WriteLine(" // side_" & (count - 1).ToString & count.ToString & "_top")
            new_file.WriteLine("{define constraint " & (5 * (count)).ToString)
            new_file.WriteLine("formula: z = h_prism")
            new_file.WriteLine("energy:       ")
            new_file.WriteLine("e1: 0")
            new_file.WriteLine("e2: top_tension*(y_" & "1" & " - y_" & count.ToString & ")/abs(y_" & "1" & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & "1" & " - x_" & count.ToString & ")/(y_" & "1" & " - y_" & count.ToString & ") + x_" & count.ToString & "))")
            new_file.WriteLine("e3: 0          ")
            new_file.WriteLine("content:       ")
            new_file.WriteLine("c1: 0")
            new_file.WriteLine("c2: h_prism*(y_" & "1" & " - y_" & count.ToString & ")/abs(y_" & "1" & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & "1" & " - x_" & count.ToString & ")/(y_" & "1" & " - y_" & count.ToString & ") + x_" & count.ToString & "))")
            new_file.WriteLine("c3: 0   ;}       ")
            new_file.WriteLine("")

          Else

            ' For odd counts of 5 or more, the top uses the wrap edge above y_side_num and the
            ' edge from side_num−1 to side_num below it.
            new_file.WriteLine(" // side_" & (count - 1).ToString & count.ToString & "_top")
            new_file.WriteLine("{define constraint " & (5 * (count)).ToString)
            new_file.WriteLine("formula: z = h_prism")
            new_file.WriteLine("energy:       ")
            new_file.WriteLine("e1: 0")
            new_file.WriteLine("e2: y > y_" & count.ToString & "?(top_tension*(y_" & "1" & " - y_" & count.ToString & ")/abs(y_" & "1" & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & "1" & " - x_" & count.ToString & ")/(y_" & "1" & " - y_" & count.ToString & ") + x_" & count.ToString & "))) : (top_tension*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))) ")
            new_file.WriteLine("e3: 0          ")
            new_file.WriteLine("content:       ")
            new_file.WriteLine("c1: 0")
            new_file.WriteLine("c2: y > y_" & count.ToString & "? (h_prism*(y_" & "1" & " - y_" & count.ToString & ")/abs(y_" & "1" & " - y_" & count.ToString & ")*abs(x- ((y - y_" & count.ToString & ")*(x_" & "1" & " - x_" & count.ToString & ")/(y_" & "1" & " - y_" & count.ToString & ") + x_" & count.ToString & "))) : (h_prism*(y_" & count.ToString & " - y_" & (count - 1).ToString & ")/abs(y_" & count.ToString & " - y_" & (count - 1).ToString & ")*abs(x- ((y - y_" & (count - 1).ToString & ")*(x_" & count.ToString & " - x_" & (count - 1).ToString & ")/(y_" & count.ToString & " - y_" & (count - 1).ToString & ") + x_" & (count - 1).ToString & "))) ")
            new_file.WriteLine("c3: 0  ;}        ")
            new_file.WriteLine("")

          End If

        End If

        ' Each side's angle is the previous one plus d_theta; for 4 sides that gives about π/2, π,
        ' 3π/2 and 2π in turn.
        theta = theta + d_theta

      Next

      ' The shared constraints follow the side blocks. 5n+1 (lid) and 5n+3 (base face) are
      ' equalities, while 5n+2 and 5n+4 only keep z at or below the lid and at or above the base;
      ' for 4 sides these are 21 to 24.
      new_file.WriteLine(" // top_lid ")
      new_file.WriteLine("{define constraint " & (5 * side_num + 1).ToString)
      new_file.WriteLine("formula: z = h_prism ;}")
      new_file.WriteLine("// top_limit")
      new_file.WriteLine("{define constraint " & (5 * side_num + 2).ToString & " nonpositive ")
      new_file.WriteLine("formula: z = h_prism ;}")
      new_file.WriteLine(" // base_face")
      new_file.WriteLine("{define constraint " & (5 * side_num + 3).ToString)
      new_file.WriteLine("formula: z = 0 ;}")
      new_file.WriteLine("// base_limit")
      new_file.WriteLine("{define constraint " & (5 * side_num + 4).ToString & " nonnegative ")
      new_file.WriteLine("formula: z = 0 ;}")

      new_file.WriteLine(" // top_universal")
      ' top_universal carries a top energy and content that do not depend on any side:
      ' -top_tension·x and -h_prism·x in the y component. interf_merge_op later moves top edges
      ' onto it.
      new_file.WriteLine("{define constraint " & (5 * side_num + 5).ToString)
      new_file.WriteLine("formula: z = h_prism")
      new_file.WriteLine("energy:       ")
      new_file.WriteLine("e1: 0")
      new_file.WriteLine("e2: -top_tension*x")
      new_file.WriteLine("e3: 0          ")
      new_file.WriteLine("content:       ")
      new_file.WriteLine("c1: 0")
      new_file.WriteLine("c2: -h_prism*x")
      new_file.WriteLine("c3: 0    ;}      ")

      new_file.WriteLine(" // base_for_contact_line_1, edge direction clock-wise")
      ' These are two base constraints whose energies differ only in sign, ±base_tension·x. Both
      ' are passed to contact_line_formation together with the base face and the base limit.
      new_file.WriteLine("{define constraint " & (5 * side_num + 6).ToString & " formula z = 0")
      new_file.WriteLine("energy:       ")
      new_file.WriteLine("e1: 0")
      new_file.WriteLine("e2: base_tension*x")
      new_file.WriteLine("e3: 0    ;}      ")

      new_file.WriteLine(" // base_for_contact_line_1")
      new_file.WriteLine("{define constraint " & (5 * side_num + 7).ToString)
      new_file.WriteLine("formula: z = 0")
      new_file.WriteLine("energy:       ")
      new_file.WriteLine("e1: 0")
      new_file.WriteLine("e2: -base_tension*x")
      new_file.WriteLine("e3: 0  ;}        ")
      new_file.WriteLine("")

    End Using

    ' The constraint file is read between quietload on and quiet off, and ReadSESOpFiles also runs
    ' before quiet output is turned off.
    SendCommand("quietload on", gSEProcess)

    ' This read must come before the free-surface file, which puts vertices and edges on these
    ' constraint numbers and uses x_k, y_k, n_side and the tensions defined here.
    ProcessCommand("read """ & FILE_NAME.Replace("\", "/") & """")

    ReadSESOpFiles()
    SendCommand("quiet off", gSEProcess)

    ' The code for freesurf file begins'
    d_theta = 2.0 * Math.PI / side_num
    ' Same values as before, recomputed for the free-surface part; the parity again selects the
    ' wedge layout.
    h_prism = side_num Mod 2

    Dim fill_ratio As Double
    ' TryParse rejects non-numbers and negatives but accepts zero. The check runs after the
    ' constraint script has been read into the solver, so a bad value stops the handler with those
    ' constraints already loaded.
    If Not Double.TryParse(tbFillRatio.Text, fill_ratio) OrElse fill_ratio < 0.0 Then

      show_message("Please enter a positive real number for Fill Ratio!", "PreProcessing")
      Exit Sub
    End If

    Using new_file As StreamWriter = File.CreateText(FILE_FREESURF)

      new_file.WriteLine("")
      ' The box text goes in verbatim. h_freesurf is the height at which fill_fraction of
      ' vol_total fills area_base; for example, vol_total 12, fraction 0.5 and area_base 3 give 2.
      new_file.WriteLine("fill_fraction := " + tbFillRatio.Text)
      new_file.WriteLine("h_freesurf := vol_total*fill_fraction/area_base")

      ' The arrays hold side_num corners plus one center vertex, side_num rim edges plus side_num
      ' spokes, one triangle per side and one body.
      new_file.WriteLine("define prism_fs_v integer[" + (side_num + 1).ToString + "]")
      new_file.WriteLine("define prism_fs_e integer[" + (2 * side_num).ToString + "]")
      new_file.WriteLine("define prism_fs_f integer[" + (side_num).ToString + "]")
      new_file.WriteLine("define prism_fs_b integer[1]")
      new_file.WriteLine("")

      ' Each corner vertex starts at its prism corner at the fill height and is put on the
      ' contact-line constraints of the two sides that meet there.
      For num As Integer = 1 To side_num
        new_file.WriteLine("prism_fs_v[" + (num).ToString + "] := new_vertex(x_" + num.ToString + ", y_" + num.ToString + ", h_freesurf)")
        If num = 1 Then
          ' Corner 1 joins the last side and side 1. With 4 sides that is constraints 17 and 2;
          ' corner 2 gets 2 and 7, corner 3 gets 7 and 12, and corner 4 gets 12 and 17.
          new_file.WriteLine("set vertex[prism_fs_v[" & (num).ToString & "]] constraint " & (5 * (side_num - 1) + 2).ToString)
          new_file.WriteLine("set vertex[prism_fs_v[" & (num).ToString & "]] constraint " & (5 * (num - 1) + 2).ToString)
        Else
          new_file.WriteLine("set vertex[prism_fs_v[" & (num).ToString & "]] constraint " & (5 * (num - 2) + 2).ToString)
          new_file.WriteLine("set vertex[prism_fs_v[" & (num).ToString & "]] constraint " & (5 * (num - 1) + 2).ToString)
        End If
      Next num

      ' The center vertex is placed at x = 0, y = 0 at the fill height, and every spoke edge ends
      ' there.
      new_file.WriteLine("prism_fs_v[" + (side_num + 1).ToString + "] := new_vertex(0, 0, h_freesurf)")
      new_file.WriteLine("")

      ' Rim edges follow corner order and each lies on its side's contact-line constraint. The rim
      ' edge after this loop closes the ring from the last corner back to corner 1.
      For num As Integer = 1 To side_num - 1
        new_file.WriteLine("prism_fs_e[" + (num).ToString + "] := new_edge(prism_fs_v[" + num.ToString + "], prism_fs_v[" + (num + 1).ToString + "])")
        new_file.WriteLine("set edge[prism_fs_e[" & (num).ToString & "]] constraint " & (5 * (num - 1) + 2).ToString & " // side_" & (num).ToString & "_cl" & "")
      Next num

      new_file.WriteLine("prism_fs_e[" & (side_num).ToString & "] := new_edge(prism_fs_v[" & (side_num).ToString & "], prism_fs_v[1])")
      new_file.WriteLine("set edge[prism_fs_e[" & (side_num).ToString & "]] constraint " & (5 * (side_num - 1) + 2).ToString & " // side_" & (side_num).ToString & "_cl" & "")

      ' Spoke edge side_num+k runs from corner k to the center.
      For num As Integer = side_num + 1 To 2 * side_num
        new_file.WriteLine("prism_fs_e[" + (num).ToString + "] := new_edge(prism_fs_v[" + (num - side_num).ToString + "], prism_fs_v[" + (side_num + 1).ToString + "])")
      Next num
      new_file.WriteLine("")

      new_file.WriteLine("prism_fs_b[1] := new_body")
      new_file.WriteLine("")

      ' Facet k uses rim edge k (corner k to k+1), spoke k+1 (corner k+1 to center) and reversed
      ' spoke k (center to corner k), which closes a triangle; with 4 sides facet 1 is e1, e6,
      ' -e5. The last facet uses rim edge side_num with spokes 1 and 2·side_num.
      For num As Integer = 1 To side_num - 1
        new_file.WriteLine("prism_fs_f[" + (num).ToString + "] := new_facet(prism_fs_e[" + num.ToString + "], prism_fs_e[" + (side_num + num + 1).ToString + "],-prism_fs_e[" + (side_num + num).ToString + "])")
      Next num
      new_file.WriteLine("prism_fs_f[" + (side_num).ToString + "] := new_facet(prism_fs_e[" + (side_num).ToString + "], prism_fs_e[" + (side_num + 1).ToString + "],-prism_fs_e[" + (2 * side_num).ToString + "])")

      ' id_ind runs from 1 to side_num, giving every fan facet tension 1, a color and the new body
      ' as its front body.
      new_file.WriteLine("for (id_ind := 1; id_ind < " + (side_num + 1).ToString + "; id_ind += 1) {")
      new_file.WriteLine("          set facet[prism_fs_f[id_ind]] tension 1;")
      new_file.WriteLine("          set facet[prism_fs_f[id_ind]] color lightblue;")
      new_file.WriteLine("          set facet[prism_fs_f[id_ind]] frontbody prism_fs_b[1];")
      new_file.WriteLine("          }")
      ' The body's target volume is fill_fraction of vol_total; vol_total 10 and fraction 0.3 give
      ' 3.
      new_file.WriteLine("set body[prism_fs_b[1]].target vol_total*fill_fraction")
      new_file.WriteLine("")

      ' These are stage flags read by convergence_special_operation. Vertex adjustment and
      ' contact-line formation start enabled, and the hit counter starts at zero.
      new_file.WriteLine("vertex_constr_adj_inx := 1")
      new_file.WriteLine("v_hit_constr_count := 0")
      new_file.WriteLine("contact_line_formation_inx := 1")
      new_file.WriteLine("")

      ' For every free vertex, finds the angular wedge around the z axis that holds it. Unless the
      ' vertex is already on that side's contact line or wall constraint, it is put on the side's
      ' one-sided wall constraint 5(k−1)+1.
      new_file.WriteLine("vertex_constr_adj := {foreach vertex vv where not fixed do {")

      ' code to be used for odd numbers of side_num
      If h_prism = 1 Then

        ' Wedges are bounded by lines through the origin at angle pi/2 + theta. Comparing y with
        ' x·tan(...) flips for negative x, so the tests split on the sign of x, and the wedge that
        ' crosses the y axis is tested on both halves. theta is written with the invariant
        ' culture's decimal separator into the script.
        theta = d_theta

        ' Odd counts take side index num directly. With 5 sides, side 1 has one bound on the x<0
        ' half, side 2 two bounds, side 3 (2·num−1 = side_num) is tested on both halves, side 4
        ' has two bounds on x>0 and side 5 one bound on x>0.
        For num As Integer = 1 To side_num
          If num = 1 Then
            new_file.WriteLine("                       if vv.x < 0 && vv.y > vv.x*tan(pi/2+" + theta.ToString(CultureInfo.InvariantCulture) + ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 1) + 2).ToString & " == 0 then")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 1) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 1) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          ElseIf 2 * num - 1 < side_num Then

            new_file.WriteLine("                       if vv.x < 0 && vv.y > vv.x*tan(pi/2+" & theta.ToString(CultureInfo.InvariantCulture) & ") && vv.y < vv.x*tan(pi/2+" & (theta - d_theta).ToString(CultureInfo.InvariantCulture) & ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 1) + 2).ToString & " == 0 then")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 1) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 1) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          ElseIf 2 * num - 1 = side_num Then

            new_file.WriteLine("                       if vv.x < 0 && vv.y < vv.x*tan(pi/2+" & (theta - d_theta).ToString(CultureInfo.InvariantCulture) & ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 1) + 2).ToString & " == 0 then")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 1) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  { set vv constraint " & (5 * (num - 1) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")
            new_file.WriteLine("                       if vv.x > 0 && vv.y < vv.x*tan(pi/2+" + theta.ToString(CultureInfo.InvariantCulture) + ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 1) + 2).ToString & " == 0 then")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 1) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 1) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          ElseIf num = side_num Then

            new_file.WriteLine("                       if vv.x > 0 && vv.y > vv.x*tan(pi/2+" & (theta - d_theta).ToString(CultureInfo.InvariantCulture) & ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 1) + 2).ToString & " == 0 then ")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 1) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 1) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          Else

            new_file.WriteLine("                       if vv.x > 0 && vv.y < vv.x*tan(pi/2+" & theta.ToString(CultureInfo.InvariantCulture) & ") && vv.y > vv.x*tan(pi/2+" & (theta - d_theta).ToString(CultureInfo.InvariantCulture) & ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 1) + 2).ToString & " == 0 then ")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 1) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 1) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          End If

          theta = theta + d_theta

        Next num

      ElseIf h_prism = 0 Then

        ' Even counts start the boundaries half a step in. The loop runs side_num+1 times with
        ' side index num−1, because the last side's wedge straddles x = 0 and is written twice, as
        ' num 1 for x<0 and num side_num+1 for x>0.
        theta = d_theta / 2.0

        For num As Integer = 1 To side_num + 1
          ' With 4 sides, num 1 and num 5 both assign constraint 16, num 2 assigns 1, num 3
          ' assigns 6 on both halves and num 4 assigns 11.
          If num = 1 Then
            new_file.WriteLine("                       if vv.x < 0 && vv.y > vv.x*tan(pi/2+" + theta.ToString(CultureInfo.InvariantCulture) + ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (side_num - 1) + 2).ToString & " == 0 then ")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (side_num - 1) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (side_num - 1) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          ElseIf 2 * num - 2 < side_num Then

            ' Sides before the middle lie on the x<0 half, between the boundary lines at theta and
            ' theta−d_theta.
            new_file.WriteLine("                       if vv.x < 0 && vv.y > vv.x*tan(pi/2+" & theta.ToString(CultureInfo.InvariantCulture) & ") && vv.y < vv.x*tan(pi/2+" & (theta - d_theta).ToString(CultureInfo.InvariantCulture) & ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 2) + 2).ToString & " == 0 then ")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 2) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 2) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          ElseIf 2 * num - 2 = side_num Then

            new_file.WriteLine("                       if vv.x < 0 && vv.y < vv.x*tan(pi/2+" & (theta - d_theta).ToString(CultureInfo.InvariantCulture) & ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 2) + 2).ToString & " == 0 then ")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 2) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 2) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")
            new_file.WriteLine("                       if vv.x > 0 && vv.y < vv.x*tan(pi/2+" + theta.ToString(CultureInfo.InvariantCulture) + ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 2) + 2).ToString & " == 0 then ")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 2) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 2) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          ElseIf num = side_num + 1 Then

            new_file.WriteLine("                       if vv.x > 0 && vv.y > vv.x*tan(pi/2+" & (theta - d_theta).ToString(CultureInfo.InvariantCulture) & ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 2) + 2).ToString & " == 0 then ")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 2) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 2) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          Else

            new_file.WriteLine("                       if vv.x > 0 && vv.y < vv.x*tan(pi/2+" & theta.ToString(CultureInfo.InvariantCulture) & ") && vv.y > vv.x*tan(pi/2+" & (theta - d_theta).ToString(CultureInfo.InvariantCulture) & ") then")
            new_file.WriteLine("                          {if vv.on_constraint " & (5 * (num - 2) + 2).ToString & " == 0 then ")
            new_file.WriteLine("                              {if vv.on_constraint " & (5 * (num - 2) + 1).ToString & " == 0 then")
            new_file.WriteLine("                                  {set vv constraint " & (5 * (num - 2) + 1).ToString)
            new_file.WriteLine("                                  };")
            new_file.WriteLine("                              };")
            new_file.WriteLine("                          };")

          End If

          theta = theta + d_theta

        Next num

      End If

      ' Uses the solver's h_prism, the height. Vertices in the upper third, below the lid, go on
      ' top_limit unless already on the lid, on constraint 5·side_num, or on top_limit.
      new_file.WriteLine("                      if vv.z > 2/3*h_prism and vv.z < h_prism then")
      new_file.WriteLine("                          {if vv.on_constraint " & (5 * side_num + 1).ToString & " == 0 then")
      new_file.WriteLine("                              {if vv.on_constraint " & (5 * side_num).ToString & " == 0 then")
      new_file.WriteLine("                                  {if vv.on_constraint " & (5 * side_num + 2).ToString & " == 0 then")
      new_file.WriteLine("                                      {set vv constraint " & (5 * side_num + 2).ToString)
      new_file.WriteLine("                                      };")
      new_file.WriteLine("                                  };")
      new_file.WriteLine("                              };")
      new_file.WriteLine("                          };")


      ' Vertices in the lower third go on base_limit unless they are already on the base face,
      ' either base energy constraint, or base_limit itself.
      new_file.WriteLine("                      if vv.z < 1/3*h_prism then")
      new_file.WriteLine("                          {if vv.on_constraint " & (5 * side_num + 3).ToString & " == 0 then")
      new_file.WriteLine("                              {if vv.on_constraint " & (5 * side_num + 6).ToString & " == 0 then")
      new_file.WriteLine("                                  {if vv.on_constraint " & (5 * side_num + 7).ToString & " == 0 then")
      new_file.WriteLine("                                      {if vv.on_constraint " & (5 * side_num + 4).ToString & " == 0 then")
      new_file.WriteLine("                                          {set vv constraint " & (5 * side_num + 4).ToString)
      new_file.WriteLine("                                          };")
      new_file.WriteLine("                                      };")
      new_file.WriteLine("                                  };")
      new_file.WriteLine("                              };")
      new_file.WriteLine("                          };")
      ' This brace ends the per-vertex loop, so the counting below runs once per call of
      ' vertex_constr_adj, not once per vertex.
      new_file.WriteLine("                      };")

      ' For each side, adds the number of vertices hitting its wall constraint to
      ' v_hit_constr_count.
      For num As Integer = 1 To side_num
        new_file.WriteLine("                       v_hit_constr_count+= count(vertex where hit_constraint " & (5 * (num - 1) + 1).ToString & ", id);")
      Next

      ' Once contact_line_formation has run and cleared its flag, base_limit hits are counted as
      ' well.
      new_file.WriteLine("                       if contact_line_formation_inx == 0 then ")
      new_file.WriteLine("                          {v_hit_constr_count+= count(vertex where hit_constraint " & (5 * side_num + 4).ToString & ", id);")
      new_file.WriteLine("                          };")
      ' More than one hit runs rawestv and resets the counter. At zero or one the counter is left
      ' unchanged, so hits carry over into the next call.
      new_file.WriteLine("                       if v_hit_constr_count > 1 then ")
      new_file.WriteLine("                          {rawestv; v_hit_constr_count := 0 }")
      new_file.WriteLine("                      }")

      new_file.WriteLine("")
      ' Each corner gets two new vertices and four new edges, so the arrays are sized from the
      ' solver's n_side.
      new_file.WriteLine("define new_vert_id integer[2*n_side]")
      new_file.WriteLine("define new_edge_id integer[4*n_side]")
      new_file.WriteLine("interf_bifur_count := 0")
      new_file.WriteLine("interf_bifur_screen_inx := 1")
      new_file.WriteLine("interf_bifur_op_inx := 0")
      new_file.WriteLine("")

      ' One nested if per corner means the body runs only when every corner vertex hits top_limit;
      ' it then turns this screen off and the bifurcation step on. With 4 sides there are four
      ' nested ifs and four closing braces.
      new_file.WriteLine("interf_bifur_screen := {")
      For num As Integer = 1 To side_num
        new_file.WriteLine("                        if vertex[prism_fs_v[" + num.ToString + "]].hit_constraint " & (5 * side_num + 2).ToString & " == 1 then ")
        new_file.WriteLine("                         {")
      Next

      new_file.WriteLine("                           interf_bifur_screen_inx := 0;")
      new_file.WriteLine("                           interf_bifur_op_inx := 1")

      For num As Integer = 1 To side_num
        new_file.WriteLine("                          }")
      Next
      new_file.WriteLine("                       }")


      new_file.WriteLine("")
      ' The library is read inside the script before the macro that calls interf_bifur is defined.
      new_file.WriteLine("read """ + fwdpath + "lib/interf_bifur.ses""")

      new_file.WriteLine("")
      ' Splits each corner vertex with interf_bifur, passing its two contact-line constraints and
      ' the top constraint of its side. The two new vertex ids are stored at 2·inx−1 and 2·inx,
      ' and each is put on a midpoint limit of one adjacent side.
      new_file.WriteLine("interf_bifur_op := {local inx; ")
      new_file.WriteLine("                    for (inx := 1; inx < n_side + 1; inx += 1) ")
      new_file.WriteLine("                       {if inx == 1 then ")
      ' Corner 1 passes side n's contact line, side 1's contact line (2) and top 5. Its first new
      ' vertex goes on side n's x-midpoint limit 5(n−1)+4, and the second on side 1's y-midpoint
      ' limit 3.
      new_file.WriteLine("                           {interf_bifur (prism_fs_v[1], 5*(n_side-1)+2, 2, 5, prism_fs_b[1]);")
      new_file.WriteLine("                            new_vert_id[2*inx-1] := new_vid_1;")
      new_file.WriteLine("                            new_vert_id[2*inx] := new_vid_2;")
      new_file.WriteLine("                            set vertex[new_vid_1] constraint 5*(n_side-1)+4;")
      new_file.WriteLine("                            set vertex[new_vid_2] constraint 3;")
      new_file.WriteLine("                           }")
      new_file.WriteLine("                        else")
      new_file.WriteLine("                           {interf_bifur (prism_fs_v[inx], 5*(inx-2)+2, 5*(inx-1)+2, 5*inx, prism_fs_b[1]);")
      new_file.WriteLine("                            new_vert_id[2*inx-1] := new_vid_1;")
      new_file.WriteLine("                            new_vert_id[2*inx] := new_vid_2;")
      ' These tests mirror the branch conditions used when the side blocks were written. They
      ' choose the pos (+3) or neg (+4) midpoint limit for the side before this corner and for the
      ' side after it.
      new_file.WriteLine("                            if 2*inx == n_side Or 2*inx == n_side+1 Then")
      new_file.WriteLine("                              {set vertex[new_vid_1] constraint 5*(inx-2)+4;")
      new_file.WriteLine("                               set vertex[new_vid_2] constraint 5*(inx-1)+4;")
      new_file.WriteLine("                              }")
      new_file.WriteLine("                            else")
      new_file.WriteLine("                              {if inx == n_side Then")
      new_file.WriteLine("                                  {set vertex[new_vid_1] constraint 5*(inx-2)+3;")
      new_file.WriteLine("                                   set vertex[new_vid_2] constraint 5*(inx-1)+3;")
      new_file.WriteLine("                                  }")
      new_file.WriteLine("                               else")
      new_file.WriteLine("                                  {if 2*(inx-1) >= n_side Or 2*(inx-1) >= n_side+1 Then")
      new_file.WriteLine("                                      {set vertex[new_vid_1] constraint 5*(inx-2)+3;")
      new_file.WriteLine("                                       set vertex[new_vid_2] constraint 5*(inx-1)+4;")
      new_file.WriteLine("                                      }")
      new_file.WriteLine("                                   else")
      new_file.WriteLine("                                      {set vertex[new_vid_1] constraint 5*(inx-2)+4;")
      new_file.WriteLine("                                       set vertex[new_vid_2] constraint 5*(inx-1)+3;")
      new_file.WriteLine("                                      };")
      new_file.WriteLine("                                  };")
      new_file.WriteLine("                              };")
      new_file.WriteLine("                           };")
      ' Edge ids go into slots 1, 3, 2 and 4 of the corner's group of four, taken from new_eid_1,
      ' new_eid_2, new_eid_3 and new_eid_4 in that order.
      new_file.WriteLine("                        new_edge_id[4*(inx-1)+1] := new_eid_1;")
      new_file.WriteLine("                        new_edge_id[4*(inx-1)+3] := new_eid_2;")
      new_file.WriteLine("                        new_edge_id[4*(inx-1)+2] := new_eid_3;")
      new_file.WriteLine("                        new_edge_id[4*(inx-1)+4] := new_eid_4;")
      new_file.WriteLine("                        interf_bifur_count +=1;")
      new_file.WriteLine("                       };")
      new_file.WriteLine("                   }")

      new_file.WriteLine("")
      ' Counters and flags for the merge stage. interf_merge_screen_inx starts at 0 and is
      ' switched on only after interf_bifur_op.
      new_file.WriteLine("constr_hit_count := 0")
      new_file.WriteLine("interf_merge_count := 0")
      new_file.WriteLine("interf_merge_screen_inx := 0")
      new_file.WriteLine("interf_merge_op_inx := 0")
      new_file.WriteLine("")

      ' Counts how many of the 2·n_side split vertices touch the midpoint limit they were
      ' assigned, using the same branch tests as interf_bifur_op.
      new_file.WriteLine("interf_merge_screen := {local inx; ")
      new_file.WriteLine("                    for (inx := 1; inx < n_side + 1; inx += 1) ")
      new_file.WriteLine("                       {if inx == 1 then ")
      new_file.WriteLine("                           {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(n_side-1)+4 == 1 then")
      new_file.WriteLine("                              {constr_hit_count += 1};")
      new_file.WriteLine("                            if vertex[new_vert_id[2*inx]].hit_constraint 3 == 1 then")
      new_file.WriteLine("                              {constr_hit_count += 1};")
      new_file.WriteLine("                           }")
      new_file.WriteLine("                        else")
      new_file.WriteLine("                           {if 2*inx == n_side Or 2*inx == n_side+1 Then")
      new_file.WriteLine("                              {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(inx-2)+4 ==1 then")
      new_file.WriteLine("                                  {constr_hit_count += 1};")
      new_file.WriteLine("                               if vertex[new_vert_id[2*inx]].hit_constraint 5*(inx-1)+4 == 1 then")
      new_file.WriteLine("                                  {constr_hit_count += 1};")
      new_file.WriteLine("                              }")
      new_file.WriteLine("                            else")
      new_file.WriteLine("                              {if inx == n_side Then")
      new_file.WriteLine("                                  {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(inx-2)+3 ==1 then")
      new_file.WriteLine("                                      {constr_hit_count += 1};")
      new_file.WriteLine("                                   if vertex[new_vert_id[2*inx]].hit_constraint 5*(inx-1)+3 ==1 then")
      new_file.WriteLine("                                      {constr_hit_count += 1};")
      new_file.WriteLine("                                  }")
      new_file.WriteLine("                               else")
      new_file.WriteLine("                                  {if 2*(inx-1) >= n_side Or 2*(inx-1) >= n_side+1 Then")
      new_file.WriteLine("                                      {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(inx-2)+3 ==1 then")
      new_file.WriteLine("                                          {constr_hit_count += 1};")
      new_file.WriteLine("                                       if vertex[new_vert_id[2*inx]].hit_constraint 5*(inx-1)+4 ==1 then")
      new_file.WriteLine("                                          {constr_hit_count += 1};")
      new_file.WriteLine("                                      }")
      new_file.WriteLine("                                   else")
      new_file.WriteLine("                                      {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(inx-2)+4 ==1 then")
      new_file.WriteLine("                                          {constr_hit_count += 1};")
      new_file.WriteLine("                                       if vertex[new_vert_id[2*inx]].hit_constraint 5*(inx-1)+3 ==1 then")
      new_file.WriteLine("                                          {constr_hit_count += 1};")
      new_file.WriteLine("                                      };")
      new_file.WriteLine("                                  };")
      new_file.WriteLine("                              };")
      new_file.WriteLine("                           };")
      new_file.WriteLine("                       };")
      ' Only when all 2·n_side vertices hit does it switch to the merge operation. Otherwise the
      ' count is reset, so each screen pass starts from zero.
      new_file.WriteLine("                       if constr_hit_count != 2*n_side then")
      new_file.WriteLine("                          {constr_hit_count := 0}")
      new_file.WriteLine("                       else")
      new_file.WriteLine("                          {interf_merge_screen_inx := 0;")
      new_file.WriteLine("                           interf_merge_op_inx := 1")
      new_file.WriteLine("                          }")
      new_file.WriteLine("                   }")

      new_file.WriteLine("")
      new_file.WriteLine("read """ + fwdpath + "lib/interf_merge.ses""")

      new_file.WriteLine("")
      ' Merges the two split vertices that sit on the same side. inx_1 = 1 pairs corner 1's first
      ' new vertex with corner n's second, both on side n; any other inx_1 pairs corner inx_1's
      ' first with corner inx_1−1's second, both on side inx_1−1.
      new_file.WriteLine("interf_merge_op := {local inx_1; ")
      new_file.WriteLine("                    for (inx_1 := 1; inx_1 < n_side + 1; inx_1 += 1) ")
      new_file.WriteLine("                       {if inx_1 == 1 then ")
      new_file.WriteLine("                           {interf_merge (new_vert_id[1], new_vert_id[2*n_side], 5*(n_side-1)+2, 5, 5*(n_side-1)+2, 5*n_side, prism_fs_b[1]);")
      new_file.WriteLine("                           }")
      new_file.WriteLine("                        else")
      new_file.WriteLine("                           {interf_merge (new_vert_id[2*inx_1-1], new_vert_id[2*inx_1-2], 5*(inx_1-2)+2, 5*inx_1, 5*(inx_1-2)+2, 5*(inx_1-1), prism_fs_b[1]);")
      new_file.WriteLine("                           };")
      new_file.WriteLine("                        interf_merge_count +=1;")
      new_file.WriteLine("                       };")

      ' Afterwards, every edge still on a side's top constraint 5·inx_1 is moved to top_universal,
      ' and the body's volconst is set to vol_total.
      new_file.WriteLine("                    for (inx_1 := 1; inx_1 < n_side + 1; inx_1 += 1) ")
      new_file.WriteLine("                       {foreach edge ee where on_constraint 5*inx_1 do ")
      new_file.WriteLine("                           {unset ee constraint 5*inx_1;")
      new_file.WriteLine("                            set ee constraint 5*n_side+5;")
      new_file.WriteLine("                           }")
      new_file.WriteLine("                       };")
      new_file.WriteLine("                    set body[prism_fs_b[1]].volconst vol_total")
      new_file.WriteLine("                   }")

      new_file.WriteLine("")
      ' As with the other libraries, the file is read before the macro that calls
      ' contact_line_formation is defined.
      new_file.WriteLine("read """ + fwdpath + "lib/contact_line_formation.ses""")

      new_file.WriteLine("")
      ' A facet whose three vertices all hit base_limit is put on the base face constraint.
      new_file.WriteLine("contact_line_formation_screen := {foreach facet ff where ff.vertex[1].hit_constraint " & (5 * side_num + 4).ToString & " == 1 do  ")
      new_file.WriteLine("                                          {if ff.vertex[2].hit_constraint " & (5 * side_num + 4).ToString & " == 1 then")
      new_file.WriteLine("                                              {if ff.vertex[3].hit_constraint " & (5 * side_num + 4).ToString & " == 1 then ")
      new_file.WriteLine("                                                  {set ff constraint " & (5 * side_num + 3).ToString)
      new_file.WriteLine("                                                  }")
      new_file.WriteLine("                                              }")
      new_file.WriteLine("                                          }")
      new_file.WriteLine("                                     }")

      new_file.WriteLine("")
      ' Each call runs the staged macros in a fixed order: bifurcation screen, bifurcation, merge
      ' screen, merge, contact-line formation, then vertex adjustment. Every stage is gated by its
      ' own flag.
      new_file.WriteLine("convergence_special_operation := { ")
      new_file.WriteLine("                  if interf_bifur_screen_inx == 1 then")
      new_file.WriteLine("                      {interf_bifur_screen};")
      ' After bifurcation, vertex adjustment is switched off and the merge screen on.
      new_file.WriteLine("                    if interf_bifur_op_inx == 1 then")
      new_file.WriteLine("                      {interf_bifur_op;             ")
      new_file.WriteLine("                       interf_bifur_op_inx :=0;      ")
      new_file.WriteLine("                       vertex_constr_adj_inx := 0;      ")
      new_file.WriteLine("                       interf_merge_screen_inx := 1;      ")
      new_file.WriteLine("                      };")

      ' A split vertex held at its side's midpoint limit is on it only every other iteration, so the
      ' screen looks once more after one step.
      new_file.WriteLine("                    if interf_merge_screen_inx == 1 then")
      new_file.WriteLine("                      {interf_merge_screen; g; interf_merge_screen};")
      ' Merging switches vertex adjustment back on.
      new_file.WriteLine("                    if interf_merge_op_inx == 1 then")
      new_file.WriteLine("                      {interf_merge_op;             ")
      new_file.WriteLine("                       interf_merge_op_inx := 0;      ")
      new_file.WriteLine("                       vertex_constr_adj_inx := 1;      ")
      new_file.WriteLine("                      };")

      new_file.WriteLine("                    if contact_line_formation_inx == 1 then")
      new_file.WriteLine("                      {contact_line_formation_screen;")
      ' contact_line_formation runs only once more than 5 facets are on the base face, and it
      ' clears its flag so it never runs again. That also makes vertex_constr_adj start counting
      ' base_limit hits.
      new_file.WriteLine("                       if count(facet where on_constraint " & (5 * side_num + 3).ToString & ", id) > 5 then      ")
      new_file.WriteLine("                          {contact_line_formation ( " & (5 * side_num + 3).ToString & "," & (5 * side_num + 4).ToString & "," & (5 * side_num + 6).ToString & "," & (5 * side_num + 7).ToString & " );")
      new_file.WriteLine("                           contact_line_formation_inx := 0;")
      new_file.WriteLine("                          };")
      new_file.WriteLine("                      };")

      new_file.WriteLine("                    if vertex_constr_adj_inx == 1 then")
      new_file.WriteLine("                      {vertex_constr_adj")
      new_file.WriteLine("                      }")
      new_file.WriteLine("                  }")

    End Using


    ' The free-surface script is read only after End Using has closed it, so the solver sees the
    ' complete file.
    ProcessCommand("read """ & FILE_FREESURF.Replace("\", "/") & """")

    'Commands used to evolve surface'
    ProcessCommand("r 3")
    ' These commands run after both scripts are loaded, so the body, constraints and macros they
    ' act on already exist.
    ProcessCommand("show")
    ProcessCommand("r3d3")
    ProcessCommand("q")

  End Sub

  ''' <summary>
  ''' Appends the angle and tension for one sidewall, but only when counter equals tb_ind. For
  ''' example, counter 3 writes ca_sidewall_3 and sidewall_tension_3 from the box text, and the
  ''' other fourteen fixed calls do nothing.
  ''' </summary>
  Private Sub txtbox_getxt(ByVal txtbox As TextBox, _
                           ByVal tb_ind As Integer, _
                           ByVal counter As Integer)

    If counter = tb_ind Then

      ' Each write opens and closes FILE_NAME in append mode. It therefore relies on FILE_NAME
      ' being set and on the earlier CreateText block having been closed.
      Using new_file As StreamWriter = File.AppendText(FILE_NAME)
        new_file.WriteLine("ca_sidewall_" + tb_ind.ToString + " := " + txtbox.Text)
        new_file.WriteLine("sidewall_tension_" + tb_ind.ToString + "  := (-cos(ca_sidewall_" + tb_ind.ToString + "*pi/180))")
        new_file.WriteLine("")
      End Using

    End If

  End Sub

  ''' <summary>
  ''' This handler is wired to VisibleChanged, not Load, so it runs on every show and hide. It
  ''' clears the file name box and re-enables all three setup buttons, undoing what the free-surface
  ''' handlers disabled.
  ''' </summary>
  Private Sub frmPreProcessing_Load(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

    tbFileName.Clear()
    btnCreateFreeSurface.Enabled = True
    btnCreateFreeSurfaceCL.Enabled = True
    btnBodyPotentialEnergy.Enabled = True

  End Sub

End Class
