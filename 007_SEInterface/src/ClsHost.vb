' Forwards plug-in requests through the IHost interface to host routines, form controls and global
' settings. Many methods send text commands to the process held in gSEProcess, and others only set
' globals that other code reads later. Some calls depend on order: PlugInInternalDump points
' gOriginalFilename at the internal dump file, so a later PlugInReadDMPFile reads that dump.
Imports System.Windows.Forms
Imports SEFITPlugInAPI
Class clsHost
    Implements IHost
    Public Sub PlugInLoadFEDMP(ByVal F As String, ByVal FRead As Boolean) Implements IHost.PlugInLoadFEDMP
        LoadFEDMP(F, FRead)
        ' The window is resized first. Then the move is only requested through
        ' gRequestMoveOpenGLWindow rather than done here.
        frmSEInterface.ResizeSEGraphWin2(9) 'offest from top of window
        gRequestMoveOpenGLWindow = True
    End Sub

    Public Sub PlugInSendCommand(ByVal cmd As String) Implements IHost.PlugInSendCommand
        SendCommand(cmd, gSEProcess)
    End Sub


    Public Sub PlugInSimpleLoad(ByVal F As String) Implements IHost.PlugInSimpleLoad
        simple_load(F)
        ' The energy total is reset after every simple load, so no value is carried over from the
        ' previous model.
        Total_Energy_Reset()
    End Sub

    Public Sub PlugInReadSESOpFiles() Implements IHost.PlugInReadSESOpFiles
        ReadSESOpFiles()
        SendCommand("sefit_op_files_upload_idx := 0", gSEProcess) 'So that optional operations model file is uploaded
    End Sub
    Public Sub PlugInPassCurrentPath(ByVal F As String) Implements IHost.PlugInPassCurrentPath
        PassCurrentPath(F)
    End Sub

    Public Sub PlugInPassSESFileName(ByVal F As String) Implements IHost.PlugInPassSESFileName
        PassSESFileName(F)
    End Sub

    Public Sub PlugInPassOriginalFileName(ByVal F As String) Implements IHost.PlugInPassOriginalFileName
        PassOriginalFilename(F)
    End Sub

    Public Sub PlugInInternalDump() Implements IHost.PlugInInternalDump
        dump_for_internal_op()
        ' After the internal dump, the session is marked as a dump file. The internal dump name
        ' becomes the original filename, which PlugInReadDMPFile reads next.
        gFileType = 2 'Same as dump
        gOriginalFilename = gInternalDMPFileName
    End Sub

    Public Sub PlugInReadDMPFile() Implements IHost.PlugInReadDMPFile
        ' Reads whatever gOriginalFilename holds at the time of the call. It has no file argument
        ' of its own.
        ReadDmpFile(gOriginalFilename, True, False)
    End Sub

    Public Sub PlugInSetOutPutFileName(ByVal name As String) Implements IHost.PlugInSetOutPutFileName
        ' The session ID is put in front of the plug-in's name. For example, session "S1" and name
        ' "out.txt" give "S1_out.txt".
        gOutputFileName = gSessionID & "_" & name
        setupOutputFilename(1)
    End Sub

    Public Sub PlugInSetParNameAcqValue(ByVal parNameAcq As Boolean) Implements IHost.PlugInSetParNameAcqValue
        gParNameValAcq = parNameAcq
    End Sub

    Public Sub PlugInSetHessianSeekIdxValue(ByVal doHessianSeek As Boolean) Implements IHost.PlugInSetHessianSeekIdxValue
        gDoHessianSeek = doHessianSeek
        ' Keeps three things in step: the flag, the solver's hessian_seek_idx (1 or 0) and the
        ' checkbox on the main form. This avoids the checkbox showing a different state from the
        ' one the process was sent.
        If gDoHessianSeek Then
            SendCommand("hessian_seek_idx := 1  ", gSEProcess)
            frmSEInterface.cbDoHessianSeek.Checked = True
        Else
            SendCommand("hessian_seek_idx := 0  ", gSEProcess)
            frmSEInterface.cbDoHessianSeek.Checked = False
        End If
    End Sub

    Public Sub PlugInShowMessage(ByVal errMsg As String, ByVal appName As String) Implements IHost.PlugInShowMessage
        show_message(errMsg, appName)
    End Sub

    Public Sub PlugInShowBodyEnergySetup() Implements IHost.PlugInShowBodyEnergySetup
        ' IgnoreEvents is cleared before the modal dialog opens. ShowDialog blocks until the user
        ' closes it.
        gfrmBodyEnergySetup.IgnoreEvents = False
        gfrmBodyEnergySetup.ShowDialog()
    End Sub

    Public Sub PlugInPassFreeSrfCfg(ByVal value As Integer) Implements IHost.PlugInPassFreeSrfCfg
        PassFreeSrfCfg(value)
    End Sub
    Public Sub PlugInRotationEnergy(ByVal weber_x_idx As Integer, ByVal weber_y_idx As Integer, ByVal weber_z_idx As Integer) Implements IHost.PlugInRotationEnergy
        RotationEnergy(weber_x_idx, weber_y_idx, weber_z_idx)
    End Sub
    Public Sub PlugInConvergenceRun() Implements IHost.PlugInConvergenceRun
        ConvergenceRun()
    End Sub
    Public Sub PlugInPrebSurfInitialize() Implements IHost.PlugInPrebSurfInitialize
        ' Both branches send the same commands except length_threshold_max. With gRefineWithR it
        ' is the longest unfixed edge. Otherwise it is the midpoint of the longest and shortest.
        ' For unfixed edges from 0.2 to 1.0, that gives 1.0 against 0.6. ConvergenceRun runs in
        ' both cases.
        If gRefineWithR Then
            SendCommand("error := 1e-2", gSEProcess)
            SendCommand("resolution_idx := 2", gSEProcess)
            SendCommand("r", gSEProcess)
            SendCommand("length_threshold := max(edge where not fixed, length)", gSEProcess)
            SendCommand("length_threshold_max := max(edge where not fixed, length)", gSEProcess)
            ConvergenceRun()
        Else
            SendCommand("error := 1e-2", gSEProcess)
            SendCommand("resolution_idx := 2", gSEProcess)
            SendCommand("r", gSEProcess)
            SendCommand("length_threshold := max(edge where not fixed, length)", gSEProcess)
            SendCommand("length_threshold_max := (max(edge where not fixed, length)+min(edge where not fixed, length))/2", gSEProcess)
            ConvergenceRun()
        End If
    End Sub

    Public Sub PlugInShowGDirection(ByVal showHide As Boolean) Implements IHost.PlugInShowGDirection
        If showHide Then
            gfrmGDirection.Show()
        Else
            gfrmGDirection.Hide()
        End If
    End Sub

    Public Sub PlugInClosedZTankShowHelp(ByVal sender As Object, ByVal e As System.EventArgs) Implements IHost.PlugInClosedZTankShowHelp
        ' Both help handlers pass 0 and a prebuilt ID to show_help, along with the original sender
        ' and event args.
        show_help(0, gPrebuiltNCTankID, sender, e)
    End Sub

    Public Sub PlugInSurfDropShowHelp(ByVal sender As Object, ByVal e As System.EventArgs) Implements IHost.PlugInSurfDropShowHelp
        show_help(0, gPrebuiltSurfDropID, sender, e)
    End Sub

    Public Sub PlugInParNameSizReset() Implements IHost.PlugInParNameSizReset
        ' Only sets gParNameSiz to 0. No other parameter state is cleared here.
        gParNameSiz = 0
    End Sub

    Public Sub PlugInParNameAdd(ByVal parNam As String, ByVal parVal As String) Implements IHost.PlugInParNameAdd
        gParNameAdd(parNam, parVal)
    End Sub

    Public Sub PlugInMacroNameAdd(ByVal nam As String, ByVal val As String) Implements IHost.PlugInMacroNameAdd
        gMacroNameAdd(nam, val)
    End Sub

    Public Sub PlugInConstraintAdd(ByVal nam As geoConstraint) Implements IHost.PlugInConstraintAdd
        gConstraintAdd(nam)
    End Sub

    Public Sub PlugInRealTimeUpdate() Implements IHost.PlugInRealTimeUpdate
        real_time_update()
    End Sub

    Public Sub PlugInActivateControlPanel(ByVal showControl As Boolean) Implements IHost.PlugInActivateControlPanel
        frmSEInterface.control_panel(showControl)
    End Sub

    Public Sub PlugInControlPanelCleanUp() Implements IHost.PlugInControlPanelCleanUp
        frmSEInterface.control_panel_cleanup()
    End Sub

    Public Sub PlugInPSFReadDMPFileInx(ByVal readDMP As Boolean) Implements IHost.PlugInPSFReadDMPFileInx
        ' Only stores the flag. Nothing is read or sent at this point.
        gReadDMPFileInx = readDMP
    End Sub
End Class
