' Message form whose content and caption properties keep their text and also push it into the text
' box and the title bar; loading starts a one-shot 60-second timer that only sets the public
' closeRequest flag, so something else must check that flag to close the form.
Imports System
Imports System.Timers

Public Class frmMessageBox

    Private txtMessage As String
    Private txtCaption As String

    Public Property content As String
        Get
            Return txtMessage
        End Get
        Set(ByVal value As String)
            Me.txtMessage = value
            Me.tbMsg.Text = value
        End Set
    End Property

    Public Property caption As String
        Get
            Return txtCaption
        End Get
        Set(ByVal value As String)
            Me.Text = value
            txtCaption = value
        End Set
    End Property


    Private aTimer As System.Timers.Timer
    Public closeRequest As Boolean = False
    Public Sub frmMessageBox_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        closeRequest = False
        aTimer = New System.Timers.Timer(60000)
        AddHandler aTimer.Elapsed, New ElapsedEventHandler(AddressOf OnTimedEvent)
        ' With AutoReset off, Elapsed is raised once per enabling, 60000 ms after load.
        aTimer.AutoReset = False
        aTimer.Enabled = True
        Text = caption
        tbMsg.Multiline = True
        tbMsg.Text = content

    End Sub
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread, and this handler changes only
    ''' fields, not controls.
    ''' </summary>
    Private Sub OnTimedEvent(source As Object, e As ElapsedEventArgs)
        aTimer.Enabled = False
        closeRequest = True
    End Sub


End Class
