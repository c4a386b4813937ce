Imports System.IO

''' <summary>
''' Single form that owns the serial connection. senden holds the outgoing command being built, and
''' log collects all text received since the last download request.
''' </summary>
Public Class Form1
    Dim senden As String
    Dim log As String
    Dim logcapture As String
    ''' <summary>
    ''' Collapsing hides only the second-column fields. TextBox1, TextBox3 and TextBox5 stay visible
    ''' in both states, and hidden fields are still sent by Button1.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            TextBox1.Visible = True
            TextBox2.Visible = True
            TextBox3.Visible = True
            TextBox4.Visible = True
            TextBox5.Visible = True
            TextBox6.Visible = True
            TextBox7.Visible = True
            Label1.Visible = True
            Label2.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            Label5.Visible = True
            Label6.Visible = True
            Label7.Visible = True
            Label8.Visible = True
            Label9.Visible = True
            Label10.Visible = True
            Label11.Visible = True
            Label12.Visible = True
            Label13.Visible = True
            Label14.Visible = True
            Label15.Visible = True
            Label16.Visible = True
            Label17.Visible = True
            Label18.Visible = True
            Label19.Visible = True
            Label20.Visible = True
            Label21.Visible = True
            txtDataToSend.Visible = True
            btnSend.Visible = True
        Else
            TextBox2.Visible = False
            TextBox4.Visible = False
            TextBox6.Visible = False
            TextBox7.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            Label10.Visible = False
            Label11.Visible = False
            Label12.Visible = False
            Label16.Visible = False
            Label17.Visible = False
            Label18.Visible = False
            Label19.Visible = False
            Label20.Visible = False
            Label21.Visible = False
            txtDataToSend.Visible = False
            btnSend.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once, so FormClosing handlers and Dispose do not run.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Field order is fixed: satellites (TextBox7) come first, then TextBox1 to TextBox6.
        ' Hidden advanced boxes are still sent with whatever they hold, such as the default 900.
        senden = "PSRF109,11," + TextBox7.Text + "," + TextBox1.Text + "," + TextBox2.Text + "," + TextBox3.Text + "," + TextBox4.Text + "," + TextBox5.Text + "," + TextBox6.Text
        ' CheckSum rewrites senden in place, so the next Write sends the full framed sentence.
        CheckSum(senden)
        Try
            SerialPort.Write(senden + vbCrLf)
        Catch

            MsgBox("Befehl konnte nicht geschrieben werden! Ist das Modul verbunden?")
            Label5.Text = "Fehler"
            Exit Sub
        End Try
        Label5.Text = "Der Befehl " + senden + " wurde an das Modul gesendet"
    End Sub
    ''' <summary>
    ''' Computes the NMEA checksum of body and frames the module-level senden with "$" and "*XX".
    ''' The result goes into senden, not body, so callers must pass senden itself. An empty body
    ''' gives "*00".
    ''' </summary>
    Sub CheckSum(ByVal body As String)
        Dim s As String
        Dim i As Integer

        If body = "" Then
            s = "*"
        End If
        's enthält nun die Checksumme und als erster Wert 0
        s = 0
        'i ist der anfangspunkt der werte die addiert werden sollen
        For i = 1 To Len(body) 'Len(body) ist die länge von der ausgesuchten Zeile
            ' Only the body is XORed because "$" is added afterwards, and "$" and "*" must stay
            ' outside the checksum.
            s = s Xor Asc(Mid(body, i, 1))
            'Mid(body,i,1) rechnet den Wert aus String body ab stelle i, 1 zeichen = ein byte
            'Asc rechnet es in die zugehörige dezimalzahl um
            'Die Bytes werden nun per Xor verknüpft -> s wird zu s Xor (byte)
        Next
        'umrechnung in hexadezimal zahl

        s = Hex(s)
        'Wenn s nur 1 stelle hat soll vor d 0 gesetzt werden; Alles andere wird übernommen
        If Len(s) = 1 Then
            ' Pads to two hex digits: an XOR result of 10 gives Hex "A", which is sent as "*0A".
            senden = "$" & senden & "*0" & s
        Else
            senden = "$" & senden & "*" & s
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim COMnumber As Integer
        ' Ports are listed only once, at load. A device plugged in later appears only after a
        ' restart.
        For COMnumber = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            cbbCOMPorts.Items.Add(My.Computer.Ports.SerialPortNames(COMnumber))
        Next
        ' Disconnect stays disabled until a connect succeeds.
        btnDisconnect.Enabled = False
    End Sub

    Private Sub DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        ' DataReceived runs on a worker thread. BeginInvoke moves the read and the textbox update onto
        ' the UI thread without waiting for them, so that Close on the UI thread never waits on a
        ' thread that waits on it. If the port is closed by then, nothing is read.
        txtDataReceived.BeginInvoke(New myDelegate(Sub() If SerialPort.IsOpen Then updateTextBox()))
    End Sub


    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' The SerialPort class has a Write method which sends data out to the serial port.
        Try
            ' Sent exactly as typed. No "$" or checksum is added, so the full sentence must be
            ' entered.
            SerialPort.Write(txtDataToSend.Text + vbCrLf)
            With txtDataReceived
                .SelectionColor = Color.Black
                .AppendText(txtDataToSend.Text + vbCrLf)
                .ScrollToCaret()
            End With
            txtDataToSend.Text = String.Empty ' clear out the previously sent data
        Catch
            MsgBox("Befehl konnte nicht geschrieben werden! Ist das Modul verbunden?")

        End Try
    End Sub
    Delegate Sub myDelegate()

    Public Sub updateTextBox()

        Dim buffer As String = SerialPort.ReadExisting()
        With txtDataReceived
            .AppendText(buffer)
            .ScrollToCaret()
        End With
        ' log keeps growing until Button3 clears it. Button4 reads only from log, not from the
        ' textbox.
        log = log + buffer

    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        If ComboBox1.Text = "Baudrate" Then
            MsgBox("Bitte Baudrate wählen")
            Exit Sub
        End If
        If cbbCOMPorts.Text = "wählen" Then
            MsgBox("Bitte COM Port wählen wählen")
            Exit Sub
        End If
        ' If open, close the connection.

        If SerialPort.IsOpen Then
            ' PortName cannot be changed while the port is open, so the port is closed first.
            SerialPort.Close()
        End If
        ' Set the properties of the SerialPort Object from the Form Fields and the combo box
        ' Remember to care of exceptions
        Try
            With SerialPort
                .PortName = cbbCOMPorts.Text
                ' If a rate is typed rather than picked, SelectedItem is Nothing and converts to
                ' 0. The port then rejects it, and the Catch below shows the message.
                .BaudRate = ComboBox1.SelectedItem
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
            End With
            ' Now open the port
            SerialPort.Open()

            ' Display a message
            lblMessage.Text = (cbbCOMPorts.Text & " connected.")

            ' Change the state of the buttons accordingly
            btnConnect.Enabled = False
            btnDisconnect.Enabled = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        ' Just close the port
        Try
            SerialPort.Close()
            ' Change the display and the button handles
            lblMessage.Text = (SerialPort.PortName & " disconnected.")
            btnConnect.Enabled = True
            btnDisconnect.Enabled = False
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim xdate1, xtime1, xdate2, xtime2

        If MsgBox("Wollen Sie das Zeitintervall der gespeicherten GPS Daten bestimmen?", MsgBoxStyle.YesNo, "Zeitintervall") = vbYes Then

            xdate1 = InputBox("Geben Sie das Startdatum ein; Format DDMMYY", "Startdatum")
            ' A cancelled InputBox returns an empty string, so cancelling also aborts here. Only
            ' the length is checked, not the digits.
            If xdate1.ToString.Length <> 6 Then
                Label5.Text = "Abbruch"
                Exit Sub
            End If
            xtime1 = InputBox("Geben Sie die Startzeit(UTC) ein; Format HHMMSS", "Startzeit")
            If xtime1.ToString.Length <> 6 Then
                Label5.Text = "Abbruch"
                Exit Sub
            End If
            xdate2 = InputBox("Geben Sie das Enddatum ein; Format DDMMYY", "Enddatum")
            If xdate2.ToString.Length <> 6 Then
                Label5.Text = "Abbruch"
                Exit Sub
            End If
            xtime2 = InputBox("Geben Sie die Endzeit(UTC) ein; Format HHMMSS", "Endzeit")
            If xtime2.ToString.Length <> 6 Then
                Label5.Text = "Abbruch"
                Exit Sub
            End If
            senden = "PSRF109,0," & xdate1 & "," & xtime1 & "," & xdate2 & "," & xtime2
            CheckSum(senden)
            Try
                SerialPort.Write(senden + vbCrLf)
            Catch

                MsgBox("Das Modul ist nicht auffindbar! Ist das Modul verbunden?")
                Label5.Text = "Fehler"
                Exit Sub
            End Try

            Label5.Text = "Der Befehl " + senden + " wurde an das Modul gesendet"
            ' Clearing after the Write is enough. updateTextBox runs on this same UI thread, so no
            ' reply can be appended before this handler returns.
            txtDataReceived.Text = ""
            log = ""

        Else
            Try
                ' Fixed sentence with a precomputed checksum. If the body changes, the "*33" must
                ' be recomputed.
                SerialPort.Write("$PSRF109,0,0,0*33" + vbCrLf)
            Catch

                MsgBox("Das Modul ist nicht auffindbar! Ist das Modul verbunden?")
                Exit Sub
            End Try
            txtDataReceived.Text = ""
            log = ""
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim temp As Integer
        temp = -1
        ' Shows the raw accumulated log in place of the live view before it is trimmed.
        logcapture = log
        txtDataReceived.Text = logcapture

        Dim onlylog As String
        ' An empty log, for example when no download was started, means there is nothing to save.
        If txtDataReceived.Text = "" Then
            MsgBox("nichts zu speichern")
            Exit Sub
        End If

        temp = temp + 1
        temp = logcapture.IndexOf("$GPLOG", temp)
        If temp = -1 Then
            MsgBox("Keine Trackingdaten gefunden, bitte zuerst auf Trackerdaten downloaden klicken")
            Exit Sub

        End If
        temp = temp + 1
        temp = logcapture.IndexOf("$", temp)
        If temp = -1 Then
            MsgBox("Keine Einträge gefunden, bitte zuerst eine Strecke fahren, laufen oder skaten")
            Exit Sub

        End If
        onlylog = logcapture.Substring(temp, logcapture.Length - temp)
        ' onlylog now starts at the first entry, so temp counts from there again.
        temp = 0
        temp = temp + 1
        temp = onlylog.IndexOf("$GPLOG", temp)
        ' The saved text must end before a second "$GPLOG" marker. Without one the download counts
        ' as incomplete and no file is written.
        If temp = -1 Then
            MsgBox("Datendownload nicht vollständig, bitte nochmal downloaden")
            Exit Sub

        End If
        logcapture = onlylog.Substring(0, temp)


        ' Create an instance of StreamWriter to write text to a file.

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            ' StreamWriter with only a path overwrites an existing file. WriteLine adds a trailing
            ' newline.
            Dim sw As StreamWriter = New StreamWriter(SaveFileDialog1.FileName)
            sw.WriteLine(logcapture)
            sw.Close()
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MsgBox("Sollen wirklich alle gespeicherten GPS Daten gelöscht werden?", MsgBoxStyle.OkCancel, "GPS Daten löschen") = vbOK Then
            Try
                ' Fixed sentence with a precomputed checksum. If the body changes, the "*02" must
                ' be recomputed.
                SerialPort.Write("$PSRF109,10*02" + vbCrLf)
            Catch

                MsgBox("Das Modul ist nicht auffindbar! Ist das Modul verbunden?")
                Exit Sub
            End Try
            Label5.Text = "Der Befehl $PSRF109,10*02 wurde an das Modul gesendet"
        End If
    End Sub

    Private Sub TextBox1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseClick
        Label5.Text = "Der GPS Tracker zeichnet alle X Sekunden die NMEA Daten auf sofern die unten stehenden Bedingungen erfüllt sind"
    End Sub

    Private Sub TextBox2_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseClick
        Label5.Text = "Der GPS Tracker zeichnet alle X Sekunden die NMEA Daten auf auch wenn die unten stehenden Bedingungen nicht erfüllt sind"
    End Sub

    Private Sub TextBox3_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox3.MouseClick
        Label5.Text = "Der GPS Tracker zeichnet nur dann die NMEA Daten auf wenn mindestens X Meter zurückgelegt wurden (0 = deaktiviert)"
    End Sub

    Private Sub TextBox4_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox4.MouseClick
        Label5.Text = "Der GPS Tracker zeichnet nur dann die NMEA Daten auf wenn höchstens X Meter zurückgelegt wurden (0 = deaktiviert)"
    End Sub

    Private Sub TextBox5_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox5.MouseClick
        Label5.Text = "Der GPS Tracker zeichnet nur dann die NMEA Daten auf wenn mindestens X km/h gefahren wurden (0 = deaktiviert)"
    End Sub

    Private Sub TextBox6_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox6.MouseClick
        Label5.Text = "Der GPS Tracker zeichnet nur dann die NMEA Daten auf wenn höchstens X km/h gefahren wurden (0 = deaktiviert)"
    End Sub

    Private Sub TextBox7_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox7.MouseClick
        Label5.Text = "Der GPS Tracker zeichnet nur dann die NMEA Daten auf wenn mindestens X Satelliten gefunden wurden"
    End Sub
End Class
