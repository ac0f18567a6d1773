' Implements the host's plugin contract for a form that prepares prebuilt solid and liquid
' surface-drop files. The host calls Initialize to hand over its IHost and get back a picture.
' SetSEFITPath then uses objHost, so Initialize must run first; it opens a second form, moves the
' host into the drops folder and sets the file paths.
Imports SEFITPlugInAPI
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Math

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin

    Public ReadOnly Property ActionName() As String Implements SEFITPlugInAPI.IPlugin.ActionName
        Get
            Return Me.Text
        End Get
    End Property

    Public Sub SetSEFITPath(ByVal path1 As String, ByVal path2 As String) Implements SEFITPlugInAPI.IPlugin.SetSEFITPath
        ' A new form instance is shown and set up instead of this one, and it keeps a link back to
        ' this instance through plugIn.
        Dim newPlugin As New Plugin
        newPlugin.Show()
        newPlugin.plugIn = Me

        newPlugin.bwdPath = path1
        ' Forward slashes are needed for the host's chdir command, so a path1 of C:\x\ becomes
        ' C:/x/.
        newPlugin.fwdPath = newPlugin.bwdPath.Replace("\", "/")

        newPlugin.currentPath = newPlugin.fwdPath & "prebuilt/solid_liquid_drops/"
        objHost.PlugInSendCommand("chdir """ & newPlugin.currentPath.Replace("\", "/") & """")
        objHost.PlugInPassCurrentPath(newPlugin.currentPath)

        newPlugin.FILE_NAME = newPlugin.fwdPath & "prebuilt\solid_liquid_drops\preb_solid_drop.ses"
        newPlugin.FILE_NAME_1 = newPlugin.fwdPath & "prebuilt\solid_liquid_drops\preb_liquid_drop.ses"
        newPlugin.FE_FILE_NAME = newPlugin.fwdPath & "prebuilt\solid_liquid_drops\preb_solid_drop.fe"
    End Sub

    Public Sub Initialize(ByRef obj As IHost, ByRef PlugInimg As System.Drawing.Bitmap) Implements SEFITPlugInAPI.IPlugin.Initialize
        objHost = obj
        img = PictureBox1.Image
        ' Because PlugInimg is ByRef, the host receives a new bitmap copied from the picture box
        ' image.
        PlugInimg = New System.Drawing.Bitmap(img)
    End Sub

    Public Sub loadFEDMP(ByRef F As String, ByVal FRead As Boolean)
        objHost.PlugInLoadFEDMP(F, FRead)
        Me.BringToFront()
    End Sub

    Private Sub frmPrebSurfDrop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Running both handlers on load processes the text boxes' starting values before any user
        ' edit.
        tbNumberSolidDrop_TextChanged(sender, e)
        tbNumberLiquidDrop_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Closing only hides this panel and shows the host's graph and parameter panels again.
    ''' </summary>
    Private Sub frmPrebSurfDrop_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        objHost.PlugInActivateControlPanel(True)
        e.Cancel = True
        Me.Hide()
    End Sub

End Class
