' Startup module for a program that keeps SMTP and POP settings and a local SQL Server Compact
' database. main runs the launch sequence in a fixed order: agreement check, database path,
' per-user work folder, free or licensed mode from registry values, connection, two settings
' lookups from M_設定, then the main menu shown modally. The public fields are shared module-wide,
' so every form reads and writes the same copy of the mail settings, paths and current record. The
' query helpers all use the single connection cn and return failures in stcError instead of
' throwing. ConectDB must therefore succeed before ScalarExec, QryExec, setCombo初期値 or fncAttach
' can return data.
Option Strict On

Imports System.Data.SqlServerCe
Imports System.IO


Module mdlMain

#Region ""
    'バージョン情報　フォルダー名を設定します。
    Public strC_アプリケーション As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name
    Public strC_バージョン As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString

    ''' <summary>
    ''' One connection serves every query helper below. ConectDB opens it with gstrDBPath, and
    ''' main's Finally closes it, so it stays open for the whole run of the main menu.
    ''' </summary>
    Public cn As New SqlCeConnection

    '--- Webサイト URL 
    Public strc_WebMainMenu As String = "http://vendor.example/eboy/menuboard.htm"
    Public Const cWlURL As String = "http://www.vendor.example/"

    Public Const cKokoku As String = "http://vendor.example/eboy/MailKokoku.txt"
    Public Const cLineMessage As String = "http://vendor.example/eboy/LineMessage.txt"              '2024.06.17

    Public Const cRestrict As String = "http://vendor.example/eboy/Restrict.txt"
    Public Const cRestrictInfo As String = "http://vendor.example/eboy/PaidVersionInfo.htm"
    Public Const cManual As String = "http://vendor.example/eboy/manual.pdf"

    Public Const ServicePack As String = ""


    ''' <summary>
    ''' The mail account fields start empty. The ports start at the standard SMTP (25) and POP3
    ''' (110) numbers until other code sets them.
    ''' </summary>
    Public gstrMailAdress As String = ""
    Public gstrAccount_Name As String = ""
    Public gstrSMTP_Server As String = ""
    Public gintSMTP_Port As Integer = 25
    Public gstrSMTP_Pwd As String = ""
    Public gintSMTP_MailCnt As Integer = 0
    Public gintSMTP_Interval As Integer = 0

    Public gstrSMTP_ID As String
    Public gstrSMTP_Auth As String
    Public gblnSMTP_SSL As Boolean
    Public gstrSMTP_SSL_TLS As String
    Public gblnSMTP_POPAuth As Boolean
    Public gblnSMTP_APOP As Boolean

    Public gstrPOP_Server As String = ""
    Public gintPOP_Port As Integer = 110
    Public gstrPOP_ID As String = ""
    Public gstrPOP_Pwd As String = ""


    ''' <summary>
    ''' These are read from the user settings once, at module initialisation. main replaces an empty
    ''' gstrDBPath with the default database file beside the executable.
    ''' </summary>
    Public gstrDBPath As String = My.Settings.setDBPath
    Public gstrLogPath As String = My.Settings.setLogPath
    Public gstrMsgQPath As String = My.Settings.setMsgQPath
    Public gblnChkMoveSent As Boolean = My.Settings.setChkMoveSent
    Public gblnChkMoveErr As Boolean = My.Settings.setChkMoveErr

    Public gstrMailAdress_アドレスのみ As String = ""   '2014/03/13
    Public gstr初回オープン As String = "0"                               '2014/07/25

    Public gbln画面戻りFlg As Boolean = False           '2015/02/15

    '　2018/08/20 （添付物は強制保存）　PW保護対応 
    Public txtKoukoku As String = ""
    Public txtStream As String = ""
    Public gstrAttachSubject As String = ""
    Public gstrAttachBody As String = ""

    Public gblnRestrictCondition As Boolean = True     '　2018/08/20（avast　ウィルススキャンでダウンロードした宣伝をブロックする）

#End Region

#Region "リストビューのレコード取込用"

    Public gstrsnd_Subject As String = ""
    Public gstrsnd_Message As String = ""

    Public gstrsnd_姓 As String = ""
    Public gstrsnd_名 As String = ""
    Public gstrsnd_会社名 As String = ""
    Public gstrsnd_部署 As String = ""
    Public gstrsnd_役職 As String = ""
    Public gstrsnd_敬称 As String = ""
    Public gstrsnd_メールアドレス As String = ""
    Public gstrsnd_条件1 As String = ""
    Public gstrsnd_条件2 As String = ""
    Public gstrsnd_条件3 As String = ""
    Public gstrsnd_条件4 As String = ""
    Public gstrsnd_条件5 As String = ""
    Public gstrsnd_条件6 As String = ""
    Public gstrsnd_条件7 As String = ""
    Public gstrsnd_条件8 As String = ""
    Public gstrsnd_条件9 As String = ""
    Public gstrsnd_条件10 As String = ""
    Public gstrsnd_Attach As String = ""
    Public gstrsnd_CC As String = ""
    Public gstrsnd_BCC As String = ""
    Public gstrsnd_CC_BCC As String = ""

#End Region

    ''' <summary>
    ''' This is the result of each database helper. isError and Message carry the failure text;
    ''' ScalarExec also puts its scalar result in Message when isError is False.
    ''' </summary>
    Public Structure stcError
        Dim isError As Boolean
        Dim Message As String
        Dim isCancel As Boolean
    End Structure

    ''' <summary>
    ''' main sets this to Documents\FLD_COM\FLD_APL and creates any level that is missing.
    ''' </summary>
    Public gTempFileFolder As String

    ''' <summary>
    ''' setCombo初期値 fills this from the M_設定 table during startup.
    ''' </summary>
    Public strCmbReg As String

#Region "有償バージョンの読込"
    ''' <summary>
    ''' main sets this from the registry check, and txtPaidVersions then gets the matching label
    ''' text.
    ''' </summary>
    Public blnPaidVersions As Boolean
    Public txtPaidVersions As String

    '*---------------------------------------------------------
    'レジストリから定数読み込み　Shift-JIS版
    Public Const APLI_MAKE_COM As String = "IPC"

    Public Const APLICATION_NAME As String = "eBoy"
    Public Const APLICATION_LOCK As String = "Lock"
    Public Const APLI_DB_PATH As String = "DBPath"
    Public Const APLI_PATH As String = "Path"

    Public Const REG_AGREE_KEY As String = "Agree"
    ''' <summary>
    ''' This value is written into the Key entry when any of the three licence entries is missing.
    ''' Nothing in this module compares a stored key against it.
    ''' </summary>
    Public Const REG_AGREE_SET As String = "V7148012C84906"

    '会社名
    Public Const FLD_COM As String = "株式会社サンプルソフト"
    Public Const FLD_APL As String = "eBoy"


    '有償バージョンを入れる時のKey
    Public Const REG_YUSYO_KEY_K As String = "Key"
    Public Const REG_YUSYO_APLNM As String = "AplicationSetValWL"
    Public Const REG_YUSYO_SEC_SET As String = "SystemSetting"

    '色を入れる時のKey
    Public Const REG_YUSYO_KEY_C As String = "Color"
    Public Const REG_YUSYO_KEY_W As String = "Width"
    ''' <summary>
    ''' These are defaults written together with REG_AGREE_SET. They differ from the exact strings
    ''' isPaidVersion requires, so a run with these stored values is treated as the free version.
    ''' </summary>
    Public Const REG_YUSYO_SET_C As String = "2D953c"
    Public Const REG_YUSYO_SET_W As String = "x257y357"
#End Region

    ''' <summary>
    ''' Entry point. ConectDB reads gstrDBPath, so the path must be settled first. The menu buttons
    ''' must be set before ShowDialog, which blocks until the menu closes.
    ''' </summary>
    Public Sub main()


        Try



#Region "同意書の表示"


            Dim mFrmAgree As frmAgree       '同意書の表示
            ' Any stored value other than "1" shows the agreement form, including a missing entry,
            ' for which GetSetting returns "".
            If GetSetting(APLI_MAKE_COM, APLICATION_NAME, REG_AGREE_KEY, "") <> "1" Then        '同意をしているか確認する
                mFrmAgree = frmAgree  'チェック
                '同意書の表示
                mFrmAgree.ShowDialog()
                '「同意しない」なら終了する
                If mFrmAgree.blnAgree = False Then       'フォームを閉じたなら終了
                    MessageBox.Show("当ソフトウェアの使用はできません。", "使用不可", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Exit Sub inside Try still runs Finally. CloseDB is therefore called on a
                    ' connection that was never opened, and it catches its own errors.
                    Exit Sub
                Else    '同意した時の処理　２回目以降は表示させないレジストリシステムに書く
                    ' An error reported by the agreement form ends the program without recording
                    ' consent, so the form appears again on the next start.
                    If mFrmAgree.blnIsErr Then
                        Exit Sub
                    End If
                    '同意ナシだと終了する
                    '同意したと処理する
                    SaveSetting(APLI_MAKE_COM, APLICATION_NAME, REG_AGREE_KEY, "1")
                End If
                mFrmAgree = Nothing
            End If
#End Region


#Region "DBパス"
            'App.config から読み込む
            If gstrDBPath = "" Then
                ' The default is the database file beside the executable. The trailing-separator
                ' test keeps exactly one backslash: C:\Tools becomes C:\Tools\eBoy2017.sdf.
                gstrDBPath = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location)

                If Right(gstrDBPath, 1) = "\" Then
                    gstrDBPath += "eBoy2017.sdf"

                Else
                    gstrDBPath += "\" + "eBoy2017.sdf"

                End If

            End If

#End Region

#Region "一時フォルダーの場所を指定する"

            ' Personal is the user's Documents folder. Both branches build the same two-level
            ' folder and create each level if absent; they differ only in whether a backslash must
            ' be added after the base path.
            gTempFileFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

            If Right(gTempFileFolder, 1) = "\" Then
                '会社
                If System.IO.Directory.Exists(gTempFileFolder & FLD_COM & "\") = False Then
                    System.IO.Directory.CreateDirectory(gTempFileFolder & FLD_COM & "\")
                End If
                'アプリケーション
                If System.IO.Directory.Exists(gTempFileFolder & FLD_COM & "\" + FLD_APL) = False Then
                    System.IO.Directory.CreateDirectory(gTempFileFolder & FLD_COM & "\" + FLD_APL)
                End If
                gTempFileFolder = gTempFileFolder & FLD_COM & "\" + FLD_APL
            Else
                '会社
                If System.IO.Directory.Exists(gTempFileFolder + "\" & FLD_COM & "\") = False Then
                    System.IO.Directory.CreateDirectory(gTempFileFolder + "\" + FLD_COM & "\")
                End If
                'アプリケーション
                If System.IO.Directory.Exists(gTempFileFolder + "\" & FLD_COM & "\" + FLD_APL) = False Then
                    System.IO.Directory.CreateDirectory(gTempFileFolder + "\" + FLD_COM & "\" + FLD_APL)
                End If
                gTempFileFolder = gTempFileFolder + "\" + FLD_COM & "\" + FLD_APL
            End If

            '----------------------------------------------------------------------------------------------------------------

#End Region

#Region "有償バージョンの読込"

            ' Three registry entries together decide licensed mode. The key lives under the
            ' program's own registry name, while the other two live under a separate application
            ' name.
            Dim strKey As String = GetSetting(APLI_MAKE_COM, APLICATION_NAME, REG_YUSYO_KEY_K, "")
            Dim strColerl As String = GetSetting(REG_YUSYO_APLNM, REG_YUSYO_SEC_SET, REG_YUSYO_KEY_C, "")
            Dim strWidth As String = GetSetting(REG_YUSYO_APLNM, REG_YUSYO_SEC_SET, REG_YUSYO_KEY_W, "")

            ' If any entry is empty, the run is free and default values are written. The next
            ' start then finds all three filled and goes through isPaidVersion instead.
            If strKey = "" Or strColerl = "" Or strWidth = "" Then
                blnPaidVersions = False
                SaveSetting(APLI_MAKE_COM, APLICATION_NAME, REG_YUSYO_KEY_K, REG_AGREE_SET)
                SaveSetting(REG_YUSYO_APLNM, REG_YUSYO_SEC_SET, REG_YUSYO_KEY_C, REG_YUSYO_SET_C)
                SaveSetting(REG_YUSYO_APLNM, REG_YUSYO_SEC_SET, REG_YUSYO_KEY_W, REG_YUSYO_SET_W)
            Else
                blnPaidVersions = isPaidVersion(strKey, strColerl, strWidth)
            End If

            If blnPaidVersions Then
                txtPaidVersions = "ライセンス版"
            Else
                txtPaidVersions = "フリー版"
            End If

            ' The startup folder is stored without a trailing backslash. The next statement stores
            ' the database path chosen above.
            If Right(Application.StartupPath, 1) = "\" Then
                SaveSetting(APLI_MAKE_COM, APLICATION_NAME, APLI_PATH, Left(Application.StartupPath, Len(Application.StartupPath) - 1))
            Else
                SaveSetting(APLI_MAKE_COM, APLICATION_NAME, APLI_PATH, Application.StartupPath)
            End If


            SaveSetting(APLI_MAKE_COM, APLICATION_NAME, APLI_DB_PATH, gstrDBPath)



            '----------------------------------------------------------------------------------------------------------------

#End Region

            Dim mstEr As stcError

            ' Both the connection and the combo lookup run before any message is shown. With a
            ' failed connection, setCombo初期値 also fails, and either failure disables the three
            ' sending buttons.
            mstEr = ConectDB()

            Dim stcEr1 As stcError
            stcEr1 = setCombo初期値()

            '---------------------------------------------------------------------------------------------------------------------
            gstrAttachSubject = fncAttach("Subject")
            ' If the connection failed, these come back as empty strings, because fncAttach treats
            ' a failed query as having no value.
            gstrAttachBody = fncAttach("Body")

            ' btnEnd, btnLock and Button6 are enabled in both branches. Only btnSend, Button2 and
            ' Button3 depend on the database checks.
            If mstEr.isError Or stcEr1.isError Then
                Windows.Forms.MessageBox.Show("データベースへの接続でエラーになりました。" & vbCrLf & "メインメニューの環境設定からデータベースの場所を正しく指定して下さい。", "エラー", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                fmMainMenu.btnSend.Enabled = False
                fmMainMenu.Button2.Enabled = False
                fmMainMenu.Button3.Enabled = False
                fmMainMenu.btnEnd.Enabled = True
                fmMainMenu.btnLock.Enabled = True
                fmMainMenu.Button6.Enabled = True
            Else
                fmMainMenu.btnSend.Enabled = True
                fmMainMenu.Button2.Enabled = True
                fmMainMenu.Button3.Enabled = True
                fmMainMenu.btnEnd.Enabled = True
                fmMainMenu.btnLock.Enabled = True
                fmMainMenu.Button6.Enabled = True
            End If


            ' Modal call: main waits here until the menu closes, and then Finally closes the
            ' shared connection.
            fmMainMenu.ShowDialog()


        Catch ex As Exception
            ' Any other startup exception is shown only as its message, after which Finally runs
            ' and main returns.
            MessageBox.Show(ex.Message)
        Finally
            CloseDB()
        End Try



    End Sub

    ''' <summary>
    ''' The result starts as False, and every failed rule returns early, so only a serial passing
    ''' every check reaches True. Any exception, such as Integer.Parse on a letter or on an empty
    ''' character, is caught and also yields False.
    ''' </summary>
    Private Function isPaidVersion(ByVal strSerial As String, ByVal strColerl As String, ByVal strWidth As String) As Boolean

        Try
            '本来の処理
            isPaidVersion = False

            ' Both side values from the registry must equal these exact strings before the serial
            ' itself is examined.
            If Not strColerl = "2E998c" Then Return isPaidVersion
            If Not strWidth = "x296y328" Then Return isPaidVersion

            ' The serial is split into 14 one-character strings. Mid returns "" past the end, so a
            ' short serial fails at the letter test or at the first Integer.Parse.
            Dim strKey(13) As String
            For i As Integer = 0 To 13
                strKey(i) = Mid(strSerial, i + 1, 1)
            Next i

            ' The first character must lie between "A" and "Z" by string comparison; an empty
            ' character fails this test.
            If strKey(0) >= "A" And strKey(0) <= "Z" Then
            Else
                Return isPaidVersion
            End If

            Dim intKey2, intKey7, intKey10, intKey11 As Integer
            Dim strKey2, strKey7, strKey10, strKey11 As String

            ' Characters 6 and 7 are the zero-padded integer part of (c2+c3+c4)/c5, which is at
            ' most 27 and so always two digits. For example, digits 3, 4, 5 and 2 give
            ' Int(12/2)=6, padded to "06", so c6 must be "0" and c7 must be "6".
            intKey2 = CInt(Int((Integer.Parse(strKey(1)) + Integer.Parse(strKey(2)) + Integer.Parse(strKey(3))) / Integer.Parse(strKey(4))))
            strKey2 = Trim(CStr(intKey2))
            strKey2 = strKey2.PadLeft(2, "0"c)

            If Not strKey(5) = Left(strKey2, 1) Then Return isPaidVersion
            If Not strKey(6) = Right(strKey2, 1) Then Return isPaidVersion

            ' Character 8 is the last digit of c2+c4+c7. Continuing the example, 3+5+6=14 gives
            ' "4".
            intKey7 = Integer.Parse(strKey(1)) + Integer.Parse(strKey(3)) + Integer.Parse(strKey(6))
            strKey7 = Trim(CStr(intKey7))
            strKey7 = Right(strKey7, 1)

            If Not strKey(7) = strKey7 Then Return isPaidVersion

            ' Character 9 is the letter in A–J at the position given by the last digit of c6+c8,
            ' plus one. With 0+4=4, the position is 5, so the letter is "E".
            intKey10 = Integer.Parse(strKey(5)) + Integer.Parse(strKey(7))
            strKey10 = Trim(CStr(intKey10))
            intKey10 = Integer.Parse(Right(strKey10, 1)) + 1

            If Not strKey(8) = Mid("ABCDEFGHIJ", intKey10, 1) Then Return isPaidVersion

            ' Character 13 records how c10 compares with c12: "0" when greater, "1" when equal and
            ' "2" when smaller. For example, 7 and 3 give "0".
            Dim intKey_93 As Integer = Integer.Parse(strKey(9))
            Dim intKey_115 As Integer = Integer.Parse(strKey(11))
            Dim strKey12 As String = "0"
            Select Case intKey_93
                Case Is > intKey_115
                    strKey12 = "0"
                Case Is = intKey_115
                    strKey12 = "1"
                Case Is < intKey_115
                    strKey12 = "2"
            End Select

            If Not strKey(12) = strKey12 Then Return isPaidVersion

            ' Character 14 is the last digit of c11+c13. With c11=5 and c13=0 it must be "5"; the
            ' padding has no effect on Right(...,1).
            intKey11 = Integer.Parse(strKey(10)) + Integer.Parse(strKey(12))
            strKey11 = Trim(CStr(intKey11))
            strKey11 = strKey11.PadLeft(2, "0"c)

            If Not strKey(13) = Right(strKey11, 1) Then Return isPaidVersion

            isPaidVersion = True
        Catch ex As System.Exception
            isPaidVersion = False
        End Try

        Return isPaidVersion
    End Function

    ''' <summary>
    ''' Builds a serial that meets the same rules as isPaidVersion, in the same order. The free
    ''' positions get a random letter or digits, and the dependent positions are derived from them.
    ''' The color and width registry values are not produced here.
    ''' </summary>
    Private Function ValidKeyIs() As String
        'ライセンスキー配布用
        Dim intKey2, intKey7, intKey10, intKey11 As Integer
        Dim strKey2, strKey7, strKey10, strKey11 As String
        Dim strKey(13) As String
        Dim intKey1 As Integer = 0
        Dim strValidKey As String = ""

        Dim strTarget As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        ' Int(26*Rnd+1) ranges over 1 to 26, which is always a valid Mid position in the alphabet.
        intKey1 = CInt(Int((26 * Rnd(1)) + 1))
        strKey(0) = Mid(strTarget, intKey1, 1)
        ' Int(9*Rnd+1) gives digits 1 to 9, so c5 is never zero and the division below always has
        ' a nonzero divisor.
        strKey(1) = CStr(Int((9 * Rnd(1)) + 1))
        strKey(2) = CStr(Int((9 * Rnd(1)) + 1))
        strKey(3) = CStr(Int((9 * Rnd(1)) + 1))

        strKey(4) = CStr(Int((9 * Rnd(1)) + 1))

        intKey2 = CInt(Int((Integer.Parse(strKey(1)) + Integer.Parse(strKey(2)) + Integer.Parse(strKey(3))) / Integer.Parse(strKey(4))))
        strKey2 = Trim(CStr(intKey2))
        strKey2 = strKey2.PadLeft(2, "0"c)
        strKey(5) = Left(strKey2, 1)
        strKey(6) = Right(strKey2, 1)

        intKey7 = Integer.Parse(strKey(1)) + Integer.Parse(strKey(3)) + Integer.Parse(strKey(6))
        strKey7 = Trim(CStr(intKey7))
        strKey(7) = Right(strKey7, 1)

        intKey10 = Integer.Parse(strKey(5)) + Integer.Parse(strKey(7))
        strKey10 = Trim(CStr(intKey10))
        intKey10 = Integer.Parse(Right(strKey10, 1)) + 1

        strKey(8) = Mid("ABCDEFGHIJ", intKey10, 1)

        strKey(9) = CStr(Int((9 * Rnd(1)) + 1))

        strKey(10) = CStr(Int((9 * Rnd(1)) + 1))
        strKey(11) = CStr(Int((9 * Rnd(1)) + 1))

        Dim intKey_93 As Integer = Integer.Parse(strKey(9))
        Dim intKey_115 As Integer = Integer.Parse(strKey(11))
        ' This uses the same comparison rule as the checker, so c13 always agrees with c10 and
        ' c12.
        Select Case intKey_93
            Case Is > intKey_115
                strKey(12) = "0"
            Case Is = intKey_115
                strKey(12) = "1"
            Case Is < intKey_115
                strKey(12) = "2"
        End Select

        intKey11 = Integer.Parse(strKey(10)) + Integer.Parse(strKey(12))
        strKey11 = Trim(CStr(intKey11))
        strKey11 = strKey11.PadLeft(2, "0"c)

        strKey(13) = Right(strKey11, 1)

        ' The 14 characters are joined in order into the serial string.
        ValidKeyIs = ""
        For i As Integer = 0 To 13
            ValidKeyIs += strKey(i)
        Next i
    End Function

    '　入力されたら数値かを判定
    Public Function chkNum(ByVal strNum As String) As String
        ' Returns the input text unchanged when Int32.Parse accepts it, otherwise Nothing. The
        ' parsed number is discarded, so " 12" comes back with its space.
        Try
            chkNum = CStr(Int32.Parse(strNum))
            chkNum = strNum
        Catch ex As Exception
            chkNum = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Opens the shared connection in read-write mode for the file at gstrDBPath. A failure, such
    ''' as a missing or wrong file, comes back in the result instead of being thrown.
    ''' </summary>
    Public Function ConectDB() As stcError
        Dim stcEr As stcError
        stcEr.isError = False
        stcEr.Message = ""

        Dim strProvider = "Data Source=" & gstrDBPath & ";Password=YOUR_DB_PASSWORD;Persist Security Info=True;MODE=Read Write"

        Try
            cn.ConnectionString = strProvider

            Call cn.Open()
        Catch ex As Exception
            stcEr.isError = True
            stcEr.Message = ex.Message

        End Try

        Return stcEr
    End Function

    ''' <summary>
    ''' Closes the shared connection; any error is returned in the result.
    ''' </summary>
    Public Function CloseDB() As stcError
        Dim stcEr As stcError
        Try
            stcEr.isError = False
            stcEr.Message = ""

            cn.Close()

        Catch ex As Exception
            stcEr.isError = True
            stcEr.Message = ex.Message
        End Try

        Return stcEr
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows, on the shared connection, which must already be open.
    ''' The SQL text is used exactly as given, and the command is disposed in Finally on both paths.
    ''' </summary>
    Public Function QryExec(ByVal MySQL As String) As stcError
        Dim stcEr As stcError
        stcEr.isError = False
        stcEr.Message = ""

        Dim cmd As New SqlCeCommand()
        Try

            cmd.Connection = cn
            cmd.CommandText = MySQL
            cmd.ExecuteNonQuery()

            Return stcEr

        Catch ex As Exception
            stcEr.isError = True
            stcEr.Message = ex.Message

            Return stcEr

        Finally
            cmd.Dispose()

        End Try
    End Function

    ''' <summary>
    ''' Works like QryExec but returns the first column of the first row as text in Message. When no
    ''' row matches, ExecuteScalar yields Nothing, so callers must allow for a Nothing Message.
    ''' </summary>
    Public Function ScalarExec(ByVal MySQL As String) As stcError
        Dim stcEr As stcError
        stcEr.isError = False
        stcEr.Message = ""

        Dim cmd As New SqlCeCommand()
        Try

            cmd.Connection = cn
            cmd.CommandText = MySQL
            stcEr.Message = CStr(cmd.ExecuteScalar())

            Return stcEr

        Catch ex As Exception
            stcEr.isError = True
            stcEr.Message = ex.Message

            Return stcEr

        Finally
            cmd.Dispose()

        End Try
    End Function


#Region "Combo　初期値設定"
    'Combo　初期値設定
    Public Function setCombo初期値() As stcError
        ' Reads the initial combo value from M_設定 into strCmbReg. A query error is handed straight
        ' back to main unchanged.
        Dim stcEr As stcError
        stcEr.isError = False
        stcEr.Message = ""

        Try
            Dim mySQL As String
            mySQL = "Select 値 FROM M_設定 Where キー = 'cmb' and セクション = '初期値' "
            Dim stcScalar As stcError = ScalarExec(mySQL)
            If stcScalar.isError Then Return stcScalar
            strCmbReg = stcScalar.Message


            Return stcEr

        Catch ex As Exception
            stcEr.isError = True
            stcEr.Message = ex.Message

            Return stcEr

        Finally

        End Try

    End Function
#End Region



    Public Function fncAttach(ByVal strSection As String) As String
        ' Reads the Attach value for the given section from M_設定. A missing row, a Nothing result
        ' or a failed query each give an empty string.
        Try
            Dim strAttach As String
            Dim mySQL As String


            strAttach = ""
            ' Each single quote in the section name is doubled before being placed inside the SQL
            ' string literal, so a'b is sent as 'a''b'.
            mySQL = "Select 値 FROM M_設定 Where キー = 'Attach' and セクション = '" & Replace(strSection, "'", "''") & "' "
            ' On an error Message holds the error text, which is no word list.
            With ScalarExec(mySQL)
                If Not .isError Then strAttach = .Message
            End With

            If IsNothing(strAttach) Then strAttach = ""

            fncAttach = strAttach

        Catch ex As Exception
            fncAttach = ""
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Round-trips the text through Shift_JIS (code page 932). Characters that code page cannot
    ''' hold are replaced by the encoding's fallback character, and all others come back unchanged.
    ''' Nothing input or any failure gives "".
    ''' </summary>
    Public Function UniToJis(ByVal Uni As String) As String
        Try

            If IsNothing(Uni) Then Return ""

            Dim sj As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim bytes As Byte() = System.Text.Encoding.Convert(System.Text.Encoding.UTF8, sj, System.Text.Encoding.UTF8.GetBytes(Uni))
            Return System.Text.Encoding.GetEncoding(932).GetString(bytes)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Hands a folder or a web page to the desktop's opener. Mono's shell finds no opener for such a
    ''' name, so on Unix xdg-open itself is started with it, a folder's "\" turned into "/" (MONO_IOMAP
    ''' maps them only for this program's own file calls).
    ''' </summary>
    Public Sub OpenByDesktop(ByVal strTarget As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Web addresses keep their slashes, and the "http" prefix test also matches https. The
            ' double quotes keep a path containing spaces as one argument to xdg-open.
            If Not strTarget.StartsWith("http") Then strTarget = strTarget.Replace("\", "/")
            System.Diagnostics.Process.Start("xdg-open", """" & strTarget & """")
        Else
            ' On other platforms, Process.Start passes the path or address straight to the shell
            ' to open.
            System.Diagnostics.Process.Start(strTarget)
        End If
    End Sub

End Module
