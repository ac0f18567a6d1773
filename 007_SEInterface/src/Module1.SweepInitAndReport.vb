' Sets up and reports a parameter sweep run against the process in gSEProcess.
' ParIncMachineInitialize reads the sweep parameter file into per-parameter value tables and
' resets the five loop indices. It then builds each output path under the study folder and writes
' file headers through outputFileCommon and one of two headline routines, chosen by gParStudyID.
' Last, it hands control to ParIncMachineSimulate. Headers reach the files in two ways:
' StreamWriter, which overwrites a file, and printf commands sent to the process, which append
' with >>, so the direct writes must come first. psParUpdate and psParMatching push each swept
' parameter's current value to the process, and csv2Htm turns the finished csv into an HTML page
' with links.
Option Strict Off
Option Explicit On
Imports System.IO
Imports FastColoredTextBoxNS
Imports System.Windows.Forms
Imports SE_SIMULATE

Imports SEFITPlugInAPI
Partial Module Module1

    ''' <summary>
    ''' Relative folder that is concatenated straight after bwdpath with no separator added, so
    ''' bwdpath has to end with a backslash for the paths to land in its work subfolder.
    ''' </summary>
    Public Const gWorkPath As String = "work\"



    ''' <summary>
    ''' Reads the parameter file, fills ParIncMachinevalues and ParIncMachinevalues_count for each
    ''' of the gSwpParCnt parameters, prepares every output file and header, and then starts the
    ''' sweep. On a malformed value line or an out-of-range index it shows a message and returns
    ''' without starting. If the file does not exist, reading is skipped and the sweep starts with
    ''' whatever the value tables already hold.
    ''' </summary>
    Sub ParIncMachineInitialize()
        Dim xls As String()
        'We are going to read in all the lines in the parameter input file
        'and figure out how many vaues should go in each paramter
        criticalCases.Clear()
        ' Clears the prefix, affix and output strings here; later in this method gAffixString and,
        ' for study 2, gPrefixString are rebuilt from scratch.
        gPS_begin = True
        gPrefixString = ""
        gAffixString = ""
        gOutputString = ""

        ' The plot is reset before the run, and its axes are named from the iterated and guessed
        ' variables, so the tab title reads "guess vs. iterated".
        CVSReset()
        CVSx.Clear()
        CVSy.Clear()
        CVSxlabel = iterated_variable_name
        CVSylabel = guess_variable_name
        tabCVSplot.Text = CVSylabel & " vs. " & CVSxlabel

        ' The file holds two lines per parameter, a name line and a value line, for gSwpParCnt
        ' parameters in order.
        If File.Exists(ParIncMachineFilename) Then
            Using sr As StreamReader = New StreamReader(ParIncMachineFilename)
                Try
                    ' ParIncMachinei is the row index into both ParIncMachineLine and the
                    ' two-dimensional ParIncMachinevalues table. Those arrays are sized elsewhere,
                    ' and overrunning them lands in the IndexOutOfRangeException handler below.
                    For ParIncMachinei = 0 To gSwpParCnt - 1
                        'First read in and assign the variable names
                        ParIncMachineLine(ParIncMachinei) = sr.ReadLine()
                        ' The value line is read before the unused_variable check, so each
                        ' parameter always uses exactly two lines and the later name/value pairs
                        ' stay aligned. A decimal comma is read as a point, as the sweep window reads it.
                        ParIncMachines = sr.ReadLine.Trim.Replace(",", ".")

                        ' A placeholder parameter is given a count of one without a stored value,
                        ' so the sweep still passes through it exactly once.
                        If ParIncMachineLine(ParIncMachinei).Contains("unused_variable") Then
                            ParIncMachinevalues_count(ParIncMachinei) = 1
                            GoTo NextParameter
                        End If

                        'Then decide whether we are doing a array list or start:step:end vector to read values in
                        'First decide if we are using the "list" or "range" methods
                        If ParIncMachines.Contains(";") Then
                            'Reading in a listed item line
                            ParIncMachines = ParIncMachines.Replace(" ", "")
                            ' List form: spaces are removed first and each semicolon then becomes
                            ' the single separator for Split. For example, "1; 2.5;4" becomes "1
                            ' 2.5 4", giving three values and a count of 3.
                            ParIncMachines = ParIncMachines.Replace(";", " ")
                            xls = ParIncMachines.Split()
                            ParIncMachinevalues_count(ParIncMachinei) = xls.Length
                            For ParIncMachinej = 0 To xls.Length - 1
                                ParIncMachinevalues(ParIncMachinei, ParIncMachinej) = CDbl(xls(ParIncMachinej))
                            Next
                        Else
                            ' Without a semicolon the line is split on whitespace. One token is a
                            ' single value, three tokens are start, step and end, and any other
                            ' count is rejected.
                            xls = ParIncMachines.Split()

                            If xls.Length = 1 Then
                                'This indicates that we specify a single number e.g. "2.7"
                                ParIncMachinevalues_count(ParIncMachinei) = 1
                                ParIncMachinevalues(ParIncMachinei, 0) = CDbl(ParIncMachines)
                            Else
                                ' Two tokens, or four or more, cannot be read as either form, so
                                ' the method stops here before any paths are built or the sweep is
                                ' started.
                                If xls.Length <> 3 Then
                                    show_message("Error processing line: " & ParIncMachines, "Parameter Sweep Function")
                                    Exit Sub
                                Else
                                    'Reading in a start:step:end 
                                    Dim cnt_value As Double
                                    ' The start value is always stored as entry 0 with a count of
                                    ' 1. A step of zero enters neither loop below, so the
                                    ' parameter keeps only that start value.
                                    cnt_value = CDbl(xls(0))
                                    ParIncMachinevalues(ParIncMachinei, 0) = cnt_value
                                    ParIncMachinevalues_count(ParIncMachinei) = 1
                                    ' cnt_value now holds the second candidate value. The loops
                                    ' store candidates until they pass the end value.
                                    cnt_value = cnt_value + CDbl(xls(1))

                                    If CDbl(xls(1)) > 0 Then
                                        ' The bound is widened by one hundredth of the step, so an
                                        ' end value reached with rounding error is still included.
                                        ' Example "1 1 5": entry 0 is 1, then 2, 3, 4 and 5 are
                                        ' stored because 5 <= 5.01, and 6 stops the loop, leaving
                                        ' a count of 5.
                                        While cnt_value <= CDbl(xls(2)) + (CDbl(xls(1)) / 100)
                                            'Guiding principle, 
                                            ' 1)when CDbl(xls(1))=0, revert(error), 
                                            'otherwise, (Cdbl(xls(2)-Cdbl(xls(0))/CDbl(xls(1)) will be the number of additional loop
                                            'Example: 2=1+(5-1)/1 => one loop 
                                            '2) the last loop will not be executed if cnt_value is bigger than the upper value
                                            'of the vector watch out for numerics
                                            'Codes:
                                            ParIncMachinevalues(ParIncMachinei, ParIncMachinevalues_count(ParIncMachinei)) = cnt_value
                                            cnt_value = cnt_value + CDbl(xls(1))
                                            ParIncMachinevalues_count(ParIncMachinei) += 1
                                        End While
                                    End If

                                    If CDbl(xls(1)) < 0 Then
                                        ' For a negative step the comparison flips, and adding
                                        ' step/100 lowers the bound by that small margin. Example
                                        ' "5 -1 1": entries 5, 4, 3, 2 and 1 are stored because 1
                                        ' >= 0.99, and 0 stops the loop, leaving a count of 5.
                                        While cnt_value >= CDbl(xls(2)) + (CDbl(xls(1)) / 100)
                                            'Guiding principle, 
                                            ' 1)when CDbl(xls(1))=0, revert(error), 
                                            'otherwise, (Cdbl(xls(2)-Cdbl(xls(0))/CDbl(xls(1)) will be the number of additional loop
                                            'Example: 2=1+(5-1)/1 => one loop 
                                            '2) the last loop will not be executed if cnt_value is bigger than the upper value
                                            'of the vector watch out for numerics
                                            'Codes:
                                            ParIncMachinevalues(ParIncMachinei, ParIncMachinevalues_count(ParIncMachinei)) = cnt_value
                                            cnt_value = cnt_value + CDbl(xls(1))
                                            ParIncMachinevalues_count(ParIncMachinei) += 1
                                        End While
                                    End If
                                End If
                            End If
                        End If
NextParameter:
                    Next
                Catch ex As IndexOutOfRangeException
                    ' After this message the method leaves without starting the study.
                    show_message("Index of array out of range", "Parameter Sweep Function")
                    Exit Sub
                End Try
            End Using 'Good programming practice: closes the file and disposes of the object
        End If

        ' One index per sweep parameter, and at most five are supported. psParUpdate reads these
        ' indices to pick the current value of parameters 0 to 4, so each one starts at the first
        ' value.
        ParIncMachinevalues_index_0 = 0
        ParIncMachinevalues_index_1 = 0
        ParIncMachinevalues_index_2 = 0
        ParIncMachinevalues_index_3 = 0
        ParIncMachinevalues_index_4 = 0
        gParIncMachineRunning = True
        Dim dt As Date = Now
        ' The timestamp is written as the first header line of each output file by
        ' outputFileCommon.
        timeStamp = dt.ToString("yyyy-MM-dd_HH-mm-ss")

        ' The rough dump path is built with forward slashes throughout, unlike the Windows-style
        ' output paths below.
        gPS_rough_dmp = bwdpath.Replace("\", "/") & "communication\history\".Replace("\", "/") & gParStudyFolderName & "_ps_rough.dmp"


        'Initialize csv file
        Script_automation_Output = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & ".csv"

        'Initialize other filenames
        frmSEInterface.listBoxPSFSummary.Items.Add("Output filename: '" & Script_automation_Output & "'")

        ' Every study file sits in bwdpath\work\<folder>\ and is named after the folder. The
        ' control-variable file also carries guess_variable_name in its name.
        gPSF_control_variable_Output = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & "_" & guess_variable_name & ".csv"
        gPSF_XYZ_limits_Output = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & "_XYZ_limits.csv"
        gPSF_xyz_lagrange = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & "_XYZ_lagrange.csv"
        gPSF_limits_comp = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & "_XYZ_limits_comp.csv"
        gPSF_USPar_limits_Output = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & "_USPar_limits.csv"

        Script_automation_Output_htm = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & ".htm"
        Script_automation_eigen_Output = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & "_Eigenvalue.csv"
        Script_automation_eigen_write = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & "_Eigen.txt"
        Script_automation_quant_Output = bwdpath & gWorkPath & gParStudyFolderName & "\" & gParStudyFolderName & "_Quantity.csv"

        ' Keeps only the file name after the last backslash. With no backslash, LastIndexOf gives
        ' -1 and Remove(0, 0) leaves the whole name.
        gAffixString = gOriginalFilename.Remove(0, gOriginalFilename.LastIndexOf("\") + 1)
        ' The affix is a semicolon-separated record of file name, version, computer name and the
        ' user's free-text info.
        gAffixString = gAffixString & ";" & gSEFITVersion & ";" & SystemInformation.ComputerName & ";" & gfrmParIncRun.txbUserInfo.Text

        ' Study 1 writes the general header to the main and eigenvalue files. Study 2 also covers
        ' the quantity file and lists the constant values; any other ID writes no headers but
        ' still starts the sweep.
        If gParStudyID = 1 Then
            outputFileCommon(1, timeStamp, Script_automation_Output)
            outputFileCommon(1, timeStamp, Script_automation_eigen_Output)
            parReportHeadLine()
        ElseIf gParStudyID = 2 Then
            ' Resets the process-side dump counter before the run.
            SendCommand("do_dump_idx := 0", gSEProcess)
            outputFileCommon(2, timeStamp, Script_automation_Output)
            outputFileCommon(2, timeStamp, Script_automation_eigen_Output)
            outputFileCommon(2, timeStamp, Script_automation_quant_Output)

            'Initiate gPrefixString
            gPrefixString = ""
            ' Each selected constant is appended as a "name, value" line to all three files and
            ' shown in the summary list. These appends come after outputFileCommon has recreated
            ' the files, so they land below the header.
            For i = 0 To gSelectParCnt - 1
                ' Inside the quoted command a backslash marks escapes such as the \n here, so the
                ' path is sent with forward slashes. Chr(34) supplies the double quotes around the
                ' text and the path.
                SendCommand("printf " & Chr(34) & gConstName(i) & ", " & gConstValue(i) & "\n" & Chr(34) & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
                frmSEInterface.listBoxPSFSummary.Items.Add(Chr(34) & gConstName(i) & ", " & gConstValue(i) & vbNewLine)
                SendCommand("printf " & Chr(34) & gConstName(i) & ", " & gConstValue(i) & "\n" & Chr(34) & " >> " & Chr(34) & Script_automation_eigen_Output.Replace("\", "/") & Chr(34), gSEProcess)
                SendCommand("printf " & Chr(34) & gConstName(i) & ", " & gConstValue(i) & "\n" & Chr(34) & " >> " & Chr(34) & Script_automation_quant_Output.Replace("\", "/") & Chr(34), gSEProcess)
                ' Collects the constant values as "v1, v2, " for later use as a row prefix.
                gPrefixString = gPrefixString & gConstValue(i) & ", "
            Next

            ' Adds a blank line to the eigenvalue file only, after the constant lines.
            SendCommand("printf " & Chr(34) & "\n" & Chr(34) & " >> " & Chr(34) & Script_automation_eigen_Output.Replace("\", "/") & Chr(34), gSEProcess)

            quantReportHeadLine()
        End If

        ' Forces the summary list to repaint now, before control passes to ParIncMachineSimulate.
        frmSEInterface.listBoxPSFSummary.Invalidate(True)
        frmSEInterface.listBoxPSFSummary.Update()

        ParIncMachineSimulate()

    End Sub

    ''' <summary>
    ''' Converts the main csv into the .htm file, line by line, adding &lt;BR&gt; after each line.
    ''' Any failure closes the writer if it was opened and shows a message instead of throwing.
    ''' </summary>
    Sub csv2Htm()
        'Read in the Script_automation_output.csv file and output a html file.
        Dim a As String()
        Dim s As String
        Dim istream As Integer
        Dim outfile As StreamWriter = Nothing
        Try
            ' StreamWriter on a path replaces any existing file, so this overwrites the header
            ' page from outputFileHtm.
            outfile = New StreamWriter(Script_automation_Output_htm)
            outfile.WriteLine("<!DOCTYPE html>")
            outfile.WriteLine("<html>")
            outfile.WriteLine("<body>")
            outfile.WriteLine("<font face=" & Chr(34) & "courier new" & Chr(34) & ">")

            Using sr As StreamReader = New StreamReader(Script_automation_Output)
                'Read in all lines in csv file.
                'Find .dmp and .png files and automatically generate links in the html file
                'All other file with be unformatted.
                While sr.Peek() > -1
                    s = sr.ReadLine()
                    ' Only lines that mention a .dmp or .png are split into comma fields. All
                    ' other lines are copied unchanged.
                    If s.Contains(".dmp") Or s.Contains(".png") Then
                        'Find .dmp file, assume a single .dmp file on each line of csv file
                        a = Split(s, ",")
                        For istream = 0 To a.Length - 1
                            If a(istream).Contains(".dmp") Then
                                ' A .dmp field becomes a link to the .png of the same name, for
                                ' example " run3.dmp" becomes <a href="run3.png">run3.png</a>.
                                ' Replace changes every ".dmp" in the field.
                                a(istream) = "<a href=" & Chr(34) & a(istream).Trim.Replace(".dmp", ".png") & Chr(34) & ">" & a(istream).Trim.Replace(".dmp", ".png") & "</a>"
                            ElseIf a(istream).Contains(".png") Then
                                a(istream) = "<a href=" & Chr(34) & a(istream).Trim & Chr(34) & ">" & a(istream).Trim & "</a>"
                            End If
                        Next
                        ' Fields are joined again with ", ". Untouched fields keep the leading
                        ' spaces they had after the comma split.
                        s = Join(a, ", ")
                    End If
                    outfile.WriteLine(s & "<BR>")
                End While
            End Using

            outfile.WriteLine("</font>")
            outfile.WriteLine("</body>")
            outfile.WriteLine("</html>")
            outfile.Flush()
            outfile.Close()

        Catch ex As Exception
            ' The reader is released by its Using block; only the writer needs closing here.
            If outfile IsNot Nothing Then outfile.Close()
            show_message("Error trying to write html file in 'csv2Htm()'", "Parameter Sweep Function")
        End Try
    End Sub

    ''' <summary>
    ''' Recreates file s with a header made of the current summary list and run details. idx 1 is
    ''' the single-mesh layout and idx 2 adds the rough mesh setting; idx 3 writes only the list
    ''' lines.
    ''' </summary>
    Sub outputFileCommon(ByVal idx As Integer, ByVal ts As String, ByVal s As String)


        ' Opening with StreamWriter truncates s, which is why ParIncMachineInitialize calls this
        ' before sending any printf appends to the same file.
        Dim outfile As StreamWriter = New StreamWriter(s)

        'Write what is on the parameter sweep listbox table
        For i = 0 To frmSEInterface.listBoxPSFSummary.Items.Count - 2
            ' The loop stops at Count - 2, so the newest summary entry is left out of the file.
            outfile.WriteLine(frmSEInterface.listBoxPSFSummary.Items.Item(i).ToString)
        Next

        ' For idx 1 the same details also go into the summary list on every call, so each call
        ' adds five entries.
        If idx = 1 Then

            outfile.WriteLine(ts)
            outfile.WriteLine("Machine: " & SystemInformation.ComputerName)
            outfile.WriteLine("Special Info: " & gfrmParIncRun.txbUserInfo.Text)
            outfile.WriteLine("SE-FIT " & gSEFITVersion)
            outfile.WriteLine("FE/DMP filename: " & gOriginalFilename.Remove(0, gOriginalFilename.LastIndexOf("\") + 1))
            outfile.WriteLine("Mesh settings: " & gFineMeshSettingString)

            frmSEInterface.listBoxPSFSummary.Items.Add("Machine: " & SystemInformation.ComputerName & vbNewLine)
            frmSEInterface.listBoxPSFSummary.Items.Add("Special Info: " & gfrmParIncRun.txbUserInfo.Text & vbNewLine)
            frmSEInterface.listBoxPSFSummary.Items.Add("SE-FIT " & gSEFITVersion & vbNewLine)
            frmSEInterface.listBoxPSFSummary.Items.Add("FE/DMP filename: " & gOriginalFilename.Remove(0, gOriginalFilename.LastIndexOf("\") + 1) & vbNewLine)
            frmSEInterface.listBoxPSFSummary.Items.Add("Mesh settings: " & gFineMeshSettingString & vbNewLine)

        ElseIf idx = 2 Then

            outfile.WriteLine(ts)
            outfile.WriteLine("Machine: " & SystemInformation.ComputerName)
            outfile.WriteLine("Special Info: " & gfrmParIncRun.txbUserInfo.Text)
            outfile.WriteLine("SE-FIT " & gSEFITVersion)
            outfile.WriteLine("FE/DMP filename: " & gOriginalFilename.Remove(0, gOriginalFilename.LastIndexOf("\") + 1))
            outfile.WriteLine("Rough mesh settings: " & gRoughMeshSettingString)
            outfile.WriteLine("Fine mesh settings : " & gFineMeshSettingString)
            ' For idx 2 the summary entries are added only when writing the main output file. The
            ' three calls in study 2 therefore add the run details to the list once.
            If s = Script_automation_Output Then
                frmSEInterface.listBoxPSFSummary.Items.Add("Machine: " & SystemInformation.ComputerName & vbNewLine)
                frmSEInterface.listBoxPSFSummary.Items.Add("Special Info: " & gfrmParIncRun.txbUserInfo.Text & vbNewLine)
                frmSEInterface.listBoxPSFSummary.Items.Add("SE-FIT " & gSEFITVersion & vbNewLine)
                frmSEInterface.listBoxPSFSummary.Items.Add("FE/DMP filename: " & gOriginalFilename.Remove(0, gOriginalFilename.LastIndexOf("\") + 1) & vbNewLine)
                frmSEInterface.listBoxPSFSummary.Items.Add("Rough mesh settings: " & gRoughMeshSettingString & vbNewLine)
                frmSEInterface.listBoxPSFSummary.Items.Add("Fine mesh settings : " & gFineMeshSettingString & vbNewLine)
            End If
        ElseIf idx = 3 Then
            'Nothing so far
        End If

        ' Flushing and closing release the file before the process appends to it with printf.
        outfile.Flush()
        outfile.Close()

        frmSEInterface.listBoxPSFSummary.Invalidate(True)
        frmSEInterface.listBoxPSFSummary.Update()


    End Sub

    ''' <summary>
    ''' Writes the run details to the .htm file as lines ending in &lt;BR&gt;, overwriting that
    ''' file. The s argument is not used.
    ''' </summary>
    Sub outputFileHtm(ByVal ts As String, ByVal s As String)

        Dim outfile As StreamWriter = New StreamWriter(Script_automation_Output_htm)
        outfile.WriteLine("<!DOCTYPE html>")
        outfile.WriteLine("<font face=" & Chr(34) & "courier new" & Chr(34) & ">")
        outfile.WriteLine(ts & "<BR>")
        outfile.WriteLine("Machine: " & SystemInformation.ComputerName & "<BR>")
        outfile.WriteLine("Special Info: " & gfrmParIncRun.txbUserInfo.Text & "<BR>")
        outfile.WriteLine("SE-FIT " & gSEFITVersion & "<BR>")
        outfile.WriteLine("FE/DMP filename: " & gOriginalFilename.Remove(0, gOriginalFilename.LastIndexOf("\") + 1) & "<BR>")
        outfile.WriteLine("Rough mesh settings: " & gRoughMeshSettingString & "<BR>")
        outfile.WriteLine("Fine mesh settings : " & gFineMeshSettingString & "<BR>")

        outfile.Close()

    End Sub

    ''' <summary>
    ''' Builds the column headline for a study-1 run. Constant names are appended to the main csv
    ''' through the process, and the swept names plus the result columns go to parPrint.
    ''' </summary>
    Sub parReportHeadLine()
        'Output: write headline
        'Input:  global variables such as gRoughMeshSetting, gFinalMeshSetting, gFEFileName, gSEFITVersion
        '        and the control variables of the parameter sweep
        'Conditions: assume describing PS study go through without saddle point, cylinder condition 

        Dim ParOutput As String
        Dim p1head As String
        Dim p2head As String
        Dim p3head As String
        Dim p4head As String
        Dim p5head As String
        Dim p1p2p3p4p5line As String

        ParOutput = ""
        ' Cumulative name prefixes for one to five swept parameters, for example names "a" and "b"
        ' give p2head "a, b, ". This reads ParIncMachineLine(0) to (4) whatever gSwpParCnt is, so
        ' that array needs at least five entries.
        p1head = ParIncMachineLine(0) & ", "
        p2head = ParIncMachineLine(0) & ", " & ParIncMachineLine(1) & ", "
        p3head = ParIncMachineLine(0) & ", " & ParIncMachineLine(1) & ", " & ParIncMachineLine(2) & ", "
        p4head = ParIncMachineLine(0) & ", " & ParIncMachineLine(1) & ", " & ParIncMachineLine(2) & ", " & ParIncMachineLine(3) & ", "
        p5head = ParIncMachineLine(0) & ", " & ParIncMachineLine(1) & ", " & ParIncMachineLine(2) & ", " & ParIncMachineLine(3) & ", " & ParIncMachineLine(4) & ", "
        p1p2p3p4p5line = ""

        Dim p1p2p3p4p5print As String

        p1p2p3p4p5print = ""

        ' Each constant name is appended with no newline, so the names run on one line of the csv.
        For i = 0 To gSelectParCnt - 1
            SendCommand("printf " & Chr(34) & gConstName(i) & ", " & Chr(34) & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            p1p2p3p4p5print = p1p2p3p4p5print & gConstName(i) & ", "
        Next
        ' The constant names are shown in the summary list as one entry, and the string is then
        ' reused for the result columns.
        frmSEInterface.listBoxPSFSummary.Items.Add(p1p2p3p4p5print)
        p1p2p3p4p5print = ""

        If gTotalEnergyPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "total_energy" & ","
        End If

        If gPressurePrint = True Then
            ' One column per body, numbered from 1. For example, with gBodyCount = 2 this adds
            ' "body[1].pressure,body[2].pressure,".
            For j = 1 To gBodyCount
                p1p2p3p4p5print = p1p2p3p4p5print & "body[" & j.ToString() & "]" & ".pressure" & ","
            Next j
        End If

        If gVolconstPrint = True Then
            For j = 1 To gBodyCount
                p1p2p3p4p5print = p1p2p3p4p5print & "body[" & j.ToString() & "]" & ".volconst" & ","
            Next j
        End If

        If gWallAreaPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "Dry/Wet wall area" & ","
        End If

        If gFreeSurfaceAreaPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "Free surface area" & ","
        End If

        If gMaxXPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "Xmax" & ","
        End If

        If gMaxXOnConstraintPrint = True Then
            ' Adds one column per constraint listed in the text box and also stores that list in
            ' gPSFXMaxOnConstraintList. The other ...OnConstraint branches below follow the same
            ' pattern.
            ConstraintListForPrint(gfrmParIncRun.tbXMaxOnConstraint.Text, gPSFXMaxOnConstraintList, p1p2p3p4p5print, "Xmax ")
        End If

        If gMinXPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "Xmin" & ","
        End If

        If gMinXOnConstraintPrint = True Then
            ConstraintListForPrint(gfrmParIncRun.tbXMinOnConstraint.Text, gPSFXMinOnConstraintList, p1p2p3p4p5print, "Xmin ")
        End If

        If gMaxYPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "Ymax" & ","
        End If

        If gMaxYOnConstraintPrint = True Then
            ConstraintListForPrint(gfrmParIncRun.tbYMaxOnConstraint.Text, gPSFYMaxOnConstraintList, p1p2p3p4p5print, "Ymax ")
        End If

        If gMinYPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "Ymin" & ","
        End If

        If gMinYOnConstraintPrint = True Then
            ConstraintListForPrint(gfrmParIncRun.tbYMinOnConstraint.Text, gPSFYMinOnConstraintList, p1p2p3p4p5print, "Ymin ")
        End If

        If gMaxZPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "Zmax" & ","
        End If

        If gMaxZOnConstraintPrint = True Then
            ConstraintListForPrint(gfrmParIncRun.tbZMaxOnConstraint.Text, gPSFZMaxOnConstraintList, p1p2p3p4p5print, "Zmax ")
        End If

        If gMinZPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "Zmin" & ","
        End If

        If gMinZOnConstraintPrint = True Then
            ConstraintListForPrint(gfrmParIncRun.tbZMinOnConstraint.Text, gPSFZMinOnConstraintList, p1p2p3p4p5print, "Zmin ")
        End If


        If gDimXPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "XDim" & ","
        End If

        If gDimXOnConstraintPrint = True Then
            ConstraintListForPrint(gfrmParIncRun.tbDXOnConstraint.Text, gPSFDXOnConstraintList, p1p2p3p4p5print, "XDim ")
        End If

        If gDimYPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "YDim" & ","
        End If


        If gDimYOnConstraintPrint = True Then
            ConstraintListForPrint(gfrmParIncRun.tbDYOnConstraint.Text, gPSFDYOnConstraintList, p1p2p3p4p5print, "YDim ")
        End If

        If gDimZPrint = True Then
            p1p2p3p4p5print = p1p2p3p4p5print & "ZDim" & ","
        End If

        If gDimZOnConstraintPrint = True Then
            ConstraintListForPrint(gfrmParIncRun.tbDZOnConstraint.Text, gPSFDZOnConstraintList, p1p2p3p4p5print, "ZDim ")
        End If

        ' Selected quantity names follow the geometry columns, each ending in ", ".
        For j = 0 To gSelectQuantCnt - 1
            p1p2p3p4p5print = p1p2p3p4p5print & gQuantName(j) & ", "
        Next

        ' These four trailing columns are always present, and the last one has no trailing comma.
        p1p2p3p4p5print = p1p2p3p4p5print & "convergence tolerance exponent, "
        p1p2p3p4p5print = p1p2p3p4p5print & "convergence tolerance, "
        p1p2p3p4p5print = p1p2p3p4p5print & "total energy difference, "
        p1p2p3p4p5print = p1p2p3p4p5print & "edge length threshold value"

        ' The first argument 1 and the empty ParOutput are passed with the prefixes and the column
        ' string to parPrint.
        parPrint(1, ParOutput, p1head, p2head, p3head, p4head, p5head, p1p2p3p4p5print)

    End Sub

    ''' <summary>
    ''' Fills list with the comma-separated entries of line and appends a "&lt;quant&gt;on
    ''' &lt;entry&gt;, " column for each one to parName. An empty line leaves both unchanged.
    ''' </summary>
    Sub ConstraintListForPrint(ByVal line As String, ByRef list() As String, ByRef parName As String, ByVal quant As String)
        'Turn various constraint list into string

        If line <> "" Then
            Dim a() As String
            ' Leading and trailing commas are dropped first, so "1,2," yields two entries rather
            ' than an empty third. Spaces inside entries are kept.
            a = line.Trim(",").Split(",")
            ' ReDim replaces the caller's array because list is ByRef; earlier contents are
            ' discarded.
            ReDim list(a.Length - 1)
            For i = 0 To a.Length - 1
                list(i) = a(i)
                ' Example: quant "Xmax " with line "1,2" appends "Xmax on 1, Xmax on 2, ".
                parName = parName & quant & "on " & list(i) & ", "
            Next
        End If

    End Sub

    ''' <summary>
    ''' Builds the header row of the quantity csv for study 2 and appends it through the process
    ''' after a blank line.
    ''' </summary>
    Sub quantReportHeadLine()
        'Output: write headline
        'Input:  global variables such as gRoughMeshSetting, gFinalMeshSetting, gFEFileName, gSEFITVersion
        '        and the control variables of the parameter sweep
        'Conditions: assume describing PS study go through without saddle point, cylinder condition 

        Dim quantname_string As String
        Dim i As Integer

        'Print body area report to cvs file.
        quantname_string = "       " & guess_variable_name
        ' The row starts with seven spaces and guess_variable_name, then each quantity name
        ' follows a comma and padding spaces.
        For i = 0 To gSelectQuantCnt - 1
            quantname_string = quantname_string & ",           " & gQuantName(i)
        Next
        ' The six extent columns are always appended, whatever geometry print flags are set.
        quantname_string = quantname_string & ", Xmax,Xmin,Ymax,Ymin,Zmax,Zmin"

        'Write headline of csv table
        SendCommand("printf " & Chr(34) & "\n" & Chr(34) & " >> " & Chr(34) & Script_automation_quant_Output.Replace("\", "/") & Chr(34), gSEProcess)
        ' Both lines are sent as printf appends, so they follow the header that outputFileCommon
        ' wrote directly.
        SendCommand("printf " & Chr(34) & quantname_string & "\n" & Chr(34) & " >> " & Chr(34) & Script_automation_quant_Output.Replace("\", "/") & Chr(34), gSEProcess)

    End Sub

    ''' <summary>
    ''' Sends one parameter assignment to the process. "FILL_FRACTION" in any letter case goes to
    ''' fill_fraction_inc_run instead and sends nothing here.
    ''' </summary>
    Sub psParMatching(ByVal par_name As String, ByVal par_value As String)

        If String.Compare(par_name.ToUpper, "FILL_FRACTION") = 0 Then
            fill_fraction_inc_run(par_value)
            Exit Sub
        End If

        ' Any other name is sent as a plain "name := value" assignment.
        SendCommand(par_name & " := " & par_value, gSEProcess)

        'Set body[1].target to the volume target if the user says volume
        If String.Compare(par_name, "volume_target") = 0 Then
            ' This comparison is case-sensitive, so only the exact lowercase name also sets the
            ' first body's target.
            SendCommand("body[1].target := " & par_value, gSEProcess)
        End If

    End Sub

    ''' <summary>
    ''' Sends the current value of each swept parameter, up to five, using the matching index
    ''' variable. For example, with gSwpParCnt = 2 only rows 0 and 1 are sent.
    ''' </summary>
    Sub psParUpdate()
        ' Each value is turned into text with Double.ToString before it is placed in the
        ' assignment command.
        If gSwpParCnt - 1 >= 0 Then psParMatching(ParIncMachineLine(0), ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString)
        If gSwpParCnt - 1 >= 1 Then psParMatching(ParIncMachineLine(1), ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString)
        If gSwpParCnt - 1 >= 2 Then psParMatching(ParIncMachineLine(2), ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString)
        If gSwpParCnt - 1 >= 3 Then psParMatching(ParIncMachineLine(3), ParIncMachinevalues(3, ParIncMachinevalues_index_3).ToString)
        If gSwpParCnt - 1 >= 4 Then psParMatching(ParIncMachineLine(4), ParIncMachinevalues(4, ParIncMachinevalues_index_4).ToString)
    End Sub

End Module
