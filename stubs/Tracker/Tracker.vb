''' <summary>
''' Stand-in for the GPS tracker module, a device these machines lack. It sits on the far end of the
''' stand-in serial line, reads CRLF-ended PSRF109 sentences framed as "$body*XX" and answers them:
''' 11 takes the seven logging settings and prints them, 0 sends the stored records (all, or those in a time
''' interval) between two $GPLOG lines, 10 erases the memory. Its memory is read at start from a
''' file of $GPRMC records. Usage: Tracker.exe FAR_END_OF_LINE MEMORY_FILE
''' </summary>
Module Tracker
    Sub Main(ByVal args() As String)
        Dim memory As New List(Of String)(File.ReadAllLines(args(1)).Where(Function(record) record <> ""))
        Dim line As New SerialPort(args(0)) With {.NewLine = vbCrLf}
        line.Open()
        Console.WriteLine("Tracker on " & args(0) & " with " & memory.Count & " records")
        Do
            Dim sentence As String = line.ReadLine()
            Dim star As Integer = sentence.LastIndexOf("*")
            If Not sentence.StartsWith("$") OrElse star < 0 OrElse
                    Not String.Equals(sentence.Substring(star + 1), CheckSum(sentence.Substring(1, star - 1)), StringComparison.OrdinalIgnoreCase) Then
                Console.WriteLine("Bad framing or checksum, ignored: " & sentence)
                Continue Do
            End If
            Dim fields() As String = sentence.Substring(1, star - 1).Split(","c)
            If fields(0) = "PSRF109" AndAlso fields.Length = 9 AndAlso fields(1) = "11" Then
                Console.WriteLine("Settings: satellites " & fields(2) & ", every " & fields(3) & " s, at the latest every " & fields(4) &
                                  " s, distance " & fields(5) & " to " & fields(6) & " m, speed " & fields(7) & " to " & fields(8) & " km/h")
            ElseIf fields(0) = "PSRF109" AndAlso fields.Length = 4 AndAlso fields(1) = "0" AndAlso fields(2) = "0" AndAlso fields(3) = "0" Then
                SendLog(line, memory)
            ElseIf fields(0) = "PSRF109" AndAlso fields.Length = 6 AndAlso fields(1) = "0" AndAlso
                    fields.Skip(2).All(Function(field) field.Length = 6) Then
                Dim first As String = TimeKey(fields(2), fields(3))
                Dim last As String = TimeKey(fields(4), fields(5))
                SendLog(line, memory.Where(Function(record) RecordKey(record) >= first AndAlso RecordKey(record) <= last).ToList())
            ElseIf fields(0) = "PSRF109" AndAlso fields.Length = 2 AndAlso fields(1) = "10" Then
                memory.Clear()
                Console.WriteLine("Memory erased")
            Else
                Console.WriteLine("Unknown sentence, ignored: " & sentence)
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Sends an opening $GPLOG line, then the records and a closing $GPLOG line; with no record, the
    ''' opening line alone.
    ''' </summary>
    Sub SendLog(ByVal line As SerialPort, ByVal records As List(Of String))
        line.WriteLine(Frame("GPLOG,START," & records.Count))
        If records.Count > 0 Then
            For Each record As String In records
                line.WriteLine(record)
            Next
            line.WriteLine(Frame("GPLOG,END"))
        End If
        Console.WriteLine("Sent " & records.Count & " records")
    End Sub

    ''' <summary>The NMEA checksum: two hex digits of the XOR of the body's characters.</summary>
    Function CheckSum(ByVal body As String) As String
        Dim sum As Integer = 0
        For Each character As Char In body
            sum = sum Xor Asc(character)
        Next
        Return sum.ToString("X2")
    End Function

    Function Frame(ByVal body As String) As String
        Return "$" & body & "*" & CheckSum(body)
    End Function

    ''' <summary>Orders a DDMMYY date and an HHMMSS time as YYMMDDHHMMSS.</summary>
    Function TimeKey(ByVal ddmmyy As String, ByVal hhmmss As String) As String
        Return ddmmyy.Substring(4, 2) & ddmmyy.Substring(2, 2) & ddmmyy.Substring(0, 2) & hhmmss.Substring(0, 6)
    End Function

    ''' <summary>The time key of a $GPRMC record: its UTC time is field 1, its date field 9.</summary>
    Function RecordKey(ByVal record As String) As String
        Dim fields() As String = record.Split(","c)
        Return TimeKey(fields(9), fields(1))
    End Function
End Module
