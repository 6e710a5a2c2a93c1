''' <summary>
''' Displays one sensor channel: a type badge colored by sensor type and colour scheme, name, padded
''' address, process and ambient readings, dew point for humidity inputs, signal and battery bars,
''' and a receive indicator. Readings are always stored in °F and converted to °C only when shown,
''' according to strCF; Units sets strCF in code, and the F/C options set it on a click and raise
''' CFChanged. Writing ProcessDegF switches the display on and Reset switches it off. For humidity
''' inputs, AmbDegF must be written after ProcessDegF because the dew point is computed from both.
''' Timers drive the process and ambient blinking and the single receive flash. The public fields
''' can be written directly, but only the properties update the display.
''' </summary>
Public Class TC_Control

#Region "   Declarations "        '------This is the 'Declarations' region

    ''' <summary>
    ''' After the TCType setter runs this holds at most one uppercase letter, and SetColorCode
    ''' selects the badge colors from it.
    ''' </summary>
    Public strTCType As String
    Public strSensorName As String
    Public intAddress As Integer
    ''' <summary>
    ''' "F" or "C" once Units or an option click has set it; every conversion tests only for "F".
    ''' </summary>
    Public strCF As String
    ''' <summary>
    ''' Raw reading in °F, or percent RH for type "H". Values of 9000 and above are status codes
    ''' rather than readings.
    ''' </summary>
    Public intProcessDegF As Integer
    Public intAmbDegF As Integer
    Public intSignal As Integer
    Public intBattery As Integer
    Public blnBlinkProc As Boolean
    Public blnBlinkAmb As Boolean
    Public intCounter As Integer
    ''' <summary>
    ''' Set True only by a 9999 reading and False only by a reading below 9000; other codes leave it
    ''' unchanged.
    ''' </summary>
    Public OpenSensor As Boolean
    Public intIndex As Integer
    Public intActive As Boolean
    Public intColorCode As Integer
    ''' <summary>
    ''' Dew point in °F, computed in AmbDegF for type "H" and reused by the option click handlers
    ''' when they redraw it in the other unit.
    ''' </summary>
    Public intDPF As Integer

#End Region        '----------End of 'Declarations' region

#Region "   Properties "        '------This is the 'Properties' region

    'Initially supports chart colors:
    'Type C: [0]= Red&White, [1]=White&Red
    'Type K: [0]= Yellow&Black, [1]=Green&White
    'Type N: [0]= Orange,Green: [1]=Pink & Black
    'Type R, S: [0]= Green: [1]=Orange (_II & _III same)
    'Type T: [0]= Blue, [1]= Brown
    'Type B, E, J: same for all (only [0] used)

    Public Property Active() As Boolean
        Get
            Return Me.intActive
        End Get
        Set(ByVal value As Boolean)
            ' An inactive display hides the process and ambient values by painting their text in
            ' the control's background color; the text itself is not cleared.
            Me.intActive = value
            If value = True Then
                Me.Label1.Enabled = True
                Me.Label3.Enabled = True
                Me.Label2.Enabled = True
                Me.Label7.Enabled = True
                Me.Label4.Enabled = True
                Me.lblSigPercent.Enabled = True
                Me.Label6.Enabled = True
                Me.lblBatPercent.Enabled = True
                Me.lblProcess.BackColor = Color.White
                Me.lblProcess.ForeColor = Color.Black
                Me.lblAmbient.ForeColor = Color.Black
                Me.pgbSignal.Visible = True
                Me.pgbBattery.Visible = True
                Me.optF.Enabled = True
                Me.optC.Enabled = True
            Else
                Me.Label1.Enabled = False
                Me.Label3.Enabled = False
                Me.Label2.Enabled = False
                Me.Label7.Enabled = False
                Me.Label4.Enabled = False
                Me.lblSigPercent.Enabled = False
                Me.Label6.Enabled = False
                Me.lblBatPercent.Enabled = False
                Me.lblProcess.BackColor = Me.BackColor
                Me.lblProcess.ForeColor = Me.BackColor
                Me.lblAmbient.ForeColor = Me.BackColor
                Me.pgbSignal.Visible = False
                Me.pgbBattery.Visible = False
                Me.optF.Enabled = False
                Me.optC.Enabled = False
            End If
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Return Me.intIndex
        End Get
        Set(ByVal value As Integer)
            Me.intIndex = value
        End Set
    End Property

    Public Property ColorCode() As Integer
        Get
            Return Me.intColorCode
        End Get
        Set(ByVal value As Integer)
            Me.intColorCode = value
            ' SetColorCode reads intColorCode rather than its argument, so the field has to be
            ' stored before this call.
            Me.SetColorCode(value)
        End Set
    End Property

    ''' <summary>
    ''' The font is reset to 24 pt on every call, so the smaller fonts used for "P" and "H" do not
    ''' carry over when the type changes. Types C, K, N, R, S and T treat ColorCode 0 as the first
    ''' scheme and any other value as the second; B, E and J ignore it.
    ''' </summary>
    Private Sub SetColorCode(ByVal CC As Integer)

        Me.lblTCType.Font = New Font("Microsoft Sans Serif", 24.0!, FontStyle.Bold)

        Select Case Me.strTCType
            Case "B"
                Me.lblTCType.BackColor = Color.DarkGray
                Me.lblTCType.ForeColor = Color.White
            Case "C"
                ' Any nonzero code selects the second scheme; for example, ColorCode 1 or 5 both
                ' give red text on white.
                If Me.intColorCode = 0 Then
                    Me.lblTCType.BackColor = Color.Red
                    Me.lblTCType.ForeColor = Color.White
                Else
                    Me.lblTCType.BackColor = Color.White
                    Me.lblTCType.ForeColor = Color.Red
                End If
            Case "E"
                Me.lblTCType.BackColor = Color.MediumVioletRed
                Me.lblTCType.ForeColor = Color.White
            Case "J"
                Me.lblTCType.BackColor = Color.Black
                Me.lblTCType.ForeColor = Color.White
            Case "K"
                If Me.intColorCode = 0 Then
                    Me.lblTCType.BackColor = Color.Yellow
                    Me.lblTCType.ForeColor = Color.Black
                Else
                    Me.lblTCType.BackColor = Color.Green
                    Me.lblTCType.ForeColor = Color.White
                End If
            Case "N"
                If Me.intColorCode = 0 Then
                    Me.lblTCType.BackColor = Color.DarkOrange
                    Me.lblTCType.ForeColor = Color.White
                Else
                    Me.lblTCType.BackColor = Color.Pink
                    Me.lblTCType.ForeColor = Color.Black
                End If
            Case "R"
                If Me.intColorCode = 0 Then
                    Me.lblTCType.BackColor = Color.Green
                    Me.lblTCType.ForeColor = Color.White
                Else
                    Me.lblTCType.BackColor = Color.DarkOrange
                    Me.lblTCType.ForeColor = Color.White
                End If
            Case "S"
                If Me.intColorCode = 0 Then
                    Me.lblTCType.BackColor = Color.Green
                    Me.lblTCType.ForeColor = Color.White
                Else
                    Me.lblTCType.BackColor = Color.DarkOrange
                    Me.lblTCType.ForeColor = Color.White
                End If

            Case "T"
                If Me.intColorCode = 0 Then
                    Me.lblTCType.BackColor = Color.Blue
                    Me.lblTCType.ForeColor = Color.White
                Else
                    Me.lblTCType.BackColor = Color.Peru
                    Me.lblTCType.ForeColor = Color.White
                End If
            ' Replaces the letter that the TCType setter just wrote, so type "P" shows "Pt" and
            ' type "H" shows "RH".
            Case "P" 'used for RTD inputs
                Me.lblTCType.Font = New Font("Microsoft Sans Serif", 16.0!, FontStyle.Bold)
                Me.lblTCType.BackColor = Color.White
                Me.lblTCType.ForeColor = Color.Black
                Me.lblTCType.Text = "Pt"
            Case "H" 'used for RH inputs
                Me.lblTCType.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)
                Me.lblTCType.BackColor = Color.White
                Me.lblTCType.ForeColor = Color.Black
                Me.lblTCType.Text = "RH"
            ' Also covers the empty type set by Reset, which makes the badge blend into the
            ' control.
            Case Else
                Me.lblTCType.BackColor = Me.BackColor
                Me.lblTCType.ForeColor = Me.ForeColor
        End Select


    End Sub

    Public Property TCType() As String
        Get
            Return Me.strTCType
        End Get
        Set(ByVal value As String)
            Me.strTCType = value
            ' Keeps only the first character in upper case, so "k" becomes "K".
            Me.strTCType = Microsoft.VisualBasic.Left(UCase(value), 1)
            Me.lblTCType.Text = Me.strTCType
            ' Recolors the badge from the stored ColorCode, so TCType and ColorCode can be set in
            ' either order.
            Me.SetColorCode(Me.intColorCode) 'need to reset label colors if type is changed
        End Set
    End Property

    Public Property SensorName() As String
        Get
            Return Me.strSensorName
        End Get
        Set(ByVal value As String)
            Me.strSensorName = value
            Me.lblName.Text = value
        End Set
    End Property

    Public Property Address() As Integer
        Get
            Return Me.intAddress
        End Get
        Set(ByVal value As Integer)
            Me.intAddress = value
            ' Pads to at least five digits, so 42 is shown as "00042".
            Me.lblAddress.Text = Format(value, "0####")
        End Set
    End Property

    Public Property ProcessDegF() As Integer
        Get
            Return Me.intProcessDegF
        End Get
        Set(ByVal value As Integer)
            Me.intProcessDegF = value    'this is always the value in °F
            ' Any write turns the display on, including the zero written by Reset.
            If Me.Active = False Then Me.Active = True

            ' The field is stored before this check, so the getter returns status codes as well.
            ' For example, 212 with strCF "C" gives (212 - 32) / 1.8 = 100 and displays "100 °C".
            Select Case value
                Case Is < 9000  'return value includes decimal place
                    ' Hides the dew point for every normal reading; for type "H", AmbDegF shows it
                    ' again.
                    Me.lblDPl.Visible = False
                    Me.lblDP.Visible = False
                    If Me.strCF = "F" Then
                        Me.lblProcess.Text = Format(Me.intProcessDegF, "###0") & " °" & Me.strCF
                    Else
                        Me.lblProcess.Text = Format((Me.intProcessDegF - 32) / 1.8, "###0") & " °" & Me.strCF
                    End If
                    Me.OpenSensor = False
                Case 9998  'fractional value (for RH)
                    'do nothing
                Case 9999
                    'show row of dashes for open/shorted sensor
                    Me.lblProcess.Text = "- - - - - -"
                    ' Only 9999 changes the text; 9998 and other codes from 9000 upward leave the
                    ' last value showing.
                    Me.OpenSensor = True
                Case Else
                    'don't update display but retain last temp value (allows error display reporting 8-9000)
            End Select

        End Set
    End Property

    Public Property AmbDegF() As Integer
        Get
            Return Me.intAmbDegF
        End Get
        Set(ByVal value As Integer)
            Me.intAmbDegF = value  'this is always the value in °F

            If Me.strCF = "F" Then
                Me.lblAmbient.Text = Format(Me.intAmbDegF, "##0") & " °" & Me.strCF
            Else
                Me.lblAmbient.Text = Format((Me.intAmbDegF - 32) / 1.8, "##0") & " °" & Me.strCF
            End If

            ' For humidity inputs intProcessDegF is percent RH, so the process label shows it
            ' unconverted.
            If Me.TCType = "H" Then

                Me.lblProcess.Text = Format(Me.intProcessDegF, "###0") & " %RH"

                Me.lblDPl.Visible = True
                Me.lblDP.Visible = True

                'dew point calculation
                'Tdp = (b * lambda(RH, T) / (a - lambda(RH, T)))
                'Where: a = 17.62 at temps >= 0°C   b = 243.12 at temps >= 0°C
                'lambda(RH, T) = (log10(RH) - 2) / 0.4343 + (17.62 * T) / (243.12 + T)
                Dim sngAmb As Single = (Me.intAmbDegF - 32) / 1.8
                Dim sngLambda As Single
                ' Log10 requires RH above zero. Worked example: RH 50 at 77 °F (25 °C) gives
                ' lambda ≈ -0.6931 + 440.5 / 268.12 ≈ 0.9498.
                sngLambda = ((Math.Log10(Me.intProcessDegF) - 2) / 0.4343) + (17.62 * sngAmb) / (243.12 + sngAmb)
                Dim sngDPC As Single
                ' Continuing the example: 243.12 × 0.9498 / (17.62 − 0.9498) ≈ 13.85 °C.
                sngDPC = 243.12 * sngLambda / (17.62 - sngLambda)
                ' Continuing the example: 13.85 × 1.8 + 32 ≈ 56.9, which CInt rounds to 57 °F.
                Me.intDPF = CInt(sngDPC * 9.0! / 5.0! + 32) 'round to integer °F value

                If Me.strCF = "F" Then
                    Me.lblDP.Text = Format(Me.intDPF, "###0") & " °" & Me.strCF
                Else
                    Me.lblDP.Text = Format((Me.intDPF - 32) / 1.8, "###0") & " °" & Me.strCF
                End If

            End If

            ' Re-enables the unit options after every ambient update.
            optF.Enabled = True
            optC.Enabled = True

        End Set
    End Property

    Public Property Units() As String
        Get
            Return Me.strCF
        End Get
        Set(ByVal value As String)
            ' "f" becomes "F"; anything else, including "" or "K", falls through to "C". Both
            ' labels are then rebuilt directly from the stored °F values.
            Me.strCF = Microsoft.VisualBasic.Left(UCase(value), 1)
            If Me.strCF = "F" Then
                optF.Checked = True
                Me.lblProcess.Text = Format(Me.intProcessDegF, "###0") & " °" & Me.strCF
                Me.lblAmbient.Text = Format(Me.intAmbDegF, "##0") & " °" & Me.strCF
            Else
                Me.strCF = "C"
                Me.optC.Checked = True
                Me.lblProcess.Text = Format((Me.intProcessDegF - 32) / 1.8, "###0") & " °" & Me.strCF
                Me.lblAmbient.Text = Format((Me.intAmbDegF - 32) / 1.8, "##0") & " °" & Me.strCF
            End If
        End Set
    End Property

    Public Property Signal() As Integer
        Get
            Return Me.intSignal
        End Get
        Set(ByVal value As Integer)
            Me.intSignal = value
            ' The value must lie within the progress bar's Minimum–Maximum range, or the
            ' assignment throws ArgumentOutOfRangeException.
            Me.pgbSignal.Value = value
            Me.lblSigPercent.Text = value & "%"
        End Set
    End Property

    Public Property Battery() As Integer
        Get
            Return Me.intBattery
        End Get
        Set(ByVal value As Integer)
            Me.intBattery = value
            Me.pgbBattery.Value = value
            Me.lblBatPercent.Text = value & "%"
        End Set
    End Property

    Public Property Counter() As Integer
        Get
            Return Me.intCounter
        End Get
        Set(ByVal value As Integer)
            Me.intCounter = value
        End Set
    End Property


    Public Property BlinkProc() As Boolean
        Get
            Return Me.blnBlinkProc
        End Get
        Set(ByVal value As Boolean)
            Me.blnBlinkProc = value
            ' While on, the tick handler alternates the process text between red and white;
            ' turning it off stops the timer and restores black.
            If value = True Then
                Me.tmrBlinkProc.Enabled = True
            Else
                Me.tmrBlinkProc.Enabled = False
                Me.lblProcess.ForeColor = Color.Black
            End If
        End Set
    End Property

    Public Property BlinkAmb() As Boolean
        Get
            Return Me.blnBlinkAmb
        End Get
        Set(ByVal value As Boolean)
            Me.blnBlinkAmb = value
            ' The ambient text alternates between red and the background color, so it disappears
            ' on alternate ticks.
            If value = True Then
                Me.tmrBlinkAmb.Enabled = True
            Else
                Me.tmrBlinkAmb.Enabled = False
                Me.lblAmbient.ForeColor = Color.Black
            End If
        End Set
    End Property

#End Region '   -----------------End of 'Properties' region

#Region "   Methods "           '------This is the 'Methods' region

    'This routine blinks on the receive indicator
    Public Sub Blink_Rx()
        ' Lights the indicator lime; the tick handler restores it and stops the timer, so each
        ' call gives one flash of about half a second.
        Me.pnlRx.BackColor = Color.Lime
        Me.tmrBlinkRx.Interval = 500
        Me.tmrBlinkRx.Enabled = True
        Me.tmrBlinkRx.Start()
    End Sub

    'This routine resets the TC_Control object to its inactive default
    Public Sub Reset()
        ' The type is cleared before AmbDegF is written, so the dew point branch is not run with
        ' an RH of 0.
        Me.TCType = ""
        Me.ProcessDegF = 0
        Me.AmbDegF = 0
        Me.Battery = 0
        Me.Signal = 0
        Me.Counter = 0
        ' The timers are stopped directly, so the BlinkProc and BlinkAmb flags keep their previous
        ' values.
        Me.tmrBlinkProc.Enabled = False
        Me.tmrBlinkAmb.Enabled = False
        ' Runs last because writing ProcessDegF above turned the display back on.
        Me.Active = False
    End Sub

#End Region '   -----------------End of 'Methods' region

#Region "   Events "        '------This is the 'Events' region

    ''' <summary>
    ''' Carries 'F' or 'C'. It is raised only by the option clicks; setting Units does not raise it.
    ''' </summary>
    Public Event CFChanged(ByVal Unit As Char)

    Private Sub optF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optF.Click
        ' With a 9999 reading the click changes nothing, so the dashes stay and strCF keeps its
        ' old unit. Other codes of 9000 and above still pass this check.
        If Me.ProcessDegF < 9999 Then
            If optF.Checked = True Then Me.strCF = "F"
            If optF.Checked = True Then RaiseEvent CFChanged("F"c)

            ' For humidity inputs the process value is RH and needs no conversion, so only the dew
            ' point is redrawn.
            If Me.TCType <> "H" Then
                Me.lblProcess.Text = Format(Me.intProcessDegF, "###0") & " °" & Me.strCF
            Else
                Me.lblDP.Text = Format(Me.intDPF, "###0") & " °" & Me.strCF
            End If
            Me.lblAmbient.Text = Format(Me.intAmbDegF, "##0") & " °" & Me.strCF
        End If
    End Sub

    Private Sub optC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optC.Click
        If Me.ProcessDegF < 9999 Then
            If optC.Checked = True Then Me.strCF = "C"
            If optC.Checked = True Then RaiseEvent CFChanged("C"c)

            If Me.TCType <> "H" Then
                ' For example, a stored 32 °F is redrawn as "0 °C".
                Me.lblProcess.Text = Format((Me.intProcessDegF - 32) / 1.8, "###0") & " °" & Me.strCF
            Else
                Me.lblDP.Text = Format((Me.intDPF - 32) / 1.8, "###0") & " °" & Me.strCF
            End If

            Me.lblAmbient.Text = Format((Me.intAmbDegF - 32) / 1.8, "##0") & " °" & Me.strCF
        End If

    End Sub

    Private Sub tmrBlinkProc_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlinkProc.Tick
        ' The process text alternates between red and white, one change per timer tick.
        If Me.lblProcess.ForeColor = Color.Red Then
            Me.lblProcess.ForeColor = Color.White
        Else
            Me.lblProcess.ForeColor = Color.Red
        End If
    End Sub

    Private Sub tmrBlinkAmb_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlinkAmb.Tick
        If Me.lblAmbient.ForeColor = Color.Red Then
            Me.lblAmbient.ForeColor = Me.BackColor
        Else
            Me.lblAmbient.ForeColor = Color.Red
        End If
    End Sub

    Private Sub tmrBlinkRx_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlinkRx.Tick
        ' One tick restores the background and stops the timer, so each Blink_Rx call gives a
        ' single flash.
        Me.pnlRx.BackColor = Me.BackColor
        Me.tmrBlinkRx.Stop()
    End Sub

#End Region '   -----------------End of 'Events' region


End Class
