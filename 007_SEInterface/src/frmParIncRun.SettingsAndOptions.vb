' Restores the parameter-sweep form from a per-input history text file, keeps dependent controls
' enabled or disabled as options change, rebuilds a timestamped output folder name, and queues
' per-case commands for PNG saving. get_ParIncRun_settings reads the file strictly by position, so
' its read order must match the order in which the file's lines were written. selectParName writes
' the shared field s_folder_name, and each caller then copies it into txbFolderName, so the
' rebuild must come first. CreatePSFAnimation sends two commands at once and leaves the rest in
' gAnimationCommands.
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class frmParIncRun
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Every value comes from the next line, with no keys to resync on. A missing or misplaced line
  ''' shifts all later values onto the wrong controls. A line that cannot convert to a number
  ''' throws, and the catch reports it while the controls already set keep their new values.
  ''' </summary>
  Private Sub get_ParIncRun_settings()
    Dim fn As String
    Dim idx As Integer

    ' With no input file name there is no history file to look for, so the form keeps its current
    ' values and nothing is shown.
    If gOriginalFilename.Length = 0 Then Exit Sub

    ' Keeps only the file name, stripping "\" and "/" as the save does. With no separator,
    ' LastIndexOf gives -1, so nothing is removed.
    ' For example, "C:\runs\cube.fe" becomes "cube.fe" and then "cube.txt".
    fn = gOriginalFilename.Remove(0, gOriginalFilename.LastIndexOf("\") + 1)
    fn = fn.Remove(0, fn.LastIndexOf("/") + 1)
    ' A name with no dot keeps all its text, so "cube" becomes "cube.txt".
    idx = fn.LastIndexOf(".")
    fn = If(idx >= 0, fn.Remove(idx), fn) & ".txt"


    ' A missing history file is not an error; the form just keeps its defaults.
    If File.Exists(bwdpath & "communication\history\" & fn) Then
      Try
        ' Set before anything is read, so it stays True even when the read below fails.
        repeat = True
        Using sr As StreamReader = New StreamReader(bwdpath & "communication\history\" & fn)
          ' An empty file skips every assignment and goes to the Throw in the Else branch.
          If sr.Peek() >= 0 Then
            ' The line is converted implicitly to an Integer index, so text such as "1" selects
            ' the second tab.
            tcPSFtype.SelectedIndex = sr.ReadLine()
            ' Each of the 15 parameters takes three lines: name, value and a flag. The flag must
            ' match exactly, so for idx 3 only "UIF3 = True" checks the box and any other text
            ' clears it.
            For idx = 1 To 15
              customcontrols(idx).Name_.Text = sr.ReadLine()
              customcontrols(idx).Value.Text = sr.ReadLine()
              If sr.ReadLine() = "UIF" & idx.ToString & " = True" Then
                customcontrols(idx).UIF.Checked = True
              Else
                customcontrols(idx).UIF.Checked = False
              End If
            Next
            lbVariable.SelectedIndex = sr.ReadLine()
            lbControl.SelectedIndex = sr.ReadLine()
            For idx = 1 To 15
              ' On tab 1, the parameters picked as variable and control cannot be
              ' included in the folder name.
              If tcPSFtype.SelectedIndex = 1 AndAlso (RowOf(lbVariable) = idx Or RowOf(lbControl) = idx) Then
                customcontrols(idx).DisableUIFCheckbox = True
              Else
                customcontrols(idx).DisableUIFCheckbox = False
              End If
              customcontrols(idx).UpdateUIF()
            Next
            ' Warns when the variable and control lists select the same row, for example both at
            ' index 2.
            lbAlert.Visible = (lbVariable.SelectedIndex = lbControl.SelectedIndex)

            ' Boolean lines count as checked only when they match the exact text; any other text,
            ' or a missing line at the end of the file, unchecks the box.
            If sr.ReadLine() = "AllowNegativeControl = 1" Then
              cbControlParNegLegal.Checked = True
            Else
              cbControlParNegLegal.Checked = False
            End If

            If sr.ReadLine() = "SScript = 1" Then
              cbSpecialScriptFile.Checked = True
            Else
              cbSpecialScriptFile.Checked = False
            End If
            txbSpecialScriptFile.Text = sr.ReadLine

            ' This flag is inverted: a stored 0 checks the box.
            If sr.ReadLine() = "IniFileUpdateNo = 0" Then
              cbIniFileUpdate.Checked = True
            Else
              cbIniFileUpdate.Checked = False
            End If

            ' Assigning a NumericUpDown a value outside its Minimum to Maximum range throws, and
            ' the catch below reports it.
            nudTEGUF.Value = CInt(sr.ReadLine())

            If sr.ReadLine() = "CID = 1" Then
              cbRestart.Checked = True
            Else
              cbRestart.Checked = False
            End If
            nudInterruptDelay.Value = CInt(sr.ReadLine())

            ' Nine geometric flags follow in fixed order: MaxX, MaxY, MaxZ, MinX, MinY, MinZ,
            ' DimX, DimY, DimZ.
            If sr.ReadLine() = "MaxX = 1" Then
              cbMaxX.Checked = True
            Else
              cbMaxX.Checked = False
            End If

            If sr.ReadLine() = "MaxY = 1" Then
              cbMaxY.Checked = True
            Else
              cbMaxY.Checked = False
            End If

            If sr.ReadLine() = "MaxZ = 1" Then
              cbMaxZ.Checked = True
            Else
              cbMaxZ.Checked = False
            End If

            If sr.ReadLine() = "MinX = 1" Then
              cbMinX.Checked = True
            Else
              cbMinX.Checked = False
            End If

            If sr.ReadLine() = "MinY = 1" Then
              cbMinY.Checked = True
            Else
              cbMinY.Checked = False
            End If

            If sr.ReadLine() = "MinZ = 1" Then
              cbMinZ.Checked = True
            Else
              cbMinZ.Checked = False
            End If

            If sr.ReadLine() = "DimX = 1" Then
              cbDimX.Checked = True
            Else
              cbDimX.Checked = False
            End If

            If sr.ReadLine() = "DimY = 1" Then
              cbDimY.Checked = True
            Else
              cbDimY.Checked = False
            End If

            If sr.ReadLine() = "DimZ = 1" Then
              cbDimZ.Checked = True
            Else
              cbDimZ.Checked = False
            End If

            If sr.ReadLine() = "totalEnergy = 1" Then
              cbTotalEnergy.Checked = True
            Else
              cbTotalEnergy.Checked = False
            End If

            If sr.ReadLine() = "pressure = 1" Then
              cbPressure.Checked = True
            Else
              cbPressure.Checked = False
            End If

            If sr.ReadLine() = "volconst = 1" Then
              cbVolConst.Checked = True
            Else
              cbVolConst.Checked = False
            End If

            If sr.ReadLine() = "wallArea = 1" Then
              cbWallArea.Checked = True
            Else
              cbWallArea.Checked = False
            End If

            If sr.ReadLine() = "freeSurfaceArea = 1" Then
              cbFreeSurfaceArea.Checked = True
            Else
              cbFreeSurfaceArea.Checked = False
            End If

            ' Each equation takes two lines, a flag and then its text. The text is restored even
            ' when the flag is off.
            If sr.ReadLine() = "Equation1 = 1" Then
              cbEquation1.Checked = True
            Else
              cbEquation1.Checked = False
            End If
            tbEquation1.Text = sr.ReadLine

            If sr.ReadLine() = "Equation2 = 1" Then
              cbEquation2.Checked = True
            Else
              cbEquation2.Checked = False
            End If
            tbEquation2.Text = sr.ReadLine

            If sr.ReadLine() = "Equation3 = 1" Then
              cbEquation3.Checked = True
            Else
              cbEquation3.Checked = False
            End If
            tbEquation3.Text = sr.ReadLine

            ' The fifteen quantities use the same two-line pattern, flag then text, in order from
            ' 1 to 15.
            If sr.ReadLine() = "Quant1 = 1" Then
              cbQuant1.Checked = True
            Else
              cbQuant1.Checked = False
            End If
            tbQuant1.Text = sr.ReadLine

            If sr.ReadLine() = "Quant2 = 1" Then
              cbQuant2.Checked = True
            Else
              cbQuant2.Checked = False
            End If
            tbQuant2.Text = sr.ReadLine

            If sr.ReadLine() = "Quant3 = 1" Then
              cbQuant3.Checked = True
            Else
              cbQuant3.Checked = False
            End If
            tbQuant3.Text = sr.ReadLine

            If sr.ReadLine() = "Quant4 = 1" Then
              cbQuant4.Checked = True
            Else
              cbQuant4.Checked = False
            End If
            tbQuant4.Text = sr.ReadLine

            If sr.ReadLine() = "Quant5 = 1" Then
              cbQuant5.Checked = True
            Else
              cbQuant5.Checked = False
            End If
            tbQuant5.Text = sr.ReadLine

            If sr.ReadLine() = "Quant6 = 1" Then
              cbQuant6.Checked = True
            Else
              cbQuant6.Checked = False
            End If
            tbQuant6.Text = sr.ReadLine

            If sr.ReadLine() = "Quant7 = 1" Then
              cbQuant7.Checked = True
            Else
              cbQuant7.Checked = False
            End If
            tbQuant7.Text = sr.ReadLine

            If sr.ReadLine() = "Quant8 = 1" Then
              cbQuant8.Checked = True
            Else
              cbQuant8.Checked = False
            End If
            tbQuant8.Text = sr.ReadLine

            If sr.ReadLine() = "Quant9 = 1" Then
              cbQuant9.Checked = True
            Else
              cbQuant9.Checked = False
            End If
            tbQuant9.Text = sr.ReadLine

            If sr.ReadLine() = "Quant10 = 1" Then
              cbQuant10.Checked = True
            Else
              cbQuant10.Checked = False
            End If
            tbQuant10.Text = sr.ReadLine

            If sr.ReadLine() = "Quant11 = 1" Then
              cbQuant11.Checked = True
            Else
              cbQuant11.Checked = False
            End If
            tbQuant11.Text = sr.ReadLine

            If sr.ReadLine() = "Quant12 = 1" Then
              cbQuant12.Checked = True
            Else
              cbQuant12.Checked = False
            End If
            tbQuant12.Text = sr.ReadLine

            If sr.ReadLine() = "Quant13 = 1" Then
              cbQuant13.Checked = True
            Else
              cbQuant13.Checked = False
            End If
            tbQuant13.Text = sr.ReadLine

            If sr.ReadLine() = "Quant14 = 1" Then
              cbQuant14.Checked = True
            Else
              cbQuant14.Checked = False
            End If
            tbQuant14.Text = sr.ReadLine

            If sr.ReadLine() = "Quant15 = 1" Then
              cbQuant15.Checked = True
            Else
              cbQuant15.Checked = False
            End If
            tbQuant15.Text = sr.ReadLine

            ' Setting this text raises txbFolderPrefix_TextChanged when it changes, which strips
            ' disallowed characters and disables btnSweepRun.
            txbFolderPrefix.Text = sr.ReadLine
            txbUserInfo.Text = sr.ReadLine


            If sr.ReadLine() = "DumpAll = 1" Then
              cbDumpAll.Checked = True
            Else
              cbDumpAll.Checked = False
            End If

            If sr.ReadLine() = "GeneralOutput = 1" Then
              cbGeneralOutput.Checked = True
            Else
              cbGeneralOutput.Checked = False
            End If

            ' Unlike the earlier flags, these keys carry the control name, such as "cbPNGSaving =
            ' 1".
            If sr.ReadLine() = "cbPNGSaving = 1" Then
              cbPNGSaving.Checked = True
            Else
              cbPNGSaving.Checked = False
            End If

            ' The three case-selection lines are read independently, and a line other than "= 1"
            ' only sets that button's Checked to False.
            If sr.ReadLine() = "rbAllCases = 1" Then
              rbAllCases.Checked = True
            Else
              rbAllCases.Checked = False
            End If

            If sr.ReadLine() = "rbAllButUnstableCases = 1" Then
              rbAllButUnstableCases.Checked = True
            Else
              rbAllButUnstableCases.Checked = False
            End If

            If sr.ReadLine() = "rbCriticalCases = 1" Then
              rbCriticalCases.Checked = True
            Else
              rbCriticalCases.Checked = False
            End If

            nudFPS.Value = CInt(sr.ReadLine())

            If sr.ReadLine() = "cbApplyNewView = 1" Then
              cbApplyNewView.Checked = True
            Else
              cbApplyNewView.Checked = False
            End If

            If sr.ReadLine() = "cbScript = 1" Then
              cbScript.Checked = True
            Else
              cbScript.Checked = False
            End If
            tbScriptFile.Text = sr.ReadLine

            If sr.ReadLine() = "cbTransView = 1" Then
              cbTransView.Checked = True
            Else
              cbTransView.Checked = False
            End If
            tbTransformExpr.Text = sr.ReadLine

            If sr.ReadLine() = "cbDisplayFilenames = 1" Then
              cbDisplayFilenames.Checked = True
            Else
              cbDisplayFilenames.Checked = False
            End If
            ' The folder name is rebuilt only after the tab, the list selections and the UIF boxes
            ' are restored, because it depends on all of them. It gets a fresh timestamp, not a
            ' saved one.
            selectParName()
            txbFolderName.Text = s_folder_name

          Else
            ' Reached only for a file with no content. The catch below then shows the message.
            Throw New Exception("Cannot read file " & bwdpath & "communication\history\" & fn)
          End If
        End Using
      Catch ex As Exception
        ' Every failure in the block ends here: an empty file, a bad number or an out-of-range
        ' value. Controls set before the failure keep their values.
        show_message(ex.ToString, "Parameter Sweep Function")
      End Try
    End If
  End Sub

  ''' <summary>
  ''' cb2 is enabled exactly when cb1 is unchecked.
  ''' </summary>
  Private Sub cbSelectState(ByVal cb1 As CheckBox, ByVal cb2 As CheckBox)
    If cb1.Checked Then
      cb2.Enabled = False
    Else
      cb2.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' All three dependents follow cb1 together: disabled while it is checked, enabled otherwise.
  ''' </summary>
  Private Sub cbSweepState(ByVal cb1 As CheckBox, ByVal cb2 As CheckBox, ByVal cb3 As CheckBox, ByVal cb4 As CheckBox)
    If cb1.Checked Then
      cb2.Enabled = False
      cb3.Enabled = False
      cb4.Enabled = False
    Else
      cb2.Enabled = True
      cb3.Enabled = True
      cb4.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' The fourteen dependents share one state, the opposite of cb1's checked state.
  ''' </summary>
  Private Sub cbControlState(ByVal cb1 As CheckBox, ByVal cb2 As CheckBox, ByVal cb3 As CheckBox, ByVal cb4 As CheckBox, ByVal cb5 As CheckBox, ByVal cb6 As CheckBox, ByVal cb7 As CheckBox, ByVal cb8 As CheckBox, ByVal cb9 As CheckBox, ByVal cb10 As CheckBox, ByVal cb11 As CheckBox, ByVal cb12 As CheckBox, ByVal cb13 As CheckBox, ByVal cb14 As CheckBox, ByVal cb15 As CheckBox)
    If cb1.Checked Then
      cb2.Enabled = False
      cb3.Enabled = False
      cb4.Enabled = False
      cb5.Enabled = False
      cb6.Enabled = False
      cb7.Enabled = False
      cb8.Enabled = False
      cb9.Enabled = False
      cb10.Enabled = False
      cb11.Enabled = False
      cb12.Enabled = False
      cb13.Enabled = False
      cb14.Enabled = False
      cb15.Enabled = False
    Else
      cb2.Enabled = True
      cb3.Enabled = True
      cb4.Enabled = True
      cb5.Enabled = True
      cb6.Enabled = True
      cb7.Enabled = True
      cb8.Enabled = True
      cb9.Enabled = True
      cb10.Enabled = True
      cb11.Enabled = True
      cb12.Enabled = True
      cb13.Enabled = True
      cb14.Enabled = True
      cb15.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' Rebuilds the folder name on each UIF toggle. The timestamp is taken again, so the name changes
  ''' even if the chosen parameters do not.
  ''' </summary>
  Private Sub UIFCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    selectParName()
    txbFolderName.Text = s_folder_name
  End Sub

  ''' <summary>
  ''' Builds the name as a timestamp plus "_name_value" for each qualifying row. A row counts when
  ''' its UIF box is checked and its value type is Constant. On tab 0 any such row counts; on other
  ''' tabs the rows chosen as variable and control are skipped. For example, a checked constant row
  ''' named "r" with value "0.5" appends "_r_0.5".
  ''' </summary>
  Private Sub selectParName()
    ' Local time in year-month-day_hour-minute-second form, so each call starts a new name.
    s_folder_name = Now.ToString("yyyyMMdd_HHmmss")
    Dim idx As Integer
    ' Both branches share one body; only the bound differs. At most the first 15 rows, or
    ' gParNameSiz rows when that is smaller, are scanned, and a value of zero or less leaves just
    ' the timestamp.
    If gParNameSiz > 15 Then
      For idx = 1 To 15
        If customcontrols(idx).UIF.Checked AndAlso _
            customcontrols(idx).ValueType = ValueTypes.Constant AndAlso _
        (tcPSFtype.SelectedIndex = 0 OrElse _
         (idx <> RowOf(lbControl) AndAlso _
          idx <> RowOf(lbVariable))) Then
          s_folder_name += "_" & customcontrols(idx).Name_.Text & "_" & customcontrols(idx).Value.Text
        End If
      Next
    Else
      For idx = 1 To gParNameSiz
        If customcontrols(idx).UIF.Checked AndAlso _
            customcontrols(idx).ValueType = ValueTypes.Constant AndAlso _
        (tcPSFtype.SelectedIndex = 0 OrElse _
         (idx <> RowOf(lbControl) AndAlso _
          idx <> RowOf(lbVariable))) Then
          s_folder_name += "_" & customcontrols(idx).Name_.Text & "_" & customcontrols(idx).Value.Text
        End If
      Next
    End If
  End Sub

  ''' <summary>
  ''' The file picker opens only on a user check while gfrmParIncRunInternalFlag is False.
  ''' Cancelling leaves the box checked with the old path, and unchecking does not clear the path.
  ''' </summary>
  Private Sub cbSpecialScriptFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecialScriptFile.CheckedChanged
    If Not gfrmParIncRunInternalFlag Then
      If cbSpecialScriptFile.Checked Then
        If ofdSpecialScriptFile.ShowDialog = Windows.Forms.DialogResult.OK Then
          txbSpecialScriptFile.Text = ofdSpecialScriptFile.FileName
        End If
      End If
    End If
  End Sub

  Private Sub txbFolderPrefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbFolderPrefix.TextChanged
    ' Allows only spaces, underscores, digits and ASCII letters.
    Dim rx As Regex = New Regex("[^ _0-9a-zA-Z]")
    If rx.IsMatch(txbFolderPrefix.Text) Then
      ' The caret moves back one place to cover a single typed character. Typing "ab#" with the
      ' caret at 3 leaves "ab" with the caret at 2. Setting Text again raises this handler a
      ' second time, but the cleaned text no longer matches, so it stops there.
      Dim i As Integer = txbFolderPrefix.SelectionStart - 1
      txbFolderPrefix.Text = rx.Replace(txbFolderPrefix.Text, "")
      txbFolderPrefix.SelectionStart = i
    End If
    ' Any prefix change disables the run button until something re-enables it, including changes
    ' made while loading.
    btnSweepRun.Enabled = False
  End Sub

  ''' <summary>
  ''' Rebuilds the folder name when a value field loses focus, so edited values reach txbFolderName.
  ''' </summary>
  Private Sub ValueLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    selectParName()
    txbFolderName.Text = s_folder_name
  End Sub

  ''' <summary>
  ''' Shared by tab, control list and variable list changes, so each of them reapplies the same
  ''' rules. On tab 1 the rows chosen as variable or control lose their UIF checkbox, and the group
  ''' caption depends on whether tab 0 is selected.
  ''' </summary>
  Private Sub lbControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcPSFtype.SelectedIndexChanged, lbControl.SelectedIndexChanged, lbVariable.SelectedIndexChanged
    Dim idx As Integer
    For idx = 1 To 15
      If tcPSFtype.SelectedIndex = 1 And (RowOf(lbVariable) = idx Or RowOf(lbControl) = idx) Then
        customcontrols(idx).DisableUIFCheckbox = True
      Else
        customcontrols(idx).DisableUIFCheckbox = False
      End If
      customcontrols(idx).UpdateUIF()
    Next
    If tcPSFtype.SelectedIndex = 0 Then
      GroupBox4.Text = "5. Mesh"
    Else
      GroupBox4.Text = "5. Geometric Limit/Symmetry"
    End If
    lbAlert.Visible = (lbVariable.SelectedIndex = lbControl.SelectedIndex)
  End Sub

  Private Sub btnUserDefPostProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserDefPostProcess.Click
    ' Opens the post-processing dialog modally, so this handler waits until it closes.
    gfrmUserDefPostProcess.ShowDialog()
    If gfrmUserDefPostProcess.myDialogResult = Windows.Forms.DialogResult.OK Then
    End If
  End Sub

  ''' <summary>
  ''' The nine constraint boxes pass fixed indices: XMax 1, YMax 2, ZMax 3, XMin 4, YMin 5, ZMin 6,
  ''' DX 7, DY 8, DZ 9.
  ''' </summary>
  Private Sub cbXMaxOnConstraint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbXMaxOnConstraint.CheckedChanged
    constraintListTextBoxControl(cbXMaxOnConstraint, tbXMaxOnConstraint, 1)
  End Sub

  Private Sub cbYMaxOnConstraint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbYMaxOnConstraint.CheckedChanged
    constraintListTextBoxControl(cbYMaxOnConstraint, tbYMaxOnConstraint, 2)
  End Sub

  Private Sub cbZMaxOnConstraint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbZMaxOnConstraint.CheckedChanged
    constraintListTextBoxControl(cbZMaxOnConstraint, tbZMaxOnConstraint, 3)
  End Sub

  Private Sub cbXMinOnConstraint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbXMinOnConstraint.CheckedChanged
    constraintListTextBoxControl(cbXMinOnConstraint, tbXMinOnConstraint, 4)
  End Sub

  Private Sub cbYMinOnConstraint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbYMinOnConstraint.CheckedChanged
    constraintListTextBoxControl(cbYMinOnConstraint, tbYMinOnConstraint, 5)
  End Sub

  Private Sub cbZMinOnConstraint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbZMinOnConstraint.CheckedChanged
    constraintListTextBoxControl(cbZMinOnConstraint, tbZMinOnConstraint, 6)
  End Sub

  Private Sub cbDXOnConstraint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDXOnConstraint.CheckedChanged
    constraintListTextBoxControl(cbDXOnConstraint, tbDXOnConstraint, 7)
  End Sub

  Private Sub cbDYOnConstraint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDYOnConstraint.CheckedChanged
    constraintListTextBoxControl(cbDYOnConstraint, tbDYOnConstraint, 8)
  End Sub

  Private Sub cbDZOnConstraint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDZOnConstraint.CheckedChanged
    constraintListTextBoxControl(cbDZOnConstraint, tbDZOnConstraint, 9)
  End Sub

  Private Sub cbUserDefScript_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbUserDefScript.CheckedChanged
    ' Checking the user-defined script disables the three convergence and mesh options. Both
    ' checking and unchecking enable the run button, and the global mirrors the box.
    btnBPFineConvSet.Enabled = Not cbUserDefScript.Checked
    cbLoadOldSettings.Enabled = Not cbUserDefScript.Checked
    cbRoughenMesh.Enabled = Not cbUserDefScript.Checked
    btnSweepRun.Enabled = True
    gPSFUserDefScript = cbUserDefScript.Checked
  End Sub

  ''' <summary>
  ''' On check, stores the index in gPSFConstraintListForPrintIdx before showing the list form
  ''' non-modally, so that form can see which box opened it. On uncheck, clears the paired text box.
  ''' </summary>
  Private Sub constraintListTextBoxControl(ByVal cb As CheckBox, ByRef tb As TextBox, ByVal idx As Integer)
    If cb.Checked Then
      gPSFConstraintListForPrintIdx = idx
      gfrmConstraintList.Show()
    Else
      tb.Clear()
    End If
  End Sub

  ''' <summary>
  ''' All nine PNG-related controls follow cbPNGSaving together, so options cannot be changed while
  ''' PNG saving is off.
  ''' </summary>
  Private Sub cbPNGSaving_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPNGSaving.CheckedChanged
    If cbPNGSaving.Checked Then
      cbApplyNewView.Enabled = True
      cbScript.Enabled = True
      cbTransView.Enabled = True
      tbScriptFile.Enabled = True
      tbTransformExpr.Enabled = True
      cbDisplayFilenames.Enabled = True
      CasesToUseGroup.Enabled = True
      nudFPS.Enabled = True
      lbFPS.Enabled = True
    Else
      cbApplyNewView.Enabled = False
      cbScript.Enabled = False
      cbTransView.Enabled = False
      tbScriptFile.Enabled = False
      tbTransformExpr.Enabled = False
      cbDisplayFilenames.Enabled = False
      CasesToUseGroup.Enabled = False
      nudFPS.Enabled = False
      lbFPS.Enabled = False
    End If
  End Sub

  Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
    show_help(0, gPSFID, sender, e)
  End Sub

  ''' <summary>
  ''' Clears the queue first, so an empty gCurrentPath leaves it empty. The chdir and quietload
  ''' commands go to the process at once; the per-case commands are only queued.
  ''' </summary>
  Sub CreatePSFAnimation() 'for PNG saving
    gAnimationCommands.Clear()
    If gCurrentPath = "" Then Exit Sub

    ' The path is quoted and its backslashes become forward slashes, so a path with spaces stays
    ' one argument.
    SendCommand("chdir """ & gCurrentPath.Replace("\", "/") & """", gSEProcess)
    SendCommand("quietload on", gSEProcess)


    Dim myName As String
    Dim idx As Integer
    ' Only .dmp files directly in gCurrentPath are scanned, not subfolders. With none, only the
    ' three closing commands are queued.
    For Each fl In My.Computer.FileSystem.GetFiles(gCurrentPath, FileIO.SearchOption.SearchTopLevelOnly, "*.dmp")

      ' Reads the radio button through gfrmParIncRun, while the other options come from this
      ' instance. Unless all cases are chosen, names ending "_unstable.dmp" are skipped, so the
      ' other two choices filter the same way here.
      If Not gfrmParIncRun.rbAllCases.Checked AndAlso fl.EndsWith("_unstable.dmp") Then
        Continue For
      End If

      ' Takes the file name without folder or extension, so "C:\out\a_1.dmp" gives "a_1".
      idx = fl.LastIndexOf("\"c)
      myName = fl.Substring(idx + 1)
      myName = myName.Remove(myName.LastIndexOf("."))
      ' Display stays off while the case loads and the view, script and transform apply, then is
      ' turned back on for that case.
      gAnimationCommands.Add("autodisplay off")
      gAnimationCommands.Add("load """ + fl.Replace("\", "/") + """")
      ' The saved view is read from the history folder using myViewName, with slashes converted
      ' like the other paths.
      gAnimationCommands.Add("read """ + (bwdpath & "communication\history\" + myViewName).Replace("\", "/") + """")
      If cbScript.Checked Then
        If tbScriptFile.Text <> "" Then
          gAnimationCommands.Add("read """ + tbScriptFile.Text.Replace("\", "/") + """")
        End If
      End If
      If cbTransView.Checked Then
        ' A checked box with empty text adds nothing, so transforms are not switched on without an
        ' expression.
        If tbTransformExpr.Text <> "" Then
          gAnimationCommands.Add("transform_expr """ + tbTransformExpr.Text + """")
          gAnimationCommands.Add("transforms on")
        End If
      End If
      gAnimationCommands.Add("autodisplay on")
      gAnimationCommands.Add("printf ""autodisplay_on\n""")

      If cbDisplayFilenames.Checked Then
        ' Puts the case name on the display so each saved image shows which file it came from.
        gAnimationCommands.Add("SEFITtemporarydisplayvariable:=DISPLAY_TEXT(0.003,0.979,0.026, """ + myName + """)")
      End If
      ' Printed markers carry the case name for the image about to be saved.
      gAnimationCommands.Add("printf ""Set png name=" + myName + "\n""")
      gAnimationCommands.Add("printf ""Saving png\n""")
    Next
    ' After all cases, quiet loading ends, an empty name marker clears the last name, and the
    ' CreatingPSFanimation text is printed.
    gAnimationCommands.Add("quietload off")
    gAnimationCommands.Add("printf ""Set png name=\n""")
    gAnimationCommands.Add("printf """ & CreatingPSFanimation & "\n""")

  End Sub

End Class
