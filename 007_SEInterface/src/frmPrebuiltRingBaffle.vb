''' <summary>
''' Lets the user preview, keep or clear ring baffles in a prebuilt tank model by sending text
''' commands to an external process through SendCommand. Preview reloads the base tank dump and
''' checks the four text boxes. It then sets the inner radius and adds baffles at evenly spaced
''' heights, reading a command file once per baffle. Build dumps whatever model is loaded to a
''' separate file and closes the form, while Remove quietly reloads the base dump. All three
''' handlers share fwdpath and gSEProcess.
''' </summary>
Public Class frmPrebuiltRingBaffle

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        ' The same dump path is stored twice: quoted with forward slashes, and unquoted with the
        ' original backslashes.
        gDMPFileName1 = """" + bwdpath.Replace("\", "/") + "communication\history\".Replace("\", "/") + gSessionID + "_inputFile.dmp" + """"
        gDMPFileName2 = bwdpath + "communication\history\" + gSessionID + "_inputFile.dmp"

        Dim i As Integer = 0
        Dim TempZ As Double = 0
        ' The base tank dump is reloaded before every preview, so baffles from an earlier preview
        ' are discarded instead of stacking.
        SendCommand("load """ + fwdpath + "fe/Preb_fueltank_tmp.dmp""", gSEProcess)

        ' Checks stop at the first failure. Because they run after the reload, rejected input
        ' still leaves the tank without baffles. Zero values pass, and the z location may be
        ' negative.
        If (tbInnerRad.TextLength() = 0) Then
            show_message("Please enter a real number for Inner Radius!", "Prebuilt Closed Container")
        ElseIf (tbNumberRingBaf.TextLength() = 0) Then
            show_message("Please enter a integer for number of baffles!", "Prebuilt Closed Container")
        ElseIf (tbZLocation.TextLength() = 0) Then
            show_message("Please enter a real number for z location of the lowest baffle!", "Prebuilt Closed Container")
        ElseIf (tbRBSpacing.TextLength() = 0) Then
            show_message("Please enter a real number for the spacing between baffles!", "Prebuilt Closed Container")
        ElseIf (Convert.ToDouble(tbInnerRad.Text) < 0) Then
            show_message("Please enter a positive real number for Inner Radius!", "Prebuilt Closed Container")
        ElseIf (Convert.ToDouble(tbNumberRingBaf.Text) < 0) Then
            show_message("Please enter a positive integer for number of baffles!", "Prebuilt Closed Container")
        ElseIf (Convert.ToDouble(tbRBSpacing.Text) < 0) Then
            show_message("Please enter a positive real number for the spacing between baffles!", "Prebuilt Closed Container")
        Else

            SendCommand("rad_inner := " + tbInnerRad.Text, gSEProcess)
            SendCommand("{define constraint ringbaf_inner formula x^2 + y^2 = rad_inner^2;}", gSEProcess)

            SendCommand("define ringbaf_v_id integer[8]", gSEProcess)
            SendCommand("define ringbaf_e_id integer[16]", gSEProcess)
            SendCommand("define ringbaf_f_id integer[8]", gSEProcess)

            ' Convert.ToInt16 rounds a fractional count (2.5 gives 2). A count of zero skips the
            ' loop, but ringbaf_setup still runs.
            Do While i <> Convert.ToInt16(Convert.ToDouble(tbNumberRingBaf.Text))
                ' With z 0.5, spacing 2 and count 3, baffles sit at 0.5, 2.5 and 4.5.
                TempZ = Convert.ToDouble(tbZLocation.Text) + (i * Convert.ToDouble(tbRBSpacing.Text))
                ' Each read of the command file runs after z_ringbaf holds that baffle's height.
                SendCommand("z_ringbaf := " + TempZ.ToString, gSEProcess)
                SendCommand("read """ + fwdpath + "fe/preb_ring_baffle.cmd""", gSEProcess)
                i = i + 1
            Loop
            ' Runs once, after every baffle has been read.
            SendCommand("ringbaf_setup", gSEProcess)
            SendCommand("set facet where color != -1 color lightgray", gSEProcess)

        End If


    End Sub

   

    Private Sub btnBuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuild.Click

        ' Saves whatever is currently loaded, previewed baffles included.
        SendCommand("dump """ + fwdpath + "fe/Preb_fueltank_ringbaf_tmp.dmp""", gSEProcess)




        ' Closing is the only step after the dump, so nothing is reset here.
        Me.Close()

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        ' The reload is wrapped in quietload on and off. Like a preview, it drops every baffle
        ' added since the base dump.
        SendCommand("quietload on ", gSEProcess)
        SendCommand("load """ + fwdpath + "fe/Preb_fueltank_tmp.dmp""", gSEProcess)
        SendCommand("quietload off ", gSEProcess)

    End Sub
End Class
