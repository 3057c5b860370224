' Places the control library's belleroStreamLabel and wlSignal on a plain Form inside Ui.Run and
' records what they show. Tick calls Timer's non-public OnTick by reflection, which raises the
' label's Tick handler once per call, so a stream advances without waiting for the interval.
Imports System.Reflection
Imports MyControl

''' <summary>
''' The control library's two controls on a form of their own.
''' </summary>
Public Class MyControlTest

    Private Shared Sub Tick(ByVal ctl As belleroStreamLabel)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl.Timer1, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub TheStreamLabelAddsOneCharacterPerTickInItsDirections()
        Dim lstShown As New List(Of String)
        Dim blnRunning As New List(Of Boolean)
        Ui.Run(Sub()
                   Using f As New Form
                       ' The first letter becomes Stream_Direction and the second
                       ' Message_Direction.
                       For Each strDirections In {"RT", "RB", "LT", "LB"}
                           Dim ctl As New belleroStreamLabel With {.Message = "ABC", .Stream_Direction = strDirections(0), .Message_Direction = strDirections(1)}
                           f.Controls.Add(ctl)
                           f.Show()
                           ctl.StartStream()
                           blnRunning.Add(ctl.Timer1.Enabled)
                           Tick(ctl)
                           ' Two ticks show two of the three characters of "ABC": "AB" for RT,
                           ' "CB" for RB, "BA" for LT and "BC" for LB.
                           Tick(ctl)
                           ctl.StopStream()
                           blnRunning.Add(ctl.Timer1.Enabled)
                           lstShown.Add(ctl.Label1.Text.Trim)
                           Assert.True(ctl.Label1.Width <= ctl.Width)
                       Next
                       Dim ctlEmpty As New belleroStreamLabel
                       f.Controls.Add(ctlEmpty)
                       ' An empty message leaves the timer off after StartStream, which is the
                       ' final False below.
                       ctlEmpty.Message = ""
                       ctlEmpty.StartStream()
                       blnRunning.Add(ctlEmpty.Timer1.Enabled)
                   End Using
               End Sub)

        Assert.Equal({"AB", "CB", "BA", "BC"}, lstShown)
        ' Each direction records Enabled after StartStream and again after StopStream.
        Assert.Equal({True, False, True, False, True, False, True, False, False}, blnRunning)
    End Sub

    <Fact>
    Public Sub EachSignalMethodShowsExactlyItsOwnPicture()
        Dim lstShown As New List(Of String)
        Ui.Run(Sub()
                   Using f As New Form
                       Dim sig As New wlSignal
                       f.Controls.Add(sig)
                       f.Show()
                       For Each act As Action In New Action() {AddressOf sig.On_Red, AddressOf sig.On_Yellow, AddressOf sig.On_Blue, AddressOf sig.On_All, AddressOf sig.Off_All}
                           act()
                           ' The names of the visible PictureBox children after each call; each
                           ' call must leave exactly one visible.
                           lstShown.Add(String.Join(",", sig.Controls.OfType(Of PictureBox).Where(Function(p) p.Visible).Select(Function(p) p.Name)))
                       Next
                   End Using
               End Sub)

        Assert.Equal({"Signal_Red", "Signal_Yellow", "Signal_Blue", "Signal_AllOn", "Signal_AllOff"}, lstShown)
    End Sub

End Class
