''' <summary>
''' Scrolls a message through Label1 one character per Timer1 tick, like a marquee. StartStream and
''' StopStream only start and stop the timer, while Message, the two direction properties and
''' Stream_Interval set the state that the Tick handler reads. On each tick an empty label is first
''' padded with spaces by Text_Clear. Message_Cnt then advances and wraps to 1 past the message end.
''' The chosen character is added at one end of the label, and characters drop off the other end
''' until the label is no wider than the control. Message_Cnt survives stops and message changes, so
''' a restart resumes at the next position.
''' </summary>
Public Class belleroStreamLabel
    Private _My_Message As String
    ''' <summary>
    ''' Stored tick period, which reaches Timer1.Interval only through the Stream_Interval setter.
    ''' </summary>
    Private _My_Interval As Long = 500
    ''' <summary>
    ''' 1-based position of the character taken next; 0 means none taken yet, and StartStream,
    ''' StopStream and Message never reset it.
    ''' </summary>
    Private Message_Cnt As Long = 0
    Private _Stream_Direction As String = "R" ' 資訊方向大小..SIZE。自右向左(R)..Right、自左向右(L)..Left
    Private _Message_Direction As String = "T" ' 訊息來源..方向。自前向後(T)..Text、自後向前(B)..Back

    '-------------------------------------------------------
    '功      能：開始顯示資訊...滾動顯示
    '-------------------------------------------------------
    Public Sub StartStream()
        Try
            ' A Nothing message compares equal to "" in Visual Basic, so the timer starts only for
            ' a non-empty message.
            If _My_Message <> "" Then
                Timer1.Start()
            End If
        Catch ex As Exception

        End Try
    End Sub
    '-------------------------------------------------------
    '功      能：停止顯示資訊...滾動顯示
    '-------------------------------------------------------
    Public Sub StopStream()
        Try
            Timer1.Stop()
        Catch ex As Exception

        End Try
    End Sub

#Region "變數定義"

#Region "方向 ... LEFT/RIGHT"
    Public Property Stream_Direction() As String
        Set(ByVal value As String)
            _Stream_Direction = value
        End Set
        Get
            Stream_Direction = _Stream_Direction
        End Get
    End Property
#End Region

#Region "資訊方向 ... 自頭開始 or 自尾開始"
    Public Property Message_Direction() As String
        Set(ByVal value As String)
            _Message_Direction = value
        End Set
        Get
            Message_Direction = _Message_Direction
        End Get
    End Property
#End Region

#Region "Message"
    Public Property Message() As String
        Set(ByVal value As String)
            _My_Message = value
        End Set
        Get
            Message = _My_Message
        End Get
    End Property
#End Region

#Region "Interval .. UnVisible"
    Public Property Stream_Interval() As Long
        Set(ByVal value As Long)
            _My_Interval = value
            ' Applied to the timer at once, so a change also takes effect on a running stream;
            ' CInt narrows the Long to the Integer the timer takes.
            Timer1.Interval = CInt(_My_Interval)
        End Set
        Get
            Stream_Interval = _My_Interval
        End Get
    End Property
#End Region

#End Region

#Region "滾動顯示資訊"
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' An empty label is first filled with spaces wider than the control, so the message
        ' scrolls in from one edge instead of appearing at once.
        If Label1.Text = "" Then
            Text_Clear()
        End If

        Message_Cnt = Message_Cnt + 1

        '------------------------------------------
        If Message_Cnt > _My_Message.Length Then
            Message_Cnt = 1
        End If

        ' A value other than R or L, or other than T or B below, adds no character, though the
        ' count has still advanced.
        Select Case _Stream_Direction
            Case "R"
                Select Case _Message_Direction
                    Case "T"
                        ' Appending at the end and trimming from the front moves the text
                        ' leftward, so it enters at the right edge.
                        Label1.Text = Label1.Text & Mid(_My_Message, CInt(Message_Cnt), 1)
                        If Label1.Width > Me.Width Then
                            While Label1.Width > Me.Width
                                Label1.Text = Mid(Label1.Text, 2, Label1.Text.Length - 1)
                            End While
                        End If
                    Case "B"
                        ' Reads the message from its end backwards: with "ABC", counts 1, 2, 3
                        ' pick C, B, A.
                        Label1.Text = Label1.Text & Mid(_My_Message, CInt(_My_Message.Length - Message_Cnt + 1), 1)
                        If Label1.Width > Me.Width Then
                            While Label1.Width > Me.Width
                                Label1.Text = Mid(Label1.Text, 2, Label1.Text.Length - 1)
                            End While
                        End If
                End Select
            Case "L"
                Select Case _Message_Direction
                    Case "T"
                        ' Prepending and trimming the last character moves the text rightward, so
                        ' it enters at the left edge.
                        Label1.Text = Mid(_My_Message, CInt(Message_Cnt), 1) & Label1.Text
                        If Label1.Width > Me.Width Then
                            While Label1.Width > Me.Width
                                Label1.Text = Mid(Label1.Text, 1, Label1.Text.Length - 1)
                            End While
                        End If
                    Case "B"
                        Label1.Text = Mid(_My_Message, CInt(_My_Message.Length - Message_Cnt + 1), 1) & Label1.Text
                        If Label1.Width > Me.Width Then
                            While Label1.Width > Me.Width
                                Label1.Text = Mid(Label1.Text, 1, Label1.Text.Length - 1)
                            End While
                        End If
                End Select
        End Select
    End Sub
#End Region

#Region "清除顯示的資訊"
    Private Sub Text_Clear()
        ' Mono does not measure trailing spaces, so a label of spaces alone keeps one space's width
        ' there; as many spaces as the control has pixels are wider than it wherever spaces count.
        While Label1.Width <= Me.Width AndAlso Label1.Text.Length <= Me.Width
            Label1.Text = Label1.Text & " "
            Me.Refresh()
        End While
    End Sub
#End Region

    Private Sub belleroStreamLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
