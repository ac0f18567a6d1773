Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports SEFITPlugInAPI
Imports Xunit

' Plug-in 006 (N-sided prism) as the host (007 FindPlugins / PluginClick) finds, creates and opens it:
' Plugins\*Plugin.DLL, type <AssemblyName>.Plugin, Initialize, SetSEFITPath(bwdpath, history folder).
' The commands it hands the host are played into the engine (Debian's evolver) as the host sends them.
Public Class Plugin006Tests

    ' Records what the plug-in asks of the host, in the form the host passes it to the engine.
    Private Class RecordingHost
        Implements IHost
        Public Commands As New List(Of String)
        Public Messages As New List(Of String)
        Public Sub PlugInLoadFEDMP(F As String, FRead As Boolean) Implements IHost.PlugInLoadFEDMP
            Commands.Add("load """ & F.Replace("\", "/") & """")
        End Sub
        Public Sub PlugInSendCommand(cmd As String) Implements IHost.PlugInSendCommand
            Commands.Add(cmd)
        End Sub
        Public Sub PlugInSimpleLoad(F As String) Implements IHost.PlugInSimpleLoad
            Commands.Add(F)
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
        Public Sub PlugInInternalDump() Implements IHost.PlugInInternalDump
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

    Private Shared ReadOnly InstallDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "/"

    ' Finds and creates the plug-in as FindPlugins does, then opens its window as PluginClick does.
    Private Shared Function OpenPrismWindow(host As RecordingHost) As Form
        Dim dll = Directory.GetFiles(Path.Combine(InstallDir, "Plugins"), "*Plugin.DLL").Single(Function(f) Path.GetFileName(f) = "NPrismPlugin.DLL")
        Dim asm = Assembly.LoadFrom(dll)
        Dim plugin = DirectCast(Activator.CreateInstance(asm.GetType(asm.GetName.Name & ".Plugin")), IPlugin)
        Dim ihost As IHost = host
        Dim img As Bitmap = Nothing
        plugin.Initialize(ihost, img)
        Assert.Equal("N-sided prism setup", plugin.ActionName)
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        plugin.SetSEFITPath(InstallDir, "communication\history\")
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) Not before.Contains(f) AndAlso f.Visible)
    End Function

    Private Shared Function Ctl(Of T As Control)(form As Form, name As String) As T
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    ' Selects the button's tab and clicks it, as the user does.
    Private Shared Sub Click(form As Form, tab As String, button As String)
        Ctl(Of TabControl)(form, "TabControl1").SelectedTab = Ctl(Of TabPage)(form, tab)
        Ctl(Of Button)(form, button).PerformClick()
    End Sub

    ' Plays the commands into the engine after an empty start-up datafile; returns what it printed.
    Private Shared Function RunEngine(commands As IEnumerable(Of String)) As String
        Dim psi As New ProcessStartInfo("evolver", """" & Path.Combine(InstallDir, "fe", "blank.fe") & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(psi)
            Dim err = p.StandardError.ReadToEndAsync()
            For Each c In commands
                p.StandardInput.WriteLine(c)
            Next
            p.StandardInput.WriteLine("q")
            p.StandardInput.WriteLine("q")
            p.StandardInput.Close()
            Dim output = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(120000))
            Return output & err.Result
        End Using
    End Function

    <Fact>
    Public Sub RegularPrismAndFreeSurfaceAreBuiltInTheEngine()
        Dim host As New RecordingHost
        Dim form = OpenPrismWindow(host)
        Ctl(Of NumericUpDown)(form, "nudSideNumber").Value = 4
        Click(form, "TabPageRegular", "btnPrevew")
        Assert.Contains("load """ & (InstallDir & "prebuilt\NPrism\prism.fe").Replace("\", "/") & """", host.Commands)
        Ctl(Of TextBox)(form, "tbFillRatio").Text = "0.5"
        Click(form, "TabPageFreeSurface", "btnFreeSurfPrev")
        form.Close()
        Assert.Empty(host.Messages)

        Dim output = RunEngine(host.Commands.Concat({"printf ""prism %d %g %g\n"", vertex_count, body[1].volume, body[1].target"}))
        Assert.DoesNotContain("ERROR", output)
        ' Four walls, a lid and a base (10 vertices) plus the free surface refined three times.
        Dim fields = output.Split({vbLf}, StringSplitOptions.None).Single(Function(l) l.StartsWith("prism ")).Split(" "c)
        Assert.True(CInt(fields(1)) > 10)
        Assert.Equal(1.0, CDbl(fields(3)), 6) ' vol_total 2*1*1*sin(pi/2) times fill 0.5
        Assert.Equal(CDbl(fields(3)), CDbl(fields(2)), 6)
    End Sub

    <Theory>
    <InlineData("TabPageIrregular", "btnIRPrevew", False)>
    <InlineData("TabPagePyramid", "btnPyramidPreview", False)>
    <InlineData("TabPagePyramid", "btnPyramidPreview", True)>
    Public Sub OtherShapesLoadInTheEngine(tab As String, button As String, inverted As Boolean)
        Dim host As New RecordingHost
        Dim form = OpenPrismWindow(host)
        Ctl(Of CheckBox)(form, "cbInvertedPyramid").Checked = inverted
        Ctl(Of TextBox)(form, "tbPYHeight").Text = "0.01"
        Click(form, tab, button)
        form.Close()
        Assert.Empty(host.Messages)
        Dim output = RunEngine(host.Commands.Concat({"printf ""shape %d\n"", facet_count"}))
        Assert.DoesNotContain("ERROR", output)
        Assert.Contains("shape ", output)
    End Sub

    <Fact>
    Public Sub EmptyHeightIsReportedAndNothingIsLoaded()
        Dim host As New RecordingHost
        Dim form = OpenPrismWindow(host)
        Ctl(Of TextBox)(form, "tbHeight").Text = ""
        Click(form, "TabPageRegular", "btnPrevew")
        form.Close()
        Assert.Equal({"Please enter a real number for the height of the prism!"}, host.Messages)
        Assert.DoesNotContain(host.Commands, Function(c) c.StartsWith("load "))
    End Sub
End Class
