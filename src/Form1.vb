' Sets the output frequency of a DDS through an FTDI device, using the D2XX calls, from a single
' window. The frequency is held as megahertz text in Frequency and mirrored on TrackBar1 in
' hundredths of a megahertz. Typing plus write, the mouse wheel, the trackbar and the option check
' boxes all end in the same pair of calls: SetDatas on the current value, then SetFrequency on
' send_freq. Shared state such as delta_f, the band limits, MCLK, bpf and initialize0 is set by
' the controls before that pair runs. Load restores the step and frequency from My.Settings, and
' FormClosing writes them back.
Imports system.Text.RegularExpressions

Public Class Form1
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the device count is requested here; if any are listed the one matching My_serial is
        ' opened, otherwise index 0 is tried.
        ftstatus = FT_ListDevices(numDevs, "", FT_LIST_NUMBER_ONLY) 'searchs the FTDI devices
        If numDevs > 0 Then ' open according to the serial number   
            ftstatus = Open_USB_Device_By_Serial_Number(My_serial)
        Else
            ftstatus = FT_Open(0, lngHandle) ' open first
        End If
        ' Bit mask 7 with mode 1 selects asynchronous bit-bang on the low three pins in the D2XX
        ' API; in that mode the baud rate paces the pin updates.
        ftstatus = FT_SetBitMode(lngHandle, 7, 1)
        ftstatus = FT_SetBaudRate(lngHandle, 30000)
        ' delta_f is stored in kHz, so each setting value maps back to one label of the step list.
        If My.Settings.delta_f = 100 Then
            ComboBox1.Text = "100kHz"
        End If
        If My.Settings.delta_f = 50 Then
            ComboBox1.Text = "50kHz"
        End If
        If My.Settings.delta_f = 20 Then
            ComboBox1.Text = "20kHz"
        End If
        If My.Settings.delta_f = 10 Then
            ComboBox1.Text = "10kHz"
        End If
        If My.Settings.delta_f = 9 Then
            ComboBox1.Text = "9kHz"
        End If
        If My.Settings.delta_f = 5 Then
            ComboBox1.Text = "5kHz"
        End If
        If My.Settings.delta_f = 1 Then
            ComboBox1.Text = "1kHz"
        End If
        If My.Settings.delta_f = 0.1 Then
            ComboBox1.Text = "100Hz"
        End If
        If My.Settings.delta_f = 0.01 Then
            ComboBox1.Text = "10Hz"
        End If
        If My.Settings.delta_f = 0.001 Then
            ComboBox1.Text = "1Hz"
        End If
        ' A stored f0 of zero means nothing was saved yet, so 7.05 MHz is the default.
        If My.Settings.f0 = 0 Then
            f0 = 7.05
        Else
            f0 = My.Settings.f0
        End If

        ' The trackbar counts in units of 0.01 MHz and is clamped to its range, e.g. 7.05 gives
        ' 705.
        TrackBar1.Value = Math.Min(Math.Max(f0 * 100, TrackBar1.Minimum), TrackBar1.Maximum)
        Frequency.Text = Format(f0, "##.#####0")

        ' ftstatus holds only the result of the last device call, so this check reflects the
        ' baud-rate step.
        If ftstatus <> 0 Then
            echo.Text = "Open Failed status=" & ftstatus
            write.Enabled = False
            Exit Sub
        Else
            echo.Text = "Success!" & numDevs & FT_LIST_NUMBER_ONLY & 1
            write.Enabled = True
            ftstatus = FT_Close(lngHandle) ' 
        End If
    End Sub

    Private Sub write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles write.Click
        ' send_freq is read only after SetDatas has run on the current text, so this order must
        ' stay.
        Call SetDatas(Val(Frequency.Text)) ' DDS calculations
        Call SetFrequency(Trim(send_freq)) 'DDS fuctions
        TrackBar1.Value = Math.Min(Math.Max(Val(Frequency.Text) * 100, TrackBar1.Minimum), TrackBar1.Maximum)
        echo.Text = SendText
    End Sub

    Private Sub Form1_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosing  'closing event with unsaved data is mandatory
        ftstatus = FT_Close(lngHandle) ' El dispositivo debe Re-enumerarse para poder actuar de nuevo
        ' Pressing Button2 also reaches this handler through Me.Close, so values are saved on
        ' every exit path.
        My.Settings.f0 = Val(Frequency.Text)
        My.Settings.MCLK = NumericUpDown2.Value
        My.Settings.delta_f = delta_f
        My.Settings.Save() 'saves   
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Form1_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Keeping focus on Frequency lets the mouse wheel and typing reach it without a click.
        Frequency.Select()
    End Sub
    Private Sub Frequency_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Frequency.MouseWheel
        Dim wheel_step As Decimal
        ' Only the sign of the wheel delta is used, so each event moves by exactly one step
        ' whatever its size, usually 120 or -120.
        If e.Delta > 1 Then
            wheel_step = delta_f
        ElseIf e.Delta < -1 Then
            wheel_step = delta_f * -1
        End If

        ' The text is pulled back inside the band before the step is added, so one step can still
        ' go past Upper_freq.
        If Val(Frequency.Text) >= Upper_freq Then Frequency.Text = Upper_freq - 0.001
        If Val(Frequency.Text) < Lower_freq Then Frequency.Text = Lower_freq
        ' delta_f is in kHz and the text in MHz, hence the division: a 9 kHz step turns 7.05 into
        ' 7.059.
        Frequency.Text = Val(Frequency.Text) + wheel_step / 1000
        ' The last 0 in the pattern forces six decimals, so 7.059 shows as 7.059000.
        Frequency.Text = Format(Val(Frequency.Text), "##.#####0")

        lngBytesWritten = 0
        ' The trackbar is set directly only when strictly inside its range; otherwise it is pinned
        ' to the nearer end.
        If Val(Frequency.Text) * 100 < TrackBar1.Maximum And Val(Frequency.Text) * 100 > TrackBar1.Minimum Then
            TrackBar1.Value = Val(Frequency.Text) * 100
        ElseIf Val(Frequency.Text) * 100 >= TrackBar1.Maximum Then
            TrackBar1.Value = TrackBar1.Maximum
        ElseIf Val(Frequency.Text) * 100 <= TrackBar1.Minimum Then
            TrackBar1.Value = TrackBar1.Minimum
        End If
        SetDatas(Val(Frequency.Text)) ' launch DDS calculations
        SetFrequency(send_freq)
        write.Enabled = True
        RichTextBox1.Text = Lower_freq ' debugging
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        ' The control is in MHz; anything below 5 MHz falls back to a 50 MHz clock.
        MCLK = NumericUpDown2.Value * 1000000 ' real clock
        If MCLK < 5000000 Then
            MCLK = 50000000
        End If
        RichTextBox1.Text = NumericUpDown2.Value 'debugging
    End Sub

    Private Sub Frequency_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frequency.TextChanged
        ' The pattern matches any single digit or dot anywhere, so only text with none of them,
        ' such as an empty box, raises the warning.
        If Not Regex.IsMatch(Frequency.Text, "[0-9.]") Then
            Beep()
            echo.Text = "error please input 0-9"
        End If
        Frequency.Focus()
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ' initialize0(4) is 0 when checked and 1 when cleared; the data is rebuilt and resent
            ' at once.
            initialize0(4) = 0
            SetDatas(Val(Frequency.Text))
            Call SetFrequency(Trim(send_freq))
        End If
        If CheckBox1.Checked = False Then
            initialize0(4) = 1
            SetDatas(Val(Frequency.Text))
            Call SetFrequency(Trim(send_freq))
        End If
    End Sub

  
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            L_or_M = True
        End If
        If CheckBox2.Checked = False Then
            L_or_M = False
        End If
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' Setting the text also runs Frequency_TextChanged, which moves focus to Frequency.
        Frequency.Text = Format(TrackBar1.Value / 100, "##.#####0")
        ' Focus both returns the focus to the trackbar and reports success, and the value is sent
        ' only when it succeeds.
        If (TrackBar1.Focus) Then
            SetDatas(Val(Frequency.Text))
            SetFrequency(Trim(send_freq))
            write.Enabled = True
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If (RadioButton1.Checked) = True Then
            ' Each band sets matching text limits and trackbar bounds in hundredths, e.g. 0.1 to 8
            ' MHz gives 10 to 800.
            Lower_freq = 0.1
            Upper_freq = 8
            TrackBar1.Maximum = 800
            TrackBar1.Minimum = 10
            CheckBox3.Visible = False
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            Lower_freq = 0.5
            Upper_freq = 70
            TrackBar1.Maximum = 7000
            TrackBar1.Minimum = 50
            ' CheckBox3, and with it bpf, is offered only in the 0.5 to 70 MHz band.
            CheckBox3.Visible = True
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            Lower_freq = 2.5
            Upper_freq = 30
            TrackBar1.Maximum = 3000
            TrackBar1.Minimum = 250
            CheckBox3.Visible = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            ' The bpf flag is read when the data is rebuilt, so the frequency is resent after each
            ' change.
            bpf = True
            SetDatas(Val(Frequency.Text))
            Call SetFrequency(Trim(send_freq))
        Else
            bpf = False
            SetDatas(Val(Frequency.Text))
            Call SetFrequency(Trim(send_freq))
        End If
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Labels map to delta_f in kHz; text matching no label leaves delta_f unchanged.
        If ComboBox1.Text = "100kHz" Then
            delta_f = 100
        End If
        If ComboBox1.Text = "50kHz" Then
            delta_f = 50
        End If
        If ComboBox1.Text = "20kHz" Then
            delta_f = 20
        End If
        If ComboBox1.Text = "10kHz" Then
            delta_f = 10
        End If
        If ComboBox1.Text = "9kHz" Then
            delta_f = 9
        End If
        If ComboBox1.Text = "5kHz" Then
            delta_f = 5
        End If
        If ComboBox1.Text = "1kHz" Then
            delta_f = 1
        End If
        If ComboBox1.Text = "100Hz" Then
            delta_f = 0.1
        End If
        If ComboBox1.Text = "10Hz" Then
            delta_f = 0.01
        End If
        If ComboBox1.Text = "1Hz" Then
            delta_f = 0.001
        End If
        ' The step is saved at once, not only when the form closes.
        My.Settings.delta_f = delta_f
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            ' TopMost keeps the window above other windows while checked.
            TopMost = True
        Else
            TopMost = False
        End If
    End Sub
End Class
