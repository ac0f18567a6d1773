' Converts a geometry script into parameter and constraint text for the selected physical
' surfaces, and shows that text in fe_text. Loading a file sorts its lines into four text boxes:
' points and other lines, curves, line loops and physical surfaces. AnalyzeSurface then turns each
' physical surface into deduplicated geoinfo curve records. Those records fill glist and two
' checked lists row by row, so the same index names the same entry in all three. fe_report writes
' each surface from the checked primary circle and secondary range, and fe_post_process sorts the
' result and derives the end-cap values the parent form reads. Changing a check reruns fe_convert
' on the stored records.
Imports System.Globalization

Public Class frmGeoConvert
    ''' <summary>
    ''' Curve classification. Circle lines give circle, Spline and CatmullRom lines give
    ''' circlefromspline, and Line lines give line. Ellipse is only tagged and never measured.
    ''' unknown is the default type and also marks the header row that starts each surface group in
    ''' glist.
    ''' </summary>
    Public Enum GeoInfoTypes
        circle = 1
        line = 2
        ellipse = 3
        circlefromspline = 5
        unknown = 6
        unsupported = 7
    End Enum
    ''' <summary>
    ''' The ToString spelling of each member becomes part of every emitted name, such as
    ''' "cylinderaxismin2" or "d_cone1". fe_post_process finds values by searching for those
    ''' spellings, so renaming a member changes both the output and that parsing.
    ''' </summary>
    Public Enum SurfaceTypes
        cone = 1
        cylinder = 2
        ellipsoid = 3
        plane = 4
        sphere = 5
    End Enum
    ''' <summary>
    ''' One record describes one distinct curve of a surface; which fields are filled depends on
    ''' type. A default instance with type unknown serves as the placeholder row for each surface
    ''' header, which keeps glist index-aligned with the checked list boxes.
    ''' </summary>
    Public Class geoinfo
        '
        'Class to store geometry info
        '
        Public type As GeoInfoTypes
        ''' <summary>
        ''' Holds 'x', 'y' or 'z' for the coordinate that stays constant across a circle; plane
        ''' holds that coordinate's value. Only circlereport and splineascirclereport set them, so
        ''' line records keep the default 'x' and a plane of 0.
        ''' </summary>
        Public planechar As Char
        Public plane As Double
        '
        'Circle center 2D information:
        Public centerx, centery, centerz As Double
        ''' <summary>
        ''' For a Circle line this is the distance from the start point to the centre point. For a
        ''' spline it is the radius of the circle through its first three points, rounded by
        ''' myround.
        ''' </summary>
        Public radius As Double
        '
        'Min and Max keypoints for line
        '
        Public minx, miny, minz As Double
        ''' <summary>
        ''' For lines these are the endpoint coordinates sorted per axis so that min &lt;= max. For
        ''' splines they are the bounding box of every listed point, widened further when arcs of
        ''' the same circle are merged. Circle records leave them at zero.
        ''' </summary>
        Public maxx, maxy, maxz As Double
        ''' <summary>
        ''' Header rows depend on these defaults: the selection handlers find group boundaries by
        ''' scanning for the unknown type, and fe_convert can read this 'x' when no row is checked.
        ''' </summary>
        Sub New()
            type = GeoInfoTypes.unknown
            planechar = Chr(120)
        End Sub
        ''' <summary>
        ''' Copies every value field, so the record stored in CL can later be widened in place
        ''' without changing the temporary object it came from.
        ''' </summary>
        Sub New(ByVal g As geoinfo)
            Me.type = g.type
            Me.planechar = g.planechar
            Me.plane = g.plane
            Me.centerx = g.centerx
            Me.centery = g.centery
            Me.centerz = g.centerz
            Me.radius = g.radius
            Me.minx = g.minx
            Me.miny = g.miny
            Me.minz = g.minz
            Me.maxx = g.maxx
            Me.maxy = g.maxy
            Me.maxz = g.maxz
        End Sub
        ''' <summary>
        ''' Matches two arcs of the same circle: both must be spline circles with the same plane,
        ''' centre and radius. The min/max range is ignored on purpose so that different spline
        ''' pieces compare equal. All comparisons are exact Double equality, which works only
        ''' because every value has already been passed through myround.
        ''' </summary>
        Function Equalcirclefromspline(ByRef g As geoinfo) As Boolean
            Dim result As Boolean = Me.type = GeoInfoTypes.circlefromspline AndAlso
                g.type = GeoInfoTypes.circlefromspline AndAlso
                Me.planechar = g.planechar AndAlso
                Me.plane = g.plane AndAlso
                Me.centerx = g.centerx AndAlso
                Me.centery = g.centery AndAlso
                Me.centerz = g.centerz AndAlso
                Me.radius = g.radius
            Return result
        End Function
        ''' <summary>
        ''' Compares every field, ranges included. Two spline arcs of one circle that cover
        ''' different ranges therefore fail this test and are merged through Equalcirclefromspline
        ''' instead.
        ''' </summary>
        Function Equal(ByRef g As geoinfo) As Boolean
            Dim result As Boolean = Me.type = g.type AndAlso
                Me.planechar = g.planechar AndAlso
                Me.plane = g.plane AndAlso
                Me.centerx = g.centerx AndAlso
                Me.centery = g.centery AndAlso
                Me.centerz = g.centerz AndAlso
                Me.radius = g.radius AndAlso
                Me.minx = g.minx AndAlso
                Me.miny = g.miny AndAlso
                Me.minz = g.minz AndAlso
                Me.maxx = g.maxx AndAlso
                Me.maxy = g.maxy AndAlso
                Me.maxz = g.maxz
            Return result
        End Function
        ''' <summary>
        ''' Builds the row text shown in CheckedListBox1. Numbers are formatted with the current
        ''' culture, unlike the en-US formatting used for emitted parameters. Ellipse, unknown and
        ''' unsupported records produce "error".
        ''' </summary>
        Overrides Function ToString() As String
            Dim result As String
            Select Case Me.type
                Case GeoInfoTypes.circlefromspline
                    result = "Curve type = circle from spline:" & vbTab
                    ' The character codes are compared with the letters x, y and z, the same
                    ' values the report routines store in planechar.
                    If Me.planechar = Chr(120) Then
                        result &= "Plane x = " & Me.plane.ToString
                    ElseIf Me.planechar = Chr(121) Then
                        result &= "Plane y = " & Me.plane.ToString
                    ElseIf Me.planechar = Chr(122) Then
                        result &= "Plane z = " & Me.plane.ToString
                    Else
                        result &= "Plane is neither x, y, or z"
                    End If
                    result &= ", Center = (" & Me.centerx.ToString _
                        & ", " & Me.centery.ToString & ", " _
                        & Me.centerz.ToString & "), " _
                        & "Radius =" & Me.radius.ToString
                Case GeoInfoTypes.circle
                    result = "Curve type = circle:" & vbTab
                    If Me.planechar = Chr(120) Then
                        result &= "Plane x = " & Me.plane.ToString
                    ElseIf Me.planechar = Chr(121) Then
                        result &= "Plane y = " & Me.plane.ToString
                    ElseIf Me.planechar = Chr(122) Then
                        result &= "Plane z = " & Me.plane.ToString
                    Else
                        result &= "Plane is neither x, y, or z"
                    End If
                    result &= ", Center = (" & Me.centerx.ToString _
                        & ", " & Me.centery.ToString & ", " _
                        & Me.centerz.ToString & "), " _
                        & "Radius =" & Me.radius.ToString
                Case GeoInfoTypes.line
                    ' A line has no plane or radius, so only its three coordinate ranges are
                    ' shown.
                    result = "Curve type = line:" & vbTab
                    result &= "x range: " & Me.minx.ToString & " to " _
                        & Me.maxx.ToString & ", "
                    result &= "y range: " & Me.miny.ToString & " to " _
                        & Me.maxy.ToString & ", "
                    result &= "z range: " & Me.minz.ToString & " to " _
                        & Me.maxz.ToString
                Case Else
                    result = "error"
            End Select
            Return result
        End Function
    End Class
    ''' <summary>
    ''' Only Button2 sets this to OK before closing. Because the Closing handler hides the form
    ''' instead of disposing it, the parent can still read this value and the public result fields
    ''' afterwards.
    ''' </summary>
    Public myDialogResult As DialogResult
    ''' <summary>
    ''' Set by fe_post_process to the last radius value it parsed, formatted with the en-US culture.
    ''' </summary>
    Public radiustext As String
    ''' <summary>
    ''' The number of d_ constraint lines found by fe_post_process, which is one per reported
    ''' surface.
    ''' </summary>
    Public surfaces As Integer
    ''' <summary>
    ''' UpperCone and LowerCone are true when the upper or lower end surface of a two- or
    ''' three-surface arrangement is a cone, as fe_post_process decides.
    ''' </summary>
    Public UpperCone As Boolean = False
    Public LowerCone As Boolean = False
    ''' <summary>
    ''' Reset to "0" on each load. fe_report sets it from the secondary line's range along the
    ''' cylinder axis, and the three-surface case in fe_post_process overwrites it with the
    ''' difference between the two intersect values.
    ''' </summary>
    Public CylinderLength As String
    ''' <summary>
    ''' SemiMajorUp and SemiMajorLow hold the axial extent of the upper and lower end surfaces. A
    ''' sphere end uses the radius, a cone or ellipsoid end uses the distance between its intersect
    ''' and its apex, and any other end uses "0".
    ''' </summary>
    Public SemiMajorUp As String
    Public SemiMajorLow As String
    ''' <summary>
    ''' The master list, kept parallel to the rows of CheckedListBox1 and CheckedListBox2: each
    ''' header or curve row is added to all three together. Primarycounter and Secondarycounter are
    ''' row indices that are used directly as glist indices.
    ''' </summary>
    Private glist As List(Of geoinfo)
    ''' <summary>
    ''' Stays false while a file loads, so the SelectedIndexChanged handlers ignore selection events
    ''' raised while rows are being added and checked by code. It becomes true only after the first
    ''' full conversion.
    ''' </summary>
    Private ValidateInterface As Boolean
    ''' <summary>
    ''' Reset on each load and incremented once for each missing primary or missing secondary
    ''' reported in fe_text.
    ''' </summary>
    Private conversion_error_count As Integer
    ''' <summary>
    ''' Secondarycounter and Primarycounter are the row indices of the checked secondary range and
    ''' primary circle for the surface being reported. Row 0 is always a header, so 0 means nothing
    ''' was chosen; fe_report writes nothing when Primarycounter is 0.
    ''' </summary>
    Private Secondarycounter As Integer
    Private Primarycounter As Integer
    ''' <summary>
    ''' Used as the number suffix in every emitted name. During loading it is also the index of the
    ''' TextBox4 line being analysed, so names follow line positions there, while fe_convert numbers
    ''' the groups from 0 in order.
    ''' </summary>
    Private Surfacecount As Integer
    ''' <summary>
    ''' Cancelling the close and hiding the form keeps the instance and its public fields alive
    ''' after any close, including the Close calls made by Button2 and Button3.
    ''' </summary>
    Private Sub frmGeoConvert_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Removes floating-point noise so that the exact comparisons used for plane detection and
    ''' deduplication succeed. For example, 4E-7 becomes 0 and 2.00000049 becomes 2.0. Math.Round
    ''' uses round-half-to-even by default.
    ''' </summary>
    Private Sub myround(ByRef n As Double)
        '
        'This routine allows for numbers which are slightly off?
        '
        If n < 1E-6 And n > -1E-6 Then
            n = 0
        Else
            n = Math.Round(n, 6)
        End If
    End Sub
    ''' <summary>
    ''' The Double overload orders line endpoints, and the String overload exchanges the upper and
    ''' lower surface values in fe_post_process.
    ''' </summary>
    Private Sub swap(ByRef n1 As Double, ByRef n2 As Double)
        Dim temp As Double
        temp = n1
        n1 = n2
        n2 = temp
    End Sub
    Private Sub swap(ByRef n1 As String, ByRef n2 As String)
        Dim temp As String
        temp = n1
        n1 = n2
        n2 = temp
    End Sub
    ''' <summary>
    ''' Rebuilds the output after the user changes a check, reusing the stored glist records without
    ''' parsing the file again. Each group starts at a "Report" header row; the last checked row in
    ''' each list box within the group becomes the primary or secondary for that surface.
    ''' </summary>
    Private Sub fe_convert()
        Dim SurfaceType As SurfaceTypes
        Dim i As Integer
        ' With no records loaded, fe_text keeps its current text.
        If glist.Count > 0 Then
            fe_text.Clear()
            Surfacecount = 0
            i = 0
            Do
                ' The header text contains the physical surface name in quotes, so a quote
                ' followed by the type word means the surface name begins with that word, as in
                ' "cylinder1".
                If CheckedListBox1.Items(i).ToString.Contains("""" & "cone") Then
                    SurfaceType = SurfaceTypes.cone
                ElseIf CheckedListBox1.Items(i).ToString.Contains("""" & "cylinder") Then
                    SurfaceType = SurfaceTypes.cylinder
                ElseIf CheckedListBox1.Items(i).ToString.Contains("""" & "ellipsoid") Then
                    SurfaceType = SurfaceTypes.ellipsoid
                ElseIf CheckedListBox1.Items(i).ToString.Contains("""" & "plane") Then
                    SurfaceType = SurfaceTypes.plane
                ElseIf CheckedListBox1.Items(i).ToString.Contains("""" & "sphere") Then
                    SurfaceType = SurfaceTypes.sphere
                Else
                    MessageBox.Show("Warning, unknown physical surface type: " & vbCrLf _
                                    & CheckedListBox1.Items(i).ToString)
                End If
                ' Steps past the header row; primary and secondary are reset so that a group with
                ' no check reports nothing.
                i += 1
                Primarycounter = 0
                Secondarycounter = 0
                ' Stops at the next header or at the end of glist. Because the rows are parallel,
                ' checking glist.Count keeps the list box indexes in range. A later checked row
                ' overwrites an earlier one.
                Do While i < glist.Count AndAlso Not CheckedListBox1.Items(i).ToString.StartsWith("Report")
                    If CheckedListBox1.GetItemCheckState(i) = CheckState.Checked Then
                        Primarycounter = i
                    End If
                    If CheckedListBox2.GetItemCheckState(i) = CheckState.Checked Then
                        Secondarycounter = i
                    End If
                    i += 1
                Loop
                ' Takes the plane letter from the chosen primary record. When no row is checked,
                ' Primarycounter is 0 and fe_report emits nothing for this surface.
                Call fe_report(SurfaceType, glist.Item(Primarycounter).planechar)
                Surfacecount += 1
            Loop While i < glist.Count
            ' Reorders and extends the freshly written text, just as the load path does.
            Call fe_post_process()
        End If
    End Sub
    ''' <summary>
    ''' Reads "Line(id) = {a, b}", finds both endpoint Point lines, and stores their coordinates
    ''' sorted per axis in g.
    ''' </summary>
    Private Sub linereport(ByRef g As geoinfo, ByVal info As String)
        Dim n, i As Integer
        Dim minx, maxx, miny, maxy, minz, maxz As Double
        Dim l, R As String
        Dim astring As String
        ' The text between "{" and the first comma is the start point id, and the text up to "}"
        ' is the end point id.
        astring = info.Substring(info.IndexOf("{") + 1).Trim()
        n = astring.IndexOf(",")
        l = astring.Substring(0, n)
        astring = astring.Substring(n + 1).Trim
        n = astring.IndexOf("}")
        R = astring.Substring(0, n).Trim
        '
        'Find start/stop point of each line
        '
        For i = 0 To TextBox1.Lines.Length - 1
            ' The closing parenthesis makes the id match exact, so "Point(1)" does not match a
            ' "Point(12)" line. The braces of a Point line start with x, y and z.
            If TextBox1.Lines(i).StartsWith("Point(" & l & ")") Then
                astring = TextBox1.Lines(i).Substring(TextBox1.Lines(i).IndexOf("{") + 1).Trim()
                n = astring.IndexOf(",")
                minx = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                miny = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                ' The z value can be the last item in the braces, so it ends at "}" when no
                ' further comma follows.
                If n = -1 Then n = astring.IndexOf("}")
                minz = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
            ElseIf TextBox1.Lines(i).StartsWith("Point(" & R & ")") Then
                astring = TextBox1.Lines(i).Substring(TextBox1.Lines(i).IndexOf("{") + 1).Trim()
                n = astring.IndexOf(",")
                maxx = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                maxy = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                If n = -1 Then n = astring.IndexOf("}")
                maxz = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
            End If
        Next
        ' Sorting each axis independently gives a bounding box, which is not necessarily the start
        ' and end point. For example, (0, 5, 0) to (3, 1, 0) gives x 0..3 and y 1..5.
        If maxz < minz Then swap(maxz, minz)
        If maxy < miny Then swap(maxy, miny)
        If maxx < minx Then swap(maxx, minx)
        myround(minx)
        myround(miny)
        myround(minz)
        myround(maxx)
        myround(maxy)
        myround(maxz)
        g.minx = minx
        g.miny = miny
        g.minz = minz
        g.maxx = maxx
        g.maxy = maxy
        g.maxz = maxz
    End Sub
    ''' <summary>
    ''' Treats a spline as an arc of a circle: the circle is fitted through the first three listed
    ''' points, and every listed point contributes to the min/max box. The plane letter is decided
    ''' from the first two points only.
    ''' </summary>
    Private Sub splineascirclereport(ByRef g As geoinfo,
                                ByVal info As String)
        '
        'This routine applies the spline information to g as a circle
        '
        Dim n, i As Integer
        Dim p2Dx, p2Dy, p2Dz As Double
        Dim p3Dx, p3Dy, p3Dz As Double
        Dim p4Dx, p4Dy, p4Dz As Double
        Dim Center_X, Center_Y, Center_Z, Radius As Double
        Dim p1string, p2string, p3string, reststring, astring As String
        ' Parses the first three point ids. Whatever follows the third id, up to and including the
        ' closing brace, is kept in reststring for the extra-points loop.
        astring = info.Substring(info.IndexOf("{") + 1).Trim()
        n = astring.IndexOf(",")
        p1string = astring.Substring(0, n)                        'Point 1
        astring = astring.Substring(n + 1).Trim
        n = astring.IndexOf(",")
        p2string = astring.Substring(0, n)                        'Point 2
        astring = astring.Substring(n + 1).Trim
        n = astring.IndexOf(",")
        If n = -1 Then n = astring.IndexOf("}")
        p3string = astring.Substring(0, n).Trim                   'Point 3
        ' If the third id ended at "}", reststring holds only what follows the brace, so the loop
        ' below does not run.
        reststring = astring.Substring(n + 1).Trim
        If n = -1 Then n = astring.IndexOf("}")
        If n = -1 Then reststring = ""
        '
        'Find start/stop point of each line
        '
        For i = 0 To TextBox1.Lines.Length - 1
            ' The p2D values hold the first listed point, p3D the second and p4D the third.
            If TextBox1.Lines(i).StartsWith("Point(" & p1string & ")") Then
                astring = TextBox1.Lines(i).Substring(TextBox1.Lines(i).IndexOf("{") + 1).Trim()
                n = astring.IndexOf(",")
                p2Dx = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                p2Dy = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                If n = -1 Then n = astring.IndexOf("}")
                p2Dz = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
            ElseIf TextBox1.Lines(i).StartsWith("Point(" & p2string & ")") Then
                astring = TextBox1.Lines(i).Substring(TextBox1.Lines(i).IndexOf("{") + 1).Trim()
                n = astring.IndexOf(",")
                p3Dx = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                p3Dy = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                If n = -1 Then n = astring.IndexOf("}")
                p3Dz = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
            ElseIf TextBox1.Lines(i).StartsWith("Point(" & p3string & ")") Then
                astring = TextBox1.Lines(i).Substring(TextBox1.Lines(i).IndexOf("{") + 1).Trim()
                n = astring.IndexOf(",")
                p4Dx = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                p4Dy = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                If n = -1 Then n = astring.IndexOf("}")
                p4Dz = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
            End If
        Next
        ' The circle is computed from the unrounded coordinates, and all results are rounded
        ' afterwards.
        Find_center_and_radius(p2Dx, p2Dy, p2Dz, p3Dx, p3Dy, p3Dz, p4Dx, p4Dy, p4Dz,
                               Radius, Center_X, Center_Y, Center_Z)
        myround(p2Dx) : myround(p2Dy) : myround(p2Dz)
        myround(p3Dx) : myround(p3Dy) : myround(p3Dz)
        myround(p4Dx) : myround(p4Dy) : myround(p4Dz)
        myround(Center_X) : myround(Center_Y) : myround(Center_Z)
        myround(Radius)
        ' Two points sharing an x value put the arc in an x = constant plane whose value is the
        ' circle centre's x. For example, (2, 1, 0) and (2, 0, 1) give plane x = 2. If no
        ' coordinate matches, planechar keeps its default.
        If p2Dx = p3Dx Then
            g.planechar = Chr(120)
            g.plane = Center_X
        ElseIf p2Dy = p3Dy Then
            g.planechar = Chr(121)
            g.plane = Center_Y
        ElseIf p2Dz = p3Dz Then
            g.planechar = Chr(122)
            g.plane = Center_Z
        Else
            astring = "      Plane is neither x, y, or z"
        End If
        g.centerx = Center_X
        g.centery = Center_Y
        g.centerz = Center_Z
        g.radius = Radius
        '
        'Record min and max
        '
        If p2Dx < p3Dx Then
            g.minx = p2Dx
            g.maxx = p3Dx
        Else
            g.minx = p3Dx
            g.maxx = p2Dx
        End If
        If p2Dy < p3Dy Then
            g.miny = p2Dy
            g.maxy = p3Dy
        Else
            g.miny = p3Dy
            g.maxy = p2Dy
        End If
        If p2Dz < p3Dz Then
            g.minz = p2Dz
            g.maxz = p3Dz
        Else
            g.minz = p3Dz
            g.maxz = p2Dz
        End If
        If p4Dx < g.minx Then g.minx = p4Dx
        If p4Dy < g.miny Then g.miny = p4Dy
        If p4Dz < g.minz Then g.minz = p4Dz
        If p4Dx > g.maxx Then g.maxx = p4Dx
        If p4Dy > g.maxy Then g.maxy = p4Dy
        If p4Dz > g.maxz Then g.maxz = p4Dz
        ' Each pass takes one id ending at a comma or at "}". Because the loop needs more than one
        ' character, a single character left after the brace, such as a semicolon, does not start
        ' another pass.
        Do While reststring.Length > 1
            '
            'More points to handle
            '
            n = reststring.IndexOf(",")
            If n = -1 Then n = reststring.IndexOf("}")
            p3string = reststring.Substring(0, n).Trim
            reststring = reststring.Substring(n + 1).Trim
            For i = 0 To TextBox1.Lines.Length - 1
                If TextBox1.Lines(i).StartsWith("Point(" & p3string & ")") Then
                    astring = TextBox1.Lines(i).Substring(TextBox1.Lines(i).IndexOf("{") + 1).Trim()
                    n = astring.IndexOf(",")
                    p4Dx = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                    astring = astring.Substring(n + 1).Trim
                    n = astring.IndexOf(",")
                    p4Dy = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                    astring = astring.Substring(n + 1).Trim
                    n = astring.IndexOf(",")
                    If n = -1 Then n = astring.IndexOf("}")
                    p4Dz = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                    ' Unlike the three-point search above, this one stops at the first matching
                    ' Point line.
                    Exit For
                End If
            Next
            myround(p4Dx) : myround(p4Dy) : myround(p4Dz)
            If p4Dx > g.maxx Then g.maxx = p4Dx
            If p4Dy > g.maxy Then g.maxy = p4Dy
            If p4Dz > g.maxz Then g.maxz = p4Dz
            If p4Dx < g.minx Then g.minx = p4Dx
            If p4Dy < g.miny Then g.miny = p4Dy
            If p4Dz < g.minz Then g.minz = p4Dz
        Loop
    End Sub
    ''' <summary>
    ''' Reads "Circle(id) = {start, centre, end}" and sets the plane letter, centre and radius. The
    ''' min/max fields are left unset. The circle is assumed to be truly circular, because the
    ''' radius is measured to the start point only.
    ''' </summary>
    Private Sub circlereport(ByRef g As geoinfo,
                                ByRef info As String)
        '
        'This routine applies circle information to g
        'This code assumes the circle is a circle, not an ellipse!
        '
        Dim n, i As Integer
        Dim p1, p2, p3 As String
        Dim bx, by, bz, cx, cy, cz, px, py, pz As Double
        Dim l As Double
        Dim astring As String
        '
        'Extract circle information from info
        '
        astring = info.Substring(info.IndexOf("{") + 1).Trim()
        n = astring.IndexOf(",")
        p1 = astring.Substring(0, n)
        astring = astring.Substring(n + 1).Trim
        n = astring.IndexOf(",")
        p2 = astring.Substring(0, n)
        astring = astring.Substring(n + 1).Trim
        n = astring.IndexOf("}")
        p3 = astring.Substring(0, n).Trim
        '
        'Find start/stop point of each line
        '
        For i = 0 To TextBox1.Lines.Length - 1
            ' c receives the start point, b the centre and p the end point.
            If TextBox1.Lines(i).StartsWith("Point(" & p1 & ")") Then
                astring = TextBox1.Lines(i).Substring(TextBox1.Lines(i).IndexOf("{") + 1).Trim()
                n = astring.IndexOf(",")
                cx = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                cy = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                If n = -1 Then n = astring.IndexOf("}")
                cz = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
            ElseIf TextBox1.Lines(i).StartsWith("Point(" & p2 & ")") Then
                astring = TextBox1.Lines(i).Substring(TextBox1.Lines(i).IndexOf("{") + 1).Trim()
                n = astring.IndexOf(",")
                bx = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                by = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                If n = -1 Then n = astring.IndexOf("}")
                bz = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
            ElseIf TextBox1.Lines(i).StartsWith("Point(" & p3 & ")") Then
                astring = TextBox1.Lines(i).Substring(TextBox1.Lines(i).IndexOf("{") + 1).Trim()
                n = astring.IndexOf(",")
                px = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                py = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
                astring = astring.Substring(n + 1).Trim
                n = astring.IndexOf(",")
                If n = -1 Then n = astring.IndexOf("}")
                pz = Double.Parse(astring.Substring(0, n), NumberStyles.Any, CultureInfo.InvariantCulture)
            End If
        Next
        ' The radius is the distance from start to centre. For example, a start of (3, 0, 0) and a
        ' centre of (0, 0, 0) give 3.
        l = (cx - bx) * (cx - bx) + (cy - by) * (cy - by) + (cz - bz) * (cz - bz)
        l = l ^ 0.5
        myround(l) : myround(bx) : myround(by) : myround(bz)
        myround(cx) : myround(cy) : myround(cz) : myround(px) : myround(py) : myround(pz)
        ' The plane is found by comparing the start and end points after rounding. If no
        ' coordinate matches, planechar keeps its default and plane keeps 0.
        If cx = px Then
            g.planechar = Chr(120)
            g.plane = cx
        ElseIf cy = py Then
            g.planechar = Chr(121)
            g.plane = cy
        ElseIf cz = pz Then
            g.planechar = Chr(122)
            g.plane = cz
        Else
            astring = "      Plane is neither x, y, or z"
        End If
        g.centerx = bx
        g.centery = by
        g.centerz = bz
        g.radius = l
    End Sub
    ''' <summary>
    ''' Builds one surface group. It adds a header row, collects the distinct curves of every line
    ''' loop listed for the surface, adds one row per curve to glist and both list boxes, checks a
    ''' default primary and secondary, and then writes that surface with fe_report.
    ''' </summary>
    Private Sub AnalyzeSurface(ByVal SurfaceType As SurfaceTypes,
                               ByRef masterlist As List(Of geoinfo))
        Static NextPass As Integer = 1
        Primarycounter = 0
        Secondarycounter = 0
        '
        'Build (sometimes empty) list of information which is inside parenthesis
        'Interface components which are not entered can result in a surface
        'with no secondary information
        '
        If TextBox4.Lines(Surfacecount).IndexOf("{") < 0 Then
            MessageBox.Show("Warning, skipping line: " & TextBox4.Lines(Surfacecount))
            Exit Sub
        End If
        ' The header is added to glist and to both list boxes together. Its text starts with
        ' "Report", the marker fe_convert uses to split groups.
        masterlist.Add(New geoinfo)
        Dim i As Integer
        Dim CL As New List(Of geoinfo)
        Dim j As Integer
        Dim list1, list2, list3 As List(Of String)
        Dim list1_string As String
        CheckedListBox1.Items.Add("Report on surface " & Chr(34) & TextBox4.Lines(Surfacecount) & Chr(34) & vbCrLf)
        CheckedListBox2.Items.Add("")
        '
        'Note: all the "list" lists are made with x,y,z format
        '
        list1 = New List(Of String)              'List of line sections on the surface
        list2 = New List(Of String)              'Line loop list for a particular line section
        list3 = New List(Of String)              'List of geometry defnitions for each line in list

        ' Splits the ids inside the braces at commas; the last id ends at "}". Each id is looked
        ' up among the Line Loop lines.
        list1_string = TextBox4.Lines(Surfacecount).Substring(TextBox4.Lines(Surfacecount).IndexOf("{") + 1).Trim()
        j = list1_string.IndexOf(",")
        Do While j >= 0
            list1.Add(list1_string.Substring(0, j))
            list1_string = list1_string.Substring(j + 1).Trim
            j = list1_string.IndexOf(",")
        Loop
        j = list1_string.IndexOf("}")
        list1.Add(list1_string.Substring(0, j))
        '
        'For each line in list1, build the line loop
        '
        For Each linechar As String In list1
            list2.Clear()
            list3.Clear()
            '
            'Find this point
            i = 0
            ' Finds the first Line Loop line containing "(id)". If no line matches, the search
            ' stops on the last entry of Lines, which is the empty text after the final line
            ' break, and the missing-brace warning below ends the method.
            Do While (i < TextBox3.Lines.Length - 1) And Not TextBox3.Lines(i).Contains("(" & linechar & ")")
                i += 1
            Loop
            If i = TextBox3.Lines.Length Then
                MessageBox.Show("Error! Missing entry: " & linechar)
                Exit Sub
            End If
            If TextBox3.Lines(i).IndexOf("{") < 0 Then
                MessageBox.Show("Warning, missing { on this line: " & TextBox3.Lines(i))
                Exit Sub
            End If
            list1_string = TextBox3.Lines(i).Substring(TextBox3.Lines(i).IndexOf("{") + 1).Trim()
            j = list1_string.IndexOf(",")
            ' Curve ids in a loop can carry a minus sign for reversed direction. The sign is
            ' dropped because only the curve geometry matters, and j is decreased by one because
            ' removing a character shifts the comma left.
            Do While j >= 0
                If list1_string.Chars(0) = "-" Then
                    '
                    'remove negative sign
                    '
                    list1_string = list1_string.Substring(1)
                    j -= 1
                End If
                list2.Add(list1_string.Substring(0, j))
                list1_string = list1_string.Substring(j + 1).Trim
                j = list1_string.IndexOf(",")
            Loop
            If list1_string.Chars(0) = "-" Then list1_string = list1_string.Substring(1)
            j = list1_string.IndexOf("}")
            list2.Add(list1_string.Substring(0, j))
            list1_string = ""
            '
            'Now list2 contains a line string without its negative sign  (if it had one)
            '
            For Each linestring As String In list2
                ' A new record is created for each curve, so results never leak between curves.
                Dim temp_object As New geoinfo                              'geoinfo object
                '
                'Find this point
                '
                i = 0
                ' Finds the curve line by "(id)". If nothing matches, the search ends on the empty
                ' last entry, which matches no prefix, so the curve is typed unsupported.
                Do While (i < TextBox2.Lines.Length - 1) And Not TextBox2.Lines(i).Contains("(" & linestring & ")")
                    i += 1
                Loop
                '
                If TextBox2.Lines(i).StartsWith("Circle") Then
                    temp_object.type = GeoInfoTypes.circle
                    circlereport(temp_object, TextBox2.Lines(i))
                ElseIf TextBox2.Lines(i).StartsWith("Spline") Or TextBox2.Lines(i).StartsWith("CatmullRom") Then
                    temp_object.type = GeoInfoTypes.circlefromspline
                    splineascirclereport(temp_object, TextBox2.Lines(i))
                ElseIf TextBox2.Lines(i).StartsWith("Line") Then
                    temp_object.type = GeoInfoTypes.line
                    linereport(temp_object, TextBox2.Lines(i))
                ElseIf TextBox2.Lines(i).StartsWith("Ellipse") Then
                    temp_object.type = GeoInfoTypes.ellipse
                Else
                    temp_object.type = GeoInfoTypes.unsupported
                End If
                ' A curve shared by several loops, or a repeated arc, is stored once. Exact
                ' duplicates are dropped; another arc of the same spline circle widens the stored
                ' box instead.
                If CL.Count = 0 Then
                    CL.Add(New geoinfo(temp_object))
                Else
                    '
                    'Need to check if temp_object is in CL before adding the object
                    '
                    Dim itemfound As Boolean = False
                    Dim CLitem As geoinfo
                    For Each CLitem In CL
                        If temp_object.Equal(CLitem) Then
                            itemfound = True
                            Exit For
                        ElseIf temp_object.Equalcirclefromspline(CLitem) Then
                            '
                            'Change keypoints
                            '
                            itemfound = True
                            ' The stored object is a reference held in CL, so widening it changes
                            ' the list entry. For example, arcs with x ranges [0, 1] and [-1, 0]
                            ' on one circle merge into [-1, 1].
                            If CLitem.maxx < temp_object.maxx Then CLitem.maxx = temp_object.maxx
                            If CLitem.maxy < temp_object.maxy Then CLitem.maxy = temp_object.maxy
                            If CLitem.maxz < temp_object.maxz Then CLitem.maxz = temp_object.maxz
                            If CLitem.minx > temp_object.minx Then CLitem.minx = temp_object.minx
                            If CLitem.miny > temp_object.miny Then CLitem.miny = temp_object.miny
                            If CLitem.minz > temp_object.minz Then CLitem.minz = temp_object.minz

                            Exit For
                        End If
                    Next
                    ' A copy is stored so that the stored record stays independent of temp_object.
                    If Not itemfound Then
                        CL.Add(New geoinfo(temp_object))
                    End If
                End If
            Next
        Next
        '
        'Now, CL contains the list of all items needed.
        '
        Dim mycount As Integer = CheckedListBox1.Items.Count
        Dim primarydone As Boolean = False
        Dim secondarycount As Integer = 0
        Dim CLCounter As Integer = 0
        Dim planechar As Char = "_"
        Dim secondaryindex As Integer
        '
        'This code needs to figure out what primary counter to use and coder the information
        'Then it needs to figure out what secondary counter information to use and encode the
        'secondary information
        '
        'We build the primary information first:
        '
        For CLCounter = 0 To CL.Count - 1
            Dim gtemp As geoinfo = CL(CLCounter)                       'Use a faster variable
            masterlist.Add(gtemp)                         'Add item to the master list
            ' Spline circles are shown as possible primaries. Lines get an empty primary row
            ' because they have no radius.
            If gtemp.type = GeoInfoTypes.circlefromspline Or gtemp.type = GeoInfoTypes.line Then
                If gtemp.type = GeoInfoTypes.circlefromspline Then
                    CheckedListBox1.Items.Add("  " & gtemp.ToString)
                Else
                    CheckedListBox1.Items.Add("")
                End If
                ' The secondary supplies an axial range. Cones and ellipsoids accept lines or
                ' spline circles, cylinders accept only lines, and spheres and planes get no
                ' secondary rows.
                If SurfaceType = SurfaceTypes.cone Or (SurfaceType = SurfaceTypes.cylinder And gtemp.type = GeoInfoTypes.line) Or SurfaceType = SurfaceTypes.ellipsoid Then
                    secondarycount += 1
                    CheckedListBox2.Items.Add("x = [" & gtemp.minx.ToString & ", " & gtemp.maxx.ToString & "], " _
                        & "y = [" & gtemp.miny.ToString & ", " & gtemp.maxy.ToString & "], " _
                        & "z = [" & gtemp.minz.ToString & ", " & gtemp.maxz.ToString & "]")
                Else
                    CheckedListBox2.Items.Add("")
                End If
            ElseIf gtemp.type = GeoInfoTypes.circle Then
                ' Circles are always shown as possible primaries, and only the first one is
                ' checked automatically; its plane letter is used for the report.
                CheckedListBox1.Items.Add("  " & gtemp.ToString)
                If Not primarydone Then
                    primarydone = True
                    Primarycounter = CheckedListBox1.Items.Count - 1
                    CheckedListBox1.SetItemChecked(Primarycounter, True)
                    planechar = gtemp.planechar
                End If
                CheckedListBox2.Items.Add("")
            Else
                CheckedListBox1.Items.Add("")
                CheckedListBox2.Items.Add("")
            End If
        Next

        ' With no circle, the first non-empty row of this surface becomes the primary. That can
        ' only be a spline circle, because lines and other types have empty rows.
        If Not primarydone Then
            '
            'Try finding the first non-null entry and setting that as the new primary
            '
            For i = mycount To CheckedListBox1.Items.Count - 1
                If CheckedListBox1.Items.Item(i).ToString.Length > 0 Then
                    primarydone = True
                    Primarycounter = i
                    CheckedListBox1.SetItemChecked(Primarycounter, True)
                    ' Works because glist (masterlist) and the list box rows share indices.
                    planechar = masterlist(i).planechar
                    Exit For
                End If
            Next
            ' The error line lands in fe_text, and Primarycounter stays 0, so fe_report writes
            ' nothing for this surface.
            If Not primarydone Then
                conversion_error_count += 1
                fe_text.AppendText("//Error in conversion, missing Primary information for surface type " _
                            & SurfaceType.ToString & vbCrLf)
            End If
        End If

        '
        'Next, build the secondary information:
        '
        If SurfaceType = SurfaceTypes.cone Or SurfaceType = SurfaceTypes.cylinder Or SurfaceType = SurfaceTypes.ellipsoid Then
            ' These three types need an axial range, so having no candidate is reported as a
            ' conversion error.
            If secondarycount = 0 Then
                conversion_error_count += 1
                fe_text.AppendText("//Error in conversion, missing Secondary information for surface type " _
                            & SurfaceType.ToString & vbCrLf)
            Else
                ' The last candidate row of this surface is chosen by scanning back from the final
                ' row. The earlier check that a candidate exists keeps the scan inside this group.
                Secondarycounter = masterlist.Count - 1
                Do While CheckedListBox2.Items.Item(Secondarycounter).ToString.Length = 0
                    Secondarycounter -= 1
                Loop
                secondaryindex = Secondarycounter
                CheckedListBox2.SetItemChecked(Secondarycounter, True)
            End If
        End If
        ' Writes this surface using the counters chosen above and the current Surfacecount.
        Call fe_report(SurfaceType, planechar)

    End Sub
    ''' <summary>
    ''' Appends "parameter" lines directly to fe_text and collects the surface formula in outstring,
    ''' which ends up in two constraint lines. All numbers use the en-US culture, so a dot is always
    ''' the decimal separator. The secondary supplies ranges for cylinders, cones and ellipsoids.
    ''' </summary>
    Private Sub fe_report(ByVal SurfaceType As SurfaceTypes,
                          ByVal planechar As Char)
        Dim outstring As String
        Dim tf As Boolean = False
        Dim nstring As String = " nonpositive"
        outstring = ""
        ' Row 0 is a header, so 0 means no primary was chosen and nothing is written.
        If Primarycounter > 0 Then
            ' Every surface type gets a radius parameter, named like "cylinderradius2", taken from
            ' the primary circle.
            fe_text.AppendText("parameter " & SurfaceType.ToString & "radius" _
                            & Surfacecount.ToString & " = " _
                            & glist.Item(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
            Select Case SurfaceType
                ' A plane surface is written as letter = the primary circle's centre coordinate on
                ' that axis. Its apex and intersect parameters both carry the circle's plane
                ' value.
                Case SurfaceTypes.plane
                    outstring &= planechar.ToString & " = "
                    If planechar = Chr(120) Then
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "x" & Chr(34) & vbCrLf)
                        outstring &= glist.Item(Primarycounter).centerx.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf
                    ElseIf planechar = Chr(121) Then
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "y" & Chr(34) & vbCrLf)
                        outstring &= glist.Item(Primarycounter).centery.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf
                    Else
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "z" & Chr(34) & vbCrLf)
                        outstring &= glist.Item(Primarycounter).centerz.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf
                    End If
                    fe_text.AppendText("parameter " & SurfaceType.ToString & "apex" _
                            & Surfacecount.ToString & " = " _
                            & glist.Item(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                    fe_text.AppendText("parameter " & SurfaceType.ToString & "intersect" _
                            & Surfacecount.ToString & " = " _
                            & glist.Item(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                ' A sphere is centred on the primary circle's centre, with the circle's radius.
                ' For example, a centre of (0, 0, 5) and a radius of 2 give sqrt((x-0)^2 +(y-0)^2
                ' +(z-5)^2) = 2.
                Case SurfaceTypes.sphere
                    If planechar = Chr(120) Then
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "x" & Chr(34) & vbCrLf)
                    ElseIf planechar = Chr(121) Then
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "y" & Chr(34) & vbCrLf)
                    Else
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "z" & Chr(34) & vbCrLf)
                    End If
                    fe_text.AppendText("parameter " & SurfaceType.ToString & "intersect" _
                                & Surfacecount.ToString & " = " _
                                & glist.Item(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                    outstring = outstring _
                   & "sqrt((x-" & glist.Item(Primarycounter).centerx.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                   & "+(y-" & glist.Item(Primarycounter).centery.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                   & "+(z-" & glist.Item(Primarycounter).centerz.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2) = " _
                   & glist.Item(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf
                ' A cylinder's formula uses the two coordinates across its axis; the axis is the
                ' primary circle's plane letter.
                Case SurfaceTypes.cylinder
                    If planechar = Chr(120) Then
                        outstring = outstring _
                            & "sqrt((y-" & glist.Item(Primarycounter).centery.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                            & "+(z-" & glist.Item(Primarycounter).centerz.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2) = " _
                            & glist.Item(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf
                        ' The axial limits are the secondary line's range along the axis, written
                        ' as axismin and axismax.
                        fe_text.AppendText("parameter " & SurfaceType.ToString _
                            & "axismin" & Surfacecount.ToString(CultureInfo.CreateSpecificCulture("en-US")) _
                            & " = " & glist.Item(Secondarycounter).minx.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                        fe_text.AppendText("parameter " & SurfaceType.ToString _
                            & "axismax" & Surfacecount.ToString(CultureInfo.CreateSpecificCulture("en-US")) _
                            & " = " & glist.Item(Secondarycounter).maxx.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "x" & Chr(34) & vbCrLf)
                        ' For example, a secondary x range from 1 to 6 gives a CylinderLength of
                        ' 5.
                        CylinderLength = (glist.Item(Secondarycounter).maxx - glist.Item(Secondarycounter).minx).ToString(CultureInfo.CreateSpecificCulture("en-US"))

                    ElseIf planechar = Chr(121) Then
                        outstring = outstring _
                           & "sqrt((x-" & glist.Item(Primarycounter).centerx.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                           & "+(z-" & glist.Item(Primarycounter).centerz.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2) = " _
                           & glist.Item(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf
                        fe_text.AppendText("parameter " & SurfaceType.ToString _
                            & "axismin" & Surfacecount.ToString _
                            & " = " & glist.Item(Secondarycounter).miny.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                        fe_text.AppendText("parameter " & SurfaceType.ToString _
                            & "axismax" & Surfacecount.ToString _
                            & " = " & glist.Item(Secondarycounter).maxy.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                             & Surfacecount.ToString & " = " & Chr(34) & "y" & Chr(34) & vbCrLf)
                        CylinderLength = (glist.Item(Secondarycounter).maxy - glist.Item(Secondarycounter).miny).ToString(CultureInfo.CreateSpecificCulture("en-US"))
                    Else
                        outstring = outstring _
                               & "sqrt((y-" & glist.Item(Primarycounter).centery.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                               & "+(x-" & glist.Item(Primarycounter).centerx.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2) = " _
                               & glist.Item(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf
                        fe_text.AppendText("parameter " & SurfaceType.ToString _
                            & "axismin" & Surfacecount.ToString _
                            & " = " & glist.Item(Secondarycounter).minz.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                        fe_text.AppendText("parameter " & SurfaceType.ToString _
                            & "axismax" & Surfacecount.ToString _
                            & " = " & glist.Item(Secondarycounter).maxz.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "z" & Chr(34) & vbCrLf)
                        CylinderLength = (glist.Item(Secondarycounter).maxz - glist.Item(Secondarycounter).minz).ToString(CultureInfo.CreateSpecificCulture("en-US"))
                    End If
                ' The primary circle's centre must coincide with one end of the secondary range;
                ' the other end then becomes the apex. coneradius stores (radius / axial
                ' distance)^2, the squared slope.
                Case SurfaceTypes.cone
                    Dim coneapex, coneradius As Double
                    ' MinValue marks "no apex found". In that case the apex parameter is written
                    ' as MinValue and no formula is added.
                    coneapex = Double.MinValue
                    coneradius = Double.MinValue
                    If planechar = Chr(120) Then
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "x" & Chr(34) & vbCrLf)
                        ' Worked example for the z branch: a radius of 2, centrez 5 and a
                        ' secondary z range of 1 to 5 give an apex of 1 and a coneradius of 4/16 =
                        ' 0.25, which becomes sqrt((x^2 + y^2) * 4) + (1) = z.
                        If glist(Primarycounter).centerx = glist(Secondarycounter).maxx And Not glist(Primarycounter).centerx = glist(Secondarycounter).minx Then
                            '
                            'cone points in positive x direction
                            '
                            coneapex = glist(Secondarycounter).minx
                            coneradius = glist(Primarycounter).radius * glist(Primarycounter).radius / ((glist(Primarycounter).centerx - glist(Secondarycounter).minx) * (glist(Primarycounter).centerx - glist(Secondarycounter).minx))
                        ElseIf glist(Primarycounter).centerx = glist(Secondarycounter).minx And Not glist(Primarycounter).centerx = glist(Secondarycounter).maxx Then
                            '
                            'cone points in negative x direction
                            '
                            coneapex = glist(Secondarycounter).maxx
                            coneradius = glist(Primarycounter).radius * glist(Primarycounter).radius / ((glist(Primarycounter).centerx - glist(Secondarycounter).maxx) * (glist(Primarycounter).centerx - glist(Secondarycounter).maxx))
                            tf = True
                        Else
                            ' When the centre matches neither end, or matches both ends, a comment
                            ' line and a placeholder formula go into outstring instead.
                            outstring &= "//cone constraints not satisfied!" & vbCrLf
                            outstring &= "y^2 + z^2 = ?(x - ?)^2" & vbCrLf
                        End If
                    ElseIf planechar = Chr(121) Then
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "y" & Chr(34) & vbCrLf)
                        If glist(Primarycounter).centery = glist(Secondarycounter).maxy And Not glist(Primarycounter).centery = glist(Secondarycounter).miny Then
                            '
                            'cone points in positive y direction
                            '
                            coneapex = glist(Secondarycounter).miny
                            coneradius = glist(Primarycounter).radius * glist(Primarycounter).radius / ((glist(Primarycounter).centery - glist(Secondarycounter).miny) * (glist(Primarycounter).centery - glist(Secondarycounter).miny))
                        ElseIf glist(Primarycounter).centery = glist(Secondarycounter).miny And Not glist(Primarycounter).centery = glist(Secondarycounter).maxy Then
                            '
                            'cone points in negative y direction
                            '
                            coneapex = glist(Secondarycounter).maxy
                            coneradius = glist(Primarycounter).radius * glist(Primarycounter).radius / ((glist(Primarycounter).centery - glist(Secondarycounter).maxy) * (glist(Primarycounter).centery - glist(Secondarycounter).maxy))
                            tf = True
                        Else
                            outstring &= "//cone constraints not satisfied!" & vbCrLf
                            outstring &= "x^2 + z^2 = ?(y - ?)^2" & vbCrLf
                        End If
                    Else
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "z" & Chr(34) & vbCrLf)
                        If glist(Primarycounter).centerz = glist(Secondarycounter).maxz And Not glist(Primarycounter).centerz = glist(Secondarycounter).minz Then
                            '
                            'cone points in positive z direction
                            '
                            coneapex = glist(Secondarycounter).minz
                            coneradius = glist(Primarycounter).radius * glist(Primarycounter).radius / ((glist(Primarycounter).centerz - glist(Secondarycounter).minz) * (glist(Primarycounter).centerz - glist(Secondarycounter).minz))
                        ElseIf glist(Primarycounter).centerz = glist(Secondarycounter).minz And Not glist(Primarycounter).centerz = glist(Secondarycounter).maxz Then
                            '
                            'cone points in negative z direction
                            '
                            coneapex = glist(Secondarycounter).maxz
                            coneradius = glist(Primarycounter).radius * glist(Primarycounter).radius / ((glist(Primarycounter).centerz - glist(Secondarycounter).maxz) * (glist(Primarycounter).centerz - glist(Secondarycounter).maxz))
                            tf = True
                        Else
                            outstring &= "//cone constraints not satisfied!" & vbCrLf
                            outstring &= "x^2 + y^2 = ?(z - ?)^2" & vbCrLf
                        End If
                    End If
                    fe_text.AppendText("parameter " & SurfaceType.ToString & "apex" _
                         & Surfacecount.ToString & " = " _
                         & coneapex.ToString(CultureInfo.CreateSpecificCulture("en-US")) & " " & vbCrLf)
                    ' The intersect value is the primary circle's plane, which is where the cone
                    ' meets the adjoining surface.
                    fe_text.AppendText("parameter " & SurfaceType.ToString & "intersect" _
                            & Surfacecount.ToString & " = " _
                            & glist.Item(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                    ' The formula uses the squares of the two cross-axis coordinates directly, so
                    ' the cone's axis is the coordinate axis itself and the circle's centre
                    ' offsets are not used.
                    If Not coneradius = Double.MinValue Then
                        ' For a cone pointing in the negative direction, the square-root term is
                        ' negated so the surface opens the other way.
                        If tf Then outstring &= "-"
                        If planechar = Chr(120) Then
                            outstring = outstring _
                                & "sqrt((y^2 + z^2) * " _
                                & (1 / coneradius).ToString(CultureInfo.CreateSpecificCulture("en-US")) & ") + ("
                            outstring = outstring _
                                & coneapex.ToString(CultureInfo.CreateSpecificCulture("en-US"))
                            outstring = outstring _
                                & ") = x" _
                                & vbCrLf
                        ElseIf planechar = Chr(121) Then
                            outstring = outstring _
                                & "sqrt((x^2 + z^2) * " _
                                & (1 / coneradius).ToString(CultureInfo.CreateSpecificCulture("en-US")) & ") + ("
                            outstring = outstring _
                                & coneapex.ToString(CultureInfo.CreateSpecificCulture("en-US"))
                            outstring = outstring _
                                & ") = y" _
                                & vbCrLf
                        Else
                            outstring = outstring _
                                & "sqrt((x^2 + y^2) * " _
                                & (1 / coneradius).ToString(CultureInfo.CreateSpecificCulture("en-US")) & ") + ("
                            outstring = outstring _
                                & coneapex.ToString(CultureInfo.CreateSpecificCulture("en-US"))
                            outstring = outstring _
                                & ") = z" _
                                & vbCrLf
                        End If
                    End If
                ' An ellipsoid end cap: the primary circle's plane value must equal one end of the
                ' secondary range, and the other end becomes the apex. The axial semi-axis is
                ' plane minus apex; the two cross-axis semi-axes equal the circle's radius.
                Case SurfaceTypes.ellipsoid
                    Dim ellipsoid_apex As Double
                    ellipsoid_apex = Double.MinValue
                    If planechar = Chr(120) Then
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "x" & Chr(34) & vbCrLf)
                        ' Worked example for the x branch: a radius of 3, a plane of 10 and a
                        ' secondary x range of 4 to 10 give an apex of 4, which becomes
                        ' sqrt((y/3)^2 +(z/3)^2 +((x-(10))/(10 - (4)))^2) = 1.
                        If glist(Primarycounter).plane = glist(Secondarycounter).maxx And Not glist(Primarycounter).plane = glist(Secondarycounter).minx Then
                            ellipsoid_apex = glist(Secondarycounter).minx
                        ElseIf glist(Primarycounter).plane = glist(Secondarycounter).minx And Not glist(Primarycounter).plane = glist(Secondarycounter).maxx Then
                            ellipsoid_apex = glist(Secondarycounter).maxx
                        Else
                            outstring &= "//ellipsoid constraints not satisfied!" & vbCrLf
                        End If
                        '
                        'Use x, y, z as variables
                        'This formulae needs to be handled by sign later
                        '
                        outstring = outstring _
                            & "sqrt((y/" & glist(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                            & "+(z/" & glist(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                            & "+((x-(" & glist(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & "))/(" _
                            & glist(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & " - (" _
                            & ellipsoid_apex.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")))^2) = 1" & vbCrLf
                    ElseIf planechar = Chr(121) Then
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "y" & Chr(34) & vbCrLf)
                        If glist(Primarycounter).plane = glist(Secondarycounter).maxy And Not glist(Primarycounter).plane = glist(Secondarycounter).miny Then
                            ellipsoid_apex = glist(Secondarycounter).miny
                        ElseIf glist(Primarycounter).plane = glist(Secondarycounter).miny And Not glist(Primarycounter).plane = glist(Secondarycounter).maxy Then
                            ellipsoid_apex = glist(Secondarycounter).maxy
                        Else
                            outstring &= "//ellipsoid constraints not satisfied!" & vbCrLf
                        End If
                        ' Same form as the x branch, with y as the axial variable.
                        outstring = outstring _
                        & "sqrt((x/" & glist(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                        & "+(z/" & glist(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                        & "+((y-(" & glist(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & "))/(" _
                        & glist(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & " - (" _
                        & ellipsoid_apex.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")))^2) = 1" & vbCrLf

                    Else
                        fe_text.AppendText("parameter " & SurfaceType.ToString & "orientation" _
                            & Surfacecount.ToString & " = " & Chr(34) & "z" & Chr(34) & vbCrLf)
                        If glist(Primarycounter).plane = glist(Secondarycounter).maxz And Not glist(Primarycounter).plane = glist(Secondarycounter).minz Then
                            ellipsoid_apex = glist(Secondarycounter).minz
                        ElseIf glist(Primarycounter).plane = glist(Secondarycounter).minz And Not glist(Primarycounter).plane = glist(Secondarycounter).maxz Then
                            ellipsoid_apex = glist(Secondarycounter).maxz
                        Else
                            outstring &= "//ellipsoid constraints not satisfied!" & vbCrLf
                        End If
                        outstring = outstring _
                        & "sqrt((x/" & glist(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                        & "+(y/" & glist(Primarycounter).radius.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")^2 " _
                        & "+((z-(" & glist(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & "))/(" _
                        & glist(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & " - (" _
                        & ellipsoid_apex.ToString(CultureInfo.CreateSpecificCulture("en-US")) & ")))^2) = 1" & vbCrLf

                    End If
                    ' Apex is written before intersect. fe_post_process relies on this order when
                    ' it assigns these values to the first and second end surfaces.
                    fe_text.AppendText("parameter " & SurfaceType.ToString & "apex" _
                            & Surfacecount.ToString & " = " _
                            & ellipsoid_apex.ToString(CultureInfo.CreateSpecificCulture("en-US")) & " " & vbCrLf)
                    fe_text.AppendText("parameter " & SurfaceType.ToString & "intersect" _
                           & Surfacecount.ToString & " = " _
                           & glist.Item(Primarycounter).plane.ToString(CultureInfo.CreateSpecificCulture("en-US")) & vbCrLf)
                Case Else
                    '
                    'Not suported as yet
                    '
            End Select
            ' The same formula is written twice. fe_post_process counts only the "d_" copy as a
            ' surface and takes the names it uses in the vertex, edge and face lines from it.
            fe_text.AppendText("constraint " & SurfaceType.ToString & Surfacecount.ToString _
                               & nstring & " formula: " & outstring)
            fe_text.AppendText("constraint d_" & SurfaceType.ToString & Surfacecount.ToString _
                              & " formula: " & outstring)

        End If


    End Sub
    ''' <summary>
    ''' Loads a geometry script, sorts its lines into the four text boxes, analyses each physical
    ''' surface and post-processes the output. Every previous result is cleared first, so each load
    ''' starts from nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object,
                                    ByVal e As System.EventArgs) Handles Button1.Click
        Dim result As DialogResult
        Dim mystream As System.IO.StreamReader
        Dim instring As String
        ' Handlers stay inactive until this load completes, so the rows and checks added by code
        ' do not start a reconversion.
        ValidateInterface = False
        result = OpenFileDialog1.ShowDialog
        If result = DialogResult.OK Then
            CylinderLength = "0"
            fe_text.Clear()
            glist = New List(Of geoinfo)
            conversion_error_count = 0
            TextBox1.Enabled = True
            TextBox2.Enabled = True
            TextBox3.Enabled = True
            TextBox4.Enabled = True
            Me.Text = "Converting " & OpenFileDialog1.FileName
            ' The Finally block below disposes the reader even when the method exits early inside
            ' the Try.
            mystream = New System.IO.StreamReader(OpenFileDialog1.FileName)
            Try
                TextBox1.Clear()
                TextBox2.Clear()
                TextBox3.Clear()
                TextBox4.Clear()
                CheckedListBox2.Items.Clear()
                CheckedListBox1.Items.Clear()
                instring = mystream.ReadLine()
                ' In VB an empty string equals Nothing, so an empty first line is reported as
                ' unreadable too. The method exits before the surfaces are analysed.
                If instring = Nothing Then
                    MessageBox.Show("The file could not be read: ")
                    Exit Sub
                End If
                Do
                    ' Curve lines go to TextBox2. "Line(" with the parenthesis excludes "Line
                    ' Loop", which is handled in the next branch.
                    If instring.StartsWith("BSpline") Or
                        instring.StartsWith("Circle") Or
                        instring.StartsWith("CatmullRom") Or
                        instring.StartsWith("Ellipse") Or
                        instring.StartsWith("Line(") Or
                        instring.StartsWith("Spline(") Or
                        instring.StartsWith("Physical Line") Or
                        instring.StartsWith("Compound Line") Then
                        ' These unsupported types still go into the curve box. A curve looked up
                        ' later is then typed unsupported because it matches no handled prefix.
                        If instring.StartsWith("BSpline") Or
                               instring.StartsWith("Physical Line") Or
                               instring.StartsWith("Compound Line") Then
                            MessageBox.Show("Error! Unsupported curve type encountered:" & vbCrLf & instring)
                        End If
                        TextBox2.AppendText(instring & vbCrLf)
                    ElseIf instring.StartsWith("Line Loop") Then
                        TextBox3.AppendText(instring & vbCrLf)
                    ElseIf instring.StartsWith("Physical Surface") Then
                        TextBox4.AppendText(instring & vbCrLf)
                    ElseIf Not (instring.StartsWith("Plane Surface") Or
                        instring.StartsWith("Ruled Surface") Or
                        instring.StartsWith("Surface Loop") Or
                        instring.StartsWith("Compound Surface") Or
                        instring.StartsWith("Volume") Or
                        instring.StartsWith("Compound Volume") Or
                        instring.StartsWith("Physical Volume")) Then
                        ' Every line not matched above, apart from surface and volume definitions,
                        ' goes to TextBox1. The report routines search that box for Point lines.
                        TextBox1.AppendText(instring & vbCrLf)
                    End If
                    instring = mystream.ReadLine()
                Loop Until instring Is Nothing
                mystream.Close()
            Finally
                If Not mystream Is Nothing Then CType(mystream, IDisposable).Dispose()
            End Try
            ' Replaces the list again, so it holds only the rows that AnalyzeSurface adds below.
            glist = New List(Of geoinfo)
            ' The loop variable is the Surfacecount field itself, which AnalyzeSurface and
            ' fe_report read. The last entry is the empty text after the final line break, and the
            ' blank-line branch skips it.
            For Surfacecount = 0 To TextBox4.Lines.Length - 1
                Dim SurfaceType As SurfaceTypes
                If TextBox4.Lines(Surfacecount).Trim.Length = 0 Then
                    'do nothing
                ElseIf TextBox4.Lines(Surfacecount).Contains("""" & "cone") Then
                    SurfaceType = SurfaceTypes.cone
                    AnalyzeSurface(SurfaceType, glist)
                ElseIf TextBox4.Lines(Surfacecount).Contains("""" & "cylinder") Then
                    SurfaceType = SurfaceTypes.cylinder
                    AnalyzeSurface(SurfaceType, glist)
                ElseIf TextBox4.Lines(Surfacecount).Contains("""" & "ellipsoid") Then
                    SurfaceType = SurfaceTypes.ellipsoid
                    AnalyzeSurface(SurfaceType, glist)
                ElseIf TextBox4.Lines(Surfacecount).Contains("""" & "plane") Then
                    SurfaceType = SurfaceTypes.plane
                    AnalyzeSurface(SurfaceType, glist)
                ElseIf TextBox4.Lines(Surfacecount).Contains("""" & "sphere") Then
                    SurfaceType = SurfaceTypes.sphere
                    AnalyzeSurface(SurfaceType, glist)

                Else
                    MessageBox.Show("Warning, unknown physical surface type: " & vbCrLf _
                                    & TextBox4.Lines(Surfacecount))
                End If
            Next
            Call fe_post_process()
            ' From here on, check changes in either list box call fe_convert.
            ValidateInterface = True
        End If

    End Sub
    ''' <summary>
    ''' Rewrites fe_text so that all parameter lines come first and the constraint lines follow. On
    ''' the way it gathers parameter names and values from the text fe_report produced. For one
    ''' sphere, or for two or three surfaces, it fills the public result fields; in the
    ''' three-surface case with a cylinder it also appends vertex, edge and face sections and
    ''' display commands.
    ''' </summary>
    Private Sub fe_post_process()
        Dim cstring() As String
        cstring = fe_text.Lines
        Dim nstring As String = ""
        Dim pstring As String = ""
        Dim tempstring As String = ""
        Dim xstring As String = ""
        Dim cylstring As String = ""
        Dim pdouble As Double
        Dim dstring As String = ""
        Dim dupper As String = ""
        Dim dlower As String = ""
        Dim yesspherical As String = ""
        Dim sstring As String = ""
        Dim istring As String = ""
        Dim bool As Integer = 0
        Dim cylinders As Integer = 0
        Dim spheres As Integer = 0
        Dim consstring As String = "constraint "
        Dim conslength As Integer = consstring.Length
        Dim parstring As String = "parameter "
        Dim parlength As Integer = parstring.Length
        fe_text.Clear()
        ' The first pass re-emits only the parameter lines and records the values the layouts
        ' below need. It matches on text, so the names written by fe_report must not change.
        For x = 0 To cstring.Length - 1
            If cstring(x).Contains(parstring) Then
                fe_text.AppendText(cstring(x) & vbCrLf)
                ' tempstring keeps the parameter name, not its value; pdouble keeps the parsed
                ' radius.
                If cstring(x).Contains(" cylinderradius") Then
                    tempstring = cstring(x).Substring(parlength)
                    ' The name keeps the space before "=", for example "cylinderradius1 ". The
                    ' vertex lines below write these names as coordinates, so those coordinates
                    ' refer to the declared parameters.
                    tempstring = tempstring.Substring(0, tempstring.IndexOf("="))
                    pdouble = Double.Parse(cstring(x).Substring(cstring(x).IndexOf("=") + 1), NumberStyles.Any, CultureInfo.InvariantCulture)
                ElseIf cstring(x).Contains(" cylinderaxismin") Then
                    nstring = cstring(x).Substring(parlength)
                    nstring = nstring.Substring(0, nstring.IndexOf("="))
                ElseIf cstring(x).Contains(" cylinderaxismax") Then
                    pstring = cstring(x).Substring(parlength)
                    pstring = pstring.Substring(0, pstring.IndexOf("="))
                ElseIf cstring(x).Contains(" cylinderorientation") Then
                    xstring = cstring(x).Substring(cstring(x).IndexOf(Chr(34)) + 1)
                    xstring = xstring.Substring(0, 1)
                ElseIf cstring(x).Contains("apex") Then
                    If sstring.Length = 0 Then
                        yesspherical = cstring(x).Substring(cstring(x).IndexOf("=") + 1)
                    Else
                        istring = cstring(x).Substring(cstring(x).IndexOf("=") + 1)
                    End If
                ElseIf cstring(x).Contains("intersect") Then
                    ' The first intersect belongs to the first end surface and any later one to
                    ' the second. Spheres and planes write intersect values but no apex, so their
                    ' apex string may stay empty.
                    If sstring.Length = 0 Then
                        sstring = cstring(x).Substring(cstring(x).IndexOf("=") + 1)
                    Else
                        dstring = cstring(x).Substring(cstring(x).IndexOf("=") + 1)
                    End If
                End If
            ElseIf cstring(x).Contains("d_") Then
                ' Counts the d_ constraint lines, one per surface. Cylinders are counted
                ' separately, and their d_ name is kept for the cylinder wall.
                bool += 1
                If cstring(x).Contains("d_cylinder") Then
                    cylinders += 1
                    cylstring = cstring(x).Substring(conslength)
                    ' Keeps the name together with its trailing space, for example "d_cylinder2 ",
                    ' so that "constraint " & name & "fixed" reads correctly.
                    cylstring = cylstring.Substring(0, cylstring.IndexOf(" ") + 1)
                Else
                    If cstring(x).Contains("d_sphere") Then spheres += 1
                    ' The first non-cylinder d_ line becomes dupper and the second becomes dlower.
                    ' The swap below may exchange them.
                    If dupper.Length = 0 Then
                        dupper = cstring(x).Substring(conslength)
                        dupper = dupper.Substring(0, dupper.IndexOf(" ") + 1)
                    Else
                        dlower = cstring(x).Substring(conslength)
                        dlower = dlower.Substring(0, dlower.IndexOf(" ") + 1)
                    End If
                End If
            End If
        Next
        ' Without a cylinder, the radius and orientation come from the last matching lines of any
        ' surface.
        If tempstring.Length = 0 Then
            For x = 0 To cstring.Length - 1
                If cstring(x).Contains("radius") Then
                    tempstring = cstring(x).Substring(parlength)
                    tempstring = tempstring.Substring(0, tempstring.IndexOf("="))
                    pdouble = Double.Parse(cstring(x).Substring(cstring(x).IndexOf("=") + 1), NumberStyles.Any, CultureInfo.InvariantCulture)
                ElseIf cstring(x).Contains("orientation") Then
                    xstring = cstring(x).Substring(cstring(x).IndexOf(Chr(34)) + 1)
                    xstring = xstring.Substring(0, 1)
                End If
            Next
        End If
        ' Orders the two ends so that the upper one has the larger intersect. For example, with a
        ' cylinder of radius 3, a sphere at intersect 0 and a cone with apex 14 at intersect 10,
        ' the swap gives upper cone values 10 and 14 and lower sphere values 0 and -3.
        If bool > 1 And sstring.Length > 0 And dstring.Length > 0 Then
            Dim tl, dl As Double
            tl = Double.Parse(sstring, NumberStyles.Any, CultureInfo.InvariantCulture)
            dl = Double.Parse(dstring, NumberStyles.Any, CultureInfo.InvariantCulture)
            If tl < dl Then
                swap(sstring, dstring)
                swap(dupper, dlower)
                swap(yesspherical, istring)
            End If
            Dim additional As Double
            ' An end with no apex, such as a sphere, gets intersect ± radius: above the upper
            ' intersect, below the lower one.
            If yesspherical.Length = 0 Then
                additional = pdouble + Double.Parse(sstring, NumberStyles.Any, CultureInfo.InvariantCulture)
                yesspherical = additional.ToString(CultureInfo.CreateSpecificCulture("en-US"))
            End If
            If istring.Length = 0 Then
                additional = -pdouble + Double.Parse(dstring, NumberStyles.Any, CultureInfo.InvariantCulture)
                istring = additional.ToString(CultureInfo.CreateSpecificCulture("en-US"))
            End If

        End If

        ' The second pass appends every non-parameter line, so constraints and error comments
        ' follow all the parameters.
        For x = 0 To cstring.Length - 1
            If Not cstring(x).Contains(parstring) Then
                fe_text.AppendText(cstring(x) & vbCrLf)
            End If
        Next
        radiustext = pdouble.ToString(CultureInfo.CreateSpecificCulture("en-US"))
        surfaces = bool
        ' A single sphere uses its radius for both extents and has no cones.
        If spheres = 1 And bool = 1 Then
            UpperCone = False
            LowerCone = False
            SemiMajorLow = pdouble.ToString(CultureInfo.CreateSpecificCulture("en-US"))
            SemiMajorUp = pdouble.ToString(CultureInfo.CreateSpecificCulture("en-US"))
            fe_text.AppendText("//Spherical display" & vbCrLf)
        ElseIf cylinders = 0 And bool = 2 Then
            ' Two end surfaces without a cylinder: each extent is derived from that end's type.
            If dlower.StartsWith("d_cone") Then
                LowerCone = True
                ' The lower extent is intersect minus apex. For example, an intersect of 0 and an
                ' apex of -4 give "4".
                SemiMajorLow = (-(Double.Parse(istring, NumberStyles.Any, CultureInfo.InvariantCulture)) + Double.Parse(dstring, NumberStyles.Any, CultureInfo.InvariantCulture)).ToString(CultureInfo.CreateSpecificCulture("en-US"))
            Else
                LowerCone = False
                If dlower.StartsWith("d_sphere") Then
                    SemiMajorLow = pdouble.ToString(CultureInfo.CreateSpecificCulture("en-US"))
                ElseIf dlower.StartsWith("d_ellipsoid") Then
                    SemiMajorLow = (-(Double.Parse(istring, NumberStyles.Any, CultureInfo.InvariantCulture)) + Double.Parse(dstring, NumberStyles.Any, CultureInfo.InvariantCulture)).ToString(CultureInfo.CreateSpecificCulture("en-US"))
                Else
                    SemiMajorLow = "0"
                End If
            End If
            If dupper.StartsWith("d_cone") Then
                UpperCone = True
                SemiMajorUp = (Double.Parse(yesspherical, NumberStyles.Any, CultureInfo.InvariantCulture) - Double.Parse(sstring, NumberStyles.Any, CultureInfo.InvariantCulture)).ToString(CultureInfo.CreateSpecificCulture("en-US"))
            Else
                UpperCone = False
                If dupper.StartsWith("d_sphere") Then
                    SemiMajorUp = pdouble.ToString(CultureInfo.CreateSpecificCulture("en-US"))
                ElseIf dupper.StartsWith("d_ellipsoid") Then
                    SemiMajorUp = (Double.Parse(yesspherical, NumberStyles.Any, CultureInfo.InvariantCulture) - Double.Parse(sstring, NumberStyles.Any, CultureInfo.InvariantCulture)).ToString(CultureInfo.CreateSpecificCulture("en-US"))
                Else
                    SemiMajorUp = "0"
                End If
            End If
            fe_text.AppendText("//Display tank with an upper and lower surface" & vbCrLf)

        ElseIf cylinders = 1 And bool = 3 Then
            ' The length is the distance between the two end intersects. In the example above, 10
            ' - 0 gives 10.
            CylinderLength = (Double.Parse(sstring, NumberStyles.Any, CultureInfo.InvariantCulture) - Double.Parse(dstring, NumberStyles.Any, CultureInfo.InvariantCulture)).ToString(CultureInfo.CreateSpecificCulture("en-US"))
            If dlower.StartsWith("d_cone") Then
                LowerCone = True
                SemiMajorLow = (-(Double.Parse(istring, NumberStyles.Any, CultureInfo.InvariantCulture)) + Double.Parse(dstring, NumberStyles.Any, CultureInfo.InvariantCulture)).ToString(CultureInfo.CreateSpecificCulture("en-US"))
            Else
                LowerCone = False
                If dlower.StartsWith("d_sphere") Then
                    SemiMajorLow = pdouble.ToString(CultureInfo.CreateSpecificCulture("en-US"))
                ElseIf dlower.StartsWith("d_ellipsoid") Then
                    SemiMajorLow = (-(Double.Parse(istring, NumberStyles.Any, CultureInfo.InvariantCulture)) + Double.Parse(dstring, NumberStyles.Any, CultureInfo.InvariantCulture)).ToString(CultureInfo.CreateSpecificCulture("en-US"))
                Else
                    SemiMajorLow = "0"
                End If
            End If
            If dupper.StartsWith("d_cone") Then
                UpperCone = True
                SemiMajorUp = (Double.Parse(yesspherical, NumberStyles.Any, CultureInfo.InvariantCulture) - Double.Parse(sstring, NumberStyles.Any, CultureInfo.InvariantCulture)).ToString(CultureInfo.CreateSpecificCulture("en-US"))
            Else
                UpperCone = False
                If dupper.StartsWith("d_sphere") Then
                    SemiMajorUp = pdouble.ToString(CultureInfo.CreateSpecificCulture("en-US"))
                ElseIf dupper.StartsWith("d_ellipsoid") Then
                    SemiMajorUp = (Double.Parse(yesspherical, NumberStyles.Any, CultureInfo.InvariantCulture) - Double.Parse(sstring, NumberStyles.Any, CultureInfo.InvariantCulture)).ToString(CultureInfo.CreateSpecificCulture("en-US"))
                Else
                    SemiMajorUp = "0"
                End If
            End If
            ' Rings 11-14 and 51-54 sit on the lower and upper end surfaces, rings 21-24 and 31-34
            ' on the cylinder at axismin and axismax, and 15 and 55 are the end apex points. Each
            ' ring point lies at ± the radius name on one cross axis.
            fe_text.AppendText("vertices:" & vbCrLf)
            If xstring(0) = Chr(120) Then
                fe_text.AppendText("11 " & nstring & " " & tempstring & " 0 " & " constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("12 " & nstring & " 0 " & tempstring & "  constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("13 " & nstring & " -" & tempstring & " 0 " & " constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("14 " & nstring & " 0 -" & tempstring & "  constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("15 " & istring & " 0 0 constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("21 " & nstring & " " & tempstring & " 0 " & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("22 " & nstring & " 0 " & tempstring & "  constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("23 " & nstring & " -" & tempstring & " 0 " & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("24 " & nstring & " 0 -" & tempstring & "  constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("31 " & pstring & " " & tempstring & " 0 " & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("32 " & pstring & " 0 " & tempstring & "  constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("33 " & pstring & " -" & tempstring & " 0 " & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("34 " & pstring & " 0 -" & tempstring & "  constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("51 " & pstring & " " & tempstring & " 0 " & " constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("52 " & pstring & " 0 " & tempstring & "  constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("53 " & pstring & " -" & tempstring & " 0 " & " constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("54 " & pstring & " 0 -" & tempstring & "  constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("55 " & yesspherical & " 0 0 constraint " & dupper & "fixed" & vbCrLf)
            ElseIf xstring(0) = Chr(121) Then
                ' For the y axis the same four positions are written, but the ids are assigned in
                ' a different order than for the x and z axes.
                fe_text.AppendText("12 " & tempstring & " " & nstring & " 0 " & " constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("11 0 " & nstring & " " & tempstring & "  constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("14 -" & tempstring & " " & nstring & " 0 " & " constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("13 0 " & nstring & " -" & tempstring & "  constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("15 0 " & istring & " 0 constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("22 " & tempstring & " " & nstring & " 0 " & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("21 0 " & nstring & " " & tempstring & "  constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("24 -" & tempstring & " " & nstring & " 0 " & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("23 0 " & nstring & " -" & tempstring & "  constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("32 " & tempstring & " " & pstring & " 0 " & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("31 0 " & pstring & " " & tempstring & "  constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("34 -" & tempstring & " " & pstring & " 0 " & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("33 0 " & pstring & " -" & tempstring & "  constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("52 " & tempstring & " " & pstring & " 0 " & " constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("51 0 " & pstring & " " & tempstring & "  constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("54 -" & tempstring & " " & pstring & " 0 " & " constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("53 0 " & pstring & " -" & tempstring & "  constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("55 0 " & yesspherical & " 0 constraint " & dupper & "fixed" & vbCrLf)
            Else
                fe_text.AppendText("11 " & tempstring & " 0 " & nstring & " constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("12 0 " & tempstring & " " & nstring & " constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("13 -" & tempstring & " 0 " & nstring & " constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("14 0 " & "-" & tempstring & " " & nstring & " constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("15 0 0 " & istring & " constraint " & dlower & "fixed" & vbCrLf)
                fe_text.AppendText("21 " & tempstring & " 0 " & nstring & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("22 0 " & tempstring & " " & nstring & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("23 -" & tempstring & " 0 " & nstring & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("24 0 " & "-" & tempstring & " " & nstring & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("31 " & tempstring & " 0 " & pstring & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("32 0 " & tempstring & " " & pstring & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("33 -" & tempstring & " 0 " & pstring & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("34 0 " & "-" & tempstring & " " & pstring & " constraint " & cylstring & "fixed" & vbCrLf)
                fe_text.AppendText("51 " & tempstring & " 0 " & pstring & " constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("52 0 " & tempstring & " " & pstring & " constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("53 -" & tempstring & " 0 " & pstring & " constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("54 0 " & "-" & tempstring & " " & pstring & " constraint " & dupper & "fixed" & vbCrLf)
                fe_text.AppendText("55 0 0 " & yesspherical & " constraint " & dupper & "fixed" & vbCrLf)
            End If
            ' Ring edges join neighbouring points, edges 41-44 join the two cylinder rings, and
            ' edges 15-18 and 55-58 join each ring point to its end apex.
            fe_text.AppendText("edges:" & vbCrLf)
            fe_text.AppendText("11 11 12 constraint " & dlower & " " & cylstring & " fixed" & vbCrLf)
            fe_text.AppendText("12 12 13 constraint " & dlower & " " & cylstring & " fixed" & vbCrLf)
            fe_text.AppendText("13 13 14 constraint " & dlower & " " & cylstring & " fixed" & vbCrLf)
            ' The fourth ring edge and the fourth face of each part are written as comment lines,
            ' so the active surface spans three of the four quarters.
            fe_text.AppendText("//14 14 11 constraint " & dlower & " " & cylstring & " fixed" & vbCrLf)
            fe_text.AppendText("15 11 15 constraint " & dlower & "fixed" & vbCrLf)
            fe_text.AppendText("16 12 15 constraint " & dlower & "fixed" & vbCrLf)
            fe_text.AppendText("17 13 15 constraint " & dlower & "fixed" & vbCrLf)
            fe_text.AppendText("18 14 15 constraint " & dlower & "fixed" & vbCrLf)
            fe_text.AppendText("21 21 22 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("22 22 23 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("23 23 24 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("//24 24 21 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("31 31 32 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("32 32 33 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("33 33 34 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("//34 34 31 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("41 21 31 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("42 22 32 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("43 23 33 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("44 24 34 constraint " & cylstring & "fixed" & vbCrLf)
            fe_text.AppendText("51 51 52 constraint " & dupper & " " & cylstring & " fixed" & vbCrLf)
            fe_text.AppendText("52 52 53 constraint " & dupper & " " & cylstring & " fixed" & vbCrLf)
            fe_text.AppendText("53 53 54 constraint " & dupper & " " & cylstring & " fixed" & vbCrLf)
            fe_text.AppendText("//54 54 51 constraint " & dupper & " " & cylstring & " fixed" & vbCrLf)
            fe_text.AppendText("55 51 55 constraint " & dupper & "fixed" & vbCrLf)
            fe_text.AppendText("56 52 55 constraint " & dupper & "fixed" & vbCrLf)
            fe_text.AppendText("57 53 55 constraint " & dupper & "fixed" & vbCrLf)
            fe_text.AppendText("58 54 55 constraint " & dupper & "fixed" & vbCrLf)

            ' Negative ids reverse an edge. For example, face 11 uses 15, -16 and -11, which
            ' traces 11→15→12→11, and face 21 traces 21→22→32→31→21.
            fe_text.AppendText("faces:" & vbCrLf)
            fe_text.AppendText("11 15 -16 -11 constraint " & dlower & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("12 16 -17 -12 constraint " & dlower & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("13 17 -18 -13 constraint " & dlower & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("//14 18 -15 -14 constraint " & dlower & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("21 21 42 -31 -41 constraint " & cylstring & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("22 22 43 -32 -42 constraint " & cylstring & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("23 23 44 -33 -43 constraint " & cylstring & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("//24 24 41 -34 -44 constraint " & cylstring & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("51 51 56 -55 constraint " & dupper & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("52 52 57 -56 constraint " & dupper & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("53 53 58 -57 constraint " & dupper & "density 0 fixed" & vbCrLf)
            fe_text.AppendText("//54 54 55 -58 constraint " & dupper & "density 0 fixed" & vbCrLf)

            ' Commands follow the data sections and run after it is read.
            fe_text.AppendText("read" & vbCrLf)
            fe_text.AppendText("set facet color -1 where id<=100 and id>=1" & vbCrLf)
            fe_text.AppendText("gravity_constant:=" & "0.01" & vbCrLf)
            fe_text.AppendText("s" & vbCrLf)
            fe_text.AppendText("9r" & vbCrLf)
            fe_text.AppendText("3d" & vbCrLf)
            fe_text.AppendText("x" & vbCrLf)
            fe_text.AppendText("set background 0" & vbCrLf)
            fe_text.AppendText("r 4" & vbCrLf)
        Else
            ' Every other surface count, or a mix with a different number of cylinders, gets only
            ' a warning comment.
            fe_text.AppendText("//WARNING! Configuration not yet supported" & vbCrLf)
        End If


    End Sub
    ''' <summary>
    ''' The result is read through myDialogResult rather than DialogResult; the Closing handler
    ''' turns Close into Hide.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        '
        'Return dialog result to parent and close window
        'Parent is responsible for clearing and updating records as necessary
        '
        Me.myDialogResult = DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Finds the circle through three 3D points A, B and C. It builds an orthonormal in-plane frame
    ''' from AB and the part of AC perpendicular to AB, takes R from the law of sines, and places
    ''' the centre at AB's midpoint offset along the perpendicular direction. Only R and the three
    ''' centre outputs are written.
    ''' </summary>
    Private Sub Find_center_and_radius(ByRef XA As Double, ByRef YA As Double, ByRef ZA As Double,
                                       ByRef Xb As Double, ByRef YB As Double, ByRef ZB As Double,
                                       ByRef XC As Double, ByRef YC As Double, ByRef ZC As Double,
                                       ByRef R As Double, ByRef X_Centre As Double, ByRef Y_Centre As Double,
                                       ByRef Z_Centre As Double)
        ' The three side lengths. Coincident points make a length zero, and the Double divisions
        ' below then give NaN or infinity instead of an exception.
        Dim LAB As Double = (((XA - Xb) ^ 2 + (YA - YB) ^ 2 + (ZA - ZB) ^ 2) ^ 0.5)
        Dim LBC As Double = (((Xb - XC) ^ 2 + (YB - YC) ^ 2 + (ZB - ZC) ^ 2) ^ 0.5)
        Dim LAC As Double = (((XA - XC) ^ 2 + (YA - YC) ^ 2 + (ZA - ZC) ^ 2) ^ 0.5)

        Dim Cos_BAC As Double, YY As Double
        Dim NAB_X As Double, NAB_Y As Double, NAB_Z As Double
        Dim NAC_X As Double, NAC_Y As Double, NAC_Z As Double
        Dim NK As Double, NJ As Double, NI As Double
        Dim L_B_C_prime As Double, L_A_C_primeCC As Double, Dd As Double
        Dim [Throw] As Double, NW_X As Double, NW_Y As Double, NW_Z As Double
        Dim z_X As Double, z_Y As Double, z_Z As Double

        ' NAB is the unit vector from A to B, and NAC the unit vector from A to C.
        NAB_X = (Xb - XA) / LAB
        NAB_Y = (YB - YA) / LAB
        NAB_Z = (ZB - ZA) / LAB

        NAC_X = (XC - XA) / LAC
        NAC_Y = (YC - YA) / LAC
        NAC_Z = (ZC - ZA) / LAC

        ' The cosine of the angle at A, from the law of cosines.
        Cos_BAC = ((LAB) ^ 2 + (LAC) ^ 2 - (LBC) ^ 2) / (2 * LAB * LAC)   'COSINE LAW

        ' YY is the length of AC's projection onto AB, and L_A_C_primeCC below is C's distance
        ' from line AB. That distance is 0 for collinear points.
        YY = Cos_BAC * (LAC)

        L_A_C_primeCC = ((LAC) ^ 2 - (YY) ^ 2) ^ 0.5

        ' A + YY·NAB is the foot of C's perpendicular on AB. NW is the unit vector from that foot
        ' toward C, perpendicular to AB in the plane of the points.
        [Throw] = XA + (YY * NAB_X)

        NW_X = (XC - [Throw]) / L_A_C_primeCC

        NW_Y = (YC - (YA + (YY * NAB_Y))) / L_A_C_primeCC

        NW_Z = (ZC - (ZA + (YY * NAB_Z))) / L_A_C_primeCC

        NK = (NAB_Z * NW_Y) - (NAB_Y * NW_Z)
        NJ = (NAB_X * NW_Z) - (NAB_Z * NW_X)
        NI = (NAB_Y * NW_X) - (NAB_X * NW_Y)

        ' The sine of the angle at A, since sin = sqrt(1 - cos^2).
        Dd = (1 - (Cos_BAC) ^ 2) ^ 0.5

        ' Law of sines: the circumradius equals BC / (2·sin A).
        R = LBC / Dd / 2

        L_B_C_prime = LAB / 2

        ' The distance from AB's midpoint to the centre, from the right triangle with hypotenuse R
        ' and half-chord LAB/2.
        Dd = ((R ^ 2 - L_B_C_prime ^ 2) ^ 0.5)
        'The center of the circle in 3D space is given by '

        z_X = XA + (L_B_C_prime * NAB_X) + (Dd * NW_X) + (0 * NK)
        z_Y = YA + (L_B_C_prime * NAB_Y) + (Dd * NW_Y) + (0 * NJ)
        z_Z = ZA + (L_B_C_prime * NAB_Z) + (Dd * NW_Z) + (0 * NI)

        ' Worked example: A(1, 0, 0), B(0, 1, 0) and C(-1, 0, 0) give cos A = 1/√2, R = 1 and a
        ' centre of (0, 0, 0).
        X_Centre = z_X
        Y_Centre = z_Y
        Z_Centre = z_Z
    End Sub

    ''' <summary>
    ''' Resets the public results and opens the file dialog at once, so the form starts by loading a
    ''' file.
    ''' </summary>
    Private Sub geo_convert_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ValidateInterface = False
        Dim myNumberFormat As NumberFormatInfo = New CultureInfo("en-US", False).NumberFormat
        UpperCone = False
        LowerCone = False
        radiustext = ""
        SemiMajorUp = ""
        SemiMajorLow = ""
        Call Button1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps exactly one primary checked within the selected row's surface group, then regenerates
    ''' the output.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        If ValidateInterface Then
            Dim newitem, up, down, filledcount, checkcount As Integer
            newitem = CheckedListBox1.SelectedIndex
            If newitem >= 0 Then
                ' Header rows (type unknown) and rows with empty text cannot be primaries, so they
                ' are unchecked.
                If glist(newitem).type = GeoInfoTypes.unknown Or CheckedListBox1.SelectedItem.ToString = "" Then
                    CheckedListBox1.SetItemChecked(newitem, False)
                Else
                    down = newitem
                    up = newitem
                    ' Walks back to the group header, which always exists because every group
                    ' starts with one. The forward walk stops at the next header or at the last
                    ' row.
                    Do While Not glist(down).type = GeoInfoTypes.unknown
                        down -= 1
                    Loop
                    Do While Not glist(up).type = GeoInfoTypes.unknown And up < glist.Count - 1
                        up += 1
                    Loop
                    checkcount = 0
                    For filledcount = down To up
                        If CheckedListBox1.GetItemCheckState(filledcount) = CheckState.Checked Then
                            checkcount += 1
                        End If
                    Next
                    ' With no check left, the selected row is checked. With two or more, all other
                    ' rows in the range are unchecked. The range includes the bounding headers,
                    ' which are never checked.
                    If checkcount = 0 Then
                        CheckedListBox1.SetItemChecked(newitem, True)
                    ElseIf checkcount >= 2 Then
                        For filledcount = down To up
                            If Not filledcount = newitem Then
                                CheckedListBox1.SetItemCheckState(filledcount, CheckState.Unchecked)
                            End If
                        Next
                    End If
                End If
                ' Reruns the whole conversion from the stored records, whatever change was made
                ' above.
                Call fe_convert()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same one-check-per-group rule to the secondary ranges in CheckedListBox2, using
    ''' the same glist group boundaries.
    ''' </summary>
    Private Sub CheckedListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox2.SelectedIndexChanged
        If ValidateInterface Then
            Dim newitem, up, down, filledcount, checkcount As Integer
            newitem = CheckedListBox2.SelectedIndex
            If newitem >= 0 Then
                If glist(newitem).type = GeoInfoTypes.unknown Or CheckedListBox2.SelectedItem.ToString = "" Then
                    CheckedListBox2.SetItemChecked(newitem, False)
                Else
                    down = newitem
                    up = newitem
                    Do While Not glist(down).type = GeoInfoTypes.unknown
                        down -= 1
                    Loop
                    Do While Not glist(up).type = GeoInfoTypes.unknown And up < glist.Count - 1
                        up += 1
                    Loop
                    checkcount = 0
                    For filledcount = down To up
                        If CheckedListBox2.GetItemCheckState(filledcount) = CheckState.Checked Then
                            checkcount += 1
                        End If
                    Next
                    If checkcount = 0 Then
                        CheckedListBox2.SetItemChecked(newitem, True)
                    ElseIf checkcount >= 2 Then
                        For filledcount = down To up
                            If Not filledcount = newitem Then
                                CheckedListBox2.SetItemCheckState(filledcount, CheckState.Unchecked)
                            End If
                        Next
                    End If
                End If
                Call fe_convert()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes without setting myDialogResult, so the parent sees whatever value it held before. The
    ''' Closing handler only hides the form.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

End Class
