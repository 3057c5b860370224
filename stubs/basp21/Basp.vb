'*---------------------------------------------------------
' Stand-in for the BASP21 mail component, a Windows COM DLL. The program makes it with
' CreateObject("basp21") and calls SendMail, FlushMail and RcvMail; they do the real work through
' MailKit / MimeKit.
'*---------------------------------------------------------
<System.Runtime.InteropServices.ProgId("basp21")>
Public Class Basp

    ' A held mail keeps its SMTP authentication in this header until it is sent.
    Private Const HDR_AUTH As String = "X-Basp21-Auth"

    ' Folders that FlushMail is sending from now.
    Private Shared ReadOnly lstBusy As New List(Of String)

    ''' <summary>
    ''' strServer "host:port" sends over SMTP; any other value is a folder, where the mail is held as
    ''' a file for FlushMail. strTo: [">#log file" TAB] address [TAB "cc" TAB address…] [TAB "bcc"
    ''' TAB address…]. strFrom: "Name&lt;address&gt;" or an address [TAB "id:password" TAB PLAIN |
    ''' LOGIN | CRAM-MD5]. strAttach: file paths, TAB-separated. Returns "" or the error text.
    ''' </summary>
    Public Function SendMail(ByVal strServer As String, ByVal strTo As String, ByVal strFrom As String,
                             ByVal strSubject As String, ByVal strBody As String, ByVal strAttach As String) As String
        Dim strLog As String = ""
        Dim strResult As String = ""
        Dim msg As New MimeMessage
        Try
            Dim lstAddress As InternetAddressList = msg.To
            For Each strItem As String In strTo.Split(ControlChars.Tab)
                If strItem.StartsWith(">#log ") Then
                    strLog = strItem.Substring(6)
                ElseIf strItem = "cc" Then
                    lstAddress = msg.Cc
                ElseIf strItem = "bcc" Then
                    lstAddress = msg.Bcc
                ElseIf strItem <> "" Then
                    lstAddress.Add(ToMailbox(strItem))
                End If
            Next

            Dim strFroms() As String = strFrom.Split(ControlChars.Tab)
            msg.From.Add(ToMailbox(strFroms(0)))
            If strFroms.Length >= 3 Then msg.Headers.Add(HDR_AUTH, strFroms(2) & " " & strFroms(1))

            msg.Subject = strSubject
            Dim body As New BodyBuilder With {.TextBody = strBody}
            For Each strFile As String In strAttach.Split(ControlChars.Tab)
                If strFile <> "" Then body.Attachments.Add(strFile)
            Next
            msg.Body = body.ToMessageBody()

            Dim strHost As String = ""
            Dim intPort As Integer
            If IsServer(strServer, strHost, intPort) Then
                Using smtp As SmtpClient = Connect(strHost, intPort)
                    Send(smtp, msg)
                    smtp.Disconnect(True)
                End Using
            Else
                msg.WriteTo(Path.Combine(strServer, DateTime.Now.ToString("yyyyMMddHHmmssfff") & "_" & Guid.NewGuid.ToString("N") & ".eml"))
            End If
        Catch ex As Exception
            strResult = ex.Message
        End Try

        WriteLog(strLog, msg, strResult)
        Return strResult
    End Function

    ''' <summary>
    ''' Sends every mail held at the top of strFolder through strServer ("host:port") and moves it
    ''' to strFolder\sent, or to strFolder\err when it fails (a sent mail is deleted where there is
    ''' no sent folder; a failed one stays where there is no err folder). Returns how many it
    ''' handled, -18 when the folder does not exist, -26 when the server cannot be reached, -1 when
    ''' the folder is being sent from already.
    ''' </summary>
    Public Function FlushMail(ByVal strServer As String, ByVal strFolder As String, ByVal strLogFile As String) As Integer
        If Not Directory.Exists(strFolder) Then Return -18
        SyncLock lstBusy
            If lstBusy.Contains(strFolder) Then Return -1
            lstBusy.Add(strFolder)
        End SyncLock

        Try
            Dim strHost As String = ""
            Dim intPort As Integer
            Dim smtp As SmtpClient
            Try
                IsServer(strServer, strHost, intPort)
                smtp = Connect(strHost, intPort)
            Catch ex As Exception
                Return -26
            End Try

            Dim intCnt As Integer = 0
            Using smtp
                For Each strFile As String In Directory.GetFiles(strFolder)
                    Dim strResult As String = ""
                    Dim msg As MimeMessage = Nothing
                    Try
                        msg = MimeMessage.Load(strFile)
                        Send(smtp, msg)
                    Catch ex As Exception
                        strResult = ex.Message
                    End Try

                    Dim strMoveTo As String = Path.Combine(strFolder, If(strResult = "", "sent", "err"))
                    If Directory.Exists(strMoveTo) Then
                        File.Move(strFile, Path.Combine(strMoveTo, Path.GetFileName(strFile)))
                    ElseIf strResult = "" Then
                        File.Delete(strFile)
                    End If
                    WriteLog(strLogFile, msg, strResult)
                    intCnt += 1
                Next
                smtp.Disconnect(True)
            End Using
            Return intCnt
        Finally
            SyncLock lstBusy
                lstBusy.Remove(strFolder)
            End SyncLock
        End Try
    End Function

    ''' <summary>
    ''' Logs in to the POP3 server strServer ("host:port"), with APOP when strPass starts with
    ''' "A ". Only STAT is asked for: returns {message count}, or the error text.
    ''' </summary>
    Public Function RcvMail(ByVal strServer As String, ByVal strUser As String, ByVal strPass As String,
                            ByVal strCommand As String, ByVal strFolder As String) As Object
        Try
            Dim strHost As String = ""
            Dim intPort As Integer
            IsServer(strServer, strHost, intPort)
            Using pop As New Pop3Client
                pop.Connect(strHost, intPort, SecureSocketOptions.Auto)
                If strPass.StartsWith("A ") Then
                    pop.Capabilities = pop.Capabilities And Pop3Capabilities.Apop
                    strPass = strPass.Substring(2)
                Else
                    pop.Capabilities = pop.Capabilities And Not (Pop3Capabilities.Apop Or Pop3Capabilities.Sasl)
                End If
                pop.Authenticate(strUser, strPass)
                Dim objStat() As Object = {pop.Count}
                pop.Disconnect(True)
                Return objStat
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' "host:port" names a server; a value with a path separator or without a port is a folder.
    Private Function IsServer(ByVal strServer As String, ByRef strHost As String, ByRef intPort As Integer) As Boolean
        Dim intColon As Integer = strServer.LastIndexOf(":"c)
        If intColon <= 0 OrElse strServer.IndexOfAny({"\"c, "/"c}) >= 0 Then Return False
        strHost = strServer.Substring(0, intColon)
        Return Integer.TryParse(strServer.Substring(intColon + 1), intPort)
    End Function

    ' "Name<address>" or a bare address.
    Private Function ToMailbox(ByVal strAddress As String) As MailboxAddress
        Dim intLt As Integer = strAddress.IndexOf("<"c)
        If intLt < 0 Then Return New MailboxAddress("", strAddress.Trim)
        Return New MailboxAddress(strAddress.Substring(0, intLt).Trim, strAddress.Substring(intLt + 1).TrimEnd(">"c).Trim)
    End Function

    Private Function Connect(ByVal strHost As String, ByVal intPort As Integer) As SmtpClient
        Dim smtp As New SmtpClient
        smtp.Connect(strHost, intPort, SecureSocketOptions.Auto)
        Return smtp
    End Function

    ' The auth header is taken off before the mail goes out; the first mail that has one logs in.
    Private Sub Send(ByVal smtp As SmtpClient, ByVal msg As MimeMessage)
        Dim strAuth As String = msg.Headers(HDR_AUTH)
        msg.Headers.Remove(HDR_AUTH)
        If strAuth IsNot Nothing AndAlso Not smtp.IsAuthenticated Then
            Dim intSp As Integer = strAuth.IndexOf(" "c)
            Dim strIdPw As String = strAuth.Substring(intSp + 1)
            Dim intColon As Integer = strIdPw.IndexOf(":"c)
            Dim cred As New Net.NetworkCredential(strIdPw.Substring(0, intColon), strIdPw.Substring(intColon + 1))
            Select Case strAuth.Substring(0, intSp)
                Case "PLAIN"
                    smtp.Authenticate(New SaslMechanismPlain(cred))
                Case "LOGIN"
                    smtp.Authenticate(New SaslMechanismLogin(cred))
                Case Else
                    smtp.Authenticate(New SaslMechanismCramMd5(cred))
            End Select
        End If
        smtp.Send(msg)
    End Sub

    ' One line a mail: time, recipients, subject, OK or the error text.
    Private Sub WriteLog(ByVal strLogFile As String, ByVal msg As MimeMessage, ByVal strResult As String)
        If strLogFile = "" Then Return
        Try
            File.AppendAllText(strLogFile, DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & ControlChars.Tab &
                               If(msg Is Nothing, "", msg.To.ToString & ControlChars.Tab & msg.Subject) & ControlChars.Tab &
                               If(strResult = "", "OK", strResult) & Environment.NewLine)
        Catch ex As Exception
        End Try
    End Sub

End Class
