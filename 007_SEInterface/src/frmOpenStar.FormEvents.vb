' Event handlers for the open star vane array form. On load and on each visibility change, the
' handler re-enables the build-mode button, selects the first geometry and points the FE and SES
' file globals at the prebuilt open star files. Closing is cancelled so the form is only hidden.
' The load button checks that a geometry is selected, reads the dump file and copies the text box
' values into gParVal by index, then saves and reloads.
Partial Public Class frmOpenStar
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Visibility changes include hiding, so this reset also runs when the form is closed.
    ''' </summary>
    Public Sub frmRadialVanes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, Me.VisibleChanged


        If frmSEInterface.tsbBuildMode.Enabled = False Then
            frmSEInterface.tsbBuildMode.Enabled = True
        End If

        ComboBox.SelectedIndex = 0

        gSpecialScriptFilename = ""
        FILE_NAME_FE = fwdpath & "prebuilt\open_star\open_star_full.fe"
        FILE_NAME_SES = fwdpath & "prebuilt\open_star\special_scripts.ses"
    End Sub

    Private Sub frmPrebClosedTanks_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the close keeps this form instance so it can be shown again.
        e.Cancel = True
        Me.Hide()
        load_initial = True
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gCSCreated = False

        If ComboBox.Text = "" Then
            show_message("Please select a geometry", "Open Star Vane Array")
            Exit Sub
        End If

        ' The dump file is read first, then parameter values are overwritten, and only then saved
        ' and reloaded.
        ReadFEDmpFile(gOriginalFilename, True, False)
        numberFormatCtrl()
        feDmpFileSaveReload(True)
    End Sub

    Private Sub tbIntlz()
    End Sub

    Private Sub numberFormatCtrl()
        ' A slot is written only if gParNameSiz exceeds its index, so with gParNameSiz = 3 only
        ' length, width and thickness are copied. Commas become dots, so "1,5" is stored as "1.5".
        If gParNameSiz > 0 Then
            gParVal(0) = tbVaneLength.Text.Replace(",", ".")
        End If
        If gParNameSiz > 1 Then
            gParVal(1) = tbVaneWidth.Text.Replace(",", ".")
        End If
        If gParNameSiz > 2 Then
            gParVal(2) = tbVaneThickness.Text.Replace(",", ".")
        End If
        If gParNameSiz > 3 Then
            gParVal(3) = tbDisplacement.Text.Replace(",", ".")
        End If
        If gParNameSiz > 4 Then
            gParVal(4) = tbVaneCount.Text.Replace(",", ".")
        End If
        If gParNameSiz > 5 Then
            gParVal(5) = tbContactAngle.Text.Replace(",", ".")
        End If
        If gParNameSiz > 6 Then
            gParVal(6) = tbBond.Text.Replace(",", ".")
        End If
        If gParNameSiz > 7 Then
            gParVal(7) = tbGx.Text.Replace(",", ".")
        End If
        If gParNameSiz > 8 Then
            gParVal(8) = tbPhiG.Text.Replace(",", ".")
        End If
        If gParNameSiz > 9 Then
            gParVal(9) = tbGz.Text.Replace(",", ".")
        End If
        If gParNameSiz > 10 Then
            gParVal(10) = tbVolume.Text.Replace(",", ".")
        End If
    End Sub

End Class
