''' <summary>
''' Shows one signal state at a time by toggling five child controls. Each public method makes
''' exactly one of Signal_Red, Signal_Yellow, Signal_Blue, Signal_AllOn and Signal_AllOff visible
''' and hides the other four, so the last call decides what is shown. All-on and all-off are
''' controls of their own, not combinations of the three single lights.
''' </summary>
Public Class wlSignal
    Public Sub On_Red()
        Me.Signal_Red.Visible = True
        Me.Signal_Yellow.Visible = False
        Me.Signal_Blue.Visible = False
        Me.Signal_AllOn.Visible = False
        Me.Signal_AllOff.Visible = False
    End Sub
    Public Sub On_Blue()
        Me.Signal_Red.Visible = False
        Me.Signal_Yellow.Visible = False
        Me.Signal_Blue.Visible = True
        Me.Signal_AllOn.Visible = False
        Me.Signal_AllOff.Visible = False
    End Sub
    Public Sub On_Yellow()
        Me.Signal_Red.Visible = False
        Me.Signal_Yellow.Visible = True
        Me.Signal_Blue.Visible = False
        Me.Signal_AllOn.Visible = False
        Me.Signal_AllOff.Visible = False
    End Sub
    Public Sub On_All()
        Me.Signal_Red.Visible = False
        Me.Signal_Yellow.Visible = False
        Me.Signal_Blue.Visible = False
        Me.Signal_AllOn.Visible = True
        Me.Signal_AllOff.Visible = False
    End Sub
    Public Sub Off_All()
        Me.Signal_Red.Visible = False
        Me.Signal_Yellow.Visible = False
        Me.Signal_Blue.Visible = False
        Me.Signal_AllOn.Visible = False
        Me.Signal_AllOff.Visible = True
    End Sub
End Class
