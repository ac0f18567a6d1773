' Loads one of six prebuilt cone models (plug, annulus or droplet, each with a circular or
' elliptic cross-section) into the external process and passes it the angles, axes ratio and
' volume typed on the form. On load the form enables build mode, moves the process's working
' directory to the prebuilt folder and restores the last inputs from a history file. Create writes
' the inputs back to that file before anything else, then reads the chosen model, fills the shared
' gParVal slots, calls feDmpFileSaveReload and finally sends the volume target. Closing only hides
' the form, so its controls keep their values between openings.
Imports SE_Interface.Module1
Imports System.IO

Public Class frmSurfaceInCones

    Private Sub frmSurfaceInCones_load(sender As Object, e As EventArgs) Handles Me.Load
        ' Build mode is switched on every time the form loads, whatever its earlier state.
        If Not My.Forms.frmSEInterface.tsbBuildMode.Enabled Then My.Forms.frmSEInterface.tsbBuildMode.Enabled = True

        gCurrentPath = fwdpath & "prebuilt/surface_in_cone"
        ' The path is wrapped in quotes so that a folder name containing spaces stays a single
        ' argument to chdir.
        SendCommand("chdir """ & gCurrentPath & """", gSEProcess)

        get_txtBox_values()

    End Sub

    Private Sub frmSurfaceInCones_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the close and hiding keeps this instance and its control values alive; the
        ' shared load_initial flag is set to True on every close.
        e.Cancel = True
        Me.Hide()
        load_initial = True
    End Sub

    Private Sub btnCreate_Click(sender As System.Object, e As System.EventArgs) Handles btnCreate.Click
        save_txtBox_values()
        ' gFileType is set to 1 for all six models.
        gFileType = 1
        Dim axesRatio As Double
        ' TryParse uses the current culture, so in a comma-decimal culture "1,0" also parses as 1.
        If Not Double.TryParse(tbAxesRatio.Text, axesRatio) Then
            show_message("Please enter a real number for Axes Ratio!", "Surface in cones")
            Exit Sub
        End If
        ' If no option is checked, nothing is loaded. Example: droplet with ratio 2 loads
        ' elliptic_cone_droplet.fe and fills three gParVal slots through numberFormatCtrl(2).
        If (rbPlugInCone.Checked) Then
            ' The text is converted to a number for this comparison, so "1.0" also picks the
            ' circular model, and non-numeric text is reported after the inputs have already
            ' been saved.
            If axesRatio = 1 Then
                gOriginalFilename = bwdpath & "prebuilt\surface_in_cone\circular_cone.fe"
                gCSCreated = False
                ReadFEDmpFile(gOriginalFilename, True, False)
                numberFormatCtrl(1)
                feDmpFileSaveReload(True)
                ' The volume text is not checked as a number; commas become dots, so "0,1" is sent
                ' as 0.1. It is sent only after the reload.
                SendCommand("set body[1].target " & tbVolume.Text.Replace(",", "."), gSEProcess)
            Else
                gOriginalFilename = bwdpath & "prebuilt\surface_in_cone\elliptic_cone.fe"
                gCSCreated = False
                ReadFEDmpFile(gOriginalFilename, True, False)
                numberFormatCtrl(2)
                feDmpFileSaveReload(True)
                SendCommand("set body[1].target " & tbVolume.Text.Replace(",", "."), gSEProcess)
            End If
        ElseIf (rbAnnuInCone.Checked) Then
            If axesRatio = 1 Then
                gOriginalFilename = bwdpath & "prebuilt\surface_in_cone\circular_cone_annulus.fe"
                gCSCreated = False
                ReadFEDmpFile(gOriginalFilename, True, False)
                numberFormatCtrl(1)
                feDmpFileSaveReload(True)
                SendCommand("set body[1].target " & tbVolume.Text.Replace(",", "."), gSEProcess)
            Else
                gOriginalFilename = bwdpath & "prebuilt\surface_in_cone\elliptic_cone_annulus.fe"
                gCSCreated = False
                ReadFEDmpFile(gOriginalFilename, True, False)
                numberFormatCtrl(2)
                feDmpFileSaveReload(True)
                SendCommand("set body[1].target " & tbVolume.Text.Replace(",", "."), gSEProcess)
            End If
        ElseIf (rbDropInCone.Checked) Then
            If axesRatio = 1 Then
                gOriginalFilename = bwdpath & "prebuilt\surface_in_cone\circular_cone_droplet.fe"
                gCSCreated = False
                ReadFEDmpFile(gOriginalFilename, True, False)
                numberFormatCtrl(1)
                feDmpFileSaveReload(True)
                SendCommand("set body[1].target " & tbVolume.Text.Replace(",", "."), gSEProcess)
            Else
                gOriginalFilename = bwdpath & "prebuilt\surface_in_cone\elliptic_cone_droplet.fe"
                gCSCreated = False
                ReadFEDmpFile(gOriginalFilename, True, False)
                numberFormatCtrl(2)
                feDmpFileSaveReload(True)
                SendCommand("set body[1].target " & tbVolume.Text.Replace(",", "."), gSEProcess)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Case 1 fills slots 0 and 1 and leaves slot 2 as it was; any id other than 1 or 2 changes
    ''' nothing.
    ''' </summary>
    Private Sub numberFormatCtrl(ByVal id As Integer)
        Select Case id
            Case 1
                'id: 1 for circular cone 
                gParVal(0) = tbContactAngle.Text.Replace(",", ".")
                gParVal(1) = tbHalfAngle.Text.Replace(",", ".")
            Case 2
                'id: 2 for elliptic cone 
                gParVal(0) = tbContactAngle.Text.Replace(",", ".")
                gParVal(1) = tbHalfAngle.Text.Replace(",", ".")
                gParVal(2) = tbAxesRatio.Text.Replace(",", ".")
        End Select
    End Sub

    ''' <summary>
    ''' This handler runs for all three buttons, and it overwrites any typed volume with the default
    ''' for the checked option.
    ''' </summary>
    Private Sub rbPlugInCone_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbPlugInCone.CheckedChanged, rbAnnuInCone.CheckedChanged, rbDropInCone.CheckedChanged
        If rbPlugInCone.Checked Then
            tbVolume.Text = "5"
        ElseIf rbAnnuInCone.Checked Then
            tbVolume.Text = "2"
        ElseIf rbDropInCone.Checked Then
            tbVolume.Text = "0.1"
        End If
    End Sub

    Private Sub save_txtBox_values()
        Dim f As String = "surface_in_cones.txt"
        ' The file is overwritten each time, with seven lines in the exact order that
        ' get_txtBox_values reads back.
        Using filentry As New StreamWriter(bwdpath & "communication\history\" & f)
            filentry.WriteLine(IIf(rbPlugInCone.Checked, "plug = 1", "plug = 0"))
            filentry.WriteLine(IIf(rbAnnuInCone.Checked, "annu = 1", "annu = 0"))
            filentry.WriteLine(IIf(rbDropInCone.Checked, "drop = 1", "drop = 0"))
            filentry.WriteLine(tbContactAngle.Text)
            filentry.WriteLine(tbHalfAngle.Text)
            filentry.WriteLine(tbAxesRatio.Text)
            filentry.WriteLine(tbVolume.Text)
            filentry.Close()
        End Using
    End Sub

    Private Sub get_txtBox_values()
        Dim f As String = "surface_in_cones.txt"
        If File.Exists(bwdpath & "communication\history\" & f) Then
            Try
                Using inFile As New StreamReader(bwdpath & "communication\history\" & f)
                    ' An empty file is reported as an error; if the file has fewer than seven
                    ' lines, ReadLine returns Nothing and the remaining boxes are left empty.
                    If inFile.Peek >= 0 Then
                        ' Setting the options first fires the change handler, but the saved volume
                        ' is read last, so it replaces the default volume.
                        rbPlugInCone.Checked = (inFile.ReadLine = "plug = 1")
                        rbAnnuInCone.Checked = (inFile.ReadLine = "annu = 1")
                        rbDropInCone.Checked = (inFile.ReadLine = "drop = 1")
                        tbContactAngle.Text = inFile.ReadLine
                        tbHalfAngle.Text = inFile.ReadLine
                        tbAxesRatio.Text = inFile.ReadLine
                        tbVolume.Text = inFile.ReadLine
                    Else
                        Throw New Exception("Cannot read file " & bwdpath & "communication\history\" & f)
                    End If
                End Using
            Catch ex As Exception
                ' Any error is shown with its full exception text instead of being rethrown, so
                ' the form still loads.
                show_message(ex.ToString, "Surface in cones")
            End Try
        End If
    End Sub


End Class
