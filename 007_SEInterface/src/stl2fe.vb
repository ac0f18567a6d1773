Imports System.IO
Imports SEFITPlugInAPI

Public Class stl2fe
    Public myDialogResult As DialogResult
    Public stlfilename As String


    ''' <summary>
    ''' Index 0 is never a node, so a child ID of 0 means "no child" in both trees; the root is
    ''' always index 1.
    ''' </summary>
    Private verticetree(16777216) As pointnode3d 'array for binary tree of vertices (zeroth is null and never used)
    Private vertices As Integer 'index of the last vertex added to the array
    Private verticesmax As Integer = 16777216
    Private edgetree(33554432) As EdgeNode 'array for binary tree to collect set of all edges on facet boundaries
    Private edges As Integer 'index of the last edge added to the array "edgetree()"
    Private edgesmax As Integer = 33554432
    Private facetlist(16777216) As Integer3D 'array for set of all facets
    Private facets As Integer
    Private facetsmax As Integer = 16777216


    'Reads an input STL file (ascii only for now) and converts it to a font element SE file (assume single solid/body)
    'SE vertices correspond to STL facets, SE edges to STL facet boundaries and loops (originally SE edges): facets point to edges (facet normals ignored)
    Public Sub Convert_STL()
        'reads an ascii stl file and converts gemetry to a "font element" which is a simplicial complex with non oriented edges
        'each facet corresponds to an edge (boundary)

        'NOTE: only reads the first solid
        'NOTE: ignores facet normal (minor)
        'NOTE: Ignores any remaining solids

        'converts ASCII stl file with simplicial complex (vertices, edges, facets substructure)
        'into SE file with vertices=facets edges=oriented edges facets=unoriented edges

        Dim s, v1, v2, v3 As String 'input: first line = solid indicator (for checking then ignored), remaining lines vertices of facet
        Dim endsolidfound As Boolean = False
        Dim ii As Integer
        Dim facetstart As String = vbCrLf + "faces"
        Dim bodystart As String = vbCrLf + "body" + vbCrLf + "1 "
        Dim facetnumber As Integer = 1
        Dim count As Integer = 0 'number of facets read
        Dim linecount As Integer = 0 'number of lines read in
        Dim startingtime As DateTime
        Dim filename As String = ""
        startingtime = DateTime.Now
        ' Stays Cancel unless the whole conversion finishes; the Exit Sub paths below leave it at
        ' Cancel with the button disabled.
        myDialogResult = Windows.Forms.DialogResult.Cancel
        vertices = 0
        edges = 0
        facets = 0
        Try
            Dim path As String
            ' Output goes next to the input with the extension changed to .dmp; StreamWriter
            ' overwrites any existing file of that name.
            path = System.IO.Path.ChangeExtension(stlfilename, ".dmp")
            Using reader As New StreamReader(stlfilename)
                ' On an empty file ReadLine returns Nothing, so Trim throws and control lands in
                ' the Catch.
                s = reader.ReadLine().Trim()
                linecount += 1
                If Not s.StartsWith("solid") Then
                    MessageBox.Show("Did not find solid definition at beginning of file.", "Recoverable Error")
                    Exit Sub
                Else
                    Using writer As New StreamWriter(path)
                        writer.WriteLine("//" + path)
                        writer.WriteLine("")
                        writer.WriteLine("vertices")
                        While Not s.StartsWith("endsolid")
                            ' Peek is checked before every ReadLine so a file without "endsolid"
                            ' raises an error instead of a null line.
                            If reader.Peek < 0 Then
                                Throw New System.Exception("Error: endsolid missing.")
                            End If
                            s = reader.ReadLine().Trim()
                            linecount += 1
                            If linecount Mod 5000 = 0 Then
                                Me.Text = "STL Import, lines read: " + linecount.ToString
                            End If
                            ' Only vertex lines are used; facet normal, outer loop, endloop and
                            ' endfacet lines fall through and are skipped.
                            If s.StartsWith("vertex") Then
                                'read three lines
                                v1 = reader.ReadLine().Trim()
                                v2 = reader.ReadLine().Trim()
                                linecount += 2
                                If Not v1.StartsWith("vertex") Or Not v2.StartsWith("vertex") Or reader.Peek < 0 Then
                                    Throw New System.Exception("Error in input file.")
                                End If
                                ' Checked before AddFacet because one facet can add up to three
                                ' vertices and three edges.
                                If vertices > verticesmax - 3 Then
                                    Throw New System.Exception("Error: input file has too many vertices")
                                End If
                                If edges > edgesmax - 3 Then
                                    Throw New System.Exception("Error: input file has too many edges")
                                End If
                                If facets = facetsmax Then
                                    Throw New System.Exception("Error: input file has too many facets")
                                End If

                                ' Drops "vertex" plus one separator, e.g. "vertex 1 0 2" becomes
                                ' "1 0 2". A bare "vertex" line throws here and ends in the Catch.
                                s = s.Substring(7)
                                v1 = v1.Substring(7)
                                v2 = v2.Substring(7)
                                ' Exit Sub still disposes the writer, so the .dmp is left holding
                                ' only what was written so far.
                                If s.Length >= 60 Or v1.Length >= 60 Or v2.Length >= 60 Then
                                    MessageBox.Show(vbCrLf + s + vbCrLf + v1 + vbCrLf + v2, "Error: input string overran buffer", MessageBoxButtons.OK)
                                    Exit Sub
                                End If
                                If s.Length = 0 Or v1.Length = 0 Or v2.Length = 0 Then
                                    MessageBox.Show(" ", "Error: input string was empty", MessageBoxButtons.OK)
                                    Exit Sub
                                End If
                                If AddFacet(s, v1, v2) = -1 Then
                                    Throw New System.Exception("Error, too many facets: " + linecount.ToString + vbCrLf + s + vbCrLf + v1 + vbCrLf + v2)
                                End If
                            End If
                        End While
                        reader.Close()
                        reader.Dispose()
                        Me.Text = "STL Import, writing"
                        ' Vertex coordinates are written as the original text, and numbering
                        ' 1..vertices matches the endpoint IDs in the edge list.
                        For ii = 1 To vertices
                            writer.WriteLine(ii.ToString + " " + verticetree(ii).point3d + " fixed")
                        Next
                        writer.WriteLine(vbCrLf + "edges")
                        For ii = 1 To edges
                            ' Each edge is written as "id tail head", in the direction it was
                            ' first met.
                            writer.WriteLine(ii.ToString + " " + edgetree(ii).x.ToString + " " + edgetree(ii).y.ToString + " fixed no_refine color red")
                        Next
                        writer.WriteLine(facetstart)
                        For ii = 1 To facets
                            ' A negative edge ID means the face runs along that edge against its
                            ' stored direction.
                            writer.WriteLine(ii.ToString + " " + facetlist(ii).x.ToString + " " + facetlist(ii).y.ToString + " " + facetlist(ii).z.ToString + " fixed")
                        Next
                        ' All faces go into a single body 1.
                        writer.Write(bodystart)
                        For ii = 1 To facets
                            writer.Write(ii.ToString + " ")
                        Next
                        writer.WriteLine(" ")
                        Me.Text = "STL Import, " + path + " created."
                    End Using
                End If
            End Using
            myDialogResult = Windows.Forms.DialogResult.Yes
            btnLoadFile.Enabled = True
        Catch ex As System.Exception
            MessageBox.Show("Exception: occurred during file conversion, please check the original file.", "Recoverable Error")
        End Try
    End Sub

    Private Sub stl2fe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'sets array size limits
        verticesmax = 16777216
        edgesmax = 33554432
        facetsmax = 16777216
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Requires the root at index 1 to exist. Vertices merge only when their text matches
    ''' ordinally, so "1 2 3" and "1.0 2.0 3.0" stay separate. The tree is unbalanced, so its depth
    ''' depends on input order.
    ''' </summary>
    Private Function AddVertice(ByRef s As String) As Integer
        'adds vertice to binary tree of vertices and returns index
        'sets vertice coordinates to those in input string
        Dim vertice As Integer
        Dim sign As Integer

        vertice = 1
        'Traverses the binary tree to find position of key value, or where key value would be inserted if not in the tree
        Do
            sign = String.CompareOrdinal(s, verticetree(vertice).point3d)
            If sign = 0 Then
                Return vertice
            ElseIf sign < 0 Then
                If verticetree(vertice).lowerID = 0 Then
                    vertices += 1
                    verticetree(vertice).lowerID = vertices
                    ' Setting vertice to 0 ends the loop; the new node at index "vertices" is
                    ' filled in below.
                    vertice = 0
                Else
                    vertice = verticetree(vertice).lowerID
                End If
            Else
                If verticetree(vertice).highID = 0 Then
                    vertices += 1
                    verticetree(vertice).highID = vertices
                    vertice = 0
                Else
                    vertice = verticetree(vertice).highID
                End If
            End If
        Loop While vertice > 0

        'Set the vertice to the new node where key was not found
        verticetree(vertices).point3d = s
        verticetree(vertices).highID = 0
        verticetree(vertices).lowerID = 0
        Return vertices
    End Function

    ''' <summary>
    ''' Edges are ordered by (x, y). The first pass looks for (end, start) and the second for
    ''' (start, end), so each undirected edge is stored once. found is False for a new edge, and
    ''' reversed is then left unchanged.
    ''' </summary>
    Private Function AddEdge(ByRef vertexstarting As Integer, ByRef vertexending As Integer, ByRef found As Boolean, ByRef reversed As Boolean) As Integer
        Dim edge, parentnode As Integer

        'Begin search at the root of the tree
        edge = 1
        parentnode = 1

        'First search for the reverse edge in the tree
        'If found, then set "found" to indicate found and "reversed" to indicate that the input and return were reversed
        'return found edge to caller
        Do
            If edgetree(edge).x = vertexending And edgetree(edge).y = vertexstarting Then  'found reverse edge
                found = True
                reversed = True
                Return edge
            ElseIf edgetree(edge).x > vertexending Or (edgetree(edge).x = vertexending And edgetree(edge).y > vertexstarting) Then 'go to left edge
                edge = edgetree(edge).lowerID
            Else  'go to right edge
                edge = edgetree(edge).highID
            End If
        Loop While edge > 0

        'reversed edge not found, search for same orientation edge in the tree
        'If found, then set "found" to indicate found and "reversed" to indicate that the input and return were the same
        'return found edge to caller
        edge = 1
        Do
            If edgetree(edge).x = vertexstarting And edgetree(edge).y = vertexending Then  'found edge
                found = True
                reversed = False
                Return edge
            End If
            parentnode = edge
            If edgetree(edge).x > vertexstarting Or (edgetree(edge).x = vertexstarting And edgetree(edge).y > vertexending) Then
                'goes downward to left leaf if smaller than current node
                edge = edgetree(edge).lowerID
                ' The parent is linked before the new node is filled; edge = 0 ends the loop and
                ' the node is filled in after it.
                If edge = 0 Then
                    edges += 1
                    edgetree(parentnode).lowerID = edges
                End If
            Else
                'goes downward to right leaf if larger than current node
                edge = edgetree(edge).highID
                If edge = 0 Then
                    edges += 1
                    edgetree(parentnode).highID = edges
                End If
            End If
        Loop While edge > 0

        'new edge not found so add as leaf on parent node, and return the edges index
        found = False
        edgetree(edges).lowerID = 0
        edgetree(edges).highID = 0
        edgetree(edges).x = vertexstarting
        edgetree(edges).y = vertexending
        Return edges
    End Function

    'returns -1 if "edge1 = edgetree(edge1)" should be lower than "edge2 = edgetree(edge2)"
    'returns 0 if reversed or unreversed edges "edge1" and "edge2" already coincide
    Private Function CompareEdgeNode(ByRef edge1 As Integer, ByRef edge2 As Integer) As Integer
        'returns -1 if edge1<edge2, returns +1 if edge1>edge2, returns 0 if edge1=edge2
        If (edgetree(edge1).x = edgetree(edge2).x) And (edgetree(edge1).y = edgetree(edge2).y) Then 'edges coincide exactly
            Return 0
        ElseIf (edgetree(edge1).y = edgetree(edge2).x) And (edgetree(edge1).x = edgetree(edge2).y) Then 'edges coincide when one is oriented negatively
            Return 0
        ElseIf (edgetree(edge1).x < edgetree(edge2).x) Or ((edgetree(edge1).x = edgetree(edge2).x) And (edgetree(edge1).y < edgetree(edge2).y)) Then  'edge1 lower than edge2
            Return -1
        Else 'edge1 higher than edge2
            Return 1
        End If
    End Function

    Private Function AddFacet(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String) As Integer
        'adds facet to list of facets and sets els to index of each edge
        Dim v1, v2, v3 As Integer 'vertex indices
        Dim facetedge1, facetedge2, facetedge3 As Integer 'edge indices for facet, negative if the edge was found reversed in main edge list
        Dim found, reversed As Boolean 'returned by edge search function

        ' AddVertice needs a root, so the first facet builds vertices 1 and 2 and edges 1 and 2
        ' directly.
        If vertices = 0 Then
            'add first facet
            vertices = 2
            verticetree(1).point3d = s1
            verticetree(2).point3d = s2
            If String.CompareOrdinal(s1, s2) < 0 Then
                verticetree(1).lowerID = 0
                verticetree(1).highID = 2
            Else
                verticetree(1).lowerID = 2
                verticetree(1).highID = 0
            End If
            verticetree(2).lowerID = 0
            verticetree(2).highID = 0
            AddVertice(s3)

            edges = 2
            edgetree(1).x = 1
            edgetree(1).y = 2
            edgetree(2).x = 2
            edgetree(2).y = 3
            If CompareEdgeNode(1, 2) < 0 Then
                edgetree(1).lowerID = 0
                edgetree(1).highID = 2
            Else
                edgetree(1).lowerID = 2
                edgetree(1).highID = 0
            End If
            edgetree(2).lowerID = 0
            edgetree(2).highID = 0

            facetedge1 = 1
            facetedge2 = 2
            ' AddEdge finds neither (1,3) nor (3,1), so this becomes edge 3 and the first face is
            ' 1 2 3, the cycle 1→2→3→1.
            facetedge3 = AddEdge(3, 1, found, reversed)
        Else
            'add all subsequent facets
            v1 = AddVertice(s1)
            v2 = AddVertice(s2)
            v3 = AddVertice(s3)

            'a negative index indicates the edge was found reversed
            facetedge1 = AddEdge(v1, v2, found, reversed)
            ' Both flags are tested because reversed keeps a stale value when the edge is new.
            If found = True And reversed = True Then facetedge1 = -facetedge1
            facetedge2 = AddEdge(v2, v3, found, reversed)
            If found = True And reversed = True Then facetedge2 = -facetedge2
            facetedge3 = AddEdge(v3, v1, found, reversed)
            If found = True And reversed = True Then facetedge3 = -facetedge3
        End If

        'return -1 if there are too many facets or edges, else insert the facet and return 0
        If facets = facetsmax Or edges + 3 >= edgesmax Or vertices + 3 >= verticesmax Then
            Return -1
        End If

        facets += 1
        facetlist(facets).x = facetedge1
        facetlist(facets).y = facetedge2
        facetlist(facets).z = facetedge3
        Return 0 'no error
    End Function

    Private Sub btnLoadFile_Click(sender As Object, e As EventArgs) Handles btnLoadFile.Click
        ' Yes means converted and OK means converted and open requested. Closing with the Close
        ' button leaves Yes.
        If myDialogResult = Windows.Forms.DialogResult.Yes Then
            myDialogResult = Windows.Forms.DialogResult.OK
        End If
        Close()
    End Sub

    Private Sub stl2fe_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The one window is reused: its Load button, on from the last conversion, stays off until this one has run.
        btnLoadFile.Enabled = False
        ' Runs the conversion from a timer so the form is visible first.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabled before converting so the tick fires only once.
        Timer1.Enabled = False
        Convert_STL()
    End Sub
End Class
