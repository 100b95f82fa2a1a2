' Stands in for a GSM phone on a COM port: answers, on the modem end of a pseudo-terminal pair made
' by socat, the text-mode AT commands that SMSClass sends (AT, AT+CMGF=1, AT+CMGS="<number>" then
' the text ended by Ctrl-Z), and appends each message it is given to a file as "<number><TAB><text>".
' Usage: mono Phone.exe DEVICE MESSAGES_FILE   (e.g. /tmp/smsphone-modem /tmp/smsphone.txt)

Module Program
    Private Output As FileStream

    Sub Main(args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: Phone.exe DEVICE MESSAGES_FILE")
            Environment.Exit(2)
        End If
        ' Apart streams for reading and writing: one FileStream doing both writes back what it read.
        Dim Input As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Output = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Console.WriteLine("Phone stand-in on " & args(0) & ", messages to " & args(1))
        Dim line As New StringBuilder, textMode As Boolean, number As String = Nothing, reference As Integer
        Do
            Dim b As Integer = Input.ReadByte()
            If b < 0 Then Exit Do
            Dim c As Char = ChrW(b)
            If number IsNot Nothing Then
                ' The message text, up to Ctrl-Z (send) or Esc (cancel).
                If c = ChrW(26) Then
                    reference += 1
                    File.AppendAllText(args(1), number & vbTab & line.ToString & vbLf, Encoding.UTF8)
                    Answer(vbCrLf & "+CMGS: " & reference & vbCrLf & vbCrLf & "OK" & vbCrLf)
                    number = Nothing
                    line.Clear()
                ElseIf c = ChrW(27) Then
                    Answer(vbCrLf & "OK" & vbCrLf)
                    number = Nothing
                    line.Clear()
                Else
                    line.Append(c)
                End If
            ElseIf c = vbCr Then
                Dim command As String = line.ToString.Trim
                line.Clear()
                If command = "" Then Continue Do
                Dim upper As String = command.ToUpperInvariant
                If upper = "AT" Then
                    Answer(vbCrLf & "OK" & vbCrLf)
                ElseIf upper = "AT+CMGF=1" OrElse upper = "AT+CMGF=0" Then
                    textMode = upper.EndsWith("1")
                    Answer(vbCrLf & "OK" & vbCrLf)
                ElseIf upper.StartsWith("AT+CMGS=") Then
                    Dim n As String = command.Substring(8).Trim(""""c)
                    ' Text mode wants a quoted number of digits, with or without a leading +.
                    If Not textMode Then
                        Answer(vbCrLf & "+CMS ERROR: 302" & vbCrLf)
                    ElseIf n.TrimStart("+"c) = "" OrElse Not n.TrimStart("+"c).All(AddressOf Char.IsDigit) Then
                        Answer(vbCrLf & "+CMS ERROR: 305" & vbCrLf)
                    Else
                        number = n
                        Answer(vbCrLf & "> ")
                    End If
                Else
                    Answer(vbCrLf & "ERROR" & vbCrLf)
                End If
            ElseIf c <> vbLf Then
                line.Append(c)
            End If
        Loop
    End Sub

    Private Sub Answer(ByVal text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        Output.Write(bytes, 0, bytes.Length)
        Output.Flush()
    End Sub
End Module
