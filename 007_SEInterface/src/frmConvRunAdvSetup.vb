' Shows a settings dialog that mirrors several global run options into check boxes and a radio
' button, and pushes the user's choices back out. Whenever the form loads or its visibility
' changes, each control is reset from its global. Pressing Update walks the options in a fixed
' order. For each one it sets the global, sends an index assignment through SendCommand to
' gSEProcess, and writes a "key = 0/1" line to a history file. Close and Cancel only hide the
' form.
Imports System.IO

Public Class frmConvRunAdvSetup

    ''' <summary>
    ''' Because this also handles VisibleChanged, it runs on every show and hide. Edits that were
    ''' never applied with Update are replaced by the global values the next time the form appears.
    ''' </summary>
    Private Sub frmConvRunAdvSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load, Me.VisibleChanged
        cbJiggle.Checked = gDoJiggle
        cbCLRefine.Checked = gCLRefine
        cbConstrAdj.Checked = gRunTimeConstrAdj
        ' Only an order of exactly 1 checks this button, so any other stored value leaves
        ' rbHesLagOrder1 unchecked.
        rbHesLagOrder1.Checked = gGeomElemOrder = 1
        cbDoHessianSeek.Checked = gDoHessianSeek
        cbDoHessian.Checked = gDoHessian
        cbDoEigenvalue.Checked = gDoEigenvalue
        cbVertFixHes.Checked = gVertFixHes
        cbBondPrint.Checked = gBondPrint
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' The writer is created outside the Try, so a failure to open the file throws before any
        ' global or command is touched. The file is overwritten each time, so it holds only the
        ' latest applied settings. The path is built by plain concatenation, so bwdpath must end
        ' with a separator.
        Dim objWriter As New System.IO.StreamWriter(bwdpath & "communication\history\conv_run_adv_setup.txt")


        Try

            ' Every option follows the same three steps: set the global, send the command, log the
            ' line. The block order fixes the line order in the file.
            If cbJiggle.Checked Then
                gDoJiggle = True    ' might not needed
                SendCommand("jig_idx := 1", gSEProcess)
                objWriter.WriteLine("do_jiggle = 1")
            Else
                gDoJiggle = False
                SendCommand("jig_idx := 0", gSEProcess)
                objWriter.WriteLine("do_jiggle = 0")
            End If

            If cbCLRefine.Checked Then
                gCLRefine = True    ' might not needed
                SendCommand("halve_cl_edge_inx := 1", gSEProcess)
                objWriter.WriteLine("cl_refine = 1")
            Else
                gCLRefine = False
                SendCommand("halve_cl_edge_inx := 0", gSEProcess)
                objWriter.WriteLine("cl_refine = 0")
            End If


            If cbConstrAdj.Checked Then
                gRunTimeConstrAdj = True    ' might not needed
                SendCommand("constr_adj_idx := 1 ", gSEProcess)
                objWriter.WriteLine("run_time_constr_adj = 1")
            Else
                gRunTimeConstrAdj = False
                SendCommand("constr_adj_idx := 0 ", gSEProcess)
                objWriter.WriteLine("run_time_constr_adj = 0")
            End If

            ' write the hessian section
            If rbHesLagOrder1.Checked Then
                gGeomElemOrder = 1    ' might not needed
                SendCommand("hessian_M_idx := 1 ", gSEProcess)
                objWriter.WriteLine("geom_elem_order = 1")
            Else
                ' Any state other than rbHesLagOrder1 checked maps to order 2 here, so after an
                ' Update the global is always 1 or 2.
                gGeomElemOrder = 2
                SendCommand("hessian_M_idx := 2 ", gSEProcess)
                objWriter.WriteLine("geom_elem_order = 2")
            End If

            If cbDoHessianSeek.Checked Then
                gDoHessianSeek = True    ' might not needed
                SendCommand("hessian_seek_idx    := 1  ", gSEProcess)
                objWriter.WriteLine("do_hessian_seek = 1")
            Else
                gDoHessianSeek = False
                SendCommand("hessian_seek_idx    := 0  ", gSEProcess)
                objWriter.WriteLine("do_hessian_seek = 0")
            End If

            If cbDoHessian.Checked Then
                gDoHessian = True    ' might not needed
                SendCommand("hessian_idx    := 1  ", gSEProcess)
                objWriter.WriteLine("do_hessian = 1")
            Else
                gDoHessian = False
                SendCommand("hessian_idx    := 0  ", gSEProcess)
                objWriter.WriteLine("do_hessian = 0")
            End If

            If cbDoEigenvalue.Checked Then
                gDoEigenvalue = True    ' might not needed
                SendCommand("eigenvalue_study_idx    := 1  ", gSEProcess)
                objWriter.WriteLine("do_eigen_value = 1")
            Else
                gDoEigenvalue = False
                SendCommand("eigenvalue_study_idx    := 0  ", gSEProcess)
                objWriter.WriteLine("do_eigen_value = 0")
            End If

            If cbVertFixHes.Checked Then
                gVertFixHes = True    ' might not needed
                SendCommand("vert_fix_idx := 1 ", gSEProcess)
                objWriter.WriteLine("vertex_fix_for_hessian = 1")
            Else
                gVertFixHes = False
                SendCommand("vert_fix_idx := 0 ", gSEProcess)
                objWriter.WriteLine("vertex_fix_for_hessian = 0")
            End If

            If cbBondPrint.Checked Then
                gBondPrint = True    ' might not needed
                SendCommand("bond_eigenvalue_print_idx := 1", gSEProcess)
                objWriter.WriteLine("bond_print = 1")
            Else
                gBondPrint = False
                SendCommand("bond_eigenvalue_print_idx := 0", gSEProcess)
                objWriter.WriteLine("bond_print = 0")
            End If

        Finally
            ' Dispose runs even if a SendCommand call throws midway, flushing and closing the file
            ' so it keeps the lines written before the failure.
            If objWriter IsNot Nothing Then
                objWriter.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Both buttons just hide the form without applying anything, and the hide itself triggers the
    ''' reload above.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click, btnCancel.Click
        Me.Hide()
    End Sub

End Class
