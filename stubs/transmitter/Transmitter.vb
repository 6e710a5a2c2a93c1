' Stand-in for the wireless transmitter that the configuration wizard sets up (a device that can't
' be had here); not its firmware. It reads what the wizard writes to the serial port on standard
' input and answers on standard output, each answer ended by CR LF; socat joins both to a
' pseudo-terminal. Each command it takes goes to standard error with what it now holds.
' Usage: Transmitter UWTC|UWRTD|UWRH
Module Transmitter

    Private kind As String
    Private commandMode As Boolean

    ' Radio settings, set by AT commands in command mode. ATRE restores these defaults.
    Private address As Integer
    Private sleepMode As Integer
    Private written As Boolean

    ' Sensor settings.
    Private tcType As String = "K"
    Private rtdType As Integer
    Private wire As Integer = 2
    Private interval As Integer = 5

    Sub Main(ByVal args() As String)
        kind = args(0)
        Dim input As IO.Stream = Console.OpenStandardInput()
        Dim line As New Text.StringBuilder

        Dim b As Integer = input.ReadByte()
        While b >= 0
            If b = 13 Then
                Take(line.ToString())
                line.Length = 0
            ElseIf b <> 10 Then
                line.Append(ChrW(b))
                ' "+++" comes with no CR and is taken as soon as it arrives.
                If line.ToString() = "+++" Then
                    Take("+++")
                    line.Length = 0
                End If
            End If
            b = input.ReadByte()
        End While
    End Sub

    Private Sub Take(ByVal command As String)
        command = command.Trim()
        Dim words() As String = command.Split(" "c)
        Dim arg As String = If(words.Length > 1, words(1), "")
        Dim answer As String = Nothing

        Select Case words(0)
            Case "enq"
                answer = kind
            Case "+++"
                commandMode = True
                answer = "OK"
            Case "---"
                If Not commandMode Then Return
                commandMode = False
            Case "ATRE", "ATMY", "ATSM", "ATWR"
                If Not commandMode Then Return
                Select Case words(0)
                    Case "ATRE"
                        address = 0
                        sleepMode = 0
                        written = False
                    Case "ATMY"
                        address = Convert.ToInt32(arg, 16)
                    Case "ATSM"
                        sleepMode = CInt(arg)
                    Case "ATWR"
                        written = True
                End Select
                answer = "OK"
            Case "tctype"
                If kind <> "UWTC" OrElse arg = "" Then Return
                tcType = arg.Substring(0, 1).ToUpper()
                answer = "TC = " & tcType
            Case "rtdtype"
                If kind <> "UWRTD" OrElse (arg <> "0" AndAlso arg <> "1") Then Return
                rtdType = CInt(arg)
                answer = "RTD = " & Alpha()
            Case "wire"
                If kind <> "UWRTD" OrElse (arg <> "2" AndAlso arg <> "3") Then Return
                wire = CInt(arg)
                answer = "WIRE = " & wire
            Case "interval"
                interval = CInt(arg)
                answer = "I = " & interval
            Case Else
                Return
        End Select

        If answer IsNot Nothing Then
            Console.Out.Write(answer & vbCrLf)
            Console.Out.Flush()
        End If
        Console.Error.WriteLine("{0} -> {1}, {2}, address {3} ({4}), sleep {5}, {6}, tctype {7}, rtdtype {8} ({9}), wire {10}, interval {11}",
            command, kind, If(commandMode, "command mode", "data mode"), address, Hex(address), sleepMode,
            If(written, "written", "not written"), tcType, rtdType, Alpha(), wire, interval)
    End Sub

    ' The RTD alpha digits that rtdtype 0 and 1 stand for.
    Private Function Alpha() As String
        Return If(rtdType = 0, "385", "392")
    End Function

End Module
