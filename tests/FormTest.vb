<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What each test works through: the stand-in serial line (a socat pseudo-terminal pair whose
''' program end, Port, is listed by the program), Form1 opened as the program opens it, and the modal
''' dialogs, answered from a WinForms timer because they block the UI thread.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Public Const Port As String = "/dev/ttyUSB7"
    Public Const FarEnd As String = "/tmp/evvizo-far-end"
    Protected ReadOnly form As Form1
    Protected ReadOnly messages As New List(Of String)
    Private ReadOnly socat As Process
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents dialogTimer As New System.Windows.Forms.Timer With {.Interval = 100}
    Private farEndPort As SerialPort
    Private tracker As Process

    Sub New()
        ' Its output is redirected so that a socat left behind by a failed test holds no pipe of the runner's.
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & FarEnd) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        WaitFor(Function() File.Exists(Port) AndAlso File.Exists(FarEnd))
        form = New Form1()
        form.Show()
        dialogTimer.Start()
    End Sub

    ''' <summary>The far end of the line, where the module would be.</summary>
    Protected Function Far() As SerialPort
        If farEndPort Is Nothing Then
            farEndPort = New SerialPort(FarEnd) With {.NewLine = vbCrLf, .ReadTimeout = 5000}
            farEndPort.Open()
        End If
        Return farEndPort
    End Function

    ''' <summary>Starts the stand-in tracker on the far end, with the memory shipped in stubs/.</summary>
    Protected Sub StartTracker()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        tracker = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(folder, "Tracker.exe") & """ " & FarEnd & " """ & Path.Combine(folder, "memory.txt") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        tracker.StandardOutput.ReadLine()
    End Sub

    Protected Sub Connect()
        form.cbbCOMPorts.Text = Port
        form.ComboBox1.SelectedItem = "9600"
        form.btnConnect.PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the next dialog: types text into its text box, if given, and clicks the button of
    ''' that caption. A dialog with no answer waiting is closed.
    ''' </summary>
    Protected Sub Answer(ByVal button As String, Optional ByVal text As String = Nothing)
        answers.Enqueue(Sub(dialog)
                            If text IsNot Nothing Then dialog.Controls.OfType(Of TextBox)().First().Text = text
                            dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                        End Sub)
    End Sub

    Private Sub dialogTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles dialogTimer.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If dialog IsNot form AndAlso answered.Add(dialog) Then
                Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                messages.Add(If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog))))
                If answers.Count > 0 Then answers.Dequeue()(dialog) Else dialog.Close()
            End If
        Next
    End Sub

    ''' <summary>Lets the form's messages and timers run until the condition holds.</summary>
    Protected Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(10)
        Do Until condition()
            Assert.True(Date.Now < deadline, "timed out")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogTimer.Stop()
        form.SerialPort.Close() ' Mono's SerialPort ignores the container that would dispose it with the form.
        form.Dispose()
        farEndPort?.Close()
        For Each child As Process In {tracker, socat}
            If child IsNot Nothing AndAlso Not child.HasExited Then child.Kill()
            child?.WaitForExit()
        Next
        File.Delete(Port)
        File.Delete(FarEnd)
    End Sub
End Class
