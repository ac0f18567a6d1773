Imports System.IO
Imports System.Reflection
Imports SEFITPlugInAPI
Imports Xunit

' The plug-ins as the host (007 FindPlugins) finds and creates them: Plugins\*Plugin.DLL,
' type <AssemblyName>.Plugin, Initialize through IPlugin.
Public Class PluginTests
    Private Shared Function LoadPlugin(file As String) As IPlugin
        Dim asm = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Plugins", file))
        Return DirectCast(Activator.CreateInstance(asm.GetType(asm.GetName.Name & ".Plugin")), IPlugin)
    End Function

    <Fact>
    Public Sub ClosedZTankPluginIsFoundAndInitialises()
        Dim files = Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Plugins"), "*Plugin.DLL")
        Assert.Contains(files, Function(f) Path.GetFileName(f) = "ClosedZTankPlugin.DLL")
        Dim p = LoadPlugin("ClosedZTankPlugin.DLL")
        Dim host As IHost = Nothing
        Dim img As Bitmap = Nothing
        p.Initialize(host, img)
        Assert.False(String.IsNullOrEmpty(p.ActionName))
    End Sub
End Class
