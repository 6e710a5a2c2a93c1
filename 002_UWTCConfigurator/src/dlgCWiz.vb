' Walks the user through a set of wizard pages that find a transmitter on one of the PC's serial
' ports and write its address, sensor options and sample interval to it. ShowStep draws the page
' for ProcStep, which Next and Back move by one. Step 3 calls EstablishLink, which probes each
' port through FindPSoC and waitfor_enq. Step 5 calls SendSettings, which sends AT and sensor
' commands and checks each reply through get_sp_response. The one serial port stays open from a
' successful probe until the form closes, and the ConnectorType found by the probe decides which
' options step 4 shows and which commands step 5 sends.
Imports System.IO.Ports

Public Class dlgCWiz
    ''' <summary>
    ''' One port object serves every probe and the settings session; FindPSoC repoints its PortName,
    ''' so after a successful probe it stays open on the port that answered.
    ''' </summary>
    Private sp As New System.IO.Ports.SerialPort
    ''' <summary>
    ''' Page index from 0 to 5; Back stops at 0, and Next never goes past 5 because step 5 renames
    ''' the button to Finish, which closes the form instead.
    ''' </summary>
    Public ProcStep As Integer
    ''' <summary>
    ''' True when the page was reached with Next; steps 3 and 5 only talk to the device on forward
    ''' moves, so arriving there with Back leaves bOK False and shows the failure text.
    ''' </summary>
    Public ForwardStep As Boolean
    ''' <summary>
    ''' Set to 1, 3 or 5 by waitfor_enq, or 0 when nothing recognisable answered; the pairs 2, 4 and
    ''' 6 are accepted by the Select Case blocks but never assigned here.
    ''' </summary>
    Public ConnectorType As Integer
    ''' <summary>
    ''' Shared flag for every polling loop: cleared before each wait and set by Timer1_Tick when the
    ''' interval runs out.
    ''' </summary>
    Public TimeOut As Boolean

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ' Cancel, Finish and the close box all end here; the port that step 3 left open is released.
    Private Sub dlgCWiz_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        sp.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Disabled at once so a double click cannot skip a page; ShowStep enables it again as the
        ' new page allows.
        btnNext.Enabled = False

        ' The caption decides the action, since step 5 changes it to Finish.
        If btnNext.Text = "Next >" Then
            ProcStep = ProcStep + 1
            ForwardStep = True
            ShowStep(ProcStep)
        Else
            Close()
        End If

    End Sub


    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        btnBack.Enabled = False

        If ProcStep > 0 Then
            ProcStep = ProcStep - 1
        End If

        ForwardStep = False

        ShowStep(ProcStep)
    End Sub


    ''' <summary>
    ''' Line settings are 9600 baud, 8 data bits, no parity, one stop bit, no handshake, RTS and DTR
    ''' low; the port name is only chosen later, per probe.
    ''' </summary>
    Private Sub dlgCWiz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialize Form
        Me.Show()

        sp.DataBits = 8
        sp.StopBits = IO.Ports.StopBits.One
        sp.Parity = IO.Ports.Parity.None
        sp.ReadBufferSize = 4096
        sp.RtsEnable = False
        sp.DtrEnable = False
        sp.Handshake = IO.Ports.Handshake.None
        sp.BaudRate = 9600

        ProcStep = 0
        ShowStep(ProcStep)

    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name, so the Select Case reads the value passed
    ''' in.
    ''' </summary>
    Private Sub ShowStep(ByVal ProcStep As Integer)
        Dim bOK As Boolean
        ' Display the wizard step corresponding to the procedure step parameter.
        Select Case ProcStep
            Case 0
                pctLogo.Image = My.Resources.uwtc1
                lblTitle.Text = "Welcome to the Universal Wireless Thermocouple Connector (UWTC) Configuration Wizard"
                lblDescription.Text = "The configuration wizard helps you configure UWTC transmitters."
                btnBack.Enabled = False
                btnNext.Enabled = True
            Case 1
                pctLogo.Image = My.Resources.uwtc1
                lblTitle.Text = "Step 1.  Connect the transmitter"
                lblDescription.Text = "Connect the USB cable to the transmitter and the PC."
                btnBack.Enabled = True
                btnNext.Enabled = True
            Case 2
                pctLogo.Image = My.Resources.uwtc5
                lblTitle.Text = "Step 2.  Set up the transmitter"
                lblDescription.Text = "Press and hold the On/Off button, press and release the Setup button, then release the On/Off button.  The Green TX LED should be flashing."
                btnBack.Enabled = True
                btnNext.Enabled = True
            Case 3
                ' Both buttons are disabled during the scan, and Refresh paints the page first
                ' because the scan only pumps messages inside its waits.
                gbOptions.Visible = False
                btnBack.Enabled = False
                btnNext.Enabled = False
                pctLogo.Image = My.Resources.uwtc4
                lblTitle.Text = "Step 3.  Establish a link"
                lblDescription.Text = "Please wait while the Configuration Wizard establishes a link to the transmitter.  The Green TX LED should be flashing."
                Me.Refresh()

                ' Coming back from step 4 with Back makes ForwardStep False, so no new probe runs,
                ' bOK stays False and Next stays disabled until the user goes back to step 2 and
                ' forward again.
                If ForwardStep Then
                    bOK = EstablishLink()
                End If

                btnBack.Enabled = True

                If bOK Then
                    btnNext.Enabled = True
                    lblDescription.Text = "Link to transmitter successfully established.  Click Next to continue."
                Else
                    btnNext.Enabled = False
                    lblDescription.Text = "Unable to establish link with transmitter.  Check cable connections, then press the Back button."
                End If

            Case 4
                ' With ConnectorType 0 none of the cases match and the controls keep their
                ' previous visibility.
                Select Case ConnectorType
                    Case 1, 2
                        cboTC.Visible = True
                        lblTCType.Visible = True
                        gbWire.Visible = False
                        gbAlpha.Visible = False
                        gbOptions.Text = "Thermocouple Sensor Options:"

                    Case 3, 4
                        cboTC.Visible = False
                        lblTCType.Visible = False
                        gbWire.Visible = True
                        gbAlpha.Visible = True
                        gbOptions.Text = "RTD Sensor Options:"

                    Case 5, 6
                        cboTC.Visible = False
                        lblTCType.Visible = False
                        gbWire.Visible = False
                        gbAlpha.Visible = False
                        gbOptions.Text = "Temperature-Relative Humidity Sensor Options:"
                End Select

                ' Defaults are reapplied every time this page is shown, replacing any earlier
                ' choice.
                cboTC.Text = "K"
                cboSR.Text = "5"

                btnNext.Text = "Next >"
                btnBack.Enabled = True
                btnNext.Enabled = True
                btnCancel.Enabled = True
                gbOptions.Visible = True
                cboTC.Select()
                pctLogo.Image = My.Resources.uwtc4
                lblTitle.Text = "Step 4.  Choose Options"
                lblDescription.Text = "Choose a sensor type, address, and sample rate for this transmitter.  NOTE: Each transmitter must have a unique address or the system will malfunction.  Addresses can be any number between 1 and 65535."

            Case 5
                gbOptions.Visible = False
                btnBack.Enabled = False
                pctLogo.Image = My.Resources.uwtc4
                lblTitle.Text = "Step 5.  Send settings to transmitter"
                lblDescription.Text = "Please wait while transmitter is updated."

                If ForwardStep Then
                    bOK = SendSettings()
                End If

                btnBack.Enabled = True
                btnNext.Text = "Finish"


                ' On success Back and Cancel are disabled so that Finish is the only way out.
                If bOK Then
                    btnBack.Enabled = False
                    btnNext.Enabled = True
                    btnCancel.Enabled = False
                    lblContinue.Text = "Click Finish to end."
                    lblDescription.Text = "Transmitter successfully configured.  Disconnect the USB Cable from the Transmitter, then click Finish to end." & vbCrLf & vbCrLf & "NOTE:  You must connect the USB cable to the UWTC Receiver before running the TC Central program."
                Else
                    btnNext.Enabled = False
                    lblDescription.Text = "Unable configure transmitter.  Check cable connections, then press the Back button."
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Closes whatever port was open, switches to com, opens it and sends "enq"; returns True only
    ''' when waitfor_enq recognised a reply, and False when Open throws.
    ''' </summary>
    Private Function FindPSoC(ByVal com As String) As Boolean
        Dim bIsPSoC As Boolean = False

        If sp.IsOpen Then
            sp.Close()
        End If
        sp.PortName = com


        ' The port was just closed before the name changed, so IsOpen is False here and the Else
        ' branch always runs.
        If sp.IsOpen Then

        Else
            Try
                sp.Open()
            Catch ex As System.Exception
                Exit Function
            End Try

            sp.Write("enq" & vbCr)

            ConnectorType = waitfor_enq()

            If ConnectorType > 0 Then
                bIsPSoC = True
            End If
        End If

        Return bIsPSoC
    End Function

    ''' <summary>
    ''' Collects input for up to 500 ms until one of three identifiers appears; for example, a reply
    ''' containing "UWRTD" does not contain "UWTC", so it falls through to the second test and gives
    ''' 3.
    ''' </summary>
    Private Function waitfor_enq() As Integer
        Dim sIn As String
        ' This local shadows the field; FindPSoC stores the returned value in the field.
        Dim ConnectorType As Integer = 0
        sIn = ""

        Timer1.Interval = 500
        TimeOut = False
        Timer1.Enabled = True

        ' Each pass pumps the message loop so that Timer1_Tick can run and end the wait.
        While (TimeOut = False)
            ' Under Mono, ReadExisting with nothing waiting blocks until a byte arrives, so a silent
            ' port would never time out. Only what is there is read, as in get_sp_response.
            If sp.BytesToRead > 0 Then sIn = sIn & sp.ReadExisting()

            If InStr(sIn, "UWTC") Then
                ConnectorType = 1
                Exit While
            End If

            If InStr(sIn, "UWRTD") Then
                ConnectorType = 3
                Exit While
            End If

            If InStr(sIn, "UWRH") Then
                ConnectorType = 5
                Exit While
            End If

            Application.DoEvents()
        End While
        Timer1.Enabled = False

        Return ConnectorType
    End Function

    ''' <summary>
    ''' Waits up to wait milliseconds and stops early once "OK" appears anywhere in the text; on
    ''' timeout it returns whatever arrived, possibly nothing, and callers treat a missing marker as
    ''' failure.
    ''' </summary>
    Private Function get_sp_response(ByVal wait As Integer) As String
        Dim sIn As String = ""

        sp.ReadTimeout = 5000

        Application.DoEvents()

        Timer1.Interval = wait
        TimeOut = False
        Timer1.Enabled = True

        While (TimeOut = False)
            Application.DoEvents()
            ' Drains everything buffered before testing, so a reply split across several reads is
            ' still matched.
            While sp.BytesToRead > 0
                sIn = sIn & sp.ReadExisting()
                Application.DoEvents()
            End While

            If InStr(sIn, "OK") Then
                Exit While
            End If

        End While
        Timer1.Enabled = False

        Return sIn
    End Function

    Private Function EstablishLink() As Boolean
        Dim steps As Single
        Dim cSteps As Single
        Dim bIsPSoC As Boolean
        Dim worked As Boolean

        ' With no serial ports the loop never runs, so the division below is never reached and
        ' bIsPSoC stays False.
        steps = My.Computer.Ports.SerialPortNames.Count

        ProgressBar1.Visible = True
        ProgressBar1.Enabled = True

        For Each s As String In My.Computer.Ports.SerialPortNames
            cSteps = cSteps + 1
            ' Percent of ports tried so far; for example, the third of four ports gives 3 / 4 *
            ' 100 = 75.
            ProgressBar1.Value = CInt(cSteps / steps * 100)
            ProgressBar1.Refresh()

            bIsPSoC = FindPSoC(s)

            If bIsPSoC Then
                Exit For
            End If
        Next

        ProgressBar1.Visible = False

        If bIsPSoC Then
            worked = True
        Else
            MsgBox("Unable to establish a link with the transmitter.")
            worked = False
        End If


        Return worked
    End Function

    ''' <summary>
    ''' Runs a fixed chain of stages in which each stage only runs if every earlier one got its
    ''' expected reply, and the progress bar marks which stage was reached.
    ''' </summary>
    Private Function SendSettings() As Boolean
        Dim sIn As String
        Dim bGotoNext As Boolean
        Dim sType As String
        Dim sT As String
        Dim sWire As String

        ProgressBar1.Visible = True
        bGotoNext = True

        ProgressBar1.Value = 11
        ' Sent without a carriage return and given 2000 ms to answer with OK.
        sp.Write("+++")
        sIn = get_sp_response(2000)

        If InStr(sIn, "OK") = 0 Then
            bGotoNext = False
        End If

        If bGotoNext Then
            ProgressBar1.Value = 22
            sp.Write("ATRE" & vbCr)
            sIn = get_sp_response(50)

            If InStr(sIn, "OK") = 0 Then
                bGotoNext = False
            End If
        End If

        If bGotoNext Then
            ProgressBar1.Value = 33
            ' The address goes out in hexadecimal; for example, 300 is sent as "ATMY 12C".
            sp.Write("ATMY " & Hex(updnAddress.Value) & vbCr)
            sIn = get_sp_response(50)
            If InStr(sIn, "OK") = 0 Then
                bGotoNext = False
            End If
        End If

        If bGotoNext Then
            ProgressBar1.Value = 44
            sp.Write("ATSM 1" & vbCr)
            sIn = get_sp_response(50)
            If InStr(sIn, "OK") = 0 Then
                bGotoNext = False
            End If
        End If

        If bGotoNext Then
            ProgressBar1.Value = 56
            ' ATWR gets the same 2000 ms window as the opening "+++".
            sp.Write("ATWR" & vbCr)
            sIn = get_sp_response(2000)
            If InStr(sIn, "OK") = 0 Then
                bGotoNext = False
            End If
        End If

        If bGotoNext Then
            ProgressBar1.Value = 67
            ' A fixed 500 ms pause, pumping messages, before the sensor commands are sent.
            Timer1.Interval = 500
            TimeOut = False
            Timer1.Enabled = True

            While (TimeOut = False)
                Application.DoEvents()
            End While
            Timer1.Enabled = False
        End If

        If bGotoNext Then
            ProgressBar1.Value = 78

            ' Types 5 and 6 send nothing at this stage and keep bGotoNext unchanged.
            Select Case Me.ConnectorType
                Case 5, 6

                Case 1, 2

                    sp.Write("tctype " & cboTC.Text & vbCr)
                    sIn = get_sp_response(500)
                    ' The reply must echo the choice; choosing K requires "TC = K" in the text.
                    If InStr(sIn, "TC = " & cboTC.Text) = 0 Then
                        bGotoNext = False
                    End If

                Case 3, 4
                    ' The 385 choice is sent as code 0 and anything else as 1, but the reply must
                    ' name the curve, such as "RTD = 392".
                    If rb385.Checked Then
                        sType = "385"
                        sT = "0"
                    Else
                        sType = "392"
                        sT = "1"
                    End If


                    sp.Write("rtdtype " & sT & vbCr)
                    sIn = get_sp_response(500)
                    If InStr(sIn, "RTD = " & sType) = 0 Then
                        bGotoNext = False
                    End If

            End Select

        End If

        If bGotoNext Then
            ProgressBar1.Value = 89

            Select Case Me.ConnectorType
                Case 3, 4
                    If rb2Wire.Checked Then
                        sWire = "2"
                    Else
                        sWire = "3"
                    End If

                    sp.Write("wire " & sWire & vbCr)
                    sIn = get_sp_response(500)
                    ' Only RTD types get this stage; with 2-wire chosen the reply must contain
                    ' "WIRE = 2".
                    If InStr(sIn, "WIRE = " & sWire) = 0 Then
                        bGotoNext = False
                    End If

            End Select

        End If

        If bGotoNext Then
            ProgressBar1.Value = 100
            sp.Write("interval " & cboSR.Text & vbCr)
            sIn = get_sp_response(800)
            ' Val and Format normalise the combo text, so "5" leads to checking for "I = 5".
            If InStr(sIn, "I = " & Format(Val(cboSR.Text), "")) = 0 Then
                bGotoNext = False
            End If
        End If

        ' "---" is sent whether or not an earlier stage failed.
        sp.Write("---" & vbCr)
        ProgressBar1.Visible = False

        Return bGotoNext

    End Function

    ''' <summary>
    ''' Ends whichever wait is running; each waiting loop then disables the timer itself.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TimeOut = True
    End Sub
End Class
