Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's code on the UI thread and answers the forms and message boxes it shows,
''' one step after another, from a timer on that thread. A step's action runs from the message
''' loop, not inside the timer, so it may open further dialogs that later steps answer.
''' </summary>
Friend Class Ui
    Private ReadOnly steps As New List(Of Func(Of Form, Boolean))
    Private intStep As Integer
    Private blnPending As Boolean
    Private lastTop As Form
    Private dtProgress As DateTime
    Private strFailure As String
    Private exFailure As Exception

    ''' <summary>"title: text" of every message box answered, in order.</summary>
    Public ReadOnly Boxes As New List(Of String)

    ''' <summary>Runs the action through the steps; returns the message boxes answered on the way.</summary>
    Public Shared Function Run(ByVal action As Action, ParamArray steps() As Func(Of Ui, Form, Boolean)) As List(Of String)
        Dim ui As New Ui
        For Each s In steps
            ui.steps.Add(Function(f) s(ui, f))
        Next
        ui.Start(action)
        Return ui.Boxes
    End Function

    ' One UI thread for the whole run, as a program has: Mono's WindowsFormsSynchronizationContext
    ' posts through a control made on the first thread that uses it, so that thread must live on.
    Private Shared ReadOnly works As New Concurrent.BlockingCollection(Of Action)
    Private Shared ReadOnly uiThread As Thread = StartUiThread()

    Private Shared Function StartUiThread() As Thread
        Dim th As New Thread(
            Sub()
                SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
                For Each work As Action In works.GetConsumingEnumerable()
                    work()
                Next
            End Sub)
        th.IsBackground = True
        th.SetApartmentState(ApartmentState.STA)
        th.Start()
        Return th
    End Function

    Private Sub Start(ByVal action As Action)
        Dim done As New ManualResetEventSlim
        works.Add(
            Sub()
                Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler tm.Tick, AddressOf Tick
                dtProgress = DateTime.Now
                tm.Start()
                Try
                    action()
                Catch ex As Exception
                    If exFailure Is Nothing Then exFailure = ex
                End Try
                tm.Dispose()
                ' The next run starts with new default forms, as the program does when started again.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                    f.Dispose()
                Next
                done.Set()
            End Sub)
        done.Wait()
        If exFailure IsNot Nothing Then Throw New Exception("failed at step " & intStep & ": " & exFailure.Message, exFailure)
        If strFailure IsNot Nothing Then Throw New Exception(strFailure)
        If intStep < steps.Count Then Throw New Exception("step " & intStep & " was never reached; boxes: " & String.Join(" / ", Boxes))
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible)
        ' A form counts as on top once it was so at the tick before too: a dialog that has just hidden
        ' may not have handed back to its caller yet.
        Dim blnSettled As Boolean = top IsNot Nothing AndAlso top Is lastTop
        lastTop = top
        If Not blnSettled OrElse blnPending Then Return
        If strFailure IsNot Nothing Then
            Abort(top)
        ElseIf intStep < steps.Count AndAlso steps(intStep)(top) Then
            intStep += 1
            dtProgress = DateTime.Now
        ElseIf (DateTime.Now - dtProgress).TotalSeconds > 30 Then
            strFailure = "step " & intStep & " not taken; showing " & top.GetType.Name & " """ & top.Text & """ " & MessageText(top) &
                         "; boxes: " & String.Join(" / ", Boxes)
        End If
    End Sub

    ' Unwinds a failed run: answers every box with its first button and closes every form.
    Private Sub Abort(ByVal top As Form)
        If IsBox(top) Then
            Later(top, AddressOf top.Controls.OfType(Of Button).First.PerformClick)
        Else
            Later(top, AddressOf top.Close)
        End If
    End Sub

    ' Runs act from the message loop; the next step waits until it has started.
    Private Sub Later(ByVal f As Form, ByVal act As Action)
        blnPending = True
        f.BeginInvoke(New Action(
            Sub()
                blnPending = False
                Try
                    act()
                Catch ex As Exception
                    If exFailure Is Nothing Then exFailure = ex
                    strFailure = ex.Message
                End Try
            End Sub))
    End Sub

    Private Shared Function IsBox(ByVal f As Form) As Boolean
        Return f.GetType.Name = "MessageBoxForm"
    End Function

    Private Shared Function MessageText(ByVal f As Form) As String
        If Not IsBox(f) Then Return ""
        Return CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>Step: the message box titled title is answered with result.</summary>
    Public Shared Function Answer(ByVal title As String, ByVal result As DialogResult) As Func(Of Ui, Form, Boolean)
        Return Function(ui, f)
                   If Not IsBox(f) OrElse f.Text <> title Then Return False
                   ui.Boxes.Add(title & ": " & MessageText(f))
                   Dim btn As Button = f.Controls.OfType(Of Button).First(Function(b) b.Text = result.ToString)
                   ui.Later(f, AddressOf btn.PerformClick)
                   Return True
               End Function
    End Function

    ''' <summary>Step: act runs on the form of type T once it is on top.</summary>
    Public Shared Function OnForm(Of T As Form)(ByVal act As Action(Of T)) As Func(Of Ui, Form, Boolean)
        Return Function(ui, f)
                   If TypeOf f IsNot T Then Return False
                   ui.Later(f, Sub() act(DirectCast(f, T)))
                   Return True
               End Function
    End Function

    ''' <summary>Step: the input box titled title gets value and OK, or Cancel for Nothing.</summary>
    Public Shared Function Input(ByVal title As String, ByVal value As String) As Func(Of Ui, Form, Boolean)
        Return Function(ui, f)
                   If f.GetType IsNot GetType(Form) OrElse f.Text <> title Then Return False
                   If value IsNot Nothing Then f.Controls.OfType(Of TextBox).First.Text = value
                   Dim btn As Button = f.Controls.OfType(Of Button).First(Function(b) b.Text = If(value Is Nothing, "Cancel", "OK"))
                   ui.Later(f, AddressOf btn.PerformClick)
                   Return True
               End Function
    End Function

    ''' <summary>Step: the open or save dialog gets the file name strFile and Open / Save.</summary>
    Public Shared Function ChooseFile(ByVal strFile As String) As Func(Of Ui, Form, Boolean)
        Return Function(ui, f)
                   If f.GetType.Name <> "DialogForm" Then Return False
                   f.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType Is GetType(ComboBox)).ElementAt(1).Text = strFile
                   Dim btn As Button = f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                   ui.Later(f, AddressOf btn.PerformClick)
                   Return True
               End Function
    End Function

    ''' <summary>A click on a grid cell, as the grid raises it (CellClick, then CellContentClick).</summary>
    Public Shared Sub ClickCell(ByVal grid As DataGridView, ByVal strColumn As String, ByVal intRow As Integer)
        Dim e As New DataGridViewCellEventArgs(grid.Columns(strColumn).Index, intRow)
        For Each strEvent In {"OnCellClick", "OnCellContentClick"}
            GetType(DataGridView).GetMethod(strEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {e})
        Next
    End Sub
End Class
