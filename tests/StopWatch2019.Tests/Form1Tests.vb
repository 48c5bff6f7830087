Imports System.Reflection
Imports System.Text.RegularExpressions
Imports StopWatch2019

' Drives the real Form1, shown on the X display, through its controls.
Public Class Form1Tests

    Private Shared Function NewForm() As Form1
        Dim f As New Form1()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Pumps the form's messages, so that Timer1 ticks, until the condition holds or 5 seconds pass.
    Private Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        ' The 5-second deadline keeps a broken timer from hanging the run, and the final call to
        ' condition decides the result, so a condition that turns true just as the time runs out
        ' still passes.
        Dim deadline = Now.AddSeconds(5)
        While Not condition() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return condition()
    End Function

    Private Shared Sub Raise(control As Control, onEvent As String)
        ' Labels have no PerformClick, so this calls the protected Control method by name, such as
        ' "OnClick", which raises the event as a user action would; a wrong name makes GetMethod
        ' return Nothing and the call throw.
        GetType(Control).GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ' Presses OK or Cancel on the font dialog once BConfFont has opened it.
    Private Shared Sub AnswerDialog(ok As Boolean)
        ' The timer has to be started before the click, because ShowDialog blocks the test; the
        ' ticks then run inside the dialog's own message loop, every 200 ms.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    ' Any open form other than Form1 counts as the dialog, and the timer stops
                    ' before the click so the dialog is answered only once.
                    If TypeOf dialog IsNot Form1 Then
                        t.Stop()
                        CType(If(ok, dialog.AcceptButton, dialog.CancelButton), Button).PerformClick()
                        Return
                    End If
                Next
            End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub StartStopAndResetTime()
        Using f = NewForm()
            f.BStart.PerformClick()
            Assert.Equal("停止", f.BStart.Text)
            Assert.Matches("^StopWatch\(.*経過\)$", f.Text)
            ' Only ticks of Timer1 move the label off zero, so this shows that the timer is
            ' running.
            Assert.True(WaitFor(Function() f.LOutputTime.Text <> "00'00""0"))

            f.BStart.PerformClick()
            ' Stopping keeps the elapsed time in the form of two digits, two digits and one digit.
            Assert.Matches("^\d\d'\d\d""\d$", f.LOutputTime.Text)
            Assert.Equal("リセットを押してから開始", f.BStart.Text)
            Assert.False(f.BStart.Enabled)
            Assert.True(f.BReset.Enabled)

            f.BReset.PerformClick()
            Assert.Equal("00'00""0", f.LOutputTime.Text)
            Assert.Equal("StopWatch", f.Text)
            Assert.Equal("開始", f.BStart.Text)
            Assert.True(f.BStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RunStopsAtTheTickAfterItsEndTime()
        Using f = NewForm()
            f.BStart.PerformClick()
            ' dTMax is private, so it is set by reflection to one second in the past, and the next
            ' tick must end the run by itself.
            GetType(Form1).GetField("dTMax", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, Now.AddSeconds(-1))
            Assert.True(WaitFor(Function() f.BReset.Enabled))
            Assert.Equal("リセットを押してから開始", f.BStart.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsComeBackInTheNextForm()
        ' Reload in the Finally block drops the in-memory settings this test changed, so later
        ' tests start from the stored values.
        Try
            Dim f = NewForm()
            ' Items(1) needs at least two families in the list.
            Dim family = CStr(f.CBFontFamily.Items(1))
            f.NFontSize.Value = 40
            f.CBFontFamily.SelectedIndex = 1
            f.Close()

            Using again = NewForm()
                Assert.Equal(40D, again.NFontSize.Value)
                Assert.Equal(family, again.CBFontFamily.Text)
            End Using
        Finally
            Global.StopWatch2019.My.MySettings.Default.Reload()
        End Try
    End Sub

    <Fact>
    Public Sub WindowKeepsItsSmallestSize()
        Using f = NewForm()
            f.Width = 100
            f.Height = 50
            ' Asking for 100 by 50 gives 400 by 200, so this is the window's smallest size.
            Assert.Equal(400, f.Width)
            Assert.Equal(200, f.Height)
        End Using
    End Sub

    <Fact>
    Public Sub SizeBoxSetsDisplayAndWindow()
        Using f = NewForm()
            f.NFontSize.Value = 40
            Assert.Equal(40.0F, f.LOutputTime.Font.Size)
            ' The width is the label width plus 40, but never less than 439: a 500-wide label
            ' gives 540, and a 300-wide label gives 439.
            Assert.Equal(Math.Max(f.LOutputTime.Width + 40, 439), f.Width)
        End Using
    End Sub

    <Fact>
    Public Sub FamilyListSetsDisplayAtTheBoxSize()
        Using f = NewForm()
            f.NFontSize.Value = 40
            f.CBFontFamily.SelectedIndex = f.CBFontFamily.Items.Count - 1
            Assert.Equal(f.CBFontFamily.Text, f.LOutputTime.Font.Name)
            Assert.Equal(40.0F, f.LOutputTime.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub LabelsBringBackTheFixedFont()
        Using f = NewForm()
            f.NFontSize.Value = 40
            Raise(f.LFont, "OnClick")
            Assert.Equal(24.0F, f.LOutputTime.Font.Size)

            f.NFontSize.Value = 100
            Raise(f.LFontSize, "OnDoubleClick")
            Assert.Equal(24.0F, f.LOutputTime.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub FontDialogOkKeepsItsFamilyAndTheBoxInRange()
        Using f = NewForm()
            ' A Font resolves its name to a family that is installed, so comparing against the
            ' resolved name picks a family other than the one shown.
            Dim family = f.CBFontFamily.Items.Cast(Of String)().First(Function(n) n <> New Font(f.CBFontFamily.Text, 10).Name)
            f.NFontSize.Value = 40
            f.LOutputTime.Font = New Font(family, 40)
            AnswerDialog(True)
            f.BConfFont.PerformClick()
            Assert.InRange(f.NFontSize.Value, f.NFontSize.Minimum, f.NFontSize.Maximum)
            Assert.Equal(family, f.LOutputTime.Font.Name)
            Assert.Equal(CSng(f.NFontSize.Value), f.LOutputTime.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub FontDialogCancelKeepsTheDisplay()
        Using f = NewForm()
            Dim before = f.LOutputTime.Font
            AnswerDialog(False)
            f.BConfFont.PerformClick()
            ' Assert.Same needs the very same object, so Cancel must not assign even an equal new
            ' font.
            Assert.Same(before, f.LOutputTime.Font)
        End Using
    End Sub
End Class
