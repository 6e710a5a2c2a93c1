Imports System.IO
Imports UWTC_Configurator

''' <summary>
''' The configuration wizard as the program shows it, driven through its buttons. One class, so
''' that no two tests run at once.
''' </summary>
Public Class dlgCWizTests

    ''' <summary>
    ''' A pseudo-terminal link path; the link tests show that the wizard finds and opens a
    ''' transmitter attached here.
    ''' </summary>
    Private Const Port As String = "/dev/ttyUSB0"

    ' A stand-in transmitter of the given kind (stubs/transmitter) attached at Port, and the lines
    ' it writes to standard error for the commands it takes, complete once it is disposed.
    Private Class StandIn
        Implements IDisposable

        Public ReadOnly Taken As New List(Of String)
        Private ReadOnly socat As Process

        Public Sub New(ByVal kind As String)
            Dim transmitter As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Transmitter.exe")
            socat = New Process
            socat.StartInfo = New ProcessStartInfo("socat", String.Format("PTY,link={0},raw,echo=0 ""EXEC:mono {1} {2}""", Port, transmitter, kind))
            socat.StartInfo.UseShellExecute = False
            socat.StartInfo.RedirectStandardError = True
            AddHandler socat.ErrorDataReceived, Sub(sender, e)
                                                    If e.Data IsNot Nothing Then Taken.Add(e.Data)
                                                End Sub
            ' BeginErrorReadLine has to follow Start; from then on each stderr line is added to
            ' Taken as it arrives.
            socat.Start()
            socat.BeginErrorReadLine()
            ' The link appears only once socat has set up the terminal, so the wizard must not be
            ' opened before this loop ends.
            While Not File.Exists(Port)
                Threading.Thread.Sleep(20)
            End While
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' SIGTERM, so that socat removes the link.
            Process.Start("kill", socat.Id.ToString()).WaitForExit()
            ' With standard error read asynchronously, WaitForExit with no timeout also waits
            ' until that stream is drained, so Taken is complete once Dispose returns.
            socat.WaitForExit()
        End Sub
    End Class

    ' Creates and shows the wizard as the program does, then clicks Next up to the given step.
    Private Shared Function OpenAt(ByVal wizardStep As Integer) As dlgCWiz
        Dim wiz As New dlgCWiz
        wiz.Show()
        ' Step 0 is the welcome page, and each click advances one step; steps 3 and 4 talk to
        ' whatever is attached at Port while the click runs.
        For i As Integer = 1 To wizardStep
            wiz.btnNext.PerformClick()
        Next
        Return wiz
    End Function

    ' Whether the wizard still holds its serial port open.
    Private Shared Function HoldsPort(ByVal wiz As dlgCWiz) As Boolean
        ' The port is held in the private field sp and is read by reflection, because the wizard
        ' offers no public member for it.
        Dim sp As Ports.SerialPort = GetType(dlgCWiz).GetField("sp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(wiz)
        Return sp.IsOpen
    End Function

    ' Walks to step 5 against a stand-in of the given kind with address 300 and the options that
    ' choose sets, checks that the wizard reports success and that Finish closes it and its port,
    ' and returns the commands that the stand-in took.
    Private Shared Function Configure(ByVal kind As String, ByVal choose As Action(Of dlgCWiz)) As String()
        Dim standIn As New StandIn(kind)
        Using standIn
            Dim wiz As dlgCWiz = OpenAt(4)
            wiz.updnAddress.Value = 300
            choose(wiz)
            ' The settings are sent within this click, so the result is already shown when the
            ' checks below run.
            wiz.btnNext.PerformClick()
            Assert.Equal("Step 5.  Send settings to transmitter", wiz.lblTitle.Text)
            Assert.StartsWith("Transmitter successfully configured.", wiz.lblDescription.Text)
            Assert.Equal("Finish", wiz.btnNext.Text)
            Assert.True(wiz.btnNext.Enabled)
            Assert.False(wiz.btnCancel.Enabled)
            wiz.btnNext.PerformClick()
            Assert.True(wiz.IsDisposed)
            Assert.False(HoldsPort(wiz))
        End Using
        Return standIn.Taken.Select(Function(line) line.Substring(0, line.IndexOf(" -> "))).ToArray()
    End Function

    <Fact>
    Public Sub Wizard_WalksNextAndBackOverTheFirstSteps()
        Using wiz As dlgCWiz = OpenAt(0)
            Assert.Equal("Welcome to the Universal Wireless Thermocouple Connector (UWTC) Configuration Wizard", wiz.lblTitle.Text)
            Assert.False(wiz.btnBack.Enabled)
            Assert.True(wiz.btnNext.Enabled)

            wiz.btnNext.PerformClick()
            Assert.Equal("Step 1.  Connect the transmitter", wiz.lblTitle.Text)
            Assert.True(wiz.btnBack.Enabled)
            Assert.True(wiz.btnNext.Enabled)

            wiz.btnNext.PerformClick()
            Assert.Equal("Step 2.  Set up the transmitter", wiz.lblTitle.Text)
            Assert.NotNull(wiz.pctLogo.Image)
            Assert.True(wiz.btnBack.Enabled)
            Assert.True(wiz.btnNext.Enabled)

            wiz.btnBack.PerformClick()
            Assert.Equal("Step 1.  Connect the transmitter", wiz.lblTitle.Text)
            wiz.btnBack.PerformClick()
            Assert.StartsWith("Welcome", wiz.lblTitle.Text)
            Assert.False(wiz.btnBack.Enabled)
            ' Backing onto the welcome page returns ProcStep to 0 and disables Back again.
            Assert.Equal(0, wiz.ProcStep)

            wiz.btnCancel.PerformClick()
            ' Cancel hides the wizard, and the Using block disposes it afterwards.
            Assert.False(wiz.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Link_IsEstablishedWithAnAttachedTransmitter()
        Using standIn As New StandIn("UWTC"), wiz As dlgCWiz = OpenAt(3)
            Assert.Equal("Step 3.  Establish a link", wiz.lblTitle.Text)
            Assert.Equal("Link to transmitter successfully established.  Click Next to continue.", wiz.lblDescription.Text)
            Assert.True(wiz.btnNext.Enabled)
            Assert.True(wiz.btnBack.Enabled)

            ' The link made at step 3 keeps the port open into step 4; Cancel is what closes it.
            Assert.True(HoldsPort(wiz))
            wiz.btnCancel.PerformClick()
            Assert.False(HoldsPort(wiz))
        End Using
    End Sub

    <Fact>
    Public Sub Link_FailsWithNoTransmitter()
        Dim dismissed As Boolean
        ' With nothing at Port, step 3 shows a dialog that blocks the click; this timer ticks in
        ' the meantime and closes every form that is not the wizard, so the click can return, and
        ' dismissed records that a dialog appeared.
        Dim dismiss As New Timer With {.Interval = 200}
        AddHandler dismiss.Tick, Sub()
                                     For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                         If TypeOf box IsNot dlgCWiz Then
                                             box.Close()
                                             dismissed = True
                                         End If
                                     Next
                                 End Sub
        dismiss.Start()
        Using wiz As dlgCWiz = OpenAt(3)
            ' The timer is stopped as soon as the click returns, so it closes nothing after this
            ' point.
            dismiss.Stop()
            Assert.True(dismissed)
            Assert.StartsWith("Unable to establish link with transmitter.", wiz.lblDescription.Text)
            Assert.False(wiz.btnNext.Enabled)
            Assert.True(wiz.btnBack.Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData("UWTC", "Thermocouple Sensor Options:")>
    <InlineData("UWRTD", "RTD Sensor Options:")>
    <InlineData("UWRH", "Temperature-Relative Humidity Sensor Options:")>
    Public Sub Options_FollowTheTransmitterKind(ByVal kind As String, ByVal title As String)
        Using standIn As New StandIn(kind), wiz As dlgCWiz = OpenAt(4)
            Assert.Equal("Step 4.  Choose Options", wiz.lblTitle.Text)
            Assert.Equal(title, wiz.gbOptions.Text)
            ' Only a thermocouple transmitter shows the type list, and only an RTD one shows the
            ' wire and alpha groups; every kind starts at type K with interval 5.
            Assert.Equal(kind = "UWTC", wiz.cboTC.Visible)
            Assert.Equal(kind = "UWRTD", wiz.gbWire.Visible)
            Assert.Equal(kind = "UWRTD", wiz.gbAlpha.Visible)
            Assert.Equal("K", wiz.cboTC.Text)
            Assert.Equal("5", wiz.cboSR.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_ThermocoupleTypeAndAddress()
        Dim taken As String() = Configure("UWTC", Sub(wiz) wiz.cboTC.SelectedItem = "J")
        ' Every kind gets the same opening: identify, enter command mode with +++, reset the radio
        ' defaults, set the address, set sleep mode 1 and write; then come the sensor settings,
        ' the interval, and --- to leave command mode.
        Assert.Equal({"enq", "+++", "ATRE", "ATMY 12C", "ATSM 1", "ATWR", "tctype J", "interval 5", "---"}, taken)
    End Sub

    <Fact>
    Public Sub Settings_RtdAlphaAndWire()
        Dim taken As String() = Configure("UWRTD", Sub(wiz)
                                                       wiz.rb392.Checked = True
                                                       wiz.rb3Wire.Checked = True
                                                   End Sub)
        Assert.Equal({"enq", "+++", "ATRE", "ATMY 12C", "ATSM 1", "ATWR", "rtdtype 1", "wire 3", "interval 5", "---"}, taken)
    End Sub

    <Fact>
    Public Sub Settings_HumidityIntervalOnly()
        Dim taken As String() = Configure("UWRH", Sub(wiz) wiz.cboSR.SelectedItem = "30")
        ' A humidity transmitter gets no type command; only the interval, 30 here, follows the
        ' radio settings.
        Assert.Equal({"enq", "+++", "ATRE", "ATMY 12C", "ATSM 1", "ATWR", "interval 30", "---"}, taken)
    End Sub

End Class
