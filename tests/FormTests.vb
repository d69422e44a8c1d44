''' <summary>
''' Checks the main form apart from cards. On load it must show today's year, month and two-digit
''' day, an empty name and the running caption. Its clock label must change within 2.2 seconds and
''' stay within 1.5 seconds of the time of day. Pump runs the message loop so timers tick, and
''' CardTests uses it too.
''' </summary>
Public Class FormTests

    'Runs the form's message loop for a while, so that its timers tick.
    Friend Shared Sub Pump(milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub LoadShowsTheDateAndTheClockTicks()
        Using form As New 新打卡系統
            form.Show()
            Assert.Equal(CStr(Year(Today)), form.Label1.Text)
            Assert.Equal(CStr(Month(Today)), form.Label3.Text)
            Assert.Equal(Format(Today, "dd"), form.Label5.Text)
            Assert.Equal("", form.Label16.Text)
            Assert.Equal("打卡系統運行中", form.Button1.Text)
            Dim first As String = form.Label7.Text
            Pump(2200)
            Assert.NotEqual(first, form.Label7.Text)
            Assert.InRange((TimeOfDay - CDate(form.Label7.Text)).TotalSeconds, 0, 1.5)
        End Using
    End Sub

    <Fact>
    Public Sub Button2ClosesTheForm()
        Dim form As New 新打卡系統
        form.Show()
        form.Button2.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
