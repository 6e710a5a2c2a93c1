''' <summary>
''' TC_Control as a host program uses it: hosted on a shown form, set through its properties and
''' methods, and read back from the labels, bars and lights it shows.
''' </summary>
Public Class TC_ControlTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own form and
    ''' control and no state carries over from one test to the next.
    ''' </summary>
    Private ReadOnly host As New Form
    Private ReadOnly tc As New TC_Control.lib.TC_Control

    Public Sub New()
        host.Controls.Add(tc)
        ' Showing the form creates the window handles, so the control's labels and timers behave
        ' as they do in a running program.
        host.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Close()
        host.Dispose()
    End Sub

    ' Pumps messages, so the control's timers tick, until done holds or three seconds pass.
    Private Shared Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        ' The limit is wall-clock time, so every wait gets the same three seconds; the final
        ' done() call lets a condition met on the last pass still count.
        Dim limit As Date = Now.AddSeconds(3)
        While Not done() AndAlso Now < limit
            ' Timer ticks arrive as window messages, and they only run when this loop pumps them.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return done()
    End Function

    <Fact>
    Public Sub Identity_ShowsTypeBadgeNameAndAddress()
        tc.TCType = "k type"
        Assert.Equal("K", tc.TCType)
        ' Setting "k type" keeps only its first letter, upper-cased; a K badge starts yellow, and
        ' ColorCode 1 turns it green.
        Assert.Equal("K", tc.lblTCType.Text)
        Assert.Equal(Color.Yellow, tc.lblTCType.BackColor)
        tc.ColorCode = 1
        Assert.Equal(Color.Green, tc.lblTCType.BackColor)

        tc.TCType = "P"
        Assert.Equal("Pt", tc.lblTCType.Text)
        tc.TCType = "H"
        Assert.Equal("RH", tc.lblTCType.Text)
        tc.TCType = "Z"
        ' An unknown type such as Z leaves the badge in the control's own back colour.
        Assert.Equal(tc.BackColor, tc.lblTCType.BackColor)

        tc.SensorName = "Kiln 1"
        Assert.Equal("Kiln 1", tc.lblName.Text)
        tc.Address = 42
        ' The address is shown zero-padded to five digits, so 42 becomes 00042.
        Assert.Equal("00042", tc.lblAddress.Text)
    End Sub

    <Fact>
    Public Sub Readings_ShowInUnitsAndKeepTextOnSentinels()
        tc.Reset()
        tc.TCType = "K"
        tc.Units = "C"
        tc.ProcessDegF = 212
        Assert.True(tc.Active)
        Assert.True(tc.pgbSignal.Visible)
        ' Readings arrive in °F and are converted for display: (212 − 32) × 5 / 9 = 100 °C, and
        ' (77 − 32) × 5 / 9 = 25 °C.
        Assert.Equal("100 °C", tc.lblProcess.Text)
        tc.AmbDegF = 77
        Assert.Equal("25 °C", tc.lblAmbient.Text)

        tc.Units = "F"
        tc.ProcessDegF = 9998
        ' 9998 leaves the last reading in place, shown again in the current unit as 212 °F; 9999
        ' and 9500 both replace it with dashes, and 9999 sets OpenSensor until a normal value
        ' clears it.
        Assert.Equal("212 °F", tc.lblProcess.Text)
        tc.ProcessDegF = 9999
        Assert.Equal("- - - - - -", tc.lblProcess.Text)
        Assert.True(tc.OpenSensor)
        tc.ProcessDegF = 9500
        Assert.Equal("- - - - - -", tc.lblProcess.Text)
        tc.ProcessDegF = 100
        Assert.Equal("100 °F", tc.lblProcess.Text)
        Assert.False(tc.OpenSensor)
    End Sub

    <Fact>
    Public Sub Humidity_ShowsRelativeHumidityAndDewPoint()
        tc.TCType = "H"
        tc.Units = "F"
        tc.ProcessDegF = 50
        tc.AmbDegF = 77
        ' For an H sensor the process value is read as relative humidity, so 50 shows as %RH and
        ' the dew point label appears: 57 °F for 50 %RH at 77 °F.
        Assert.Equal("50 %RH", tc.lblProcess.Text)
        Assert.True(tc.lblDP.Visible)
        Assert.Equal("57 °F", tc.lblDP.Text)

        tc.optC.PerformClick()
        ' Clicking C converts the dew point and the ambient reading but leaves the humidity text
        ' as it is.
        Assert.Equal("14 °C", tc.lblDP.Text)
        Assert.Equal("25 °C", tc.lblAmbient.Text)
        Assert.Equal("50 %RH", tc.lblProcess.Text)
    End Sub

    <Fact>
    Public Sub Units_ConvertOnClickAndRaiseCFChanged()
        Dim raised As New List(Of Char)
        ' The handler records each unit the event carries, so the final checks show which changes
        ' raise it.
        AddHandler tc.CFChanged, Sub(unit) raised.Add(unit)
        tc.TCType = "K"
        tc.Units = "x"
        ' Any unit other than F, here "x", falls back to C; a lower-case "f" is accepted as F.
        Assert.Equal("C", tc.Units)
        Assert.True(tc.optC.Checked)
        tc.Units = "f"
        Assert.Equal("F", tc.Units)
        Assert.True(tc.optF.Checked)

        tc.ProcessDegF = 212
        tc.AmbDegF = 77
        tc.optC.PerformClick()
        Assert.Equal("100 °C", tc.lblProcess.Text)
        Assert.Equal("25 °C", tc.lblAmbient.Text)
        tc.optF.PerformClick()
        Assert.Equal("212 °F", tc.lblProcess.Text)
        Assert.Equal("77 °F", tc.lblAmbient.Text)
        ' Only the two clicks raised CFChanged; setting Units through the property raised nothing.
        Assert.Equal(New Char() {"C"c, "F"c}, raised.ToArray())

        tc.ProcessDegF = 9999
        ' While the sensor reads open, a click on C is refused: the units stay F, the ambient
        ' reading stays in °F, and no event is raised.
        tc.optC.PerformClick()
        Assert.Equal("F", tc.Units)
        Assert.Equal("- - - - - -", tc.lblProcess.Text)
        Assert.Equal("77 °F", tc.lblAmbient.Text)
        Assert.Equal(2, raised.Count)
    End Sub

    <Fact>
    Public Sub SignalAndBattery_FillBarsAndRefuseOutOfRange()
        tc.Signal = 75
        tc.Battery = 30
        Assert.Equal(75, tc.pgbSignal.Value)
        Assert.Equal("75%", tc.lblSigPercent.Text)
        Assert.Equal(30, tc.pgbBattery.Value)
        Assert.Equal("30%", tc.lblBatPercent.Text)

        ' Values outside 0 to 100 throw, and the bar and its percent text keep the previous value.
        Assert.ThrowsAny(Of ArgumentException)(Sub() tc.Signal = 101)
        Assert.ThrowsAny(Of ArgumentException)(Sub() tc.Battery = -1)
        Assert.Equal("75%", tc.lblSigPercent.Text)
    End Sub

    <Fact>
    Public Sub Alarms_BlinkUntilSwitchedOff()
        tc.ProcessDegF = 100
        tc.BlinkProc = True
        tc.BlinkAmb = True
        Assert.True(tc.tmrBlinkProc.Enabled)
        Assert.True(tc.tmrBlinkAmb.Enabled)
        ' Both labels alternate with red, the process label with white and the ambient label with
        ' the control's back colour; switching blinking off stops both timers and leaves both
        ' labels black.
        Assert.True(WaitFor(Function() tc.lblProcess.ForeColor = Color.Red AndAlso tc.lblAmbient.ForeColor = Color.Red))
        Assert.True(WaitFor(Function() tc.lblProcess.ForeColor = Color.White AndAlso tc.lblAmbient.ForeColor = tc.BackColor))

        tc.BlinkProc = False
        tc.BlinkAmb = False
        Assert.False(tc.tmrBlinkProc.Enabled)
        Assert.False(tc.tmrBlinkAmb.Enabled)
        Assert.Equal(Color.Black, tc.lblProcess.ForeColor)
        Assert.Equal(Color.Black, tc.lblAmbient.ForeColor)
    End Sub

    <Fact>
    Public Sub BlinkRx_LightsOnceAndGoesOut()
        ' One call lights the receive panel lime; its timer then returns the panel to the back
        ' colour and stops itself.
        tc.Blink_Rx()
        Assert.Equal(Color.Lime, tc.pnlRx.BackColor)
        Assert.True(WaitFor(Function() tc.pnlRx.BackColor = tc.BackColor))
        Assert.False(tc.tmrBlinkRx.Enabled)
    End Sub

    <Fact>
    Public Sub Reset_ReturnsToInactiveDefault()
        tc.TCType = "H"
        tc.Units = "F"
        tc.ProcessDegF = 50
        tc.AmbDegF = 77
        tc.Signal = 60
        tc.BlinkProc = True

        ' Reset clears the type and the active state, hides the readings by painting them in the
        ' back colour, hides both bars, disables the unit buttons and stops blinking.
        tc.Reset()
        Assert.Equal("", tc.TCType)
        Assert.False(tc.Active)
        Assert.Equal(tc.BackColor, tc.lblProcess.ForeColor)
        Assert.Equal(tc.BackColor, tc.lblAmbient.ForeColor)
        Assert.False(tc.pgbSignal.Visible)
        Assert.False(tc.pgbBattery.Visible)
        Assert.False(tc.optF.Enabled)
        Assert.False(tc.optC.Enabled)
        Assert.False(tc.tmrBlinkProc.Enabled)
    End Sub

End Class
