Imports System.IO
Imports System.Reflection
Imports SEFITPlugInAPI
Imports Xunit

' The plug-ins as the host (007 FindPlugins / PluginClick) finds, creates and opens them:
' Plugins\*Plugin.DLL, type <AssemblyName>.Plugin, Initialize and SetSEFITPath through IPlugin.
' The engine lines a plug-in hands to its host are fed to Debian's evolver in the install folder.
Public Class PluginTests
    Private Shared ReadOnly InstallDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"

    ' Test host: keeps the engine lines in the order the host would send them.
    Private Class EngineLines
        Implements IHost
        Public ReadOnly Lines As New List(Of String)
        Public ReadOnly Messages As New List(Of String)
        Public Sub PlugInSendCommand(cmd As String) Implements IHost.PlugInSendCommand
            Lines.Add(cmd)
        End Sub
        Public Sub PlugInSimpleLoad(F As String) Implements IHost.PlugInSimpleLoad
            Lines.Add(F)
        End Sub
        Public Sub PlugInLoadFEDMP(F As String, FRead As Boolean) Implements IHost.PlugInLoadFEDMP
            Lines.Add("load """ & F & """")
        End Sub
        Public Sub PlugInInternalDump() Implements IHost.PlugInInternalDump
            Lines.Add("dump """ & InstallDir & "work/internal.dmp""")
        End Sub
        Public Sub PlugInShowMessage(errMsg As String, appName As String) Implements IHost.PlugInShowMessage
            Messages.Add(errMsg)
        End Sub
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
        Public Sub PlugInSetOutPutFileName(name As String) Implements IHost.PlugInSetOutPutFileName
        End Sub
        Public Sub PlugInSetParNameAcqValue(parNameAcq As Boolean) Implements IHost.PlugInSetParNameAcqValue
        End Sub
        Public Sub PlugInSetHessianSeekIdxValue(doHessianSeek As Boolean) Implements IHost.PlugInSetHessianSeekIdxValue
        End Sub
        Public Sub PlugInShowBodyEnergySetup() Implements IHost.PlugInShowBodyEnergySetup
        End Sub
        Public Sub PlugInShowGDirection(showHide As Boolean) Implements IHost.PlugInShowGDirection
        End Sub
    End Class

    ' FindPlugins: the file search, the type lookup and Initialize; PluginClick: SetSEFITPath, which
    ' opens the plug-in's own window.
    Private Shared Function OpenPlugin(file As String, host As IHost) As Form
        Dim files = Directory.GetFiles(Path.Combine(InstallDir, "Plugins"), "*Plugin.DLL")
        Dim dll = files.Single(Function(f) Path.GetFileName(f) = file)
        Dim asm = Assembly.LoadFrom(dll)
        Dim p = DirectCast(Activator.CreateInstance(asm.GetType(asm.GetName.Name & ".Plugin")), IPlugin)
        Dim img As Bitmap = Nothing
        p.Initialize(host, img)
        Assert.NotNull(img)
        Assert.False(String.IsNullOrEmpty(p.ActionName))
        p.SetSEFITPath(InstallDir.TrimEnd("/"c) & "\", "communication\history\")
        Dim win = Application.OpenForms.Cast(Of Form).Last(Function(f) f.GetType Is p.GetType AndAlso f IsNot p)
        Assert.True(win.Visible)
        Return win
    End Function

    Private Shared Sub Click(win As Form, handler As String)
        win.GetType.GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(win, {win, EventArgs.Empty})
    End Sub

    ' Feeds the lines to evolver from the install folder, as the engine stand-in does, and returns
    ' what it printed.
    Private Shared Function RunEngine(lines As IEnumerable(Of String)) As String
        Dim psi As New ProcessStartInfo("evolver") With {.WorkingDirectory = InstallDir, .UseShellExecute = False,
            .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(psi)
            Dim err = p.StandardError.ReadToEndAsync()
            Dim out = p.StandardOutput.ReadToEndAsync()
            p.StandardInput.WriteLine(InstallDir & "fe/blank.fe")
            For Each l In lines
                p.StandardInput.WriteLine(l)
            Next
            p.StandardInput.WriteLine("q")
            p.StandardInput.Close()
            Assert.True(p.WaitForExit(120000))
            Return out.Result & err.Result
        End Using
    End Function

    Private Shared Sub AssertClean(output As String)
        For Each bad In {"rror", "syntax", "Cannot open", "not found", "Undefined"}
            Assert.DoesNotContain(bad, output)
        Next
    End Sub

    <Fact>
    Public Sub ClosedZTankPreviewBuildsTheTank()
        Dim host As New EngineLines
        Dim win = OpenPlugin("ClosedZTankPlugin.DLL", host)
        Click(win, "btnPreview_Click")
        Dim dmp = Path.Combine(InstallDir, "work/Preb_fueltank_tmp_0.dmp")
        File.Delete(dmp)
        Dim output = RunEngine(host.Lines.Concat({"print vertex_count", "print body_count"}))
        AssertClean(output)
        Assert.True(File.Exists(dmp), output)
        win.Dispose()
    End Sub

    <Fact>
    Public Sub SurfaceDropPreviewBuildsSolidThenLiquidDrops()
        Dim host As New EngineLines
        Dim win = OpenPlugin("SurfaceDropPlugin.DLL", host)
        Click(win, "btnPrev_Click")
        Click(win, "btnLDAdd_Click")
        Assert.Empty(host.Messages)
        Dim dmp = Path.Combine(InstallDir, "work/solid_drops.dmp")
        File.Delete(dmp)
        Dim output = RunEngine(host.Lines.Concat({"print body_count", "print sum(body, volume)"}))
        AssertClean(output)
        Assert.True(File.Exists(dmp), output)
        win.Dispose()
    End Sub
End Class
