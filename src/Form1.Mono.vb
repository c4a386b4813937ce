''' <summary>
''' Stands in for SerialPort.DataReceived, which Mono's SerialPort never raises: on Mono a timer hands
''' the bytes waiting at the open port to the same updateTextBox, on the UI thread.
''' </summary>
Partial Class Form1
    Private WithEvents monoReceiveTimer As New System.Windows.Forms.Timer With {.Interval = 100}

    Private Sub StartMonoReceiveTimer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        monoReceiveTimer.Enabled = Type.GetType("Mono.Runtime") IsNot Nothing
    End Sub

    Private Sub monoReceiveTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles monoReceiveTimer.Tick
        If SerialPort.IsOpen AndAlso SerialPort.BytesToRead > 0 Then
            updateTextBox()
        End If
    End Sub
End Class
