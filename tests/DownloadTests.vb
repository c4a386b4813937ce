Public Class DownloadTests
    Inherits FormTest

    Private ReadOnly memory As String() = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "memory.txt"))
    ' A folder of its own: Mono's file dialog can hang on closing while it draws thumbnails of images.
    Private ReadOnly savedFile As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "evvizo-saved")).FullName, "log.txt")

    Sub New()
        ' Starting without the file lets a test see whether saving wrote one.
        File.Delete(savedFile)
        form.SaveFileDialog1.FileName = savedFile
    End Sub

    ''' <summary>
    ''' Queues Yes for the interval question and one typed entry per prompt, in order, before
    ''' Button3 opens the first dialog.
    ''' </summary>
    Private Sub DownloadInterval(ByVal ParamArray entries As String())
        Answer("Yes")
        For Each entry As String In entries
            Answer("OK", entry)
        Next
        form.Button3.PerformClick()
    End Sub

    ''' <summary>Waits for the end of the module's log, saves it and returns what was written.</summary>
    Private Function SaveDownloadedLog() As String
        WaitFor(Function() form.txtDataReceived.Text.Contains("$GPLOG,END"))
        Answer("Save")
        form.Button4.PerformClick()
        Return File.ReadAllText(savedFile)
    End Function

    <Fact>
    Public Sub Receive_ShowsWhatTheModuleSends()
        Connect()
        Far().Write(memory(0) & vbCrLf)
        WaitFor(Function() form.txtDataReceived.Text = memory(0) & vbCrLf)
    End Sub

    <Fact>
    Public Sub DownloadAll_ThenSaveWritesEveryRecord()
        StartTracker()
        Connect()
        Answer("No")
        form.Button3.PerformClick()
        ' The saved file holds the records alone, without either $GPLOG line, and ends in CRLF
        ' followed by Environment.NewLine.
        Assert.Equal(String.Join(vbCrLf, memory) & vbCrLf & Environment.NewLine, SaveDownloadedLog())
    End Sub

    <Fact>
    Public Sub DownloadAll_SaveSkipsSentencesBeforeTheLog()
        Connect()
        Answer("No")
        form.Button3.PerformClick()
        ' The module's answer, with a sentence of its own before the log.
        Far().Write("$GPTXT,01,01,02,ANTSTATUS=OK*3B" & vbCrLf & "$GPLOG,START,5*26" & vbCrLf & String.Join(vbCrLf, memory) & vbCrLf & "$GPLOG,END*30" & vbCrLf)
        ' The $GPTXT sentence sent ahead of the log is left out of the file.
        Assert.Equal(String.Join(vbCrLf, memory) & vbCrLf & Environment.NewLine, SaveDownloadedLog())
    End Sub

    <Fact>
    Public Sub DownloadInterval_ThenSaveWritesRecordsInRange()
        StartTracker()
        Connect()
        DownloadInterval("150726", "082000", "150726", "235959")
        Assert.Equal("Der Befehl $PSRF109,0,150726,082000,150726,235959*38 wurde an das Modul gesendet", form.Label5.Text)
        ' The tracker keys records as YYMMDDHHMMSS, so these entries span 260715082000 to
        ' 260715235959, and the test expects only records 1 and 2 inside that span.
        Assert.Equal(memory(1) & vbCrLf & memory(2) & vbCrLf & Environment.NewLine, SaveDownloadedLog())
    End Sub

    <Fact>
    Public Sub DownloadInterval_WrongLengthAbortsWithoutWriting()
        Connect()
        DownloadInterval("150726", "0820")
        Assert.Equal("Abbruch", form.Label5.Text)
        ' Gives any write time to arrive before the far end is checked.
        Thread.Sleep(300)
        Assert.Equal(0, Far().BytesToRead)
    End Sub

    <Fact>
    Public Sub Save_ReportsNothingDownloadedThenNoEntry()
        StartTracker()
        Connect()
        form.Button4.PerformClick()
        DownloadInterval("170726", "000000", "170726", "235959")
        WaitFor(Function() form.txtDataReceived.Text.Contains("$GPLOG,START,0"))
        form.Button4.PerformClick()
        ' The Button4 dialogs find no answer queued, so the timer closes them; messages holds
        ' every dialog's text in the order the dialogs opened.
        Assert.Equal({"nichts zu speichern", "Wollen Sie das Zeitintervall der gespeicherten GPS Daten bestimmen?", "Startdatum", "Startzeit", "Enddatum", "Endzeit",
                      "Keine Einträge gefunden, bitte zuerst eine Strecke fahren, laufen oder skaten"}, messages)
        Assert.False(File.Exists(savedFile))
    End Sub
End Class
