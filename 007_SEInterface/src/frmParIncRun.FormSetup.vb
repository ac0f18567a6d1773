' Prepares the parameter-sweep form from the global parameter and quantity arrays, then writes the
' batch file for a run. On load, the fifteen custom parameter rows are bound to shared handlers
' once; if a new file is flagged and sm_state is 0, a fresh time-stamped batch file name is set
' and tbIntlz fills the rows, the variable and control lists, and the quantity boxes. The
' fine-convergence button validates the rows, creates the study folder under bwdpath work, and
' opens the setup dialogs whose results enable the sweep run button. parSorting then writes swept
' parameters to the batch file, BODY[1].TARGET first, and passes the rest to parameterValueChange
' while counting both kinds.
Imports System.IO


Partial Public Class frmParIncRun
    Inherits System.Windows.Forms.Form

    Public Sub frmParIncRun_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A Static local keeps its value across calls, so the handlers below are attached on the
        ' first call only; attaching them again would run each handler once per attachment.
        Static bool_once As Boolean = True
        If bool_once Then
            bool_once = False
            repeat = False
            repeathold = False

            ' Slots 1 to 15 are used and slot 0 is left empty; row i reads gParName and gParVal at
            ' index i - 1.
            customcontrols(1) = cc1 : customcontrols(2) = cc2 : customcontrols(3) = cc3 : customcontrols(4) = cc4
            customcontrols(5) = cc5 : customcontrols(6) = cc6 : customcontrols(7) = cc7 : customcontrols(8) = cc8
            customcontrols(9) = cc9 : customcontrols(10) = cc10 : customcontrols(11) = cc11 : customcontrols(12) = cc12
            customcontrols(13) = cc13 : customcontrols(14) = cc14 : customcontrols(15) = cc15

            For i As Integer = 1 To 15

                AddHandler customcontrols(i).UIF.CheckedChanged, AddressOf UIFCheckedChanged
                AddHandler customcontrols(i).Value.Leave, AddressOf ValueLeave 'use leave instead of textchanged because the screen is refreshing as soon as a letter is deleted.

            Next

        End If

        ' Rows are rebuilt only for a newly loaded file in sm_state 0; in sm_state 0 with no new
        ' file, repeat is set and the fields stay as they are, and any other sm_state changes
        ' nothing here.
        If gNewFileLoaded And sm_state = 0 Then
            ' The format has no colons or spaces, so it can sit in a file name, and each rebuild
            ' in a different second gets its own batch file.
            s_time_stamp = Now.ToString("yyyy-MM-dd_HH-mm-ss")
            txbBatchInputFileName = bwdpath & "communication\batchprocessing\" & s_time_stamp & ".txt"

            showinternalwarnings = False
            ' The run stays disabled until btnBPFineConvSet_Click enables it after a setup dialog
            ' that was not cancelled.
            btnSweepRun.Enabled = False

            tbIntlz()
            ' Old settings load after tbIntlz, so they overwrite the defaults it has just filled
            ' in.
            If cbLoadOldSettings.Enabled AndAlso cbLoadOldSettings.Checked Then
                get_ParIncRun_settings()
            End If

            ' Clearing the flag sends the next call with sm_state 0 to the repeat branch.
            gNewFileLoaded = False
        ElseIf Not gNewFileLoaded AndAlso sm_state = 0 Then
            repeat = True
        End If
    End Sub


    ''' <summary>
    ''' Row n1 is reset when it lies within the count n2 and hidden otherwise. For example, with n2
    ''' = 3, rows 1 to 3 are emptied and shown, and row 4 is hidden with its text kept. The first
    ''' two check boxes stay usable and the last two are shown but disabled.
    ''' </summary>
    Private Sub tbCleanUp1(ByVal txtBox1 As TextBox, ByVal txtBox2 As TextBox, ByVal chkBox1 As CheckBox, ByVal chkBox2 As CheckBox, ByVal chkBox3 As CheckBox, ByVal chkBox4 As CheckBox, ByVal n1 As Integer, ByVal n2 As Integer)

        If n1 <= n2 Then

            txtBox1.Visible = True
            txtBox1.Text = ""
            txtBox2.Visible = True
            txtBox2.Text = ""
            chkBox1.Visible = True
            chkBox1.Enabled = True
            chkBox1.Checked = False
            chkBox2.Visible = True
            chkBox2.Enabled = True
            chkBox2.Checked = False
            chkBox3.Visible = True
            chkBox3.Enabled = False
            chkBox3.Checked = False
            chkBox4.Visible = True
            chkBox4.Enabled = False
            chkBox4.Checked = False

        Else

            txtBox1.Visible = False
            txtBox2.Visible = False
            chkBox1.Visible = False
            chkBox2.Visible = False
            chkBox3.Visible = False
            chkBox4.Visible = False

        End If

    End Sub


    ''' <summary>
    ''' Same rule as tbCleanUp1 for one text box and one check box; tbIntlz calls it with n2 =
    ''' gQuantitySize.
    ''' </summary>
    Private Sub tbCleanUp2(ByVal txtBox As TextBox, ByVal chkBox As CheckBox, ByVal n1 As Integer, ByVal n2 As Integer)

        If n1 <= n2 Then

            txtBox.Visible = True
            txtBox.Text = ""
            chkBox.Visible = True
            chkBox.Enabled = True
            chkBox.Checked = False

        Else

            txtBox.Visible = False
            chkBox.Visible = False

        End If

    End Sub


    Private Sub textboxSetvalue(ByVal txtBox1 As TextBox, ByVal txtBox2 As TextBox, ByVal parName As String, ByVal parValue As String, ByVal chkBox As CheckBox)

        txtBox1.Text = parName
        ' Only the value is trimmed; the name goes in as given.
        txtBox2.Text = parValue.Trim
        chkBox.Checked = False

    End Sub


    ''' <summary>
    ''' With repeathold set, only rows that qualify are refreshed, and the lists, check states and
    ''' hidden rows are left alone. Otherwise every row and both lists are rebuilt from scratch.
    ''' </summary>
    Public Sub tbIntlz()

        Dim i As Integer
        If repeathold Then
            For i = 1 To 15
                ' AndAlso short-circuits, so gParVal(i - 1) is read only for rows within
                ' gParNameSiz that have a name. A row qualifies when the first non-blank character
                ' of its value is not a letter: a value of 0.5 is shown, and a value of abc is
                ' not.
                If i <= gParNameSiz AndAlso gParName(i - 1) <> "" AndAlso Not Char.IsLetter(gParVal(i - 1).Trim.ToCharArray(0, 1)(0)) Then
                    customcontrols(i).Visible = True
                    customcontrols(i).Name_.Text = gParName(i - 1)
                    customcontrols(i).Value.Text = gParVal(i - 1).Trim
                End If
            Next
        Else
            ' Lists hold only the qualifying names, in row order, so a list index equals a row
            ' number only when no earlier row was skipped.
            lbVariable.Items.Clear()
            lbControl.Items.Clear()
            For i = 1 To 15
                customcontrols(i).UIF.CheckState = CheckState.Unchecked


                If i <= gParNameSiz Then
                    If gParName(i - 1) <> "" AndAlso Not Char.IsLetter(gParVal(i - 1).Trim.ToCharArray(0, 1)(0)) Then

                        customcontrols(i).Visible = True
                        customcontrols(i).Name_.Text = gParName(i - 1)
                        customcontrols(i).Value.Text = gParVal(i - 1).Trim

                        lbVariable.Items.Add(gParName(i - 1))
                        lbControl.Items.Add(gParName(i - 1))

                        ' A later match replaces an earlier one, so the last name containing BOND
                        ' becomes the control selection.
                        If gParName(i - 1).ToUpper.Contains("BOND") Then
                            lbControl.SelectedIndex = lbControl.Items.Count - 1
                        End If
                        ' Either spelling makes the name the variable selection; the last match
                        ' wins here as well.
                        If gParName(i - 1).ToUpper.Contains("CONTACTANGLE") OrElse gParName(i - 1).ToUpper.Contains("CONTACT_ANGLE") Then
                            lbVariable.SelectedIndex = lbVariable.Items.Count - 1
                        End If
                    Else
                        customcontrols(i).Visible = False
                        customcontrols(i).Name_.Text = ""
                        customcontrols(i).Value.Text = ""
                    End If
                Else
                    customcontrols(i).Visible = False
                    customcontrols(i).Name_.Text = ""
                    customcontrols(i).Value.Text = ""
                End If

            Next
        End If

        ' With two or more listed parameters both lists get a selection, and the two are kept
        ' apart. For example, if the variable list sits on 0, the control list goes to 1. With one
        ' or none, the first tab is forced because tab 1 needs two different selections.
        If lbVariable.Items.Count > 1 Then
            If lbControl.SelectedIndex = -1 Then
                If lbVariable.SelectedIndex = 0 Then
                    lbControl.SelectedIndex = 1
                Else
                    lbControl.SelectedIndex = 0
                End If
            End If
            If lbVariable.SelectedIndex = -1 Then
                If lbControl.SelectedIndex = 0 Then
                    lbVariable.SelectedIndex = 1
                Else
                    lbVariable.SelectedIndex = 0
                End If
            End If
        Else
            gfrmParIncRun.tcPSFtype.SelectedIndex = 0
        End If


        ' Quantity rows are cleared or hidden first, and the names are filled in below. Rows in
        ' range are made visible again.
        tbCleanUp2(tbQuant1, cbQuant1, 1, gQuantitySize)
        ' Quantity rows beyond gQuantitySize are hidden, not emptied.
        tbCleanUp2(tbQuant2, cbQuant2, 2, gQuantitySize)
        tbCleanUp2(tbQuant3, cbQuant3, 3, gQuantitySize)
        tbCleanUp2(tbQuant4, cbQuant4, 4, gQuantitySize)
        tbCleanUp2(tbQuant5, cbQuant5, 5, gQuantitySize)
        tbCleanUp2(tbQuant6, cbQuant6, 6, gQuantitySize)
        tbCleanUp2(tbQuant7, cbQuant7, 7, gQuantitySize)
        tbCleanUp2(tbQuant8, cbQuant8, 8, gQuantitySize)
        tbCleanUp2(tbQuant9, cbQuant9, 9, gQuantitySize)
        tbCleanUp2(tbQuant10, cbQuant10, 10, gQuantitySize)
        tbCleanUp2(tbQuant11, cbQuant11, 11, gQuantitySize)
        tbCleanUp2(tbQuant12, cbQuant12, 12, gQuantitySize)
        tbCleanUp2(tbQuant13, cbQuant13, 13, gQuantitySize)
        tbCleanUp2(tbQuant14, cbQuant14, 14, gQuantitySize)
        tbCleanUp2(tbQuant15, cbQuant15, 15, gQuantitySize)


        ' Names are copied only for rows in range. For example, gQuantitySize = 3 fills tbQuant1
        ' to tbQuant3 from gQuantityName(0) to gQuantityName(2).
        If gQuantitySize > 0 Then : tbQuant1.Text = gQuantityName(0) : End If
        If gQuantitySize > 1 Then : tbQuant2.Text = gQuantityName(1) : End If
        If gQuantitySize > 2 Then : tbQuant3.Text = gQuantityName(2) : End If
        If gQuantitySize > 3 Then : tbQuant4.Text = gQuantityName(3) : End If
        If gQuantitySize > 4 Then : tbQuant5.Text = gQuantityName(4) : End If
        If gQuantitySize > 5 Then : tbQuant6.Text = gQuantityName(5) : End If
        If gQuantitySize > 6 Then : tbQuant7.Text = gQuantityName(6) : End If
        If gQuantitySize > 7 Then : tbQuant8.Text = gQuantityName(7) : End If
        If gQuantitySize > 8 Then : tbQuant9.Text = gQuantityName(8) : End If
        If gQuantitySize > 9 Then : tbQuant10.Text = gQuantityName(9) : End If
        If gQuantitySize > 10 Then : tbQuant11.Text = gQuantityName(10) : End If
        If gQuantitySize > 11 Then : tbQuant12.Text = gQuantityName(11) : End If
        If gQuantitySize > 12 Then : tbQuant13.Text = gQuantityName(12) : End If
        If gQuantitySize > 13 Then : tbQuant14.Text = gQuantityName(13) : End If
        If gQuantitySize > 14 Then : tbQuant15.Text = gQuantityName(14) : End If

        ' The folder name box is filled after selectParName, so it shows whatever s_folder_name
        ' holds at that point.
        selectParName()
        txbFolderName.Text = s_folder_name
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Hiding rather than closing keeps this instance and its fields for the next showing.
        myDialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub frmParIncRun_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing is cancelled and the form is hidden, so the instance is never disposed and its
        ' row bindings stay in place.
        e.Cancel = True
        Me.Hide()
    End Sub


    ''' <summary>
    ''' On tab 1 both lists need a selection and the two must differ. Every visible row must have a
    ''' value type other than Invalid. Hidden rows are not checked.
    ''' </summary>
    Private Function ValuesAreValid() As Boolean

        If tcPSFtype.SelectedIndex = 1 _
        AndAlso ((lbControl.SelectedIndex = -1 OrElse lbVariable.SelectedIndex = -1) _
                 OrElse lbControl.SelectedIndex = lbVariable.SelectedIndex) Then
            Return False
        End If

        For idx As Integer = 1 To 15
            If customcontrols(idx).Visible AndAlso customcontrols(idx).ValueType = ValueTypes.Invalid Then
                Return False
            End If
        Next

        Return True
    End Function


    Private Sub btnBPFineConvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBPFineConvSet.Click


        ' Validation comes first, so no folder is created and no dialog opens for invalid input.
        If Not ValuesAreValid() Then
            show_message("Invalid values detected in section '1. Parameters'", "Parameter Sweep Function")
            Exit Sub
        End If

        selectParName()
        txbFolderName.Text = s_folder_name

        ' True exactly when tab 1 is selected.
        gRoughMeshSettingIdx = (tcPSFtype.SelectedIndex = 1)
        ' The result is reset before the dialog, so one that closes without setting a result
        ' counts as cancelled.
        gfrmConvRunSetup_fine.myDialogResult = DialogResult.Cancel

        'Should only the 2nd part of the project folder name be changed until the settings have been applied
        'the 1og file in the transfer folder may suffer when SE is started a second time
        gParStudyFolderNameStart = txbFolderPrefix.Text
        ' The folder name joins the prefix box and the name box with no separator.
        gParStudyFolderNameEnd = txbFolderName.Text
        gParStudyFolderName = gParStudyFolderNameStart & gParStudyFolderNameEnd

        If Directory.Exists(bwdpath & "work\" & gParStudyFolderName & "\") = False Then
            Directory.CreateDirectory(bwdpath & "work\" & gParStudyFolderName & "\")
        End If

        ' Only tab 0 shows the PS setup dialog. The folder is set just before ShowDialog and
        ' cleared just after, so it applies to this call only.
        If tcPSFtype.SelectedIndex = 0 Then
            gfrmPSSetup.PSFdirectory = bwdpath & "work\" & gParStudyFolderName & "\"
            gfrmPSSetup.sesFileName = "PS_settings.ses"
            gfrmPSSetup.ShowDialog()
            gfrmPSSetup.PSFdirectory = ""
        End If

        gfrmConvRunSetup_fine.PSFdirectory = bwdpath & "work\" & gParStudyFolderName & "\"
        gfrmConvRunSetup_fine.ShowDialog()
        gfrmConvRunSetup_fine.PSFdirectory = ""

        ' On tab 1 only the fine dialog counts. On tab 0, either dialog not being cancelled is
        ' enough to enable the run.
        If gfrmConvRunSetup_fine.myDialogResult <> DialogResult.Cancel OrElse (tcPSFtype.SelectedIndex = 0 AndAlso gfrmPSSetup.myDialogResult <> DialogResult.Cancel) Then
            btnSweepRun.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Two passes over the rows place any swept BODY[1].TARGET at the start of the file, ahead of
    ''' the other swept parameters. Each swept parameter takes two lines, the name and then the
    ''' value text as typed.
    ''' </summary>
    Private Sub parSorting()

        For idx As Integer = 0 To 4
            ' The five machine slots and both counters are reset, so counts cover only this call.
            ParIncMachineLine(idx) = ""
            ParIncMachinevalues_count(idx) = 0
        Next
        ParIncMachines = ""
        gSwpParCnt = 0
        gFixedParCnt = 0

        ' File.Delete does not throw when the file is missing, so the first run and later runs
        ' both start from an empty file.
        File.Delete(txbBatchInputFileName)
        Using regeln_text As System.IO.StreamWriter = File.CreateText(txbBatchInputFileName)
            For idx As Integer = 1 To 15

                ' On tab 1, the row behind the variable list selection is never written as a swept
                ' parameter.
                If tcPSFtype.SelectedIndex = 1 AndAlso customcontrols(idx).Visible AndAlso idx <> RowOf(lbVariable) _
                AndAlso (customcontrols(idx).ValueType = ValueTypes.Iteration OrElse customcontrols(idx).ValueType = ValueTypes.List) Then
                    If customcontrols(idx).Name_.Text.ToUpper = "BODY[1].TARGET" Then
                        regeln_text.WriteLine(customcontrols(idx).Name_.Text)
                        regeln_text.WriteLine(customcontrols(idx).Value.Text)
                        gSwpParCnt += 1
                    End If
                ElseIf tcPSFtype.SelectedIndex <> 1 AndAlso customcontrols(idx).Visible _
                    AndAlso (customcontrols(idx).ValueType = ValueTypes.Iteration OrElse customcontrols(idx).ValueType = ValueTypes.List) Then
                    If customcontrols(idx).Name_.Text.ToUpper = "BODY[1].TARGET" Then
                        regeln_text.WriteLine(customcontrols(idx).Name_.Text)
                        regeln_text.WriteLine(customcontrols(idx).Value.Text)
                        gSwpParCnt += 1
                    End If
                End If
            Next
        End Using

        ' Appending keeps the BODY[1].TARGET lines written by the first pass.
        Using regeln_text As System.IO.StreamWriter = File.AppendText(txbBatchInputFileName)

            For idx As Integer = 1 To 15

                If tcPSFtype.SelectedIndex = 1 Then
                    'par inc run
                    If customcontrols(idx).Visible AndAlso idx <> RowOf(lbVariable) _
                    AndAlso (customcontrols(idx).ValueType = ValueTypes.Iteration OrElse customcontrols(idx).ValueType = ValueTypes.List) Then
                        If customcontrols(idx).Name_.Text.ToUpper <> "BODY[1].TARGET" Then
                            regeln_text.WriteLine(customcontrols(idx).Name_.Text)
                            regeln_text.WriteLine(customcontrols(idx).Value.Text)
                            ' Sweeping a parameter named exactly BOND clears gBondIncRunInitial.
                            If customcontrols(idx).Name_.Text.ToUpper = "BOND" Then
                                gBondIncRunInitial = False
                            End If
                            gSwpParCnt += 1
                        End If
                    Else
                        'par
                        If idx <> RowOf(lbVariable) Then
                            parameterValueChange(customcontrols(idx).Name_.Text, customcontrols(idx).Value.Text)
                            gFixedParCnt += 1
                        End If
                    End If
                Else
                    'Not (par inc run)
                    'par
                    If customcontrols(idx).Visible AndAlso (customcontrols(idx).ValueType = ValueTypes.Iteration OrElse customcontrols(idx).ValueType = ValueTypes.List) Then
                        If customcontrols(idx).Name_.Text.ToUpper <> "BODY[1].TARGET" Then
                            regeln_text.WriteLine(customcontrols(idx).Name_.Text)
                            regeln_text.WriteLine(customcontrols(idx).Value.Text)
                            gSwpParCnt += 1
                        End If
                    Else
                        'par
                        parameterValueChange(customcontrols(idx).Name_.Text, customcontrols(idx).Value.Text)
                        gFixedParCnt += 1
                    End If
                End If
            Next
        End Using
    End Sub

End Class
