' Stand-in for the mail server that Label Tasks' autoMailer sends through (App.config:
' localhost port 2525). Accepts SMTP on 127.0.0.1 and stores each message it receives as a .eml
' file. Usage: MailServer.exe [port] [folder]   (defaults 2525 and the current folder).
' Serves one connection at a time and runs until killed.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Accepts SMTP on the loopback address only. Unlike a mail server that relays or delivers mail, it
''' writes each received message to a timestamped .eml file in the chosen folder, with the envelope
''' sender and recipients added as X-Envelope headers. Commands are matched on their first four
''' letters, and it offers no authentication or TLS. It serves one connection at a time and runs
''' until the process is killed.
''' </summary>
Module MailServer

    Sub Main(ByVal sArgs() As String)
        Dim iPort As Integer = 2525
        Dim sFolder As String = Directory.GetCurrentDirectory()
        If sArgs.Length > 0 Then iPort = CInt(sArgs(0))
        If sArgs.Length > 1 Then sFolder = sArgs(1)
        Directory.CreateDirectory(sFolder)
        Dim oListener As New TcpListener(IPAddress.Loopback, iPort)
        oListener.Start()
        Console.WriteLine("MailServer listening on 127.0.0.1:" & iPort & ", saving to " & sFolder)
        Do
            Dim oClient As TcpClient = oListener.AcceptTcpClient()
            Try
                ServeClient(oClient, sFolder)
            Catch ex As Exception
                Console.WriteLine("Connection ended: " & ex.Message)
            End Try
            oClient.Close()
        Loop
    End Sub

    Private Sub ServeClient(ByVal oClient As TcpClient, ByVal sFolder As String)
        Dim oStream As NetworkStream = oClient.GetStream()
        Dim oEncoding As Encoding = Encoding.GetEncoding("ISO-8859-1")
        Dim oReader As New StreamReader(oStream, oEncoding)
        Dim oWriter As New StreamWriter(oStream, oEncoding)
        Dim sLine As String
        Dim sFrom As String = Nothing
        Dim lRecipients As New List(Of String)
        Dim sbMessage As StringBuilder
        Dim sFileName As String

        oWriter.NewLine = vbCrLf
        oWriter.AutoFlush = True
        oWriter.WriteLine("220 localhost SMTP stand-in ready")
        Do
            sLine = oReader.ReadLine()
            If sLine Is Nothing Then Exit Do
            Dim sVerb As String = UCase(Microsoft.VisualBasic.Left(sLine, 4))
            Select Case sVerb
                Case "EHLO"
                    oWriter.WriteLine("250-localhost")
                    oWriter.WriteLine("250 8BITMIME")
                Case "HELO"
                    oWriter.WriteLine("250 localhost")
                Case "MAIL"
                    sFrom = Mid(sLine, InStr(sLine, ":") + 1).Trim()
                    lRecipients.Clear()
                    oWriter.WriteLine("250 OK")
                Case "RCPT"
                    If sFrom Is Nothing Then
                        oWriter.WriteLine("503 MAIL first")
                    Else
                        lRecipients.Add(Mid(sLine, InStr(sLine, ":") + 1).Trim())
                        oWriter.WriteLine("250 OK")
                    End If
                Case "DATA"
                    If lRecipients.Count = 0 Then
                        oWriter.WriteLine("503 RCPT first")
                    Else
                        oWriter.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                        sbMessage = New StringBuilder()
                        Do
                            sLine = oReader.ReadLine()
                            If sLine Is Nothing Then Exit Sub
                            If sLine = "." Then Exit Do
                            If sLine.StartsWith(".") Then sLine = sLine.Substring(1)
                            sbMessage.Append(sLine & vbCrLf)
                        Loop
                        sFileName = Path.Combine(sFolder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".eml")
                        File.WriteAllText(sFileName, "X-Envelope-From: " & sFrom & vbCrLf & "X-Envelope-To: " & String.Join(", ", lRecipients) & vbCrLf & sbMessage.ToString(), oEncoding)
                        Console.WriteLine("Stored " & sFileName)
                        sFrom = Nothing
                        lRecipients.Clear()
                        oWriter.WriteLine("250 OK message stored")
                    End If
                Case "RSET"
                    sFrom = Nothing
                    lRecipients.Clear()
                    oWriter.WriteLine("250 OK")
                Case "NOOP"
                    oWriter.WriteLine("250 OK")
                Case "QUIT"
                    oWriter.WriteLine("221 Bye")
                    Exit Do
                Case Else
                    oWriter.WriteLine("502 Command not implemented")
            End Select
        Loop
    End Sub

End Module
