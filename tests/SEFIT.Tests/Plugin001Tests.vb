Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports SEFITPlugInAPI
Imports Xunit

' Plug-in 001 (closed X-axis tank) as the host (007 FindPlugins / PluginClick) finds, creates,
' initialises and opens it, then its main-tank Preview and its ring-baffle button.
Public Class Plugin001Tests
    Private Class RecordingHost
        Implements IHost
        Public Log As New List(Of String)
        Public Sub PlugInActivateControlPanel(showControl As Boolean) Implements IHost.PlugInActivateControlPanel
        End Sub
        Public Sub PlugInClosedZTankShowHelp(sender As Object, e As EventArgs) Implements IHost.PlugInClosedZTankShowHelp
        End Sub
        Public Sub PlugInSurfDropShowHelp(sender As Object, e As EventArgs) Implements IHost.PlugInSurfDropShowHelp
        End Sub
        Public Sub PlugInConstraintAdd(nam As geoConstraint) Implements IHost.PlugInConstraintAdd
        End Sub
        Public Sub PlugInControlPanelCleanUp() Implements IHost.PlugInControlPanelCleanUp
        End Sub
        Public Sub PlugInConvergenceRun() Implements IHost.PlugInConvergenceRun
        End Sub
        Public Sub PlugInInternalDump() Implements IHost.PlugInInternalDump
        End Sub
        Public Sub PlugInLoadFEDMP(F As String, FRead As Boolean) Implements IHost.PlugInLoadFEDMP
            Log.Add("loadfedmp " & F)
        End Sub
        Public Sub PlugInMacroNameAdd(nam As String, val As String) Implements IHost.PlugInMacroNameAdd
        End Sub
        Public Sub PlugInParNameSizReset() Implements IHost.PlugInParNameSizReset
        End Sub
        Public Sub PlugInParNameAdd(parNam As String, parVal As String) Implements IHost.PlugInParNameAdd
        End Sub
        Public Sub PlugInPassSESFileName(F As String) Implements IHost.PlugInPassSESFileName
        End Sub
        Public Sub PlugInPassCurrentPath(F As String) Implements IHost.PlugInPassCurrentPath
        End Sub
        Public Sub PlugInPassFreeSrfCfg(value As Integer) Implements IHost.PlugInPassFreeSrfCfg
        End Sub
        Public Sub PlugInPassOriginalFileName(F As String) Implements IHost.PlugInPassOriginalFileName
        End Sub
        Public Sub PlugInPrebSurfInitialize() Implements IHost.PlugInPrebSurfInitialize
        End Sub
        Public Sub PlugInPSFReadDMPFileInx(readDMP As Boolean) Implements IHost.PlugInPSFReadDMPFileInx
        End Sub
        Public Sub PlugInReadDMPFile() Implements IHost.PlugInReadDMPFile
        End Sub
        Public Sub PlugInReadSESOpFiles() Implements IHost.PlugInReadSESOpFiles
        End Sub
        Public Sub PlugInRealTimeUpdate() Implements IHost.PlugInRealTimeUpdate
        End Sub
        Public Sub PlugInRotationEnergy(weber_x_idx As Integer, weber_y_idx As Integer, weber_z_idx As Integer) Implements IHost.PlugInRotationEnergy
        End Sub
        Public Sub PlugInSendCommand(cmd As String) Implements IHost.PlugInSendCommand
            Log.Add(cmd)
        End Sub
        Public Sub PlugInSetOutPutFileName(name As String) Implements IHost.PlugInSetOutPutFileName
        End Sub
        Public Sub PlugInSetParNameAcqValue(parNameAcq As Boolean) Implements IHost.PlugInSetParNameAcqValue
        End Sub
        Public Sub PlugInSetHessianSeekIdxValue(doHessianSeek As Boolean) Implements IHost.PlugInSetHessianSeekIdxValue
        End Sub
        Public Sub PlugInShowMessage(errMsg As String, appName As String) Implements IHost.PlugInShowMessage
            Log.Add("message " & errMsg)
        End Sub
        Public Sub PlugInShowBodyEnergySetup() Implements IHost.PlugInShowBodyEnergySetup
        End Sub
        Public Sub PlugInShowGDirection(showHide As Boolean) Implements IHost.PlugInShowGDirection
        End Sub
        Public Sub PlugInSimpleLoad(F As String) Implements IHost.PlugInSimpleLoad
            Log.Add(F)
        End Sub
    End Class

    Private Shared Function LoadPlugin(file As String) As IPlugin
        Dim asm = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Plugins", file))
        Return DirectCast(Activator.CreateInstance(asm.GetType(asm.GetName.Name & ".Plugin")), IPlugin)
    End Function

    Private Shared Sub Click(w As Form, name As String)
        Dim b = w.Controls.Find(name, True)(0)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ClosedXTankPluginOpensAndBuildsTankAndBaffles()
        Dim files = Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Plugins"), "*Plugin.DLL")
        Assert.Contains(files, Function(f) Path.GetFileName(f) = "ClosedXTankPlugin.DLL")
        Dim p = LoadPlugin("ClosedXTankPlugin.DLL")
        Dim rec As New RecordingHost
        Dim host As IHost = rec
        Dim img As Bitmap = Nothing
        p.Initialize(host, img)

        Dim root = Path.Combine(Path.GetTempPath(), "sefit_h13_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(root & "prebuilt/cyl_section_ellip_cone_dome")
        Dim before = Application.OpenForms.Cast(Of Form).ToList
        p.SetSEFITPath(root, "communication\history\")
        Dim w = Application.OpenForms.Cast(Of Form).First(Function(f) Not before.Contains(f))
        Try
            Assert.True(w.Visible)
            Assert.Contains("chdir """ & root & "prebuilt/cyl_section_ellip_cone_dome/""", rec.Log)

            Click(w, "btnPrevew")
            Assert.Contains("loadfedmp " & root & "prebuilt/cyl_section_ellip_cone_dome/initial.fe", rec.Log)
            Assert.Contains("dump """ & root & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp""", rec.Log)

            Click(w, "btnPrev")
            Dim script = root & "prebuilt/cyl_section_ellip_cone_dome/preb_ringbaf.ses"
            Assert.Contains("read """ & script & """", rec.Log)
            Dim lines = File.ReadAllLines(script)
            Assert.Equal("ring_baf_idx := 1", lines(0))
            Assert.Contains("ringbaf_v_id_1[16] := new_vertex(x_ringbaf_1, -sqrt(2)/2*rad_inner_1, sqrt(2)/2*rad_inner_1)", lines)
        Finally
            w.Dispose()
            Directory.Delete(root, True)
        End Try
    End Sub

    ' PluginClick opens the first plug-in whose ActionName matches the button, so the two tank
    ' plug-ins must not share one.
    <Fact>
    Public Sub ClosedXTankActionNameDiffersFromClosedZTank()
        Dim x = LoadPlugin("ClosedXTankPlugin.DLL")
        Dim z = LoadPlugin("ClosedZTankPlugin.DLL")
        Assert.False(String.IsNullOrEmpty(x.ActionName))
        Assert.NotEqual(z.ActionName, x.ActionName)
    End Sub
End Class
