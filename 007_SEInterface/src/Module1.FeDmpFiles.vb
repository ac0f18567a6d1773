' Reads an input file with the .fe or .dmp layout into module-level globals, and writes those
' globals back out as a new file under the history folder. ReadFEDmpFile makes several passes over
' the same file. A counting pass sizes the arrays, and a short pass copies the leading "//" notes.
' Another pass resolves quoted READ paths into gReadFile, and a final pass fills parameters,
' macros, constraints, header lines and the remaining content. ReadDmpFile does one pass that
' splits PARAMETER lines from everything else. Both readers call feDmpFileSaveReload when srIdx is
' set; it rebuilds a file from the globals in the same order they were split apart.
' get_special_scripts_file_name looks for special_scripts.ses beside gOriginalFilename.
Imports System.Console
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports FastColoredTextBoxNS
Imports SEFITPlugInAPI.ConstraintProperty
Imports System.Resources
Imports SE_Interface.Form1

Partial Module Module1



    ''' <summary>
    ''' FN is the file path. getParIdx decides whether the parameter, macro and constraint arrays
    ''' are reset and filled. srIdx makes the sub write the parsed globals out through
    ''' feDmpFileSaveReload once reading succeeds. The counting pass and the filling pass must test
    ''' lines the same way, because the arrays are sized from the counts and then indexed by the
    ''' filling pass.
    ''' </summary>
    Sub ReadFEDmpFile(ByVal FN As String, ByVal getParIdx As Boolean, ByVal srIdx As Boolean)

        Dim Reading As StreamReader
        Dim Line As String = ""
        Dim lll As String = ""
        Dim idx As Integer = 3
        Dim mmm As Integer
        Dim lpi As Integer = 0
        Dim lmi As Integer = 0
        Dim iv As Boolean = False
        Dim ll() As String
        Dim vi As Integer = 0
        Dim di As Integer = 0
        Dim ci As Integer = 0
        Dim pi As Integer = 0
        Dim nJ As Integer
        Dim eqsign, tnp, eqsignr As Integer
        Dim MN As String
        Dim cti As Integer = 0
        Dim bCol As Boolean = False 'only set to true if keyword bodies appears and false when keyword READ appears
        Dim bPars As Boolean = False
        Dim bBodyContent As Boolean = False
        Dim bUserScript As Integer = 0
        Dim bUserScriptName As Boolean = False
        Dim userScriptLine As String = ""
        ' dimCount switches to 2 on the first VERTEX, VERTICES, PARAMETER, #DEFINE or CONSTRAINT
        ' line of the final pass. From then on, ordinary lines are stored in gRegContent instead
        ' of gHeadContent.
        Dim dimCount As Integer = 1 'initial value 1 is for vertices keyword but value 1 is also used when no vertices define
        ' These flags and indices are set again only if a BOND or FILL_FRACTION parameter is
        ' found, so a previous file's values must not survive.
        gBondIncRunInitial = False
        gFillFractionIncRunInitial = False
        gUserScriptNameIdx = 0
        ' Each array is shrunk to one empty slot so nothing from a previously loaded file remains;
        ' the real sizes are set after the counting pass.
        If getParIdx Then
            ReDim gConstraint(0)
            ReDim gMacroName(0)
            ReDim gMacroVal(0)
            ReDim gParName(0)
            ReDim gParVal(0)
            ReDim gParNote(0)
            ReDim gQuantityName(0)
        End If

        ' The counting pass below only increments these counters, so they must start at zero for
        ' every file.
        gBodyCount = 0
        gConstraintCount = 0
        gConstantVolumeIdx = False
        gConstantPressureIdx = False
        ReDim gHeadContent(0)
        gHeadContentCount = 0
        gMacroNameSiz = 0
        ReDim gNotes(0)
        gNotesSiz = 0
        gParNameSiz = 0
        gQuantitySize = 0
        ReDim gRegContent(0)
        gRegContentSiz = 0
        gReadFileSiz = 0
        gSaveView = True
        gTorusDisplay = False
        gUserScriptNameSiz = 0


        ' If the file cannot be opened, the sub returns after the message, leaving the globals in
        ' their reset state.
        Try
            Reading = File.OpenText(FN)
        Catch ex As Exception
            show_message(ex.ToString, "file open Error")
            Exit Sub
        End Try

        ' Only the block of "//" lines at the very top counts as notes. Counting stops at the
        ' first line without the prefix or at the end of the file.
        Do While Reading.Peek <> -1 AndAlso Reading.ReadLine.StartsWith("//")
            gNotesSiz += 1
        Loop
        ' Each pass reopens the file, so reading starts again at the first line.
        Reading.Close()

        Try
            Reading = File.OpenText(FN)

            ' Counting pass: nothing is stored here except flags; the counts decide the array
            ' sizes used by the filling pass.
            Do While Reading.Peek <> -1

                'read the next line in the file
                Line = Reading.ReadLine.Trim

                ' A trailing backslash joins the next line with a space, so "a = 1 +\" followed by
                ' "2" becomes "a = 1 + 2". A backslash on the last line of the file is left in
                ' place.
                Do While (Reading.Peek <> -1 AndAlso Line.Length > 0 AndAlso Line.Substring(Line.Length - 1, 1) = "\")
                    'if the last character of line is "\",read next line and append to line.
                    Line = Line.Substring(0, Line.Length - 1) + " " + Reading.ReadLine.Trim
                Loop

                'only look for parameter and macro below
                cti += 1

                'look for the word TORUS_FILLED
                If Line.ToUpper.Trim.StartsWith("TORUS_FILLED") Then
                    gTorusDisplay = True
                End If

                ' A CONVEX line turns off gDoHessian.
                If Line.ToUpper.Trim.StartsWith("CONVEX") Then
                    gDoHessian = False
                End If

                'if SPACE_DIMENSION 2 is set in the input file, do not save view file
                If Line.ToUpper.Trim.StartsWith("SPACE_DIMENSION 2") Then
                    gSaveView = False
                End If

                'if it has the word parameter keyword
                If Line.ToUpper.Trim.StartsWith("PARAMETER") Then
                    ' Each PARAMETER line reserves one slot in gParName, gParVal and gParNote.
                    gParNameSiz += 1
                End If

                'if it has the word macro keyword
                If Line.ToUpper.Trim.StartsWith("#DEFINE") Then
                    gMacroNameSiz += 1
                End If

                ' Keywords that merely begin with "constraint_" or "constraint-" are not
                ' constraint definitions and are not counted. The same test is repeated in the
                ' final pass.
                If Line.ToUpper.StartsWith("CONSTRAINT") And Not Line.ToUpper.StartsWith("CONSTRAINT_") And Not Line.ToUpper.StartsWith("CONSTRAINT-") Then
                    gConstraintCount += 1
                End If

                ' Inside the body list, a line whose first character equals the next body number
                ' counts a body and reserves one more parameter slot, later filled with that
                ' body's volume or pressure. For example, lines "1 ..." and "2 ..." give
                ' gBodyCount 2.
                If bCol Then
                    If Line.ToUpper = "READ" Then
                        bCol = False
                    ElseIf Line <> "" Then
                        If Line.Substring(0, 1) = (gBodyCount + 1).ToString Then
                            gBodyCount += 1
                            gParNameSiz += 1
                        End If
                    End If
                End If
                ' A bare BODY or BODIES keyword starts the body list. "body_..." and lines
                ' containing "=" do not, so "bodies" matches but "body = 3" does not.
                If ((Line.Length >= 4 AndAlso Line.Substring(0, 4).ToUpper = "BODY" AndAlso (Line.Length = 4 OrElse Line.Substring(4, 1) <> "_")) OrElse (Line.Length >= 6 AndAlso Line.Substring(0, 6).ToUpper = "BODIES" AndAlso (Line.Length = 6 OrElse Line.Substring(6, 1) <> "_"))) AndAlso Not Line.Contains("=") Then
                    bCol = True
                ElseIf Line.ToUpper.StartsWith("STRING") OrElse Line.ToUpper.StartsWith("SURFACE_DIMENSION 2") Then
                    gStringModel = True
                ElseIf Line.ToUpper.StartsWith("READ") AndAlso (Line.Length = 4 OrElse Line.Substring(4, 1) <> "_") Then
                    gReadSession = True
                    If Line.Contains("""") Then
                        gReadFileSiz += 1
                    End If
                End If
                ' User script names are counted in two forms: "name := { ... }" on one line, or
                ' "name :=" ending at the "=" followed by a line starting with "{". This count
                ' sizes gUserScriptName for the final pass.
                If gReadSession Then
                    If bUserScriptName Then
                        If Line.StartsWith("{") Then
                            gUserScriptNameSiz += 1
                            bUserScriptName = False
                        End If
                    End If
                    If Line.Contains(":=") Then
                        If Line.Contains("{") Then
                            ' The brace must come after the "=", so only an assignment whose right
                            ' side opens a block is counted.
                            If Line.IndexOf("{") > Line.IndexOf("=") Then
                                gUserScriptNameSiz += 1
                            End If
                        ElseIf Line.Substring(Line.IndexOf("=")).Length = 1 Then
                            bUserScriptName = True
                        End If
                    End If

                End If
            Loop

            Reading.Close()

            ' With a count of zero, ReDim to an upper bound of -1 gives an empty array rather than
            ' an error.
            If getParIdx Then
                ReDim gParName(gParNameSiz - 1)
                ReDim gParVal(gParNameSiz - 1)
                ReDim gMacroName(gMacroNameSiz - 1)
                ReDim gMacroVal(gMacroNameSiz - 1)
                ReDim gParNote(gParNameSiz - 1)
                ReDim gConstraint(gConstraintCount - 1)
            End If
            ' gNotes, and below gReadFile and gUserScriptName, get one slot more than their
            ' counts.
            ReDim gNotes(gNotesSiz)

            Reading = File.OpenText(FN)
            ' Note lines are read untrimmed, as in the counting loop, and lose only their first
            ' two characters, so "// mesh test" is stored as " mesh test".
            While di < gNotesSiz
                Line = Reading.ReadLine
                gNotes(di) = Line.Substring(2)
                di += 1
            End While

            Reading.Close()
            ReDim gReadFile(gReadFileSiz)

            ' Path pass: each quoted READ line fills the next gReadFile slot in file order, and
            ' ReadScriptFileForCount is called on it. The final pass relies on this same order
            ' when rewriting READ lines.
            Reading = File.OpenText(FN)
            Do While Reading.Peek <> -1

                'read the next line in the file
                Line = Reading.ReadLine.Trim

                If gReadSession Then
                    If Line.ToUpper.StartsWith("READ") Then
                        If Line.Contains("""") Then
                            ' A ":" in the line is taken as a full path. Otherwise the quoted name
                            ' is joined to FN's folder, so FN "C:\w\a.fe" with read "b.ses" gives
                            ' "C:\w\b.ses". The second Remove drops the closing quote and anything
                            ' after it.
                            If Line.Contains(":") Then 'read full path instead of read "filename.fe" while linked from other file in different folder
                                gReadFile(ci) = Line.Substring(Line.IndexOf(""""c) + 1)
                                gReadFile(ci) = gReadFile(ci).Remove(gReadFile(ci).LastIndexOf(""""))
                                ReadScriptFileForCount(gReadFile(ci).Replace("/", "\"))
                            Else
                                gReadFile(ci) = FN.Remove(FN.LastIndexOf("\") + 1) + Line.Substring(Line.IndexOf(""""c) + 1)
                                gReadFile(ci) = gReadFile(ci).Remove(gReadFile(ci).LastIndexOf(""""))
                                ReadScriptFileForCount(gReadFile(ci).Replace("/", "\"))
                            End If

                            ' ci only advances on quoted lines, matching how gReadFileSiz was
                            ' counted.
                            ci += 1
                        End If
                    End If
                End If
            Loop
            Reading.Close()

            'get user named variable here first so getUserScripts() doesn't need to be called after macros and parameters are loaded
            ci = 0
            ReDim gUserScriptName(gUserScriptNameSiz)

            ' Final pass: each line goes to the first matching branch (PARAMETER, #DEFINE,
            ' CONSTRAINT, FORMULA, ENERGY, CONTENT) or, failing those, to the header or regular
            ' content.
            Reading = File.OpenText(FN)
            Do While Reading.Peek <> -1

                'read the next line in the file
                Line = Reading.ReadLine.Trim

                Do While (Reading.Peek <> -1 AndAlso Line.Length > 0 AndAlso Line.Substring(Line.Length - 1, 1) = "\")
                    'if the last character of line is "\",read next line and append to line.
                    Line = Line.Substring(0, Line.Length - 1) + " " + Reading.ReadLine.Trim
                Loop

                'look for the word vertices or vertex
                If Line.ToUpper.StartsWith("VERTEX") Or Line.ToUpper.StartsWith("VERTICES") Then
                    ' Once vertices begin, later ordinary lines count as regular content, not
                    ' header.
                    dimCount = 2
                End If

                'look for the word gap_constant which is present for string model only
                If Line.ToUpper.StartsWith("GAP_CONSTANT") Then
                    ' The value is whatever follows the 12-character keyword, up to any "/", so
                    ' "GAP_CONSTANT 0.5 // gap" gives "0.5".
                    gGapConstant = Line.Trim.Substring(12).Trim
                    gGapConstant = gGapConstant.Split("/"c)(0).Trim
                End If

                If Line.ToUpper.StartsWith("SPRING_CONSTANT") Then
                    ' SPRING_CONSTANT is 15 characters long; its value is stored in the same
                    ' gGapConstant.
                    gGapConstant = Line.Trim.Substring(15).Trim
                    gGapConstant = gGapConstant.Split("/"c)(0).Trim
                End If

                'if it has the word parameter keyword
                If Line.ToUpper.StartsWith("PARAMETER") Then
                    'read the line to get name and value
                    dimCount = 2

                    If getParIdx Then
                        ' The first "=" separates name from value; the name is what remains after
                        ' the value is removed.
                        eqsign = Line.IndexOf("=")

                        'store the par name with the value
                        gParVal(lpi) = Line.Substring(eqsign + 1)
                        ' 10 is the length of "PARAMETER ". For example,
                        ' "PARAMETER len = 2.5 // note" gives the value " 2.5 // note" and the
                        ' name "len".
                        gParName(lpi) = Line.Remove(eqsign, gParVal(lpi).Length + 1).Remove(0, 10).Trim

                        'bond_factor and fill_fraction used below for enabling copy function
                        If gParName(lpi).ToUpper = "BOND" Then
                            ' The index of the BOND parameter is kept so that slot can be found
                            ' later without searching by name.
                            gBondIncRunInitial = True
                            gBondIdx = lpi
                        End If
                        If gParName(lpi).ToUpper = "FILL_FRACTION" Then
                            gFillFractionIncRunInitial = False
                            gFillFractionIdx = lpi
                        End If

                        'check for the comments here and remove it and then begin new reading steps
                        'This is a parameter setting
                        If gParVal(lpi).LastIndexOf("/") = gParVal(lpi).Length - 1 Then

                            If gParVal(lpi).Substring(gParVal(lpi).LastIndexOf("/") - 1) = "*/" Then

                                gParNote(lpi) = gParVal(lpi).Substring(gParVal(lpi).LastIndexOf("/*") + 2).Trim
                                gParNote(lpi) = gParNote(lpi).Remove(gParNote(lpi).LastIndexOf("*/"))
                                gParVal(lpi) = gParVal(lpi).Remove(gParVal(lpi).LastIndexOf("/*")).Trim

                            ElseIf gParVal(lpi).Substring(gParVal(lpi).LastIndexOf("/") - 1) = "//" Then

                                ' A value such as " 2.5 //" keeps "2.5" and gets no note.
                                gParVal(lpi) = gParVal(lpi).Remove(gParVal(lpi).LastIndexOf("//")).Trim

                            Else

                                ' A lone trailing "/" stops the whole read. The arrays stay partly
                                ' filled, and the save and the included-script reading below do
                                ' not run.
                                show_message("Single character / detected at the end of parameter " + gParName(lpi) + " definition, remove and reload!", "Loading File")
                                Exit Sub

                            End If
                        Else
                            ' An inline "//" splits value and note, so " 2.5 // len" gives value
                            ' "2.5" and note "len". Without a comment, gParNote keeps the Nothing
                            ' left by the ReDim.
                            If gParVal(lpi).IndexOf("//") > 0 Then

                                gParNote(lpi) = gParVal(lpi).Substring(gParVal(lpi).IndexOf("//") + 2).Trim
                                gParVal(lpi) = gParVal(lpi).Remove(gParVal(lpi).IndexOf("//")).Trim

                            End If
                        End If

                        ' lpi advances only for PARAMETER lines here; the body list later fills
                        ' the slots after them.
                        lpi += 1
                    End If

                ElseIf Line.ToUpper.StartsWith("#DEFINE") Then

                    dimCount = 2

                    If getParIdx Then
                        ' "#define " is 8 characters long; the first space in what follows
                        ' separates the name from the value. "#define R 0.5 // radius" gives name
                        ' "R" and value "0.5".
                        eqsignr = Line.Trim.Remove(0, 8).Trim.IndexOf(" ")

                        'store the macro name with the value

                        gMacroVal(lmi) = Line.Trim.Remove(0, 8).Trim.Substring(eqsignr + 1)
                        gMacroName(lmi) = Line.Trim.Remove(0, 8).Trim.Remove(eqsignr, gMacroVal(lmi).Length + 1).Trim

                        'check for the comments here and remove it and then begin new reading steps

                        If gMacroVal(lmi).IndexOf("//") > 0 Then
                            gMacroVal(lmi) = gMacroVal(lmi).Remove(gMacroVal(lmi).IndexOf("//")).Trim
                        ElseIf gMacroVal(lmi).IndexOf("/*") > 0 Then
                            gMacroVal(lmi) = gMacroVal(lmi).Remove(gMacroVal(lmi).IndexOf("/*")).Trim
                        Else
                            ' As with parameters, a value ending in a single "/" stops the read.
                            If gMacroVal(lmi).LastIndexOf("/") = gMacroVal(lmi).Length - 1 Then
                                show_message("Single character / detected at the end of macro " + gMacroName(lmi) + " definition, remove and reload!", "Loading File")
                                Exit Sub

                            End If
                        End If


                        lmi += 1
                    End If

                ElseIf Line.ToUpper.StartsWith("CONSTRAINT") And Not Line.ToUpper.StartsWith("CONSTRAINT_") And Not Line.ToUpper.StartsWith("CONSTRAINT-") Then

                    dimCount = 2

                    If getParIdx Then

                        ' The previous constraint is handed to get_constraint(vi) before this line
                        ' replaces constrNameLine and the related globals. iv records that a
                        ' constraint is still pending; the last one is flushed at the VERTEX or
                        ' VERTICES line.
                        If iv = True Then
                            get_constraint(vi)
                            vi += 1
                        End If

                        iv = True
                        ' Removing 11 characters drops the keyword and one separator, so
                        ' "constraint 1 convex" leaves "1 convex" and the name "1".
                        Line = Line.Remove(0, 11).Trim

                        RemoveComments(Line)

                        ll = Line.Split(" ".ToCharArray)
                        constrNameLine = ll(0)

                        If ll.Length > 0 Then
                            ' IndexOf > 0 skips a match at position 0, the name itself. The tests
                            ' are case-sensitive. If both one-sided words appear, "nonnegative"
                            ' wins because it is checked last.
                            If Line.IndexOf("convex") > 0 Then
                                constrIsConvex = True
                            End If
                            If Line.IndexOf("nonpositive") > 0 Then
                                constrIsOnesideLine = True
                                constrOneSidenessLine = "nonpositive"
                            End If
                            If Line.IndexOf("nonnegative") > 0 Then
                                constrIsOnesideLine = True
                                constrOneSidenessLine = "nonnegative"
                            End If
                            If Line.IndexOf("global") > 0 Then
                                constrIsGlobalLine = True
                            End If
                        End If
                    End If

                ElseIf Line.ToUpper.StartsWith("FORMULA") Then
                    If getParIdx Then
                        ' Everything after the first ":" becomes the formula of the pending
                        ' constraint, so "formula: x^2+y^2 = 1" gives "x^2+y^2 = 1".
                        Line = Line.Remove(0, Line.IndexOf(":") + 1).Trim

                        RemoveComments(Line)

                        constrFormulaLine = Line

                    End If

                ElseIf Line.ToUpper.StartsWith("ENERGY") Then

                    ' An ENERGY block adds a quantity named from the pending constraint, such as
                    ' "constraint_1_energy". It then reads exactly the next three lines as e1, e2
                    ' and e3, straight from the reader with no continuation joining and no keyword
                    ' tests.
                    ReDim Preserve gQuantityName(gQuantitySize)
                    gQuantityName(gQuantitySize) = "constraint_" + constrNameLine + "_energy"
                    gQuantitySize += 1
                    constrHasEnergyLine = True

                    Line = Reading.ReadLine.Trim
                    RemoveComments(Line)

                    constrE1Line = Line.Remove(0, Line.IndexOf(":") + 1).Trim


                    Line = Reading.ReadLine.Trim
                    RemoveComments(Line)

                    constrE2Line = Line.Remove(0, Line.IndexOf(":") + 1).Trim

                    Line = Reading.ReadLine.Trim
                    RemoveComments(Line)

                    constrE3Line = Line.Remove(0, Line.IndexOf(":") + 1).Trim


                ElseIf Line.ToUpper.StartsWith("CONTENT") Then

                    ' A CONTENT block likewise takes the next three raw lines as c1, c2 and c3,
                    ' but adds no quantity name.
                    constrHasContentLine = True

                    Line = Reading.ReadLine.Trim
                    RemoveComments(Line)

                    constrC1Line = Line.Remove(0, Line.IndexOf(":") + 1).Trim

                    Line = Reading.ReadLine.Trim
                    RemoveComments(Line)

                    constrC2Line = Line.Remove(0, Line.IndexOf(":") + 1).Trim

                    Line = Reading.ReadLine.Trim
                    RemoveComments(Line)

                    constrC3Line = Line.Remove(0, Line.IndexOf(":") + 1).Trim

                Else

                    ' Comparing a string with Nothing treats Nothing as "", so blank lines and
                    ' "//" lines are dropped from both header and content.
                    If Not Line.StartsWith("//") And Line <> Nothing Then

                        If dimCount = 1 Then 'if dimCount = 1 means vertices or macro are not defined yet so store header lines

                            gHeadContentCount += 1
                            ReDim Preserve gHeadContent(gHeadContentCount - 1)
                            gHeadContent(gHeadContentCount - 1) = Line

                        Else
                            '
                            ' If code reach here mean, macro and parameter definition completed + vertices or vertex keyword appears
                            ' So store all the lines exist after macro and parameter definition
                            '
                            If Line.ToUpper.StartsWith("READ") AndAlso Line.Contains("""") Then
                                gRegContentSiz += 1
                                ReDim Preserve gRegContent(gRegContentSiz - 1)
                                gRegContent(gRegContentSiz - 1) = "read " + Chr(34) + gReadFile(ci).Replace("\", "/") + Chr(34)
                                ci += 1

                            Else

                                ' The first vertex line flushes the last pending constraint; iv is
                                ' cleared so the flush happens only once.
                                If Line.ToUpper.StartsWith("VERTEX") Or Line.ToUpper.StartsWith("VERTICES") Then
                                    If iv = True Then
                                        iv = False
                                        get_constraint(vi)
                                    End If
                                End If

                                gRegContentSiz += 1
                                ReDim Preserve gRegContent(gRegContentSiz - 1)
                                gRegContent(gRegContentSiz - 1) = Line
                            End If

                            ' gBodyContentIdx is set to gRegContentSiz right after the first
                            ' nonempty line following BODY/BODIES is stored. That makes it the
                            ' 1-based position of that line: stored at index 41, it gives 42.
                            If bBodyContent Then
                                If Line <> "" Then
                                    gBodyContentIdx = gRegContentSiz
                                    bBodyContent = False
                                End If
                            End If

                            If ((Line.Length >= 4 AndAlso Line.Substring(0, 4).ToUpper = "BODY" AndAlso (Line.Length = 4 OrElse Line.Substring(4, 1) <> "_")) OrElse (Line.Length >= 6 AndAlso Line.Substring(0, 6).ToUpper = "BODIES" AndAlso (Line.Length = 6 OrElse Line.Substring(6, 1) <> "_"))) AndAlso Not Line.Contains("=") Then
                                bBodyContent = True
                            End If

                        End If
                    End If
                End If


                ' Body list parsing: each nonempty line up to a lowercase "read" line, or until
                ' gBodyCount bodies are seen, is one body. pi is its 1-based number, and its slot
                ' comes after the PARAMETER slots.
                If bPars Then

                    If Line = "read" Then

                        bPars = False

                    Else

                        If getParIdx Then

                            If Line <> Nothing Then

                                pi += 1

                                gParName(lpi) = Line

                                ' Only a "//" comment yields a note. For "1 7 8 volume 0.5 // v",
                                ' the loop finds "/" then "/", so the note is "v" and the name
                                ' text is cut at the first "/".
                                If gParName(lpi).IndexOf("/") > 0 Then
                                    tnp = gParName(lpi).IndexOf("/")
                                    nJ = tnp

                                    MN = gParName(lpi)

                                    While tnp > 0

                                        'take lines starting from the end of the first comment
                                        MN = MN.Substring(tnp + 1)

                                        'if statement takes care of the '/**/' comments
                                        If Not MN.StartsWith("/") Then

                                            'returns the first index of comment start
                                            tnp = MN.IndexOf("/")

                                            If tnp > 0 Then

                                                nJ += (tnp + 1) 'set nJ to the first index of comment start on the original string

                                            End If

                                        Else

                                            gParNote(lpi) = MN.Substring(1).Trim
                                            gParName(lpi) = gParName(lpi).Remove(nJ).Trim
                                            tnp = 0

                                        End If
                                    End While
                                End If

                                ' The word after VOLUME becomes the value, and the slot is
                                ' renamed. "1 7 8 volume 0.5" gives "body[1].target" = "0.5".
                                If gParName(lpi).ToUpper.Contains("VOLUME") Then
                                    gConstantVolumeIdx = True
                                    mmm = gParName(lpi).ToUpper.IndexOf("VOLUME")
                                    gParVal(lpi) = gParName(lpi).Substring(mmm + 6).Trim

                                    If gParVal(lpi).Contains(" ") Then
                                        gParVal(lpi) = gParVal(lpi).Substring(0, gParVal(lpi).IndexOf(" "))

                                    End If

                                    gParName(lpi) = "body[" + pi.ToString + "].target"
                                ElseIf gParName(lpi).ToUpper.Contains("PRESSURE") Then
                                    gConstantPressureIdx = True
                                    mmm = gParName(lpi).ToUpper.IndexOf("PRESSURE")
                                    gParVal(lpi) = gParName(lpi).Substring(mmm + 8).Trim

                                    If gParVal(lpi).Contains(" ") Then
                                        gParVal(lpi) = gParVal(lpi).Substring(0, gParVal(lpi).IndexOf(" "))
                                    End If

                                    ' Likewise "2 ... pressure 3" gives "body[2].pressure" = "3".
                                    gParName(lpi) = "body[" + pi.ToString + "].pressure"
                                Else

                                    ' A body line with neither keyword leaves its slot blank and
                                    ' steps lpi back, so the next body reuses the slot. The writer
                                    ' skips blank names.
                                    gParName(lpi) = ""
                                    gParVal(lpi) = ""
                                    lpi -= 1

                                End If

                                If pi = gBodyCount Then
                                    bPars = False
                                Else
                                    lpi += 1
                                End If


                            End If

                        End If

                    End If

                End If


                ' This test runs after the body branch, so the BODY/BODIES line itself is never
                ' parsed as a body.
                If ((Line.Length >= 4 AndAlso Line.Substring(0, 4).ToUpper = "BODY" AndAlso (Line.Length = 4 OrElse Line.Substring(4, 1) <> "_")) OrElse (Line.Length >= 6 AndAlso Line.Substring(0, 6).ToUpper = "BODIES" AndAlso (Line.Length = 6 OrElse Line.Substring(6, 1) <> "_"))) AndAlso Not Line.Contains("=") Then
                    bPars = True

                End If

                ' A QUANTITY line not ending in ";" contributes its first word after the keyword,
                ' so "quantity qq energy ..." adds "qq".
                If Line.ToUpper.StartsWith("QUANTITY") And Not Line.EndsWith(";") Then

                    ReDim Preserve gQuantityName(gQuantitySize)

                    gQuantityName(gQuantitySize) = Line.Remove(0, 8)
                    gQuantityName(gQuantitySize) = gQuantityName(gQuantitySize).Trim
                    eqsign = gQuantityName(gQuantitySize).IndexOf(" ")
                    gQuantityName(gQuantitySize) = gQuantityName(gQuantitySize).Substring(0, eqsign)

                    gQuantitySize += 1

                End If
                If Line.StartsWith("r :::") Then
                    gRefineWithR = True
                End If


                ' The same two forms as in the counting pass, now storing the name: the trimmed
                ' text before ":". A pending "name :=" line is kept in userScriptLine until its
                ' "{" line arrives.
                If gReadSession Then
                    If bUserScriptName Then
                        If Line.Trim.StartsWith("{") Then
                            gUserScriptName(gUserScriptNameIdx) = userScriptLine.Remove(userScriptLine.IndexOf(":")).Trim
                            gUserScriptNameIdx += 1
                            bUserScriptName = False
                        End If
                    End If
                    If Line.Contains(":=") Then
                        If Line.Contains("{") Then
                            If Line.IndexOf("{") > Line.IndexOf("=") Then
                                gUserScriptName(gUserScriptNameIdx) = Line.Remove(Line.IndexOf(":")).Trim
                                gUserScriptNameIdx += 1
                            End If
                        ElseIf Line.Substring(Line.IndexOf("=")).Trim.Length = 1 Then
                            userScriptLine = Line
                            bUserScriptName = True
                        End If
                    End If
                End If

            Loop

            Reading.Close()

            'If srIdx then also clear undo ops log file.
            If srIdx Then feDmpFileSaveReload(False)

        Catch ex As Exception
            ' The message includes the line being processed when the error happened.
            show_message(Line + Chr(13) + Chr(10) + ex.ToString, "Read fe/dmp file")
        End Try

        ' Each included file is passed to ReadScriptFile after the main parse. This also runs if
        ' the Try failed after the paths were counted.
        If gReadFileSiz > 0 Then
            For ci = 0 To gReadFileSiz - 1
                ReadScriptFile(gReadFile(ci).Replace("/", "\"))
            Next
        End If


    End Sub

    ''' <summary>
    ''' Single-pass reader that does nothing unless getParIdx is set, apart from clearing
    ''' gRegContent. PARAMETER lines grow the parameter arrays one slot at a time. Every other line,
    ''' blank ones included, is stored trimmed in gRegContent. There is no header split and no body,
    ''' macro or constraint handling.
    ''' </summary>
    Sub ReadDmpFile(ByVal FN As String, ByVal getParIdx As Boolean, ByVal srIdx As Boolean)

        Dim Reading As StreamReader
        Dim Line As String = ""
        Dim lll As String = ""
        Dim idx As Integer = 3
        Dim eqsign As Integer
        Dim lpi As Integer = 0
        Dim p3 As Boolean = False
        Dim cti As Integer = 0
        Dim jp, cc As Integer
        Dim bCol As Boolean = False 'only set to true if keyword bodies appears and false when keyword READ appears
        Dim bPars As Boolean = False
        Dim bBodyContent As Boolean = False
        Dim bBond As Boolean = False
        Dim bFillFraction As Boolean = False
        Dim dimCount As Integer = 1 'initial value 1 is for vertices keyword but value 1 is also used when no vertices define

        ' gRegContent is cleared even when getParIdx is False, so it is left empty in that case.
        ReDim gRegContent(0)
        gRegContentSiz = 0

        If getParIdx Then

            ReDim gParName(0)
            ReDim gParVal(0)
            ReDim gParNote(0)
            gParNameSiz = 0

            Try

                Reading = File.OpenText(FN)

                Do While Reading.Peek <> -1

                    'read the next line in the file
                    Line = Reading.ReadLine.Trim

                    'look for the word parameter
                    If Line.ToUpper.StartsWith("PARAMETER") Then

                        'read the line to get name and value

                        ReDim Preserve gParVal(gParNameSiz)
                        ReDim Preserve gParName(gParNameSiz)
                        ReDim Preserve gParNote(gParNameSiz)

                        If getParIdx Then

                            eqsign = Line.IndexOf("=")

                            'store the par name with the value
                            gParVal(gParNameSiz) = Line.Substring(eqsign + 1)
                            gParName(gParNameSiz) = Line.Remove(eqsign, gParVal(gParNameSiz).Length + 1).Remove(0, 10).Trim

                            ' Comments are stripped as in ReadFEDmpFile, but the note text is
                            ' discarded.
                            If gParVal(gParNameSiz).LastIndexOf("/") = gParVal(gParNameSiz).Length - 1 Then

                                If gParVal(gParNameSiz).Substring(gParVal(gParNameSiz).LastIndexOf("/") - 1) = "*/" Then
                                    gParVal(gParNameSiz) = gParVal(gParNameSiz).Remove(gParVal(gParNameSiz).LastIndexOf("/*")).Trim
                                ElseIf gParVal(gParNameSiz).Substring(gParVal(gParNameSiz).LastIndexOf("/") - 1) = "//" Then
                                    gParVal(gParNameSiz) = gParVal(gParNameSiz).Remove(gParVal(gParNameSiz).LastIndexOf("//")).Trim
                                Else
                                    show_message("Single character / detected at the end of parameter " + gParName(gParNameSiz) + " definition, remove and reload!", "Loading File")
                                    Exit Sub
                                End If

                            Else

                                If gParVal(gParNameSiz).IndexOf("//") > 0 Then
                                    gParVal(gParNameSiz) = gParVal(gParNameSiz).Remove(gParVal(gParNameSiz).IndexOf("//")).Trim
                                End If

                            End If


                            ' dmp parameters never keep a note.
                            gParNote(gParNameSiz) = ""
                            gParNameSiz += 1

                        End If

                    Else

                        'store the entire line in the gcontent variable
                        ReDim Preserve gRegContent(gRegContentSiz)
                        gRegContent(gRegContentSiz) = Line
                        gRegContentSiz += 1

                    End If

                Loop

                Reading.Close()

                'If srIdx then also clear undo ops log file.
                If srIdx Then feDmpFileSaveReload(False)

            Catch ex As Exception
                show_message(Line + Chr(13) + Chr(10) + ex.ToString, "Read dmp file")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes the current globals to a history file and, if loadIdx is set, loads that file. The
    ''' name depends only on StartTime and gFileType, so repeated calls with the same StartTime
    ''' overwrite one file.
    ''' </summary>
    Sub feDmpFileSaveReload(ByVal loadIdx As Boolean)

        Dim i As Integer = 0
        Dim constrLine As String = ""

        ' gFileType 1 gives an .fe name, any other value a .dmp name. Content is written only for
        ' types 1 and 2, so any other value leaves the file empty.
        If gFileType = 1 Then
            gInputFileName = bwdpath + "communication\history\" + StartTime.ToString("yyyy-MM-dd_HH-mm-ss") + "_inputFile.fe"
        Else
            gInputFileName = bwdpath + "communication\history\" + StartTime.ToString("yyyy-MM-dd_HH-mm-ss") + "_inputFile.dmp"
        End If

        ' While gParIncMachineRunning is set, the written path is also kept in gLastFEDMP.
        If gParIncMachineRunning Then gLastFEDMP = gInputFileName

        Using Writing As New StreamWriter(gInputFileName)

            If gFileType = 1 Then

                ' The order is header, parameters, macros, constraints, regular content. Header
                ' lines come first so that, on rereading, they still fall before the first keyword
                ' that switches dimCount.
                For i = 0 To gHeadContentCount - 1
                    Writing.WriteLine(gHeadContent(i))
                Next

                ' The last gBodyCount slots hold body values and are skipped. With gParNameSiz 5
                ' and gBodyCount 2, i runs 0 to 2, giving three PARAMETER lines.
                For i = 0 To gParNameSiz - (gBodyCount + 1)
                    If gParName(i) <> "" Then
                        Writing.WriteLine("PARAMETER " + gParName(i) + " = " + gParVal(i))
                    End If
                Next

                For i = 0 To gMacroNameSiz - 1
                    ' Macros are written as "#define name value", without the comments stripped
                    ' during reading.
                    If gMacroName(i) <> "" Then Writing.WriteLine("#define " + gMacroName(i) + " " + gMacroVal(i))
                Next

                For i = 0 To gConstraintCount - 1

                    ' The header is rebuilt from the flags. A convex constraint "1" with
                    ' onesideness "nonnegative" gives "constraint 1 convex nonnegative".
                    constrLine = gConstraint(i).name
                    If gConstraint(i).isConvex Then
                        constrLine += " convex"
                    End If
                    If gConstraint(i).isOnesided Then
                        constrLine = constrLine + " " + gConstraint(i).onesideness
                    End If
                    If gConstraint(i).isGlobal Then
                        constrLine += " global"
                    End If

                    Writing.WriteLine("constraint " + constrLine)
                    Writing.WriteLine("formula: " + gConstraint(i).formula)

                    If gConstraint(i).hasEnergy Then
                        ' Energy and content blocks are written as a keyword line followed by
                        ' exactly three component lines, the layout ReadFEDmpFile's ENERGY and
                        ' CONTENT branches read back.
                        Writing.WriteLine("energy: ")
                        Writing.WriteLine("e1: " + gConstraint(i).e1)
                        Writing.WriteLine("e2: " + gConstraint(i).e2)
                        Writing.WriteLine("e3: " + gConstraint(i).e3)

                    End If
                    If gConstraint(i).hasContent Then
                        Writing.WriteLine("content: ")
                        Writing.WriteLine("c1: " + gConstraint(i).c1)
                        Writing.WriteLine("c2: " + gConstraint(i).c2)
                        Writing.WriteLine("c3: " + gConstraint(i).c3)

                    End If
                Next


                For i = 0 To gRegContentSiz - 1
                    Writing.WriteLine(gRegContent(i))
                Next

            End If

            If gFileType = 2 Then

                ' For .dmp every parameter slot is written, as ReadDmpFile stores no body slots.
                For i = 0 To gParNameSiz - 1
                    If gParName(i) <> "" Then
                        Writing.WriteLine("PARAMETER " + gParName(i) + " = " + gParVal(i))
                    End If
                Next

                For i = 0 To gRegContentSiz - 1
                    Writing.WriteLine(gRegContent(i))
                Next

            End If

        End Using

        If loadIdx Then
            LoadFEDMP(gInputFileName, False)
        End If


        'set the background color to white again
        SendCommand("set background white", gSEProcess)

    End Sub

    ''' <summary>
    ''' Sets gSpecialScriptFilename to the forward-slash path of special_scripts.ses in
    ''' gOriginalFilename's folder when that file exists, and to "" otherwise. For example,
    ''' "C:\w\a.fe" gives "C:/w/special_scripts.ses".
    ''' </summary>
    Sub get_special_scripts_file_name()

        gSpecialScriptFilename = ""

        ' A name without a backslash has no folder part, so the result stays "".
        If gOriginalFilename.Contains("\") Then
            If System.IO.File.Exists(gOriginalFilename.Substring(0, gOriginalFilename.LastIndexOf("\")) + "\special_scripts.ses") Then
                gSpecialScriptFilename = gOriginalFilename.Substring(0, gOriginalFilename.LastIndexOf("\")).Replace("\", "/") + "/special_scripts.ses"
            End If
        End If

    End Sub

End Module
