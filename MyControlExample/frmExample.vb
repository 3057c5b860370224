''' <summary>
''' MyControl の使用例: the signal steps through On_Red, On_Yellow, On_Blue, On_All and Off_All once
''' a second, and the label scrolls its message.
''' </summary>
Public Class frmExample
    Inherits Form

    ''' <summary>
    ''' The signal starts at (12, 12) and the label at (12, 60); both fit inside the 330 by 100
    ''' client area set in New.
    ''' </summary>
    Private WithEvents Signal As New MyControl.wlSignal With {.Location = New Drawing.Point(12, 12)}
    Private ReadOnly Stream As New MyControl.belleroStreamLabel With {.Location = New Drawing.Point(12, 60), .Size = New Drawing.Size(300, 24), .Message = "MyControl の使用例です。 信号は一秒ごとに変わります。", .Stream_Interval = 200}
    Private WithEvents tmSignal As New Timer With {.Interval = 1000}
    ''' <summary>
    ''' Counts the ticks so far; only its remainder modulo the step count is used.
    ''' </summary>
    Private intStep As Integer

    Public Shared Sub Main()
        Application.Run(New frmExample)
    End Sub

    Public Sub New()
        Me.Text = "MyControl"
        Me.ClientSize = New Drawing.Size(330, 100)
        Me.Controls.Add(Signal)
        Me.Controls.Add(Stream)
        ' The lamps start dark, and the first lamp lights on the first Tick, one second after
        ' Start.
        Signal.Off_All()
        Stream.StartStream()
        tmSignal.Start()
    End Sub

    Private Sub tmSignal_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmSignal.Tick
        ' The five steps are rebuilt on each tick, and intStep Mod 5 picks one: ticks 0 to 4 call
        ' On_Red through Off_All, and tick 5 returns to On_Red. For example, intStep 7 gives 7 Mod
        ' 5 = 2, which is On_Blue.
        Dim steps() As Action = {AddressOf Signal.On_Red, AddressOf Signal.On_Yellow, AddressOf Signal.On_Blue, AddressOf Signal.On_All, AddressOf Signal.Off_All}
        steps(intStep Mod steps.Length)()
        intStep += 1
    End Sub
End Class
