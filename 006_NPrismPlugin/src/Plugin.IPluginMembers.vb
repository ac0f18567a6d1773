Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin

    Public ReadOnly Property ActionName() As String Implements SEFITPlugInAPI.IPlugin.ActionName
        Get
            Return Me.Text
        End Get
    End Property

    Public Sub SetSEFITPath(ByVal path1 As String, ByVal path2 As String) Implements SEFITPlugInAPI.IPlugin.SetSEFITPath
        ' Show() raises Load, which names the generated files from bwdpath: the paths are set first.
        Dim dlg As New Plugin
        dlg.plugIn = Me
        dlg.bwdpath = path1
        dlg.fwdPath = dlg.bwdpath.Replace("\", "/")
        dlg.Show()
    End Sub

    Public Sub Initialize(ByRef obj As SEFITPlugInAPI.IHost, ByRef PlugInimg As System.Drawing.Bitmap) Implements SEFITPlugInAPI.IPlugin.Initialize
        objHost = obj
        ' The plug-in has no picture: the host then labels its button with ActionName.
        PlugInimg = img
    End Sub

    Public Sub loadFEDMP(ByRef F As String, ByVal FRead As Boolean)
        objHost.PlugInPassOriginalFileName(F)
        objHost.PlugInLoadFEDMP(F, FRead)
        Me.BringToFront()
    End Sub

    Public Function PolygonArea(ByRef x As Double(), ByRef y As Double(), ByRef edgeCount As Integer) As Double

        Dim area As Double = 0
        ' Starting at the last corner includes the closing edge back to corner 1.
        Dim j = edgeCount

        ' Corners are read at indices 1 to edgeCount; index 0 is skipped.
        For i As Integer = 1 To edgeCount
            area += (x(j) + x(i)) * (y(j) - y(i))
            j = i
        Next

        Return System.Math.Abs(area / 2)

    End Function

End Class
