''' <summary>
''' Lets the user load a prebuilt square-cylinder model with or without topology-change tests, at a
''' chosen volume fill ratio. The two checkboxes are kept mutually exclusive by their change
''' handlers. The load button validates the choice and the ratio, then sends a fixed command
''' sequence to the running process through SE_Interface and closes the form.
''' </summary>
Public Class frmPrebuiltSqrCyl

    Private Sub frmPrebuiltSqrCyl_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

    End Sub

    ''' <summary>
    ''' Unchecks the other box so at most one option stays selected; unchecking it raises its own
    ''' handler, which does nothing because this box is then the only one checked.
    ''' </summary>
    Private Sub cbNoTopo_CheckedChanged(sender As Object, e As EventArgs) Handles cbNoTopo.CheckedChanged
        If cbNoTopo.Checked = True And cbTopo.Checked = True Then
            cbTopo.Checked = False
        End If
    End Sub

    Private Sub cbTopo_CheckedChanged(sender As Object, e As EventArgs) Handles cbTopo.CheckedChanged
        If cbTopo.Checked = True And cbNoTopo.Checked = True Then
            cbNoTopo.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Each validation failure shows a message and returns with the form still open, so the user
    ''' can correct the input.
    ''' </summary>
    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        If cbNoTopo.Checked = False And cbTopo.Checked = False Then
            show_message("Please check one option!", "Prebuilt Square Container")
            Exit Sub
        End If

        If cbNoTopo.Checked = True And cbTopo.Checked = True Then
            show_message("Please check only one option!", "Prebuilt Square Container")
            Exit Sub
        End If

        Dim fillRatio As Double
        ' Parsing uses the invariant culture, so a comma decimal such as "0,5" is rejected. The
        ' parsed value only gates input, and the text itself is what gets sent later.
        If tbFillRat.TextLength = 0 OrElse Not Double.TryParse(tbFillRat.Text, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, fillRatio) Then
            show_message("Please enter a real number for the volume fill ratio!", "Prebuilt Square Container")
            Exit Sub
        End If

        'here we know only one option is checked and also a value for the fill ratio is entered.

        If cbNoTopo.Checked Then
            ' Quiet loading is switched on only around loading the model file, the session file
            ' and the shared command library.
            SE_Interface.SendCommand("quietload on", gSEProcess)
            SE_Interface.SendCommand("load """ & fwdpath & "fe/full_square_cylinder/FullSquareCylinder.fe""", gSEProcess)
            SE_Interface.SendCommand("read """ & fwdpath & "fe/full_square_cylinder/FullSquareCylinder.ses""", gSEProcess)
            SE_Interface.SendCommand("read """ & fwdpath & "lib/gen_com.cmd""", gSEProcess)
            SE_Interface.SendCommand("quietload off", gSEProcess)
            ' These two flags set to 0 are the only difference from the topology branch below,
            ' which sets them to 1.
            SE_Interface.SendCommand("topo_change_1_test_ind := 0  ", gSEProcess)
            SE_Interface.SendCommand("topo_change_2_test_ind := 0  ", gSEProcess)
            'set fill ratio of the full cylinder volume
            SE_Interface.SendCommand("volfrac:= " & tbFillRat.Text, gSEProcess)
            ' Target volume is the ratio times a 2lx by 2ly by lz box, so volfrac 0.5 with lx=ly=1
            ' and lz=2 gives 0.5*2*1*2*1*2 = 4.
            SE_Interface.SendCommand("set body[1].target volfrac*2*lx*2*ly*lz", gSEProcess)
            ' One "g" step runs with scale_limit at 0, then the limit is restored to 1 before
            ' energy tracking is reset.
            SE_Interface.SendCommand("scale_limit := 0 ", gSEProcess)
            SE_Interface.SendCommand("g ", gSEProcess)
            SE_Interface.SendCommand("scale_limit := 1 ", gSEProcess)
            SE_Interface.Total_Energy_Reset()
            SE_Interface.ProcessCommand("{go_vug}65")
        End If


        If cbTopo.Checked Then
            SE_Interface.SendCommand("quietload on", gSEProcess)
            SE_Interface.SendCommand("load """ & fwdpath & "fe/full_square_cylinder/FullSquareCylinder.fe""", gSEProcess)
            SE_Interface.SendCommand("read """ & fwdpath & "fe/full_square_cylinder/FullSquareCylinder.ses""", gSEProcess)
            SE_Interface.SendCommand("read """ & fwdpath & "lib/gen_com.cmd""", gSEProcess)
            SE_Interface.SendCommand("quietload off", gSEProcess)
            SE_Interface.SendCommand("topo_change_1_test_ind := 1  ", gSEProcess)
            SE_Interface.SendCommand("topo_change_2_test_ind := 1  ", gSEProcess)
            SE_Interface.SendCommand("volfrac:= " & tbFillRat.Text, gSEProcess)
            SE_Interface.SendCommand("set body[1].target volfrac*2*lx*2*ly*lz", gSEProcess)
            SE_Interface.SendCommand("scale_limit := 0 ", gSEProcess)
            SE_Interface.SendCommand("g ", gSEProcess)
            SE_Interface.SendCommand("scale_limit := 1 ", gSEProcess)
            SE_Interface.Total_Energy_Reset()
            SE_Interface.ProcessCommand("{go_vug}65")
        End If

        ' Closing happens only after a successful load; validation failures return earlier.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCalcel.Click
        Me.Close()
    End Sub
End Class
