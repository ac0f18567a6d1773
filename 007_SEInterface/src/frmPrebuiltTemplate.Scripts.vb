' Fills a panel of up to 24 parameter rows and 48 script buttons from shared global arrays, and
' routes the panel's clicks back into shared processing routines. tbIntlz first resets every row
' and button, then fills only as many as gParNameSiz and gUserScriptNameSiz allow, so any entries
' beyond 24 parameters or 48 scripts are not shown. The reload handler works the other way. It
' rebuilds the dump file paths from bwdpath and gSessionID, rereads gOriginalFilename, copies the
' edited text boxes back into gParVal with commas turned into periods, and then calls
' feDmpFileSaveReload. Each script button passes its own caption to run_script, which resets the
' energy totals before handing that text to ProcessCommand. These methods add no fields of their
' own; the state they share lives in globals such as gParVal, gParNameSiz and gUserScriptName.
Partial Public Class frmPrebuiltTemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a full reset pass over every control before any fill pass. When a shorter list follows
    ''' a longer one, the rows and buttons past its end get only the cleanup call, so they are left
    ''' in whatever state ltlCleanup or btnCleanup gives them.
    ''' </summary>
    Private Sub tbIntlz()
        ' Each row is three controls passed together: the name label, the value text box and the
        ' note label. They are numbered 01 to 24, matching array indexes 0 to 23 in the fill pass
        ' below.
        ltlCleanup(labPar01, tbParVal01, labNote01)
        ltlCleanup(labPar02, tbParVal02, labNote02)
        ltlCleanup(labPar03, tbParVal03, labNote03)
        ltlCleanup(labPar04, tbParVal04, labNote04)
        ltlCleanup(labPar05, tbParVal05, labNote05)
        ltlCleanup(labPar06, tbParVal06, labNote06)
        ltlCleanup(labPar07, tbParVal07, labNote07)
        ltlCleanup(labPar08, tbParVal08, labNote08)
        ltlCleanup(labPar09, tbParVal09, labNote09)
        ltlCleanup(labPar10, tbParVal10, labNote10)
        ltlCleanup(labPar11, tbParVal11, labNote11)
        ltlCleanup(labPar12, tbParVal12, labNote12)
        ltlCleanup(labPar13, tbParVal13, labNote13)
        ltlCleanup(labPar14, tbParVal14, labNote14)
        ltlCleanup(labPar15, tbParVal15, labNote15)
        ltlCleanup(labPar16, tbParVal16, labNote16)
        ltlCleanup(labPar17, tbParVal17, labNote17)
        ltlCleanup(labPar18, tbParVal18, labNote18)
        ltlCleanup(labPar19, tbParVal19, labNote19)
        ltlCleanup(labPar20, tbParVal20, labNote20)
        ltlCleanup(labPar21, tbParVal21, labNote21)
        ltlCleanup(labPar22, tbParVal22, labNote22)
        ltlCleanup(labPar23, tbParVal23, labNote23)
        ltlCleanup(labPar24, tbParVal24, labNote24)

        ' All 48 script buttons are cleaned whatever gUserScriptNameSiz holds, so a count of zero
        ' leaves the whole button grid in its cleaned state.
        btnCleanup(btnScript01)
        btnCleanup(btnScript02)
        btnCleanup(btnScript03)
        btnCleanup(btnScript04)
        btnCleanup(btnScript05)
        btnCleanup(btnScript06)
        btnCleanup(btnScript07)
        btnCleanup(btnScript08)
        btnCleanup(btnScript09)
        btnCleanup(btnScript10)
        btnCleanup(btnScript11)
        btnCleanup(btnScript12)
        btnCleanup(btnScript13)
        btnCleanup(btnScript14)
        btnCleanup(btnScript15)
        btnCleanup(btnScript16)
        btnCleanup(btnScript17)
        btnCleanup(btnScript18)
        btnCleanup(btnScript19)
        btnCleanup(btnScript20)
        btnCleanup(btnScript21)
        btnCleanup(btnScript22)
        btnCleanup(btnScript23)
        btnCleanup(btnScript24)
        btnCleanup(btnScript25)
        btnCleanup(btnScript26)
        btnCleanup(btnScript27)
        btnCleanup(btnScript28)
        btnCleanup(btnScript29)
        btnCleanup(btnScript30)
        btnCleanup(btnScript31)
        btnCleanup(btnScript32)
        btnCleanup(btnScript33)
        btnCleanup(btnScript34)
        btnCleanup(btnScript35)
        btnCleanup(btnScript36)
        btnCleanup(btnScript37)
        btnCleanup(btnScript38)
        btnCleanup(btnScript39)
        btnCleanup(btnScript40)
        btnCleanup(btnScript41)
        btnCleanup(btnScript42)
        btnCleanup(btnScript43)
        btnCleanup(btnScript44)
        btnCleanup(btnScript45)
        btnCleanup(btnScript46)
        btnCleanup(btnScript47)
        btnCleanup(btnScript48)

        ' Control number n is paired with array index n-1, and the guard gParNameSiz > n-1 keeps
        ' every read in range. With gParNameSiz = 3, rows 01 to 03 take indexes 0 to 2 and rows 04
        ' to 24 stay as cleaned. Name, value and note are read at the same index, so gParVal and
        ' gParNote need at least gParNameSiz entries as well. A count above 24 raises no error;
        ' entries from index 24 onward are simply not shown.
        If gParNameSiz > 0 Then ltlSetvalue(labPar01, tbParVal01, labNote01, gParName(0), gParVal(0), gParNote(0))
        If gParNameSiz > 1 Then ltlSetvalue(labPar02, tbParVal02, labNote02, gParName(1), gParVal(1), gParNote(1))
        If gParNameSiz > 2 Then ltlSetvalue(labPar03, tbParVal03, labNote03, gParName(2), gParVal(2), gParNote(2))
        If gParNameSiz > 3 Then ltlSetvalue(labPar04, tbParVal04, labNote04, gParName(3), gParVal(3), gParNote(3))
        If gParNameSiz > 4 Then ltlSetvalue(labPar05, tbParVal05, labNote05, gParName(4), gParVal(4), gParNote(4))
        If gParNameSiz > 5 Then ltlSetvalue(labPar06, tbParVal06, labNote06, gParName(5), gParVal(5), gParNote(5))
        If gParNameSiz > 6 Then ltlSetvalue(labPar07, tbParVal07, labNote07, gParName(6), gParVal(6), gParNote(6))
        If gParNameSiz > 7 Then ltlSetvalue(labPar08, tbParVal08, labNote08, gParName(7), gParVal(7), gParNote(7))
        If gParNameSiz > 8 Then ltlSetvalue(labPar09, tbParVal09, labNote09, gParName(8), gParVal(8), gParNote(8))
        If gParNameSiz > 9 Then ltlSetvalue(labPar10, tbParVal10, labNote10, gParName(9), gParVal(9), gParNote(9))
        If gParNameSiz > 10 Then ltlSetvalue(labPar11, tbParVal11, labNote11, gParName(10), gParVal(10), gParNote(10))
        If gParNameSiz > 11 Then ltlSetvalue(labPar12, tbParVal12, labNote12, gParName(11), gParVal(11), gParNote(11))
        If gParNameSiz > 12 Then ltlSetvalue(labPar13, tbParVal13, labNote13, gParName(12), gParVal(12), gParNote(12))
        If gParNameSiz > 13 Then ltlSetvalue(labPar14, tbParVal14, labNote14, gParName(13), gParVal(13), gParNote(13))
        If gParNameSiz > 14 Then ltlSetvalue(labPar15, tbParVal15, labNote15, gParName(14), gParVal(14), gParNote(14))
        If gParNameSiz > 15 Then ltlSetvalue(labPar16, tbParVal16, labNote16, gParName(15), gParVal(15), gParNote(15))
        If gParNameSiz > 16 Then ltlSetvalue(labPar17, tbParVal17, labNote17, gParName(16), gParVal(16), gParNote(16))
        If gParNameSiz > 17 Then ltlSetvalue(labPar18, tbParVal18, labNote18, gParName(17), gParVal(17), gParNote(17))
        If gParNameSiz > 18 Then ltlSetvalue(labPar19, tbParVal19, labNote19, gParName(18), gParVal(18), gParNote(18))
        If gParNameSiz > 19 Then ltlSetvalue(labPar20, tbParVal20, labNote20, gParName(19), gParVal(19), gParNote(19))
        If gParNameSiz > 20 Then ltlSetvalue(labPar21, tbParVal21, labNote21, gParName(20), gParVal(20), gParNote(20))
        If gParNameSiz > 21 Then ltlSetvalue(labPar22, tbParVal22, labNote22, gParName(21), gParVal(21), gParNote(21))
        If gParNameSiz > 22 Then ltlSetvalue(labPar23, tbParVal23, labNote23, gParName(22), gParVal(22), gParNote(22))
        If gParNameSiz > 23 Then ltlSetvalue(labPar24, tbParVal24, labNote24, gParName(23), gParVal(23), gParNote(23))

        ' Uses the same pattern for buttons: index i goes to button i+1, but only while i is below
        ' gUserScriptNameSiz. For example, gUserScriptNameSiz = 5 fills btnScript01 to btnScript05
        ' from gUserScriptName(0) to gUserScriptName(4). Whatever btnSetvalue leaves in a button's
        ' Text is what that button's click handler later passes to run_script.
        If gUserScriptNameSiz > 0 Then btnSetvalue(btnScript01, gUserScriptName(0))
        If gUserScriptNameSiz > 1 Then btnSetvalue(btnScript02, gUserScriptName(1))
        If gUserScriptNameSiz > 2 Then btnSetvalue(btnScript03, gUserScriptName(2))
        If gUserScriptNameSiz > 3 Then btnSetvalue(btnScript04, gUserScriptName(3))
        If gUserScriptNameSiz > 4 Then btnSetvalue(btnScript05, gUserScriptName(4))
        If gUserScriptNameSiz > 5 Then btnSetvalue(btnScript06, gUserScriptName(5))
        If gUserScriptNameSiz > 6 Then btnSetvalue(btnScript07, gUserScriptName(6))
        If gUserScriptNameSiz > 7 Then btnSetvalue(btnScript08, gUserScriptName(7))
        If gUserScriptNameSiz > 8 Then btnSetvalue(btnScript09, gUserScriptName(8))
        If gUserScriptNameSiz > 9 Then btnSetvalue(btnScript10, gUserScriptName(9))
        If gUserScriptNameSiz > 10 Then btnSetvalue(btnScript11, gUserScriptName(10))
        If gUserScriptNameSiz > 11 Then btnSetvalue(btnScript12, gUserScriptName(11))
        If gUserScriptNameSiz > 12 Then btnSetvalue(btnScript13, gUserScriptName(12))
        If gUserScriptNameSiz > 13 Then btnSetvalue(btnScript14, gUserScriptName(13))
        If gUserScriptNameSiz > 14 Then btnSetvalue(btnScript15, gUserScriptName(14))
        If gUserScriptNameSiz > 15 Then btnSetvalue(btnScript16, gUserScriptName(15))
        If gUserScriptNameSiz > 16 Then btnSetvalue(btnScript17, gUserScriptName(16))
        If gUserScriptNameSiz > 17 Then btnSetvalue(btnScript18, gUserScriptName(17))
        If gUserScriptNameSiz > 18 Then btnSetvalue(btnScript19, gUserScriptName(18))
        If gUserScriptNameSiz > 19 Then btnSetvalue(btnScript20, gUserScriptName(19))
        If gUserScriptNameSiz > 20 Then btnSetvalue(btnScript21, gUserScriptName(20))
        If gUserScriptNameSiz > 21 Then btnSetvalue(btnScript22, gUserScriptName(21))
        If gUserScriptNameSiz > 22 Then btnSetvalue(btnScript23, gUserScriptName(22))
        If gUserScriptNameSiz > 23 Then btnSetvalue(btnScript24, gUserScriptName(23))
        If gUserScriptNameSiz > 24 Then btnSetvalue(btnScript25, gUserScriptName(24))
        If gUserScriptNameSiz > 25 Then btnSetvalue(btnScript26, gUserScriptName(25))
        If gUserScriptNameSiz > 26 Then btnSetvalue(btnScript27, gUserScriptName(26))
        If gUserScriptNameSiz > 27 Then btnSetvalue(btnScript28, gUserScriptName(27))
        If gUserScriptNameSiz > 28 Then btnSetvalue(btnScript29, gUserScriptName(28))
        If gUserScriptNameSiz > 29 Then btnSetvalue(btnScript30, gUserScriptName(29))

        ' This second group covers buttons 31 to 48 from indexes 30 to 47. Index 47 is the highest
        ' script name this panel can display.
        If gUserScriptNameSiz > 30 Then btnSetvalue(btnScript31, gUserScriptName(30))
        If gUserScriptNameSiz > 31 Then btnSetvalue(btnScript32, gUserScriptName(31))
        If gUserScriptNameSiz > 32 Then btnSetvalue(btnScript33, gUserScriptName(32))
        If gUserScriptNameSiz > 33 Then btnSetvalue(btnScript34, gUserScriptName(33))
        If gUserScriptNameSiz > 34 Then btnSetvalue(btnScript35, gUserScriptName(34))
        If gUserScriptNameSiz > 35 Then btnSetvalue(btnScript36, gUserScriptName(35))
        If gUserScriptNameSiz > 36 Then btnSetvalue(btnScript37, gUserScriptName(36))
        If gUserScriptNameSiz > 37 Then btnSetvalue(btnScript38, gUserScriptName(37))
        If gUserScriptNameSiz > 38 Then btnSetvalue(btnScript39, gUserScriptName(38))
        If gUserScriptNameSiz > 39 Then btnSetvalue(btnScript40, gUserScriptName(39))
        If gUserScriptNameSiz > 40 Then btnSetvalue(btnScript41, gUserScriptName(40))
        If gUserScriptNameSiz > 41 Then btnSetvalue(btnScript42, gUserScriptName(41))
        If gUserScriptNameSiz > 42 Then btnSetvalue(btnScript43, gUserScriptName(42))
        If gUserScriptNameSiz > 43 Then btnSetvalue(btnScript44, gUserScriptName(43))
        If gUserScriptNameSiz > 44 Then btnSetvalue(btnScript45, gUserScriptName(44))
        If gUserScriptNameSiz > 45 Then btnSetvalue(btnScript46, gUserScriptName(45))
        If gUserScriptNameSiz > 46 Then btnSetvalue(btnScript47, gUserScriptName(46))
        If gUserScriptNameSiz > 47 Then btnSetvalue(btnScript48, gUserScriptName(47))
    End Sub


    ''' <summary>
    ''' The order of steps matters: rebuild the paths, refresh options, clear gCSCreated, reread the
    ''' original file, copy the edited values, then save and reload.
    ''' </summary>
    Private Sub btnReload_Click(sender As System.Object, e As System.EventArgs) Handles btnReload.Click
        ' Builds the quoted, forward-slash form of the history dump path. Replace is applied both
        ' to bwdpath and to the literal folder text, so the whole path uses "/". No separator is
        ' added after bwdpath, so it must already end with a backslash. With bwdpath = C:\run\ and
        ' gSessionID = S1, this gives "C:/run/communication/history/S1_inputFile.dmp" including
        ' the quote characters from Chr(34).
        gDMPFileName1 = Chr(34) & bwdpath.Replace("\", "/") & "communication\history\".Replace("\", "/") & gSessionID & "_inputFile.dmp" & Chr(34)
        ' Builds the same location in native form, with backslashes and no quotes. With the
        ' example above it is C:\run\communication\history\S1_inputFile.dmp. Both names come from
        ' the same bwdpath and gSessionID, so they point at one file.
        gDMPFileName2 = bwdpath & "communication\history\" & gSessionID & "_inputFile.dmp"

        ' Refreshes options and clears gCSCreated before the reread, so ReadFEDmpFile and every
        ' later step of this reload see the flag as False.
        runOptionRefresh()
        gCSCreated = False
        ' The text box values are copied after this read. For indexes below gParNameSiz, the boxes
        ' on screen, not the file, therefore decide what gParVal holds when the save step runs.
        ReadFEDmpFile(gOriginalFilename, True, False)

        ' Turns a decimal comma into a period, so "2,5" becomes "2.5" and "3.0" passes through
        ' unchanged. Each guard reads gParNameSiz as it stands after ReadFEDmpFile. Indexes from
        ' 24 upward have no text box and keep whatever value they already had.
        If gParNameSiz > 0 Then gParVal(0) = tbParVal01.Text.Replace(",", ".")
        If gParNameSiz > 1 Then gParVal(1) = tbParVal02.Text.Replace(",", ".")
        If gParNameSiz > 2 Then gParVal(2) = tbParVal03.Text.Replace(",", ".")
        If gParNameSiz > 3 Then gParVal(3) = tbParVal04.Text.Replace(",", ".")
        If gParNameSiz > 4 Then gParVal(4) = tbParVal05.Text.Replace(",", ".")
        If gParNameSiz > 5 Then gParVal(5) = tbParVal06.Text.Replace(",", ".")
        If gParNameSiz > 6 Then gParVal(6) = tbParVal07.Text.Replace(",", ".")
        If gParNameSiz > 7 Then gParVal(7) = tbParVal08.Text.Replace(",", ".")
        If gParNameSiz > 8 Then gParVal(8) = tbParVal09.Text.Replace(",", ".")
        If gParNameSiz > 9 Then gParVal(9) = tbParVal10.Text.Replace(",", ".")
        If gParNameSiz > 10 Then gParVal(10) = tbParVal11.Text.Replace(",", ".")
        If gParNameSiz > 11 Then gParVal(11) = tbParVal12.Text.Replace(",", ".")
        If gParNameSiz > 12 Then gParVal(12) = tbParVal13.Text.Replace(",", ".")
        If gParNameSiz > 13 Then gParVal(13) = tbParVal14.Text.Replace(",", ".")
        If gParNameSiz > 14 Then gParVal(14) = tbParVal15.Text.Replace(",", ".")
        If gParNameSiz > 15 Then gParVal(15) = tbParVal16.Text.Replace(",", ".")
        If gParNameSiz > 16 Then gParVal(16) = tbParVal17.Text.Replace(",", ".")
        If gParNameSiz > 17 Then gParVal(17) = tbParVal18.Text.Replace(",", ".")
        If gParNameSiz > 18 Then gParVal(18) = tbParVal19.Text.Replace(",", ".")
        If gParNameSiz > 19 Then gParVal(19) = tbParVal20.Text.Replace(",", ".")
        If gParNameSiz > 20 Then gParVal(20) = tbParVal21.Text.Replace(",", ".")
        If gParNameSiz > 21 Then gParVal(21) = tbParVal22.Text.Replace(",", ".")
        If gParNameSiz > 22 Then gParVal(22) = tbParVal23.Text.Replace(",", ".")
        If gParNameSiz > 23 Then gParVal(23) = tbParVal24.Text.Replace(",", ".")

        ' Runs only after all 24 guarded copies, so it sees every edited value that has a matching
        ' row.
        feDmpFileSaveReload(True)
    End Sub

    ''' <summary>
    ''' Shared by all 48 button handlers. The script text comes from the clicked button's caption,
    ''' not from gUserScriptName directly.
    ''' </summary>
    Private Sub run_script(ByVal script As String)
        ' The reset comes before the command on every run, including repeated clicks of the same
        ' button.
        Total_Energy_Reset()
        ' The caption is passed through unchanged, with no trimming or check before it reaches
        ' ProcessCommand.
        ProcessCommand(script)
    End Sub

    ''' <summary>
    ''' Passes 0 and gControlPanelID to show_help, along with the click's own sender and event
    ''' arguments.
    ''' </summary>
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        ' The same help call is made no matter which parameters or scripts are currently loaded.
        show_help(0, gControlPanelID, sender, e)
    End Sub

    ''' <summary>
    ''' Each handler reads its button's Text when the click happens. A caption set by tbIntlz after
    ''' startup is therefore the command run, and changing a caption changes the command without
    ''' touching the handler.
    ''' </summary>
    Private Sub btnScript01_Click(sender As System.Object, e As System.EventArgs) Handles btnScript01.Click
        run_script(btnScript01.Text)
    End Sub

    Private Sub btnScript02_Click(sender As System.Object, e As System.EventArgs) Handles btnScript02.Click
        run_script(btnScript02.Text)
    End Sub

    Private Sub btnScript03_Click(sender As System.Object, e As System.EventArgs) Handles btnScript03.Click
        run_script(btnScript03.Text)
    End Sub

    Private Sub btnScript04_Click(sender As System.Object, e As System.EventArgs) Handles btnScript04.Click
        run_script(btnScript04.Text)
    End Sub

    Private Sub btnScript05_Click(sender As System.Object, e As System.EventArgs) Handles btnScript05.Click
        run_script(btnScript05.Text)
    End Sub

    Private Sub btnScript06_Click(sender As System.Object, e As System.EventArgs) Handles btnScript06.Click
        run_script(btnScript06.Text)
    End Sub

    Private Sub btnScript07_Click(sender As System.Object, e As System.EventArgs) Handles btnScript07.Click
        run_script(btnScript07.Text)
    End Sub

    Private Sub btnScript08_Click(sender As System.Object, e As System.EventArgs) Handles btnScript08.Click
        run_script(btnScript08.Text)
    End Sub

    Private Sub btnScript09_Click(sender As System.Object, e As System.EventArgs) Handles btnScript09.Click
        run_script(btnScript09.Text)
    End Sub

    Private Sub btnScript10_Click(sender As System.Object, e As System.EventArgs) Handles btnScript10.Click
        run_script(btnScript10.Text)
    End Sub

    Private Sub btnScript11_Click(sender As System.Object, e As System.EventArgs) Handles btnScript11.Click
        run_script(btnScript11.Text)
    End Sub

    Private Sub btnScript12_Click(sender As System.Object, e As System.EventArgs) Handles btnScript12.Click
        run_script(btnScript12.Text)
    End Sub

    ''' <summary>
    ''' Handlers 13 to 24 follow the same one-line pattern. Each refers only to its own button, so
    ''' renaming a button control means updating both the Handles clause and the Text reference.
    ''' </summary>
    Private Sub btnScript13_Click(sender As System.Object, e As System.EventArgs) Handles btnScript13.Click
        run_script(btnScript13.Text)
    End Sub

    Private Sub btnScript14_Click(sender As System.Object, e As System.EventArgs) Handles btnScript14.Click
        run_script(btnScript14.Text)
    End Sub

    Private Sub btnScript15_Click(sender As System.Object, e As System.EventArgs) Handles btnScript15.Click
        run_script(btnScript15.Text)
    End Sub

    Private Sub btnScript16_Click(sender As System.Object, e As System.EventArgs) Handles btnScript16.Click
        run_script(btnScript16.Text)
    End Sub

    Private Sub btnScript17_Click(sender As System.Object, e As System.EventArgs) Handles btnScript17.Click
        run_script(btnScript17.Text)
    End Sub

    Private Sub btnScript18_Click(sender As System.Object, e As System.EventArgs) Handles btnScript18.Click
        run_script(btnScript18.Text)
    End Sub

    Private Sub btnScript19_Click(sender As System.Object, e As System.EventArgs) Handles btnScript19.Click
        run_script(btnScript19.Text)
    End Sub

    Private Sub btnScript20_Click(sender As System.Object, e As System.EventArgs) Handles btnScript20.Click
        run_script(btnScript20.Text)
    End Sub

    Private Sub btnScript21_Click(sender As System.Object, e As System.EventArgs) Handles btnScript21.Click
        run_script(btnScript21.Text)
    End Sub

    Private Sub btnScript22_Click(sender As System.Object, e As System.EventArgs) Handles btnScript22.Click
        run_script(btnScript22.Text)
    End Sub

    Private Sub btnScript23_Click(sender As System.Object, e As System.EventArgs) Handles btnScript23.Click
        run_script(btnScript23.Text)
    End Sub

    Private Sub btnScript24_Click(sender As System.Object, e As System.EventArgs) Handles btnScript24.Click
        run_script(btnScript24.Text)
    End Sub

    ''' <summary>
    ''' This handler is wired whatever gUserScriptNameSiz holds. Whether a button with no script
    ''' name can be clicked depends on what btnCleanup did to it.
    ''' </summary>
    Private Sub btnScript25_Click(sender As System.Object, e As System.EventArgs) Handles btnScript25.Click
        run_script(btnScript25.Text)
    End Sub

    Private Sub btnScript26_Click(sender As System.Object, e As System.EventArgs) Handles btnScript26.Click
        run_script(btnScript26.Text)
    End Sub

    Private Sub btnScript27_Click(sender As System.Object, e As System.EventArgs) Handles btnScript27.Click
        run_script(btnScript27.Text)
    End Sub

    Private Sub btnScript28_Click(sender As System.Object, e As System.EventArgs) Handles btnScript28.Click
        run_script(btnScript28.Text)
    End Sub

    Private Sub btnScript29_Click(sender As System.Object, e As System.EventArgs) Handles btnScript29.Click
        run_script(btnScript29.Text)
    End Sub

    Private Sub btnScript30_Click(sender As System.Object, e As System.EventArgs) Handles btnScript30.Click
        run_script(btnScript30.Text)
    End Sub

    Private Sub btnScript31_Click(sender As System.Object, e As System.EventArgs) Handles btnScript31.Click
        run_script(btnScript31.Text)
    End Sub

    Private Sub btnScript32_Click(sender As System.Object, e As System.EventArgs) Handles btnScript32.Click
        run_script(btnScript32.Text)
    End Sub

    Private Sub btnScript33_Click(sender As System.Object, e As System.EventArgs) Handles btnScript33.Click
        run_script(btnScript33.Text)
    End Sub

    Private Sub btnScript34_Click(sender As System.Object, e As System.EventArgs) Handles btnScript34.Click
        run_script(btnScript34.Text)
    End Sub

    Private Sub btnScript35_Click(sender As System.Object, e As System.EventArgs) Handles btnScript35.Click
        run_script(btnScript35.Text)
    End Sub

    Private Sub btnScript36_Click(sender As System.Object, e As System.EventArgs) Handles btnScript36.Click
        run_script(btnScript36.Text)
    End Sub

    ''' <summary>
    ''' Handlers 37 to 47 repeat the pattern for the second button group that tbIntlz fills from
    ''' indexes 36 to 46.
    ''' </summary>
    Private Sub btnScript37_Click(sender As System.Object, e As System.EventArgs) Handles btnScript37.Click
        run_script(btnScript37.Text)
    End Sub

    Private Sub btnScript38_Click(sender As System.Object, e As System.EventArgs) Handles btnScript38.Click
        run_script(btnScript38.Text)
    End Sub

    Private Sub btnScript39_Click(sender As System.Object, e As System.EventArgs) Handles btnScript39.Click
        run_script(btnScript39.Text)
    End Sub

    Private Sub btnScript40_Click(sender As System.Object, e As System.EventArgs) Handles btnScript40.Click
        run_script(btnScript40.Text)
    End Sub

    Private Sub btnScript41_Click(sender As System.Object, e As System.EventArgs) Handles btnScript41.Click
        run_script(btnScript41.Text)
    End Sub

    Private Sub btnScript42_Click(sender As System.Object, e As System.EventArgs) Handles btnScript42.Click
        run_script(btnScript42.Text)
    End Sub

    Private Sub btnScript43_Click(sender As System.Object, e As System.EventArgs) Handles btnScript43.Click
        run_script(btnScript43.Text)
    End Sub

    Private Sub btnScript44_Click(sender As System.Object, e As System.EventArgs) Handles btnScript44.Click
        run_script(btnScript44.Text)
    End Sub

    Private Sub btnScript45_Click(sender As System.Object, e As System.EventArgs) Handles btnScript45.Click
        run_script(btnScript45.Text)
    End Sub

    Private Sub btnScript46_Click(sender As System.Object, e As System.EventArgs) Handles btnScript46.Click
        run_script(btnScript46.Text)
    End Sub

    Private Sub btnScript47_Click(sender As System.Object, e As System.EventArgs) Handles btnScript47.Click
        run_script(btnScript47.Text)
    End Sub

    ''' <summary>
    ''' The last handler serves button 48, which shows gUserScriptName(47), the highest index
    ''' tbIntlz reads.
    ''' </summary>
    Private Sub btnScript48_Click(sender As System.Object, e As System.EventArgs) Handles btnScript48.Click
        run_script(btnScript48.Text)
    End Sub

End Class
