' Starts a parameter sweep or a critical-value search from this form. The Run handler checks that
' no sweep is running and that the values are valid, then writes a setup summary to the main form
' and saves the form's settings to a history file. It then copies the checkbox choices into global
' flags and fills the global parameter and quantity arrays. The shared counters gSelectParCnt and
' gSelectQuantCnt are reset just before getSelectPar and getSelectQuant fill those arrays, and
' each filler uses its counter as the next free index. In critical-value search mode the handler
' also reads the Control row's starting value and the Variable row's iteration start, increment
' and end. Only a run that gets through every check and writes the last-used file closes the form
' with myDialogResult set to OK.
Imports System.IO

Partial Public Class frmParIncRun
    Inherits System.Windows.Forms.Form

    Private Sub btnSweepOK_Click(sender As Object, e As EventArgs) Handles btnSweepRun.Click
        ' A nonzero sm_state is taken to mean a sweep is in progress, so a second one is refused
        ' before any state is touched.
        If sm_state <> 0 Then
            show_message("Error: a Parameter Sweep Function is already running.", "Parameter Sweep Function")
            Exit Sub
        End If
        If ValuesAreValid() = False Then
            show_message("Invalid values detected in section '1. Parameters'", "Parameter Sweep Function")
            Exit Sub
        End If
        ' When the new-view option is off, the current view is saved before the run is set up.
        If Not cbApplyNewView.Checked Then
            save_view()
        End If
        Call parSorting()
        frmSEInterface.tbPSFdetails.Text = ""
        frmSEInterface.tbPSFerrorInfo.Text = ""
        gPSFerrorcount = 0 'reset the count of errors
        frmSEInterface.listBoxPSFSummary.Items.Clear()
        ' Tab index 0 is the sweep and index 1 is the critical-value search. The same index picks
        ' gParStudyID and which rows getSelectPar leaves out.
        If tcPSFtype.SelectedIndex = 0 Then
            frmSEInterface.listBoxPSFSummary.Items.Add("PSF Parameter Sweep Setup")
        Else
            frmSEInterface.listBoxPSFSummary.Items.Add("PSF Critical Value Search Setup")
        End If
        frmSEInterface.listBoxPSFSummary.Refresh()

        ' Rows 1 to 15 of customcontrols are the parameter rows. Only visible rows are listed,
        ' each as "name: value".
        For index = 1 To 15
            If Me.customcontrols(index).Visible Then
                frmSEInterface.listBoxPSFSummary.Items.Add(Me.customcontrols(index).Name_.Text & ": " & Me.customcontrols(index).Value.Text)
            End If
        Next

        frmSEInterface.listBoxPSFSummary.Items.Add(" ")

        ' This line only ever sets restart to True. With the box unchecked, restart keeps whatever
        ' value it already had.
        If cbRestart.Checked Then restart = True
        ' Convert.ToInt32 rounds a Decimal to the nearest even integer on a tie, so 2.5 becomes 2
        ' and 3.5 becomes 4.
        teupdatefrequency = Convert.ToInt32(nudTEGUF.Value)

        Call save_ParIncRun_settings()
        gFixView = True
        ' Abort is set before the checks below, so every Exit Sub after this point leaves the
        ' result at Abort. Only the end of the Try block changes it to OK.
        myDialogResult = DialogResult.Abort

        ' Each output checkbox is copied into its global print flag.
        gPSFfemode = cbPSFfemode.Checked
        gTotalEnergyPrint = cbTotalEnergy.Checked
        gPressurePrint = cbPressure.Checked
        gVolconstPrint = cbVolConst.Checked
        gWallAreaPrint = cbWallArea.Checked
        gFreeSurfaceAreaPrint = cbFreeSurfaceArea.Checked
        gMaxXPrint = cbMaxX.Checked
        gMaxXOnConstraintPrint = cbXMaxOnConstraint.Checked
        gMaxYPrint = cbMaxY.Checked
        gMaxYOnConstraintPrint = cbYMaxOnConstraint.Checked
        gMaxZPrint = cbMaxZ.Checked
        gMaxZOnConstraintPrint = cbZMaxOnConstraint.Checked
        gMinXPrint = cbMinX.Checked
        gMinXOnConstraintPrint = cbXMinOnConstraint.Checked
        gMinYPrint = cbMinY.Checked
        gMinYOnConstraintPrint = cbYMinOnConstraint.Checked
        gMinZPrint = cbMinZ.Checked
        gMinZOnConstraintPrint = cbZMinOnConstraint.Checked
        gDimXPrint = cbDimX.Checked
        gDimXOnConstraintPrint = cbDXOnConstraint.Checked
        gDimYPrint = cbDimY.Checked
        gDimYOnConstraintPrint = cbDYOnConstraint.Checked
        gDimZPrint = cbDimZ.Checked
        gDimZOnConstraintPrint = cbDZOnConstraint.Checked

        gPCVSDumpAll = cbDumpAll.Checked
        gSTLFlag = cbStlExp.Checked

        gGeneralOutput = cbGeneralOutput.Checked


        ' PNG saving is forced off here whatever cbPNGSaving shows, although that box is still
        ' written to the history file.
        gPNGSavingDuringPSF = False

        ' Positive increments are required unless the user allows a negative control value.
        gPCVSPositiveInc = Not cbControlParNegLegal.Checked
        ' The counter must be zero before getSelectPar runs, because it is the index where the
        ' next name and value are stored.
        gSelectParCnt = 0 '  defines the count of selected parameter
        'call the function to collect the names and values of the selected parameters
        Call getSelectPar()
        gSelectQuantCnt = 0 '  defines the count of selected quantities
        'call the function to collect the names of the selected quantities
        Call getSelectQuant()
        ' The study ID is 1 for a sweep and 2 for a critical-value search.
        gParStudyID = 1
        If tcPSFtype.SelectedIndex = 1 Then 'parameter sweep function is used to search for a critical value so
            gParStudyID = 2 ' update the parameter study ID in order to use a value different from that generated from the iteration value
            Try
                ' Hidden rows have no list entry, so the row is found by its name. InvariantCulture
                ' makes "1.5" parse the same under every locale; "1,5" is 1.5, as in the row's Values.
                guess_variable_value_initial = Double.Parse(Me.customcontrols(RowOf(lbControl)).Value.Text.Replace(",", "."), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture)
            Catch
                ' A control value that does not parse stops the setup here, with the dialog result
                ' already at Abort.
                show_message("Error in selected 'Control' text", "Parameter Sweep Function")
                Exit Sub
            End Try

            guess_variable_value = guess_variable_value_initial
            guess_variable_name = Me.customcontrols(RowOf(lbControl)).Name_.Text
            gVarParSel = True
            ' The Variable row must hold an iteration. Values(0), (1) and (2) are read as start,
            ' increment and end, and the current value begins at the start.
            If Me.customcontrols(RowOf(lbVariable)).ValueType = ValueTypes.Iteration Then
                iterated_variable_value = Me.customcontrols(RowOf(lbVariable)).Values(0)
                iterated_variable_start = Me.customcontrols(RowOf(lbVariable)).Values(0)
                iterated_variable_inc = Me.customcontrols(RowOf(lbVariable)).Values(1)
                iterated_variable_end = Me.customcontrols(RowOf(lbVariable)).Values(2)
                iterated_variable_name = Me.customcontrols(RowOf(lbVariable)).Name_.Text
                'now include the setting of the initial,increment and end value of an iteration value.  This information is currently not
                'use in the PSF, but may be needed in future updates
            Else
                ' Leaving here keeps the guess values and gVarParSel that were already set above.
                show_message("Error: iteration text expected in selected 'Variable' (i.e. Initial_Value Increment_Value Restricting_value)", "Parameter Sweep Function")
                Exit Sub
            End If
        End If


        If cbIniFileUpdate.Checked Then
            gIniFileUpdate = True
        Else
            gIniFileUpdate = False
        End If

        ' Mesh roughening is used only when the box is both checked and enabled.
        gPSF_roughen_mesh_between_runs = cbRoughenMesh.Checked And cbRoughenMesh.Enabled

        Try
            ' The last-used file is removed first and then rewritten with the batch input file
            ' name, so it only ever holds the latest run.
            If File.Exists(bwdpath & "communication\history\Last_bp.txt") Then File.Delete(bwdpath & "communication\history\Last_bp.txt")
            Using sw = New StreamWriter(bwdpath & "communication\history\Last_bp.txt") 'file used to store last used parsweep setting 
                sw.WriteLine(txbBatchInputFileName)
                sw.Flush()
                sw.close()
            End Using


            ' The form is closed before OK is stored. If the file write throws, neither step runs
            ' and the result stays Abort.
            Me.Close()
            myDialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' The full exception text is shown and the form stays open.
            show_message(ex.ToString, "Parameter Sweep Function Error")
        End Try
        ' The summary list is redrawn after the setup has either succeeded or failed in the Try
        ' block.
        frmSEInterface.listBoxPSFSummary.Invalidate(True)
        frmSEInterface.listBoxPSFSummary.Update()
    End Sub


    ''' <summary>
    ''' tb2 gets string2 only when tb1's text equals string1 exactly. Otherwise both text boxes are
    ''' left unchanged.
    ''' </summary>
    Private Sub matchParVal(ByRef tb1 As TextBox, ByVal string1 As String, ByRef tb2 As TextBox, ByVal string2 As String)
        If tb1.Text = string1 Then
            tb2.Text = string2
        End If
        Return
    End Sub

    ''' <summary>
    ''' Stores the name and value text of each visible, constant, UIF-checked row at gConstName and
    ''' gConstValue(gSelectParCnt). For example, if rows 2 and 5 qualify in a sweep, they land at
    ''' indexes 0 and 1 and the count ends at 2. If row 5 is the Control in a critical search, only
    ''' row 2 is stored and the count ends at 1.
    ''' </summary>
    Private Sub getSelectPar()
        For i As Integer = 1 To 15

            If Me.customcontrols(i).Visible AndAlso Me.customcontrols(i).ValueType = ValueTypes.Constant AndAlso Me.customcontrols(i).UIF.Checked Then

                ' In a sweep every checked constant is collected. In a critical search the Control
                ' and Variable rows are left out, since the search drives those values.
                If ((tcPSFtype.SelectedIndex = 0) OrElse ((i <> RowOf(lbControl)) AndAlso (i <> RowOf(lbVariable)))) Then
                    gConstName(gSelectParCnt) = Me.customcontrols(i).Name_.Text
                    gConstValue(gSelectParCnt) = Me.customcontrols(i).Value.Text
                    gSelectParCnt += 1

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Row of the parameter selected in the list box, or 0 with none. Rows hidden by tbIntlz have
    ''' no list entry, so list positions and row numbers can differ.
    ''' </summary>
    Private Function RowOf(ByVal lb As ListBox) As Integer
        For i As Integer = 1 To 15
            ' String.Equals(Object) is false when the selected item is Nothing or not a String, so
            ' having no selection returns 0.
            If customcontrols(i).Name_.Text.Equals(lb.SelectedItem) Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Adds a parameter only when its box is checked and its name is filled in. A named parameter
    ''' with an empty value shows a message and is skipped, and an unnamed one is skipped without a
    ''' message.
    ''' </summary>
    Private Sub chkSelectPar(ByVal cb As Boolean, ByVal tb1 As TextBox, ByVal tb2 As TextBox)
        If cb Then
            If tb1.Text <> "" Then
                If tb2.Text = "" Then
                    Call show_message("Provide a value for the parameter """ & tb1.Text & """", "Parameter Sweep Function")
                    Exit Sub
                End If
                Call getConstant(tb1, tb2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends at gSelectParCnt, so the counter must have been reset before the first call of a
    ''' run.
    ''' </summary>
    Private Sub getConstant(ByVal tb1 As TextBox, ByVal tb2 As TextBox)
        gConstName(gSelectParCnt) = tb1.Text
        gConstValue(gSelectParCnt) = tb2.Text
        gSelectParCnt += 1
    End Sub

    ''' <summary>
    ''' The slots are checked in order 1 to 15. gQuantName therefore follows slot order with no
    ''' gaps, because unchecked or rejected slots add nothing.
    ''' </summary>
    Private Sub getSelectQuant()
        Call chkSelectQuant(cbQuant1.Checked, tbQuant1)
        Call chkSelectQuant(cbQuant2.Checked, tbQuant2)
        Call chkSelectQuant(cbQuant3.Checked, tbQuant3)
        Call chkSelectQuant(cbQuant4.Checked, tbQuant4)
        Call chkSelectQuant(cbQuant5.Checked, tbQuant5)
        Call chkSelectQuant(cbQuant6.Checked, tbQuant6)
        Call chkSelectQuant(cbQuant7.Checked, tbQuant7)
        Call chkSelectQuant(cbQuant8.Checked, tbQuant8)
        Call chkSelectQuant(cbQuant9.Checked, tbQuant9)
        Call chkSelectQuant(cbQuant10.Checked, tbQuant10)
        Call chkSelectQuant(cbQuant11.Checked, tbQuant11)
        Call chkSelectQuant(cbQuant12.Checked, tbQuant12)
        Call chkSelectQuant(cbQuant13.Checked, tbQuant13)
        Call chkSelectQuant(cbQuant14.Checked, tbQuant14)
        Call chkSelectQuant(cbQuant15.Checked, tbQuant15)
    End Sub

    ''' <summary>
    ''' A checked slot with an empty name shows a message and is not counted, so it is left out of
    ''' gQuantName.
    ''' </summary>
    Private Sub chkSelectQuant(ByVal cb As Boolean, ByVal tb As TextBox)
        If cb Then
            If tb.Text = "" Then
                Call show_message("Provide a name for the Quantity selected """ & tb.Text & """", "Parameter Sweep Function")
                Exit Sub
            End If
            gQuantName(gSelectQuantCnt) = tb.Text
            gSelectQuantCnt += 1
        End If
    End Sub

    ''' <summary>
    ''' gVarParSel becomes True as soon as the box is checked, even when the name or value check
    ''' below fails.
    ''' </summary>
    Private Sub chkVarPar(ByVal cb As Boolean, ByVal tb1 As TextBox, ByVal tb2 As TextBox)
        If cb Then
            gVarParSel = True
            If tb1.Text <> "" Then
                If tb2.Text = "" Then
                    Call show_message("Provide a value for the parameter """ & tb1.Text & """", "Parameter Sweep Function")
                    Exit Sub
                End If
                iterated_variable_name = tb1.Text
                Dim words() As String
                ' Split() with no arguments splits on each whitespace character and keeps empty
                ' entries. "0 0.1 1" gives start 0, increment 0.1 and end 1, but a double space
                ' gives four words and is rejected.
                words = tb2.Text.Trim().Split()
                'words(0)= iterated_variable_value,words(1) = iterated_variable_inc, words(2) = stoping value
                If words.Length <> 3 Then
                    Call show_message("Error processing line: " & tb2.Text, "Parameter Sweep Function")
                    Exit Sub
                End If
                ' CDbl converts using the current culture. A word that is not a number throws, and
                ' nothing in this method catches it.
                iterated_variable_value = CDbl(words(0))
                iterated_variable_start = CDbl(words(0))
                iterated_variable_inc = CDbl(words(1))
                iterated_variable_end = CDbl(words(2))

            Else
                Call show_message("Error: No name was provided for parameter selected", "Parameter Sweep Function")
                Exit Sub
            End If
        Else
            'Do nothing the variable parameter is CANNOT a constant defined in the Parameter Sweep Function,
            'it will intergrated out as part of the general Parameter Sweep fucntionality
        End If
    End Sub

    Private Sub getParStudyID()

    End Sub


    ''' <summary>
    ''' This button does nothing while a sweep is running. When repeat is set, repeathold is True
    ''' only for the length of the tbIntlz call.
    ''' </summary>
    Private Sub btnParValGet_Click(sender As Object, e As EventArgs) Handles btnParValGet.Click
        If sm_state = 0 Then
            If repeat Then
                repeathold = True
                Call tbIntlz()
                repeathold = False
            Else
                Call tbIntlz()
            End If
        End If

    End Sub


    Private Sub save_ParIncRun_settings()

        Dim filename As String

        ' Everything up to the last backslash, and then up to the last slash, is stripped. If
        ' there is no separator, LastIndexOf gives -1 and Remove(0, 0) leaves the name as it is.
        filename = gOriginalFilename.Remove(0, gOriginalFilename.LastIndexOf("\") + 1)
        filename = filename.Remove(0, filename.LastIndexOf("/") + 1)
        Dim extIndex As Integer = filename.LastIndexOf(".")
        ' Example: "C:\runs\drop.fe" becomes "drop.txt". With no "." in the name, extIndex is -1
        ' and ".txt" is simply appended to the whole name.
        filename = If(extIndex >= 0, filename.Remove(extIndex), filename) + ".txt"

        ' The settings file is named after the loaded file and is overwritten each time. The order
        ' of the lines below is the file's layout, so adding or moving a line shifts every line
        ' after it.
        Using sw As New StreamWriter(bwdpath & "communication\history\" & filename) 'file used to store last used parsweep setting 
            ' The first line is the tab index, where 0 is a sweep and 1 is a critical-value
            ' search.
            sw.WriteLine(tcPSFtype.SelectedIndex.ToString)
            For i As Integer = 1 To 15
                sw.WriteLine(Me.customcontrols(i).Name_.Text)
                sw.WriteLine(Me.customcontrols(i).Value.Text)
                ' Each row writes three lines: name, value, and a flag line such as "UIF3 = True".
                sw.WriteLine("UIF" & i.ToString & " = " & Me.customcontrols(i).UIF.Checked.ToString)
            Next
            ' These are list positions, not row numbers, and they can differ from rows when rows
            ' are hidden. A value of -1 means nothing is selected.
            sw.WriteLine(lbVariable.SelectedIndex.ToString)
            sw.WriteLine(lbControl.SelectedIndex.ToString)
            sw.WriteLine(IIf(cbControlParNegLegal.Checked, "AllowNegativeControl = 1", "AllowNegativeControl = 0"))
            sw.WriteLine(IIf(cbSpecialScriptFile.Checked, "SScript = 1", "SScript = 0"))
            sw.WriteLine(txbSpecialScriptFile.Text)
            ' This flag is written in the inverted sense: a checked box is saved as
            ' "IniFileUpdateNo = 0".
            sw.WriteLine(IIf(cbIniFileUpdate.Checked, "IniFileUpdateNo = 0", "IniFileUpdateNo = 1"))
            sw.WriteLine(nudTEGUF.Value.ToString)
            ' The restart checkbox is stored under the key CID.
            sw.WriteLine(IIf(cbRestart.Checked, "CID = 1", "CID = 0"))
            sw.WriteLine(nudInterruptDelay.Value.ToString)
            sw.WriteLine(IIf(Me.cbMaxX.Checked, "MaxX = 1", "MaxX = 0"))
            sw.WriteLine(IIf(Me.cbMaxY.Checked, "MaxY = 1", "MaxY = 0"))
            sw.WriteLine(IIf(Me.cbMaxZ.Checked, "MaxZ = 1", "MaxZ = 0"))
            sw.WriteLine(IIf(Me.cbMinX.Checked, "MinX = 1", "MinX = 0"))
            sw.WriteLine(IIf(Me.cbMinY.Checked, "MinY = 1", "MinY = 0"))
            sw.WriteLine(IIf(Me.cbMinZ.Checked, "MinZ = 1", "MinZ = 0"))
            sw.WriteLine(IIf(Me.cbDimX.Checked, "DimX = 1", "DimX = 0"))
            sw.WriteLine(IIf(Me.cbDimY.Checked, "DimY = 1", "DimY = 0"))
            sw.WriteLine(IIf(Me.cbDimZ.Checked, "DimZ = 1", "DimZ = 0"))
            sw.WriteLine(IIf(cbTotalEnergy.Checked, "totalEnergy = 1", "totalEnergy = 0"))
            sw.WriteLine(IIf(cbPressure.Checked, "pressure = 1", "pressure = 0"))
            sw.WriteLine(IIf(cbVolConst.Checked, "volconst = 1", "volconst = 0"))
            sw.WriteLine(IIf(cbWallArea.Checked, "wallArea = 1", "wallArea = 0"))
            sw.WriteLine(IIf(cbFreeSurfaceArea.Checked, "freeSurfaceArea = 1", "freeSurfaceArea = 0"))
            sw.WriteLine(IIf(cbEquation1.Checked, "Equation1 = 1", "Equation1 = 0"))
            sw.WriteLine(tbEquation1.Text)
            sw.WriteLine(IIf(cbEquation2.Checked, "Equation2 = 1", "Equation2 = 0"))
            sw.WriteLine(tbEquation2.Text)
            sw.WriteLine(IIf(cbEquation3.Checked, "Equation3 = 1", "Equation3 = 0"))
            sw.WriteLine(tbEquation3.Text)
            sw.WriteLine(IIf(cbQuant1.Checked, "Quant1 = 1", "Quant1 = 0"))
            sw.WriteLine(tbQuant1.Text)
            sw.WriteLine(IIf(cbQuant2.Checked, "Quant2 = 1", "Quant2 = 0"))
            sw.WriteLine(tbQuant2.Text)
            sw.WriteLine(IIf(cbQuant3.Checked, "Quant3 = 1", "Quant3 = 0"))
            sw.WriteLine(tbQuant3.Text)
            sw.WriteLine(IIf(cbQuant4.Checked, "Quant4 = 1", "Quant4 = 0"))
            sw.WriteLine(tbQuant4.Text)
            sw.WriteLine(IIf(cbQuant5.Checked, "Quant5 = 1", "Quant5 = 0"))
            sw.WriteLine(tbQuant5.Text)
            sw.WriteLine(IIf(cbQuant6.Checked, "Quant6 = 1", "Quant6 = 0"))
            sw.WriteLine(tbQuant6.Text)
            sw.WriteLine(IIf(cbQuant7.Checked, "Quant7 = 1", "Quant7 = 0"))
            sw.WriteLine(tbQuant7.Text)
            sw.WriteLine(IIf(cbQuant8.Checked, "Quant8 = 1", "Quant8 = 0"))
            sw.WriteLine(tbQuant8.Text)
            sw.WriteLine(IIf(cbQuant9.Checked, "Quant9 = 1", "Quant9 = 0"))
            sw.WriteLine(tbQuant9.Text)
            sw.WriteLine(IIf(cbQuant10.Checked, "Quant10 = 1", "Quant10 = 0"))
            sw.WriteLine(tbQuant10.Text)
            sw.WriteLine(IIf(cbQuant11.Checked, "Quant11 = 1", "Quant11 = 0"))
            sw.WriteLine(tbQuant11.Text)
            sw.WriteLine(IIf(cbQuant12.Checked, "Quant12 = 1", "Quant12 = 0"))
            sw.WriteLine(tbQuant12.Text)
            sw.WriteLine(IIf(cbQuant13.Checked, "Quant13 = 1", "Quant13 = 0"))
            sw.WriteLine(tbQuant13.Text)
            sw.WriteLine(IIf(cbQuant14.Checked, "Quant14 = 1", "Quant14 = 0"))
            sw.WriteLine(tbQuant14.Text)
            sw.WriteLine(IIf(cbQuant15.Checked, "Quant15 = 1", "Quant15 = 0"))
            sw.WriteLine(tbQuant15.Text)
            ' The folder prefix and the user info are stored as raw text lines with no key.
            sw.WriteLine(txbFolderPrefix.Text)
            sw.WriteLine(txbUserInfo.Text)
            sw.WriteLine(IIf(cbDumpAll.Checked, "DumpAll = 1", "DumpAll = 0"))
            sw.WriteLine(IIf(cbGeneralOutput.Checked, "GeneralOutput = 1", "GeneralOutput = 0"))
            ' The saved PNG choice comes from the checkbox, even though the run itself forces PNG
            ' saving off.
            sw.WriteLine(IIf(cbPNGSaving.Checked, "cbPNGSaving = 1", "cbPNGSaving = 0"))
            sw.WriteLine(IIf(rbAllCases.Checked, "rbAllCases = 1", "rbAllCases = 0"))
            sw.WriteLine(IIf(rbAllButUnstableCases.Checked, "rbAllButUnstableCases = 1", "rbAllButUnstableCases = 0"))
            sw.WriteLine(IIf(rbCriticalCases.Checked, "rbCriticalCases = 1", "rbCriticalCases = 0"))
            sw.WriteLine(nudFPS.Value.ToString)
            sw.WriteLine(IIf(cbApplyNewView.Checked, "cbApplyNewView = 1", "cbApplyNewView = 0"))
            sw.WriteLine(IIf(cbScript.Checked, "cbScript = 1", "cbScript = 0"))
            sw.WriteLine(tbScriptFile.Text)
            sw.WriteLine(IIf(cbTransView.Checked, "cbTransView = 1", "cbTransView = 0"))
            sw.WriteLine(tbTransformExpr.Text)
            sw.WriteLine(IIf(Me.cbDisplayFilenames.Checked, "cbDisplayFilenames = 1", "cbDisplayFilenames = 0"))
            sw.Close()
        End Using

    End Sub

End Class
