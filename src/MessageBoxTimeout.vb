''' <summary>
''' Shows a dialog that appends the given process ID to Label1 and closes on a Button1 click or when
''' the timer ticks after timeout milliseconds; either way, closing stops the timer and disposes the
''' form.
''' </summary>
Public Class MessageBoxTimeout
    Dim timeoutTimer As New Timer
    Public Sub New(ByVal PID As Integer, Optional ByVal timeout As Integer = 5000)
        Call InitializeComponent()
        Label1.Text += PID.ToString()
        timeoutTimer.Interval = timeout
        AddHandler timeoutTimer.Tick, AddressOf TimerEventProcessor
        timeoutTimer.Start()
    End Sub
    Private Sub TimerEventProcessor(ByVal myObject As Object, _
        ByVal myEventArgs As EventArgs)
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub MessageBoxTimeout_FormClosing(ByVal sender As Object, _
    ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped before disposal so that a later tick does not call Close on an
        ' already disposed form.
        Me.timeoutTimer.Stop()
        Me.Dispose(True)
    End Sub
End Class
