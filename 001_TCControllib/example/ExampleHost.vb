''' <summary>
''' Example host: one TC_Control on a form, filled from the command line.
''' Arguments: sensor type, process °F, ambient °F, units, e.g. "K 212 77 C" or "H 50 77 F".
''' </summary>
Module ExampleHost

    Sub Main(ByVal args() As String)
        If args.Length < 4 Then
            Console.WriteLine("usage: TCControlExample <type> <process °F> <ambient °F> <units F|C>")
            Return
        End If

        Dim frm As New Form
        Dim tc As New TC_Control.lib.TC_Control
        frm.Text = "TC_Control example"
        ' Mono leaves out a line of text taller than its label, where Windows clips it. With its
        ' substitute font the 18-point process value needs the panel scaled up from this form font.
        frm.Font = New Font("Microsoft Sans Serif", 9.75!)
        frm.Controls.Add(tc)
        frm.ClientSize = tc.Size

        ' Units first, then the process value, then ambient: AmbDegF writes the %RH text of a
        ' humidity sensor over the process label.
        tc.TCType = args(0)
        tc.Units = args(3)
        tc.ProcessDegF = CInt(args(1))
        tc.AmbDegF = CInt(args(2))
        tc.SensorName = "Example sensor"
        tc.Address = 42
        tc.Signal = 80
        tc.Battery = 65
        AddHandler frm.Shown, Sub() tc.Blink_Rx()

        Application.Run(frm)
    End Sub

End Module
