Imports System.Net.Sockets

''' <summary>
''' What the tests run on: the HOME of tests.runsettings (emptied once per run), a database made from
''' eBoy2017.sql for each test, the vendor-site stand-in as the web proxy, and a local SMTP server
''' (Debian's python3-aiosmtpd) that keeps what it receives in a Maildir.
''' </summary>
Friend Module Env
    Public Const VendorPort As Integer = 18080     ' tests.runsettings points http_proxy here
    Public ReadOnly Home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Private ReadOnly blnHomeCleared As New Lazy(Of Boolean)(
        Function()
            If Directory.Exists(Home) Then Directory.Delete(Home, True)
            Directory.CreateDirectory(Home)
            Return True
        End Function)
    Private vendor As Process
    Private smtp As Process

    ''' <summary>
    ''' A folder with a new database (eBoy2017.sql plus sql), Logs and MsgQuee (sent, err); the
    ''' program's paths point at them, as 環境設定 would leave them.
    ''' </summary>
    Public Function NewDb(Optional ByVal sql As String = "") As String
        Dim b = blnHomeCleared.Value
        Dim strDir As String = Path.Combine(Home, "case" & DateTime.Now.Ticks)
        Directory.CreateDirectory(Path.Combine(strDir, "MsgQuee", "sent"))
        Directory.CreateDirectory(Path.Combine(strDir, "MsgQuee", "err"))
        Directory.CreateDirectory(Path.Combine(strDir, "Logs"))
        Dim strDb As String = Path.Combine(strDir, "eBoy2017.sdf")
        File.WriteAllText(strDb & ".sql", File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "eBoy2017.sql")) & sql)
        Process.Start("sqlite3", """" & strDb & """ "".read " & strDb & ".sql""").WaitForExit()
        gstrDBPath = strDb
        gstrLogPath = Path.Combine(strDir, "Logs")
        gstrMsgQPath = Path.Combine(strDir, "MsgQuee")
        SaveSetting(APLI_MAKE_COM, APLICATION_NAME, REG_AGREE_KEY, "1")
        Return strDir
    End Function

    ''' <summary>The first column of the rows that sql finds in the database, one a line.</summary>
    Public Function Query(ByVal sql As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & gstrDBPath & """ """ & sql & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
        Dim strOut As String = p.StandardOutput.ReadToEnd.Trim
        p.WaitForExit()
        Return strOut
    End Function

    ''' <summary>Runs the program from mdlMain.main, past the agreement, on the database of NewDb.</summary>
    Public Function Main(ParamArray steps() As Func(Of Ui, Form, Boolean)) As List(Of String)
        Return Ui.Run(AddressOf mdlMain.main, steps)
    End Function

    Public Sub StartVendor()
        If vendor IsNot Nothing Then Return
        vendor = Process.Start(New ProcessStartInfo("mono", "vendor.exe " & VendorPort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        WaitPort(VendorPort)
    End Sub

    Public Sub StopVendor()
        If vendor Is Nothing Then Return
        vendor.Kill()
        vendor.WaitForExit()
        vendor = Nothing
    End Sub

    ''' <summary>Starts an SMTP server on port; what it receives goes to the returned Maildir.</summary>
    Public Function StartSmtp(ByVal port As Integer) As String
        StopSmtp()
        Dim strMaildir As String = Path.Combine(Home, "maildir" & DateTime.Now.Ticks)
        smtp = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & port & " -c aiosmtpd.handlers.Mailbox " & strMaildir) With {.UseShellExecute = False})
        WaitPort(port)
        Return strMaildir
    End Function

    Public Sub StopSmtp()
        If smtp Is Nothing Then Return
        smtp.Kill()
        smtp.WaitForExit()
        smtp = Nothing
    End Sub

    ''' <summary>The mails in a Maildir, oldest first.</summary>
    Public Function Received(ByVal strMaildir As String) As List(Of MimeKit.MimeMessage)
        Return Directory.GetFiles(Path.Combine(strMaildir, "new")).OrderBy(Function(f) File.GetLastWriteTime(f)).
            Select(Function(f) MimeKit.MimeMessage.Load(f)).ToList
    End Function

    Private ReadOnly strOpenedFile As New Lazy(Of String)(
        Function()
            ' A recording xdg-open, first on PATH (tests.runsettings): what the program hands to the
            ' desktop's opener.
            Dim strBin As String = Path.Combine(Home, "bin")
            Directory.CreateDirectory(strBin)
            File.WriteAllText(Path.Combine(strBin, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$1"" >> " & Path.Combine(Home, "opened.txt") & vbLf)
            Process.Start("chmod", "+x " & Path.Combine(strBin, "xdg-open")).WaitForExit()
            Return Path.Combine(Home, "opened.txt")
        End Function)

    ''' <summary>What the desktop's opener has been handed, once intCount items have arrived.</summary>
    Public Function Opened(Optional ByVal intCount As Integer = 0) As String()
        Dim strFile As String = strOpenedFile.Value
        For i As Integer = 1 To 50
            If File.Exists(strFile) AndAlso File.ReadAllLines(strFile).Length >= intCount Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(File.Exists(strFile), File.ReadAllLines(strFile), New String() {})
    End Function

    Private Sub WaitPort(ByVal port As Integer)
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New Exception("nothing listens on port " & port)
    End Sub

    Sub New()
        ' Servers left by an earlier run that was stopped would answer in place of this run's.
        Process.Start("pkill", "-f ""vendor.exe " & VendorPort & """").WaitForExit()
        Process.Start("pkill", "-f ""aiosmtpd -n -l 127.0.0.1:""").WaitForExit()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            StopVendor()
                                                            StopSmtp()
                                                        End Sub
    End Sub
End Module
