' Keeps the run's graph data and the windows around it. Each iteration's total energy, and the
' values sent to the 1D and 2D graph windows (indices 1 to 6 in save, load and reset), go into
' fixed 2000-slot arrays through one decimation scheme: when an array is full, the history is
' halved and the sampling step doubled. Repaints are throttled by a call counter.
' Save_Total_Energy and Open_Total_Energy write and read a fixed binary .te layout and, through
' CompanionFileName, the matching .gv and .2gv files; Total_Energy_Reset returns all of this state
' to empty before a new run. CVSReset, CVSAdd and CVSPaint share the CVSx/CVSy lists and their
' running bounds to draw a scatter plot on a tab created on first use. The remaining helpers show
' or clear a parameter row, pick which prebuilt geometry window is visible through
' utility_win_display_mode, and record entered commands.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Collections.generic
Imports System


Imports FastColoredTextBoxNS

Partial Module Module1


#Region "Total Energy"

#End Region


    '*********************************************************************************
    '*********************************************************************************

    'Called by modPARSER.VB gui_command subrountine
    Public Sub ltlCleanup(lab1 As System.Windows.Forms.Label, txtBox As System.Windows.Forms.TextBox, txtBoxMin As System.Windows.Forms.TextBox, trackBar As System.Windows.Forms.TrackBar, txtBoxMax As System.Windows.Forms.TextBox, lab2 As System.Windows.Forms.Label)
        ' Undoes ltlSetvalue for one parameter row: both labels and all three text boxes are
        ' emptied and hidden, and the track bar is hidden and moved back to 0, so the next
        ' ltlSetvalue starts from blank min and max boxes.
        lab1.Text = ""
        lab1.Visible = False
        txtBox.Text = ""
        txtBox.Visible = False
        txtBoxMin.Text = ""
        txtBoxMin.Visible = False
        trackBar.Visible = False
        txtBoxMax.Text = ""
        txtBoxMax.Visible = False
        lab2.Text = ""
        lab2.Visible = False
        trackBar.Value = 0
    End Sub

    ''' <summary>
    ''' Shows one parameter row. Only the name label, value box and note label get new text; the min
    ''' box, track bar and max box are just made visible, so they show whatever they held, which is
    ''' blank after ltlCleanup.
    ''' </summary>
    Public Sub ltlSetvalue(ByRef lab1 As System.Windows.Forms.Label, ByRef txtBox As System.Windows.Forms.TextBox, ByRef lab2 As System.Windows.Forms.Label, ByVal parName As String, ByVal parValue As String, ByVal parNote As String, ByRef txtBoxMin As System.Windows.Forms.TextBox, ByRef trackBar As System.Windows.Forms.TrackBar, ByRef txtBoxMax As System.Windows.Forms.TextBox)
        lab1.Text = parName.Trim
        lab1.Visible = True
        lab1.TextAlign = ContentAlignment.MiddleRight

        ' In Visual Basic a Nothing string compares equal to "", so a missing value takes the Else
        ' branch and Trim is only called on a real, non-empty string.
        If parValue <> "" Then
            txtBox.Text = parValue.Trim

        Else : txtBox.Text = parValue
        End If
        txtBox.Visible = True

        lab2.Text = parNote
        lab2.Visible = True

        txtBoxMin.Visible = True
        trackBar.Visible = True
        txtBoxMax.Visible = True

    End Sub

    'Make form visible 
    Public Sub form_visible(ByVal aForm As System.Windows.Forms.Form, ByVal Opened As Boolean)
        aForm.Visible = True
        Opened = True
    End Sub
    'make form invisible 

    Public Sub form_invisible(ByVal aForm As System.Windows.Forms.Form, ByVal Opened As Boolean)
        aForm.Visible = False
        Opened = False
    End Sub

    ''' <summary>
    ''' Loads a ready-made model straight from a file under bwdpath rather than opening a parameter
    ''' form; the path is stored in gOriginalFilename before LoadFEDMP is called with it.
    ''' </summary>
    Public Sub prebuilt_ACCC(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gParNameValAcq = False
        gOriginalFilename = bwdpath & "prebuilt\asymtr_conj_cir_cyl\conj_cir_cyl.fe"
        LoadFEDMP(gOriginalFilename, True)
    End Sub

    Public Sub prebuilt_graduated_cylinder_ice_cone_section()

        ' Each prebuilt form opener follows the same order: set the caption, then call
        ' utility_win_display_mode with the form's id, which hides every other prebuilt window and
        ' makes this one visible and normal. The id is then recorded in
        ' gUtility_win_prebuilt_geom_id and the form is shown.
        gfrmGraduatedCylinderWithVane.Text = "Graduated Cylinder of Ice Cone Section"
        utility_win_display_mode(23)
        gUtility_win_prebuilt_geom_id = 23
        gfrmGraduatedCylinderWithVane.Show()

    End Sub

    Public Sub prebuilt_cylinder_populated_with_vanes()

        gfrmCylinderWithVanes.Text = "Cylinder Populated with Vanes"
        utility_win_display_mode(24)
        gUtility_win_prebuilt_geom_id = 24
        gfrmCylinderWithVanes.Show()

    End Sub

    Public Sub prebuilt_open_star_vane_array()
        ' Id 25 only sets gfrmOpenStarOpened in utility_win_display_mode; frmOpenStar itself is
        ' shown here, and a later call with another id does not hide it.
        Call utility_win_display_mode(25)
        gUtility_win_prebuilt_geom_id = 25
        frmOpenStar.Show()

    End Sub

    Public Sub prebuilt_drop_in_channel()
        gParNameValAcq = False
        gfrmPrebDropInChannel.Text = "Drop in Channel"

        Call utility_win_display_mode(16)
        gUtility_win_prebuilt_geom_id = 16
        gfrmPrebDropInChannel.Show() 'shows form Drop in Channel

    End Sub

    Public Sub prebuilt_bubble_in_wedge()

        gfrmBubbleInWedge.Text = "Drop in Wedge"
        utility_win_display_mode(17)
        gUtility_win_prebuilt_geom_id = 17
        gfrmBubbleInWedge.Show()


    End Sub

    Public Sub prebuilt_bubble_in_triangle_feature(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gParNameValAcq = False
        ' Here Show runs before utility_win_display_mode; the mode call then sets Visible and the
        ' normal window state on the same form, so the end state matches the other openers.
        gfrmPrebBubbleInTriangFeature.Show() 'shows Form Bubble in Channel with Triangular Feature
        Call utility_win_display_mode(18)
        gUtility_win_prebuilt_geom_id = 18


    End Sub

    Public Sub prebuilt_bubble_in_rectangle_feature(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gParNameValAcq = False
        gfrmPrebBubbleInRectFeature.Show() 'shows Form Bubble in Channel with Rectangular Feature
        Call utility_win_display_mode(19)
        gUtility_win_prebuilt_geom_id = 19


    End Sub
    Public Sub prebuilt_surface_in_cones(ByVal sender As System.Object, ByVal e As System.EventArgs)
        utility_win_display_mode(20)
        gUtility_win_prebuilt_geom_id = 20
        gfrmSurfaceInCones.Show()
    End Sub
    Public Sub prebuilt_curved_capillary(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gParNameValAcq = False

        gOriginalFilename = bwdpath & "prebuilt\drametor_curved_capillary_tube\curved_capillary.fe"
        LoadFEDMP(gOriginalFilename, True)

    End Sub

    Public Sub prebuilt_catenoid(ByVal sender As System.Object, ByVal e As System.EventArgs)

        gfrmCatenoid.Text = "Catenoid (K Drametor)"
        utility_win_display_mode(22)
        gUtility_win_prebuilt_geom_id = 22
        gfrmCatenoid.Show()


    End Sub
    ''' <summary>
    ''' Acts as a selector over the prebuilt windows. For each id that has a form block below (12 to
    ''' 24), the matching form is made visible, restored to normal and flagged Opened, while every
    ''' non-matching form is hidden and its flag cleared. Id 2 shows the editor, and the editor is
    ''' never hidden here. An id with no block, such as 0 or 2, still hides every listed prebuilt
    ''' window.
    ''' </summary>
    Public Sub utility_win_display_mode(ByVal win_id As Integer)
        If win_id = 2 Then
            gfrmEditor.Visible = True
            gfrmEditor.WindowState = FormWindowState.Normal
            gfrmEditorOpened = True
        End If
        'THE DROPS
        If win_id = 12 Then
            gfrmPrebuiltTheDrops.Visible = True
            gfrmPrebuiltTheDrops.WindowState = FormWindowState.Normal
            gfrmPrebuiltTheDropsOpened = True
        Else
            gfrmPrebuiltTheDrops.Visible = False
            gfrmPrebuiltTheDropsOpened = False
        End If

        If win_id = 15 Then
            gfrmOpenStarUnitOpened = True
            gfrmOpenStarUnit.Visible = True
            gfrmOpenStarUnit.WindowState = FormWindowState.Normal
        Else
            gfrmOpenStarUnitOpened = False
            gfrmOpenStarUnit.Visible = False
        End If
        If win_id = 16 Then
            gfrmPrebDropInChannel.Visible = True
            gfrmPrebDropInChannelOpened = True
            gfrmPrebDropInChannel.WindowState = FormWindowState.Normal
        Else
            gfrmPrebDropInChannelOpened = False
            gfrmPrebDropInChannel.Visible = False
        End If
        If win_id = 17 Then

            gfrmBubbleInWedgeOpened = True
            gfrmBubbleInWedge.Visible = True
            gfrmBubbleInWedge.WindowState = FormWindowState.Normal
        Else
            gfrmBubbleInWedgeOpened = False
            gfrmBubbleInWedge.Visible = False

        End If
        If win_id = 18 Then

            gfrmPrebBubbleInTriangFeatureOpened = True
            gfrmPrebBubbleInTriangFeature.Visible = True

            gfrmPrebBubbleInTriangFeature.WindowState = FormWindowState.Normal
        Else
            gfrmPrebBubbleInTriangFeatureOpened = False
            gfrmPrebBubbleInTriangFeature.Visible = False
        End If
        If win_id = 19 Then

            gfrmPrebBubbleInRectFeatureOpened = True
            gfrmPrebBubbleInRectFeature.Visible = True

            gfrmPrebBubbleInRectFeature.WindowState = FormWindowState.Normal
        Else
            gfrmPrebBubbleInRectFeatureOpened = False
            gfrmPrebBubbleInRectFeature.Visible = False
        End If

        If win_id = 20 Then
            gfrmSurfaceInConesOpened = True
            gfrmSurfaceInCones.Visible = True

            gfrmSurfaceInCones.WindowState = FormWindowState.Normal
        Else
            gfrmSurfaceInConesOpened = False
            gfrmSurfaceInCones.Visible = False
        End If
        If win_id = 22 Then 'prebuilt catenoid 
            gfrmCatenoidOpened = True
            gfrmCatenoid.Visible = True

            gfrmCatenoid.WindowState = FormWindowState.Normal
        Else
            gfrmCatenoidOpened = False
            gfrmCatenoid.Visible = False
        End If
        If win_id = 23 Then 'prebuilt graduated cylinder
            gfrmGraduatedCylinderWithVaneOpened = True
            gfrmGraduatedCylinderWithVane.Visible = True

            gfrmGraduatedCylinderWithVane.WindowState = FormWindowState.Normal
        Else
            gfrmGraduatedCylinderWithVaneOpened = False
            gfrmGraduatedCylinderWithVane.Visible = False
        End If
        If win_id = 24 Then 'prebuilt cylinder with vanes
            gfrmCylinderWithVanesOpened = True
            gfrmCylinderWithVanes.Visible = True

            gfrmCylinderWithVanes.WindowState = FormWindowState.Normal
        Else
            gfrmCylinderWithVanesOpened = False
            gfrmCylinderWithVanes.Visible = False
        End If
        If win_id = 25 Then
            'prebuilt Open Star
            gfrmOpenStarOpened = True
        Else
            gfrmOpenStarOpened = False
        End If

    End Sub
    ''' <summary>
    ''' Keeps a bounded history of total energy in tearray (2000 slots). tearraycount counts every
    ''' call, but a value is stored only when that count is a multiple of teskipsize, so with skip 4
    ''' only every fourth iteration is kept.
    ''' </summary>
    Public Sub update_total_energy_graph(ByVal total_energy As Double)

        Dim j, i As Integer
        If tearraysize < 2000 Then
            If tearraycount Mod teskipsize = 0 Then
                tearray(tearraysize) = total_energy

                tearraysize += 1
            End If
        Else '      'array too large, need to prune it
            ' Once all 2000 slots are full, the history is halved: the skip doubles, slot 0 is
            ' kept, slots 1 to 999 take the old even slots 2 to 1998, and the current value goes
            ' into slot 1000 whatever the skip, giving size 1001. Example: after 2000 samples at
            ' skip 1, the next call leaves 1001 points at spacing 2, and from then on only even
            ' counts add more.
            teskipsize = 2 * teskipsize

            For j = 1 To 999
                tearray(j) = tearray(j * 2)

            Next

            tearraysize = 1001
            tearray(1000) = total_energy


        End If
        tearraycount += 1

        ' Repainting the energy tab happens once every teupdatefrequency calls; the call counter,
        ' not the stored size, drives it, so the rate stays the same after pruning.
        If tearraycount Mod teupdatefrequency = 0 Then

            tabPageEnergyGraph.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' Same decimation and halving scheme as update_total_energy_graph, applied to the graph window
    ''' with index w, with its size, skip and call counter kept on that form.
    ''' </summary>
    Public Sub update_graphing_variables(ByVal w As Integer, ByVal var1 As Double)
        Dim j, i As Integer
        If gfrmGraphingVar(w).VarArraysize < 2000 Then
            If gfrmGraphingVar(w).VarArraycount Mod gfrmGraphingVar(w).VarSkipsize = 0 Then
                gfrmGraphingVar(w).VarArray(gfrmGraphingVar(w). _
                  VarArraysize) = var1
                gfrmGraphingVar(w).VarArraysize += 1
            End If
        Else '      'array too large, need to prune it
            gfrmGraphingVar(w).VarSkipsize = 2 * gfrmGraphingVar(w).VarSkipsize
            For j = 1 To 999
                gfrmGraphingVar(w).VarArray(j) = gfrmGraphingVar(w).VarArray(j * 2)
            Next j
            gfrmGraphingVar(w).VarArraysize = 1001
            gfrmGraphingVar(w).VarArray(1000) = var1

        End If
        gfrmGraphingVar(w).VarArraycount += 1

        If gfrmGraphingVar(w).VarArraycount Mod gfrmGraphingVar(w).VarUpdatefrequency = 0 Then

            gfrmGraphingVar(w).Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' Takes one point as text "x,y", splits it at the first comma and feeds x and y through the
    ''' same 2000-slot decimation and halving used for the energy history, keeping the two arrays in
    ''' step at the same index.
    ''' </summary>
    Public Sub update_2D_graphing_variables(ByVal w As Integer, ByVal s As String)
        Dim j, i, k As Integer
        Dim xx, yy As Double
        k = s.IndexOf(",")
        ' With no comma, k is -1 and Substring throws; CDbl also throws on text that is not a
        ' number. The catch reports k and the point is dropped without touching the counter.
        Try
            xx = CDbl(s.Substring(0, k))
            yy = CDbl(s.Substring(k + 1))
        Catch
            Call show_message("update_2D_graphing_variables: " & k.ToString, "Error")
            Exit Sub
        End Try


        If gfrm2DGraphingVar(w).xysize < 2000 Then
            If gfrm2DGraphingVar(w).count Mod gfrm2DGraphingVar(w).Skipsize = 0 Then
                gfrm2DGraphingVar(w).x(gfrm2DGraphingVar(w). _
                  xysize) = xx

                gfrm2DGraphingVar(w).y(gfrm2DGraphingVar(w). _
                  xysize) = yy

                gfrm2DGraphingVar(w).xysize += 1
            End If
        Else '      'array too large, need to prune it
            ' Pruning moves x and y together, so each kept pair stays matched.
            gfrm2DGraphingVar(w).Skipsize = 2 * gfrm2DGraphingVar(w).Skipsize
            For j = 1 To 999
                gfrm2DGraphingVar(w).x(j) = gfrm2DGraphingVar(w).x(j * 2)
                gfrm2DGraphingVar(w).y(j) = gfrm2DGraphingVar(w).y(j * 2)
            Next j
            gfrm2DGraphingVar(w).xysize = 1001

            gfrm2DGraphingVar(w).x(1000) = xx
            gfrm2DGraphingVar(w).y(1000) = yy

        End If
        gfrm2DGraphingVar(w).count += 1

        If gfrm2DGraphingVar(w).count Mod gfrm2DGraphingVar(w).Updatefrequency = 0 Then
            gfrm2DGraphingVar(w).Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' The .te record is six header values in fixed order (Int32 size, Double energy, Double
    ''' previous energy, Int32 iteration minus one, Int32 skip, Int32 counter), followed by all 2000
    ''' slots including unused ones. That makes every file 32 + 16000 = 16032 bytes.
    ''' </summary>
    Public Sub Save_Total_Energy(ByVal FileName As String)
        Dim ss1 As System.IO.FileStream
        Dim sw1 As System.IO.BinaryWriter
        Dim i As Integer

        If gSavete Then
            ss1 = New System.IO.FileStream(FileName, System.IO.FileMode.Create)
            sw1 = New System.IO.BinaryWriter(ss1)
            ' Finally closes the writer and stream even if a Write throws, so the file is not left
            ' open.
            Try

            sw1.Write(CInt(tearraysize))
            sw1.Write(CDbl(total_energy))
            sw1.Write(CDbl(old_total_energy))
            sw1.Write(CInt(number_iteration - 1))
            sw1.Write(CInt(teskipsize))
            sw1.Write(CInt(tearraycount))

            For i = 0 To 1999
                sw1.Write(CDbl(tearray(i)))
            Next

            Finally
                sw1.Close()
                ss1.Close()
            End Try


        End If 'gSave

        ' The companion name is made by replacing every ".te" in the file name part only.
        ' The .gv file is written whenever its window menu is checked, even when gSavete is False.
        If frmSEInterface.mnuShowGraphingVariablesWindow.Checked = True Then
            Call Save_Graphing_Variables(CompanionFileName(FileName, ".gv"))
        End If
        If frmSEInterface.mnuShow2DGraphingVariablesWindow.Checked = True Then
            ' The .2gv file needs both the 2D window menu checked and gSave2gv set.
            If gSave2gv Then  'force .2gv to be saved
                Call Save_2D_Graphing_Variables(CompanionFileName(FileName, ".2gv"))
            End If
        End If


    End Sub

    ''' <summary>
    ''' Example: "runs\drop.te" with ".gv" gives "runs\drop.gv". A name such as "a.test.te" becomes
    ''' "a.gvst.gv" because each ".te" is replaced, and a name with no ".te" comes back unchanged.
    ''' </summary>
    Private Function CompanionFileName(ByVal FileName As String, ByVal ext As String) As String
        Return Path.Combine(Path.GetDirectoryName(FileName), Path.GetFileName(FileName).Replace(".te", ext))
    End Function

    ''' <summary>
    ''' Writes the six graph windows, indices 1 to 6, back to back. Each block holds three Int32
    ''' values (size, skip, counter), 2000 Doubles, the title length as Int32, then exactly 256
    ''' title characters, padded with spaces or cut off. The characters go through the writer's
    ''' default UTF-8 encoding, so the field's byte size is fixed only for ASCII titles.
    ''' </summary>
    Public Sub Save_Graphing_Variables(ByVal FileName As String)
        Dim ss1 As System.IO.FileStream
        Dim sw1 As System.IO.BinaryWriter
        Dim i, j, strLen As Integer

        ss1 = New System.IO.FileStream(FileName, System.IO.FileMode.Create)
        sw1 = New System.IO.BinaryWriter(ss1)
        For j = 1 To 6
            sw1.Write(CInt(gfrmGraphingVar(j).VarArraysize))
            sw1.Write(CInt(gfrmGraphingVar(j).VarSkipsize))
            sw1.Write(CInt(gfrmGraphingVar(j).VarArraycount))
            For i = 0 To 1999
                sw1.Write(CDbl(gfrmGraphingVar(j).VarArray(i)))
            Next
            strLen = gfrmGraphingVar(j).Text.Length
            sw1.Write(CInt(strLen))
            For i = 0 To 256 - 1
                If i < strLen Then
                    sw1.Write(CChar(gfrmGraphingVar(j).Text.Chars(i)))
                Else : sw1.Write(CChar(" "))
                End If
            Next
        Next

        sw1.Close()
        ss1.Close()

    End Sub
    ''' <summary>
    ''' Same layout as the .gv file, except that each of the 2000 slots holds an x Double followed
    ''' by its y Double, so the reader must interleave in the same way.
    ''' </summary>
    Public Sub Save_2D_Graphing_Variables(ByVal FileName As String)
        Dim ss1 As System.IO.FileStream
        Dim sw1 As System.IO.BinaryWriter
        Dim i, j, strLen As Integer

        ss1 = New System.IO.FileStream(FileName, System.IO.FileMode.Create)
        sw1 = New System.IO.BinaryWriter(ss1)
        For j = 1 To 6
            sw1.Write(CInt(gfrm2DGraphingVar(j).xysize))
            sw1.Write(CInt(gfrm2DGraphingVar(j).Skipsize))
            sw1.Write(CInt(gfrm2DGraphingVar(j).count))
            For i = 0 To 1999
                sw1.Write(CDbl(gfrm2DGraphingVar(j).x(i)))
                sw1.Write(CDbl(gfrm2DGraphingVar(j).y(i)))
            Next
            strLen = gfrm2DGraphingVar(j).Text.Length
            sw1.Write(CInt(strLen))
            For i = 0 To 256 - 1
                If i < strLen Then
                    sw1.Write(CChar(gfrm2DGraphingVar(j).Text.Chars(i)))
                Else : sw1.Write(CChar(" "))
                End If
            Next
        Next

        sw1.Close()
        ss1.Close()

    End Sub

    Public Sub Open_Total_Energy(ByVal FileName As String)

        Dim ss As System.IO.FileStream
        Dim sr As System.IO.BinaryReader
        Dim i As Integer


        ss = New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        sr = New System.IO.BinaryReader(ss)
        Try

        ' Reads in exactly the order Save_Total_Energy writes. The stored iteration is one less
        ' than number_iteration, so adding 1 restores it.
        tearraysize = sr.ReadInt32()
        total_energy = sr.ReadDouble()
        old_total_energy = sr.ReadDouble()
        number_iteration = sr.ReadInt32() + 1

        teskipsize = sr.ReadInt32()
        tearraycount = sr.ReadInt32()

        For i = 0 To 1999
            tearray(i) = sr.ReadDouble()
        Next
        tabPageEnergyGraph.Invalidate()

        Finally
            sr.Close()
            ss.Close()
        End Try

        ' After the .te file is closed, any companion .gv or .2gv next to it is loaded too, so one
        ' file name restores every graph.
        If File.Exists(CompanionFileName(FileName, ".gv")) Then Call Open_Graphing_Variables(CompanionFileName(FileName, ".gv"))
        If File.Exists(CompanionFileName(FileName, ".2gv")) Then Call Open_2D_Graphing_Variables(CompanionFileName(FileName, ".2gv"))

    End Sub

    ''' <summary>
    ''' Reads the six blocks written by Save_Graphing_Variables into windows 1 to 6 and repaints
    ''' each as soon as its block is read.
    ''' </summary>
    Public Sub Open_Graphing_Variables(ByVal FileName As String)

        Dim ss As System.IO.FileStream
        Dim sr As System.IO.BinaryReader
        Dim i, j, strLen As Integer
        Dim cArray(256) As Char

        ss = New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        sr = New System.IO.BinaryReader(ss)
        Try

            For j = 1 To 6

                gfrmGraphingVar(j).VarArraysize = sr.ReadInt32()
                gfrmGraphingVar(j).VarSkipsize = sr.ReadInt32()
                gfrmGraphingVar(j).VarArraycount = sr.ReadInt32()

                For i = 0 To 1999
                    gfrmGraphingVar(j).VarArray(i) = sr.ReadDouble()
                Next
                strLen = sr.ReadInt32()
                cArray = sr.ReadChars(256)
                ' A stored length above 255 puts an error in the main caption and leaves that
                ' window's title empty, while the numbers already read are kept. Titles of 256 or
                ' more characters fall into this case, since one slot is needed for the terminator
                ' below.
                If strLen > 255 Then
                    frmSEInterface.Text = "Open_Graphing_Variables error"
                    strLen = 0
                End If
                ' Index strLen is inside the 257-element array because strLen is at most 255 here,
                ' and New String copies only the first strLen chars, so the terminator never
                ' appears in the title.
                cArray(strLen) = ChrW(0) 'null terminator
                gfrmGraphingVar(j).Text = New String(cArray, 0, strLen)
                gfrmGraphingVar(j).Invalidate()


            Next

            sr.Close()
            ss.Close()

        Finally
            sr.Close()
            ss.Dispose()

        End Try


    End Sub
    ''' <summary>
    ''' Mirror of Open_Graphing_Variables for the .2gv layout, reading x and y alternately for each
    ''' of the 2000 slots.
    ''' </summary>
    Public Sub Open_2D_Graphing_Variables(ByVal FileName As String)

        Dim ss As System.IO.FileStream
        Dim sr As System.IO.BinaryReader
        Dim i, j, strLen As Integer
        Dim cArray(256) As Char

        ss = New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        sr = New System.IO.BinaryReader(ss)
        Try

            For j = 1 To 6

                gfrm2DGraphingVar(j).xysize = sr.ReadInt32()
                gfrm2DGraphingVar(j).Skipsize = sr.ReadInt32()
                gfrm2DGraphingVar(j).count = sr.ReadInt32()

                For i = 0 To 1999
                    gfrm2DGraphingVar(j).x(i) = sr.ReadDouble()
                    gfrm2DGraphingVar(j).y(i) = sr.ReadDouble()

                Next
                strLen = sr.ReadInt32()
                cArray = sr.ReadChars(256)
                If strLen > 255 Then
                    frmSEInterface.Text = "Open_2D_Graphing_Variables error"
                    strLen = 0
                End If
                cArray(strLen) = ChrW(0) 'null terminator
                gfrm2DGraphingVar(j).Text = New String(cArray, 0, strLen)
                gfrm2DGraphingVar(j).Invalidate()


            Next

            sr.Close()
            ss.Close()
        Finally
            sr.Close()
            ss.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Puts the energy history and every 1D and 2D graph window back to empty with skip 1, so the
    ''' next update call stores its value in slot 0. Only sizes, skips and counters are reset; older
    ''' values stay in the arrays until overwritten.
    ''' </summary>
    Public Sub Total_Energy_Reset()
        Dim j As Integer
        frmSEInterface.total_energy_bar.Value = 0
        total_energy = 0.0
        number_iteration = 0
        teskipsize = 1
        tearraycount = 0
        tearraysize = 0
        tearray(0) = 0.0

        For j = 1 To 6
            gfrmGraphingVar(j).VarSkipsize = 1
            gfrmGraphingVar(j).VarArraycount = 0
            gfrmGraphingVar(j).VarArraysize = 0
            gfrmGraphingVar(j).VarArray(0) = 0.0
            gfrmGraphingVar(j).Invalidate()
            gfrm2DGraphingVar(j).Skipsize = 1
            gfrm2DGraphingVar(j).count = 0
            gfrm2DGraphingVar(j).xysize = 0
            gfrm2DGraphingVar(j).Invalidate()
        Next

        time_elapsed = 0.0
        tabPageEnergyGraph.Invalidate()

    End Sub

    ''' <summary>
    ''' Appends the trimmed command to the given list box and to gCommandArray, growing the array by
    ''' one with ReDim Preserve. gCommandArray must already exist, since GetUpperBound on Nothing
    ''' throws.
    ''' </summary>
    Public Sub AddToCommandHistory(ByVal command As String, ByVal lstC As ListBox)
        Dim j As Integer

        command = command.Trim
        lstC.Items.Add(command)


        ' ghistoryindex becomes the item count of lstCommandHistory, one past its last item,
        ' whichever list box was passed in.
        ghistoryindex = frmSEInterface.lstCommandHistory.Items.Count

        ' Example: with upper bound 4 the array is resized to 0..5 and the command goes into slot
        ' 5.
        j = gCommandArray.GetUpperBound(0) + 1
        ReDim Preserve gCommandArray(j)

        gCommandArray(j) = command

    End Sub
    Public Sub runOptionRefresh()
    End Sub

#Region "Graphs"


    ''' <summary>
    ''' Clears the scatter data and makes sure the CVSplot tab exists. The Is Nothing test adds the
    ''' tab and hooks CVSPaint only once, so repeated resets do not stack Paint handlers. Bounds are
    ''' not reset here because CVSAdd reseeds them from the first point added afterwards.
    ''' </summary>
    Public Sub CVSReset()

        CVSx.Clear()
        CVSy.Clear()

        If tabCVSplot Is Nothing Then
            frmSEInterface.TabControlRight.TabPages.Add("CVSplot", "CVSplot")

            tabCVSplot = frmSEInterface.TabControlRight.TabPages("CVSplot")

            AddHandler tabCVSplot.Paint, AddressOf CVSPaint
        End If
        ' The tab caption reads as the y label vs. the x label.
        tabCVSplot.Text = CVSylabel & " vs. " & CVSxlabel

    End Sub

    ''' <summary>
    ''' Draws the scatter plot: a 45-pixel left margin for y labels, 5 at the top and 60 at the
    ''' bottom for x labels, axes with arrowheads, and a red square outline of side CVSgfxsize
    ''' around each point.
    ''' </summary>
    Public Sub CVSPaint(sender As Object, e As PaintEventArgs)
        Dim br1 As SolidBrush = New SolidBrush(Color.Black)
        Dim i As Integer
        Dim xp, yp As Single
        Dim plotFont As Font = New Font("Times New Roman", 11, FontStyle.Regular)
        Dim leftspace As Single = 45
        Dim rightspace As Single = 5
        Dim bottomspace As Integer = 60
        ' Example: a tab 577 wide gives xarraysize 500, so the x axis runs from 45 to 546.
        Dim xarraysize As Double = tabCVSplot.Size.Width - 12 - 60 - 5
        Dim xminpos As Single = leftspace
        Dim yminpos As Single = rightspace
        Dim xmaxpos As Single = leftspace + 1 + xarraysize
        Dim ymaxpos As Single = tabCVSplot.Size.Height - bottomspace - 1
        Dim linePen As Pen = New Pen(Color.Black)
        Dim beforeDecimal As Integer = 4
        Dim afterDecimal As Integer = 4
        If CVSymax < 0 Then
            afterDecimal = 5
            beforeDecimal = 5
        ElseIf CVSymin < 0 Then
            beforeDecimal = 5
        End If
        If (CVSx.Count = 0) Then
            e.Graphics.DrawString("No Data", plotFont, Brushes.Black,
          0.0F, 0.0F)
        Else
            e.Graphics.DrawString(CVSymax.ToString("f3"), plotFont, Brushes.Black, 0.0F, 15.0F)
            e.Graphics.DrawString(CVSymin.ToString("f3"), plotFont, Brushes.Black, 0.0F, CType(tabCVSplot.Size.Height - bottomspace - 23, Single))

            e.Graphics.DrawString(CVSxmin.ToString("f2"), plotFont, Brushes.Black, CType(42, Single), CType(tabCVSplot.Size.Height - bottomspace, Single))
            e.Graphics.DrawString(CVSxmax.ToString("f2"), plotFont, Brushes.Black, CType(xmaxpos - 45, Single), CType(tabCVSplot.Size.Height - bottomspace, Single))
            'draw axoes 
            e.Graphics.DrawLine(linePen, 0 + 45, 0 + 5, 0 + 42, 0 + 12)
            ' Together with the line above, draws the y axis arrowhead as two strokes from the tip
            ' at (45,5) down to (42,12) and (48,12).
            e.Graphics.DrawLine(linePen, 0 + 45, 0 + 5, 0 + 48, 0 + 12)

            e.Graphics.DrawLine(linePen, 0 + 45, 0 + 5, 0 + 45, tabCVSplot.Size.Height - bottomspace - 2)
            e.Graphics.DrawLine(linePen, 45, tabCVSplot.Size.Height - bottomspace - 1, xmaxpos, ymaxpos)


            ' This line and the next draw the arrowhead at the right end of the x axis.
            e.Graphics.DrawLine(linePen, xmaxpos - 7, tabCVSplot.Size.Height - bottomspace - 4, xmaxpos - 0, tabCVSplot.Size.Height - bottomspace - 1)
            e.Graphics.DrawLine(linePen, xmaxpos - 7, tabCVSplot.Size.Height - bottomspace + 2, xmaxpos - 0, tabCVSplot.Size.Height - bottomspace - 1)

            For i = 0 To CVSx.Count - 1


                'Transform to gfx coordinates
                If CVSxmax = CVSxmin Then
                    ' When every x value is equal the range is zero, so points sit at the middle
                    ' of the axis instead of dividing by zero.
                    xp = (xminpos + xmaxpos) / 2
                Else
                    ' Linear map from the data range onto the axis. Example: with xminpos 45,
                    ' xmaxpos 546 and x halfway between min and max, xp = 45 + 501 * 0.5 = 295.5.
                    xp = CType(xminpos + (xmaxpos - xminpos) * (CVSx(i) - CVSxmin) / (CVSxmax - CVSxmin), Single)

                End If
                If CVSymax = CVSymin Then
                    yp = (yminpos + ymaxpos) / 2
                Else
                    ' y is inverted because screen y grows downward: CVSymax maps to the top at
                    ' yminpos and CVSymin to the bottom at ymaxpos.
                    yp = CType(yminpos + (ymaxpos - yminpos) * (CVSymax - CVSy(i)) / (CVSymax - CVSymin), Single)

                End If

                'Draw square 
                e.Graphics.DrawLine(Pens.Red, xp - CVSgfxsize / 2, yp + CVSgfxsize / 2, xp + CVSgfxsize / 2, yp + CVSgfxsize / 2)
                e.Graphics.DrawLine(Pens.Red, xp - CVSgfxsize / 2, yp - CVSgfxsize / 2, xp + CVSgfxsize / 2, yp - CVSgfxsize / 2)
                e.Graphics.DrawLine(Pens.Red, xp - CVSgfxsize / 2, yp - CVSgfxsize / 2, xp - CVSgfxsize / 2, yp + CVSgfxsize / 2)
                e.Graphics.DrawLine(Pens.Red, xp + CVSgfxsize / 2, yp - CVSgfxsize / 2, xp + CVSgfxsize / 2, yp + CVSgfxsize / 2)

            Next


        End If

        ' The brush, font and pen are created on every paint, so they are disposed at the end of
        ' each one.
        br1.Dispose()
        plotFont.Dispose()
        linePen.Dispose()

    End Sub

    ''' <summary>
    ''' Appends one point and keeps the running bounds used by CVSPaint. The first point after a
    ''' clear seeds all four bounds, and later points can only widen them.
    ''' </summary>
    Public Sub CVSAdd(ByRef xnew As Double, ByRef ynew As Double)

        CVSx.Add(xnew)
        CVSy.Add(ynew)
        If CVSx.Count = 1 Then
            CVSxmax = CVSx(0)
            CVSymax = CVSy(0)
            CVSxmin = CVSxmax
            CVSymin = CVSymax
        Else
            Dim i As Integer = CVSx.Count - 1
            ' ElseIf is enough because, with min at most max, a new value cannot be both below the
            ' minimum and above the maximum.
            If CVSx(i) < CVSxmin Then
                CVSxmin = CVSx(i)
            ElseIf CVSx(i) > CVSxmax Then
                CVSxmax = CVSx(i)
            End If


            If CVSy(i) < CVSymin Then
                CVSymin = CVSy(i)
            ElseIf CVSy(i) > CVSymax Then
                CVSymax = CVSy(i)
            End If
        End If


        ' Points may arrive before any CVSReset, so the same create-once check runs here before
        ' the tab is whitened and repainted.
        If tabCVSplot Is Nothing Then
            frmSEInterface.TabControlRight.TabPages.Add("CVSplot", "CVSplot")

            tabCVSplot = frmSEInterface.TabControlRight.TabPages("CVSplot")

            AddHandler tabCVSplot.Paint, AddressOf CVSPaint
        End If
        tabCVSplot.BackColor = Color.White
        tabCVSplot.Invalidate()

    End Sub

#End Region

End Module
