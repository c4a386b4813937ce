''' <summary>
''' Checks connecting and disconnecting, and the exact sentences Form1 writes to the far end for
''' settings, raw commands and erasing. It also checks the labels and dialogs that report them.
''' </summary>
Public Class SerialTests
    Inherits FormTest

    <Fact>
    Public Sub Connect_OpensTheChosenPortAndSwapsButtons()
        Connect()
        Assert.True(form.SerialPort.IsOpen)
        Assert.Equal(Port & " connected.", form.lblMessage.Text)
        Assert.False(form.btnConnect.Enabled)
        Assert.True(form.btnDisconnect.Enabled)
    End Sub

    <Fact>
    Public Sub Connect_AsksForBaudRateThenPort()
        ' One OK per dialog: the first click has no baud rate chosen, and the second has the port
        ' left at its placeholder text.
        Answer("OK")
        form.cbbCOMPorts.Text = Port
        form.btnConnect.PerformClick()
        Answer("OK")
        form.cbbCOMPorts.Text = "wählen"
        form.ComboBox1.SelectedItem = "9600"
        form.btnConnect.PerformClick()
        Assert.Equal({"Bitte Baudrate wählen", "Bitte COM Port wählen wählen"}, messages)
        Assert.False(form.SerialPort.IsOpen)
    End Sub

    <Fact>
    Public Sub Disconnect_ClosesThePortAndSwapsButtonsBack()
        Connect()
        form.btnDisconnect.PerformClick()
        Assert.False(form.SerialPort.IsOpen)
        Assert.Equal(Port & " disconnected.", form.lblMessage.Text)
        Assert.True(form.btnConnect.Enabled)
        Assert.False(form.btnDisconnect.Enabled)
    End Sub

    <Fact>
    Public Sub SendSettings_WritesChecksummedSentenceWithHiddenFields()
        Connect()
        ' Only TextBox3 is set; the sentence carries 4, 3 and 900 ahead of it and zeros after it,
        ' and the tracker reads this field as the lower distance bound in metres.
        form.TextBox3.Text = "25"
        form.Button1.PerformClick()
        ' ReadLine waits up to the far end's 5000 ms timeout for a CRLF-ended line.
        Assert.Equal("$PSRF109,11,4,3,900,25,0,0,0*26", Far().ReadLine())
        Assert.Equal("Der Befehl $PSRF109,11,4,3,900,25,0,0,0*26 wurde an das Modul gesendet", form.Label5.Text)
    End Sub

    <Fact>
    Public Sub SendSettings_NotConnectedReportsError()
        Answer("OK")
        form.Button1.PerformClick()
        Assert.Equal({"Befehl konnte nicht geschrieben werden! Ist das Modul verbunden?"}, messages)
        Assert.Equal("Fehler", form.Label5.Text)
    End Sub

    <Fact>
    Public Sub RawCommand_WritesEchoesAndClearsTheField()
        Connect()
        ' txtDataToSend and btnSend show only when CheckBox1 is checked.
        form.CheckBox1.Checked = True
        form.txtDataToSend.Text = "$PSRF109,0,0,0*33"
        form.btnSend.PerformClick()
        Assert.Equal("$PSRF109,0,0,0*33", Far().ReadLine())
        Assert.Contains("$PSRF109,0,0,0*33", form.txtDataReceived.Text)
        Assert.Equal("", form.txtDataToSend.Text)
    End Sub

    <Fact>
    Public Sub Erase_AfterOkWritesEraseSentence()
        Connect()
        ' The confirmation dialog is answered OK, after which the erase sentence reaches the far
        ' end.
        Answer("OK")
        form.Button5.PerformClick()
        Assert.Equal("$PSRF109,10*02", Far().ReadLine())
        Assert.Equal("Der Befehl $PSRF109,10*02 wurde an das Modul gesendet", form.Label5.Text)
    End Sub
End Class
