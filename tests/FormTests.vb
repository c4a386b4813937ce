''' <summary>
''' Checks Form1 right after it opens and the second column that CheckBox1 shows and hides. It also
''' checks two behaviours that are reached only through real mouse clicks sent with xdotool.
''' </summary>
Public Class FormTests
    Inherits FormTest

    <Fact>
    Public Sub Start_ListsSerialPortsAndDisablesDisconnect()
        ' Port is the socat link made in the FormTest constructor.
        Assert.Contains(Port, form.cbbCOMPorts.Items.Cast(Of String)())
        Assert.False(form.btnDisconnect.Enabled)
    End Sub

    <Fact>
    Public Sub Advanced_ShowsAndHidesSecondColumn()
        Dim secondColumn As Control() = {form.TextBox2, form.TextBox4, form.TextBox6, form.TextBox7, form.Label3, form.Label4,
            form.Label10, form.Label11, form.Label12, form.Label16, form.Label17, form.Label18, form.Label19, form.Label20,
            form.Label21, form.txtDataToSend, form.btnSend}
        form.CheckBox1.Checked = True
        Assert.All(secondColumn, Sub(control) Assert.True(control.Visible, control.Name))
        form.CheckBox1.Checked = False
        Assert.All(secondColumn, Sub(control) Assert.False(control.Visible, control.Name))
        ' The first column stays visible whatever CheckBox1 says.
        Assert.All({form.TextBox1, form.TextBox3, form.TextBox5}, Sub(control) Assert.True(control.Visible, control.Name))
    End Sub

    <Fact>
    Public Sub FieldHelp_ClickOnTextBoxExplainsIt()
        ' xdotool moves in screen coordinates, so the box's center is converted first; WaitFor
        ' then pumps messages so that the click gets handled.
        Dim center As Point = form.TextBox3.PointToScreen(New Point(form.TextBox3.Width \ 2, form.TextBox3.Height \ 2))
        Process.Start("xdotool", "mousemove " & center.X & " " & center.Y & " click 1").WaitForExit()
        WaitFor(Function() form.Label5.Text.Contains("mindestens X Meter"))
    End Sub

    <Fact>
    Public Sub Quit_EndsTheProcess()
        Dim button As Point = form.Button2.Location + New Size(form.Button2.Width \ 2, form.Button2.Height \ 2)
        ' The test's own form is disposed before the program starts, so it is no longer among the
        ' visible windows that xdotool searches.
        form.Dispose()
        Dim program As Process = Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EvviZo.exe") & """")
        ' The window can show before it takes clicks, so the click is repeated until the program ends.
        For attempt As Integer = 1 To 10
            Process.Start("xdotool", "search --onlyvisible --name ""GPS Tracker Analysis"" mousemove --window %1 " &
                          button.X & " " & button.Y & " click 1").WaitForExit()
            ' Up to ten tries of one second each, after which the program is killed and the test
            ' fails.
            If program.WaitForExit(1000) Then Exit Sub
        Next
        program.Kill()
        Assert.True(False, "Beenden did not end the program")
    End Sub
End Class
