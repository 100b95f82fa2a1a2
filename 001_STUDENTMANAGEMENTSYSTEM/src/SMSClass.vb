Imports System.IO.Ports

Namespace Global.SMS_ClassLibrary

    ''' <summary>
    ''' Sends SMS through a GSM phone on a COM port, with the phone's text-mode AT commands.
    ''' </summary>
    Public Class SMSClass
        Private ReadOnly Port As SerialPort

        ''' <summary>Opens the phone's port (9600 baud, 8N1) and puts the phone in text mode; throws when the phone does not answer OK.</summary>
        Public Sub New(ByVal portName As String, ByVal type As PhoneType)
            Port = New SerialPort(portName, 9600, Parity.None, 8, StopBits.One) With {.ReadTimeout = 20000, .WriteTimeout = 20000}
            Port.Open()
            Try
                For Each command As String In {"AT", "AT+CMGF=1"}
                    Port.Write(command & vbCr)
                    Dim reply As String = ReadReply()
                    If reply <> "OK" Then Throw New IO.IOException("The phone on " & portName & " answered " & command & " with " & reply)
                Next
            Catch
                Port.Close()
                Throw
            End Try
        End Sub

        ''' <summary>Sends text to mobileNo; "Sent" when the phone took it, else the phone's answer (such as "+CMS ERROR: 305").</summary>
        Public Function SendSMS(ByVal text As String, ByVal mobileNo As String, ByVal password As String) As String
            Port.Write("AT+CMGS=""" & mobileNo & """" & vbCr)
            Dim reply As String = ReadReply()
            If reply <> ">" Then Return reply
            ' The text ends with Ctrl-Z; the phone answers +CMGS: <reference> and OK once the message is out.
            Port.Write(text & ChrW(26))
            reply = ReadReply()
            Return If(reply = "OK", "Sent", reply)
        End Function

        Public Sub Close()
            Port.Close()
        End Sub

        ' Reads the phone's answer up to its final line (OK, ERROR, +CMS ERROR: n, +CME ERROR: n) or
        ' the "> " prompt for the text, and returns that line (">" for the prompt).
        Private Function ReadReply() As String
            Dim reply As New System.Text.StringBuilder
            Do
                reply.Append(ChrW(Port.ReadChar()))
                Dim s As String = reply.ToString
                If s.EndsWith("> ") Then Return ">"
                If s.EndsWith(vbCrLf) Then
                    Dim last As String = s.TrimEnd.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).LastOrDefault
                    If last = "OK" OrElse last = "ERROR" OrElse (last IsNot Nothing AndAlso (last.StartsWith("+CMS ERROR") OrElse last.StartsWith("+CME ERROR"))) Then Return last
                End If
            Loop
        End Function
    End Class

End Namespace
